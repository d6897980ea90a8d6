Imports Selleza

Public Class SoundTests

    Private ReadOnly m As Selleza.MainForm = Selleza.My.MyProject.Forms.MainForm
    Private ReadOnly d As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName

    <Fact>
    Public Sub BGMPlays()
        ' These folders are set before the file is encrypted and played, and they stay on the
        ' shared form.
        m.CryptoKey = "key"
        m.DataFolderPath = d
        m.TempFolderPath = d
        m.LocalAppFolderPath = IO.Directory.CreateDirectory(d & "/BGM").FullName
        m.BGMTempFolderPath = IO.Directory.CreateDirectory(d & "/BGM_Temp").FullName
        ' Three bytes are not real audio, so the test checks only the dialog result and the
        ' playing flag.
        IO.File.WriteAllBytes(d & "/a.mp3", {1, 2, 3})
        Crypto.Encryption("a.mp3", m.CryptoKey)
        Dim s As New MciSound
        Assert.Empty(Dialogs.Answer(Sub() s.BGM_Play("a.mp3", True), DialogResult.OK))
        Assert.True(s.BGMPlaying)
        s.BGM_Stop()
    End Sub

    <Fact>
    Public Sub MissingFileShowsError()
        ' No none.mp3 is written to d, so the sound effect's file is missing.
        m.DataFolderPath = d
        Dim s As New MciSound
        Assert.Equal({"エラー"}, Dialogs.Answer(Sub() s.SE_Play("none.mp3"), DialogResult.OK))
        ' After the failure, the sound effect must not count as playing.
        Assert.False(s.SEPlaying)
    End Sub

End Class
