Imports System.Xml
Imports System.IO

Public Class Form1
	Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Windows Forms needs the UI thread to run in a single-threaded apartment.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        Application.Run(New Form1())
    End Sub

    Private Sub ButtonLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLoad.Click
        ReadImageFromXml(FileName.Text, CheckBoxCreateFile.Checked)
    End Sub

    Private Sub ReadImageFromXml(ByVal xmlFilePath As String, ByVal mustCreateFile As Boolean)
        Dim XmlReader As New XmlTextReader(xmlFilePath)
        Try
            ' With no resolver, the reader never fetches external DTDs or entities named in the
            ' document.
            XmlReader.XmlResolver = Nothing
            XmlReader.Read()

            ' If the node is a jpeg declaration, we can parse it.
            XmlReader.MoveToContent()
            ' This is read from the root element and is Nothing when the attribute is absent.
            Dim originalFilename As String = XmlReader.GetAttribute("OriginalFileName")
            If XmlReader.LocalName = "jpeg" Then


                ' The file size bounds the decoded length, since each byte takes two hex characters. A
                ' 10,000-byte file yields at most 5,000 bytes.
                Dim fi As New System.IO.FileInfo(xmlFilePath)

                ' get the length from XML file directly.
                Dim length As Integer = CInt(fi.Length)

                ' Create a buffer to hold the bytes
                Dim buffer(length) As [Byte]

                ' .NET Framework 1.1 feature: 
                Dim bytesRead As Integer = XmlReader.ReadBinHex(buffer, 0, length)

                ' Create the memory stream.
                Dim memstream As New System.IO.MemoryStream()
                ' Only the first bytesRead bytes hold image data.
                memstream.Write(buffer, 0, bytesRead)
                memstream.Position = 0

                ' Creating a bitmap from a copy of the image in the memory stream, so that it does
                ' not need the stream once it is closed:
                Dim bm As New Bitmap(Image.FromStream(memstream))

                ' close the memory stream...
                memstream.Close()

                ' If user wanted to have it on the disk, and the document names the file, save to disk now!
                If mustCreateFile AndAlso originalFilename <> "" Then
                    ' Only the name part is kept, so the copy lands in the current directory and
                    ' replaces any file with that name.
                    Dim outputFileName As String = Path.GetFileName(originalFilename)
                    Dim fs As New FileStream(outputFileName, System.IO.FileMode.Create)
                    Dim writer As New BinaryWriter(fs)
                    writer.Write(buffer, 0, bytesRead)
               
                    ' close file streams now...
                    writer.Close()

                End If

                ' This assigment is done to Picturebox.Image directly, and does not need memory stream
                ' anymore.
                JpegImage.Image = bm

            End If
        Finally
            ' close the xml text reader now
            XmlReader.Close()
        End Try
    End Sub


End Class
