''' <summary>
''' Tests Form1's load of an XML file holding hex-encoded JPEG bytes. xUnit builds a new instance
''' per test: the constructor makes a random temp folder, sets it as the process's current directory
''' and encodes a 12x7 bitmap to JPEG. Load writes image.xml there, sets the form's fields and
''' clicks Load; tests then check the shown image and which files exist. Dispose restores the
''' directory and deletes the folder.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Read before the constructor changes the directory, so Dispose can restore it.
    ''' </summary>
    Private ReadOnly startDirectory As String = Environment.CurrentDirectory
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly jpegBytes As Byte()

    Public Sub New()
        Directory.CreateDirectory(folder)
        ' Makes the relative names "image.xml" and "photo.jpg" resolve inside the temp folder.
        Environment.CurrentDirectory = folder
        Using picture As New Bitmap(12, 7), stream As New MemoryStream()
            picture.Save(stream, Imaging.ImageFormat.Jpeg)
            jpegBytes = stream.ToArray()
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = startDirectory
        Directory.Delete(folder, True)
    End Sub

    ' Writes the XML as the program reads it and clicks Load... on a shown Form1.
    Private Function Load(root As String, originalFileName As String, mustCreateFile As Boolean) As Form1
        ' For root "jpeg" and name "photo.jpg" this gives <jpeg OriginalFileName="photo.jpg">,
        ' then the uppercase hex pairs without dashes; a Nothing name leaves the attribute out.
        File.WriteAllText("image.xml", "<" & root & If(originalFileName Is Nothing, "", " OriginalFileName=""" & originalFileName & """") & ">" &
                          BitConverter.ToString(jpegBytes).Replace("-", "") & "</" & root & ">")
        Dim form As New Form1()
        ' PerformClick raises Click only when the button can be selected, which needs a visible
        ' form.
        form.Show()
        form.FileName.Text = "image.xml"
        form.CheckBoxCreateFile.Checked = mustCreateFile
        form.ButtonLoad.PerformClick()
        Return form
    End Function

    <Fact>
    Public Sub LoadShowsTheJpeg()
        Using form As Form1 = Load("jpeg", "photo.jpg", False)
            Assert.Equal(New Size(12, 7), form.JpegImage.Image.Size)
        End Using
    End Sub

    <Fact>
    Public Sub CheckedWritesTheBytesUnderTheNamePart()
        Using form As Form1 = Load("jpeg", "pics/photo.jpg", True)
            ' Only the name part "photo.jpg" appears in the current folder.
            Assert.Equal(jpegBytes, File.ReadAllBytes("photo.jpg"))
        End Using
    End Sub

    <Fact>
    Public Sub CheckedWithoutOriginalFileNameShowsTheJpegAndWritesNothing()
        Using form As Form1 = Load("jpeg", Nothing, True)
            Assert.Equal(New Size(12, 7), form.JpegImage.Image.Size)
            ' A single "image.xml" entry shows that no other file was written.
            Assert.Equal({"image.xml"}, Directory.GetFiles(".").Select(AddressOf Path.GetFileName))
        End Using
    End Sub

    <Fact>
    Public Sub UncheckedWritesNothing()
        Using form As Form1 = Load("jpeg", "photo.jpg", False)
            Assert.Equal({"image.xml"}, Directory.GetFiles(".").Select(AddressOf Path.GetFileName))
        End Using
    End Sub

    <Fact>
    Public Sub OtherRootIsLeftAlone()
        Using form As Form1 = Load("png", "photo.jpg", True)
            Assert.Null(form.JpegImage.Image)
            Assert.False(File.Exists("photo.jpg"))
        End Using
    End Sub
End Class
