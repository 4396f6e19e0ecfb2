Partial Class Form1
	Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents ButtonLoad As System.Windows.Forms.Button
    Friend WithEvents CheckBoxCreateFile As System.Windows.Forms.CheckBox
    Friend WithEvents JpegImage As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.CheckBoxCreateFile = New System.Windows.Forms.CheckBox
        Me.ButtonLoad = New System.Windows.Forms.Button
        Me.FileName = New System.Windows.Forms.TextBox
        Me.JpegImage = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'CheckBoxCreateFile
        '
        Me.CheckBoxCreateFile.Checked = True
        Me.CheckBoxCreateFile.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxCreateFile.Location = New System.Drawing.Point(439, 6)
        Me.CheckBoxCreateFile.Name = "CheckBoxCreateFile"
        Me.CheckBoxCreateFile.Size = New System.Drawing.Size(176, 24)
        Me.CheckBoxCreateFile.TabIndex = 7
        Me.CheckBoxCreateFile.Text = "Recreate JPG file"
        '
        'ButtonLoad
        '
        Me.ButtonLoad.Location = New System.Drawing.Point(311, 6)
        Me.ButtonLoad.Name = "ButtonLoad"
        Me.ButtonLoad.Size = New System.Drawing.Size(96, 24)
        Me.ButtonLoad.TabIndex = 6
        Me.ButtonLoad.Text = "Load..."
        '
        'FileName
        '
        Me.FileName.Location = New System.Drawing.Point(7, 6)
        Me.FileName.Name = "FileName"
        Me.FileName.Size = New System.Drawing.Size(296, 20)
        Me.FileName.TabIndex = 5
        Me.FileName.Text = "univac.xml"
        '
        'JpegImage
        '
        Me.JpegImage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.JpegImage.Location = New System.Drawing.Point(7, 38)
        Me.JpegImage.Name = "JpegImage"
        Me.JpegImage.Size = New System.Drawing.Size(608, 208)
        Me.JpegImage.TabIndex = 4
        Me.JpegImage.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(622, 253)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.CheckBoxCreateFile, Me.ButtonLoad, Me.FileName, Me.JpegImage})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Loading Encoded JPEG Images..."
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FileName As System.Windows.Forms.TextBox

End Class
