Imports System.Reflection
Imports Selleza

Public Class PathTests

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own random folder under the
    ''' temp path for its images.
    ''' </summary>
    Private ReadOnly d As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName

    ''' <summary>A red PNG at d/p.png.</summary>
    Private Sub RedPng()
        ' The image is 8 by 8, so the pixel at (4, 4) that both tests read lies inside it.
        Using b As New Bitmap(8, 8)
            Graphics.FromImage(b).Clear(Color.Red)
            b.Save(d & "/p.png", Imaging.ImageFormat.Png)
        End Using
    End Sub

    <Fact>
    Public Sub PlayerLoadsEncryptedImage()
        ' This is the shared default instance, so the folder settings made here stay on it after
        ' the test ends.
        Dim m As Selleza.MainForm = Selleza.My.MyProject.Forms.MainForm
        m.CryptoKey = "key"
        m.DataFolderPath = d
        m.TempFolderPath = d
        m.LocalAppFolderPath = IO.Directory.CreateDirectory(d & "/Img").FullName
        RedPng()
        ' Both calls get only the bare file name, which leads to d/p.png only through the folders
        ' set above.
        Crypto.Encryption("p.png", m.CryptoKey)
        Dim p As New PictureBox With {.Size = New Size(8, 8)}
        Assert.Empty(Dialogs.Answer(Sub() PictureDraw.LoadPicture(p, "p.png"), DialogResult.OK))
        Assert.Equal(Color.Red.ToArgb(), CType(p.Image, Bitmap).GetPixel(4, 4).ToArgb())
        ' The test expects the plain PNG not to remain after loading.
        Assert.False(IO.File.Exists(d & "/p.png"))
    End Sub

    <Fact>
    Public Sub ImageDialogPreviewsStoredAndPickedFile()
        Dim f As New Selleza_dt.ImageSetForm(0, False) With {.FilePath = d & "\p.png"}
        RedPng()
        Assert.Empty(Dialogs.Answer(Sub() f.Show(), DialogResult.OK))
        Assert.Equal(Color.Red.ToArgb(), CType(f.PrevPic.Image, Bitmap).GetPixel(4, 4).ToArgb())
        ' Types the path into the file dialog and presses its open button, as a user does.
        Dim t As New Timer With {.Interval = 100}
        ' The tick stops the timer first so it fires once, and it can still reach the dialog that
        ' the click below leaves open.
        AddHandler t.Tick, Sub()
                               t.Stop()
                               Dim c = Function(n As String) GetType(FileDialog).GetField(n, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f.OpenFileDialog)
                               c("fileNameComboBox").Text = d & "/p.png"
                               c("openSaveButton").PerformClick()
                           End Sub
        t.Start()
        Assert.DoesNotContain("エラー", Dialogs.Answer(Sub() f.ImgRefBtn.PerformClick(), DialogResult.OK))
        ' The path typed in has forward slashes, and the folder recorded must match d exactly,
        ' with no trailing separator.
        Assert.Equal(d, Selleza_dt.My.MyProject.Forms.MainForm.aps.CurrentRefFolderPath)
        f.Close()
    End Sub

End Class
