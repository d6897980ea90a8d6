Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

#End Region

    ''' <summary>
    ''' ImageSetFormでイメージを選択する（キャンセル時は元のパスを返す）
    ''' </summary>
    Public Function ImgSetDialog(ByVal ShowMode As Short, ByVal FilePath As String, Optional ByVal StandFlag As Boolean = False, Optional ByVal IconFlag As Boolean = False) As String
        Dim isf As ImageSetForm
        If IconFlag Then
            isf = New ImageSetForm(ShowMode, StandFlag, "ｱｲｺﾝ(*.ico)|*.ico")
        Else
            isf = New ImageSetForm(ShowMode, StandFlag)
        End If
        isf.FilePath = FilePath
        isf.ShowDialog()
        If isf.OkBtnClickFlag Then
            Return isf.FilePath
        End If
        Return FilePath
    End Function

    ''' <summary>
    ''' サウンドファイルを選択する（キャンセル時は元のパス、設定解除時は"Nothing"を返す）
    ''' </summary>
    Public Function SoundSetDialog(ByVal FilePath As String) As String
        If FilePath <> "Nothing" Then
            Select Case MessageBox.Show("現在の設定を解除しますか？", "確認", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Case Windows.Forms.DialogResult.Yes
                    Return "Nothing"
                Case Windows.Forms.DialogResult.Cancel
                    Return FilePath
            End Select
        End If
        Dim ofd As New OpenFileDialog
        ofd.Filter = "MP3(*.mp3)|*.mp3|WAVE(*.wav)|*.wav|MIDI(*.mid)|*.mid|すべてのファイル|*.mp3;*.wav;*.mid"
        ofd.FilterIndex = aps.SoundFilterIndex
        If My.Computer.FileSystem.DirectoryExists(aps.CurrentRefFolderPath) Then
            ofd.InitialDirectory = aps.CurrentRefFolderPath
        End If
        If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            aps.SoundFilterIndex = ofd.FilterIndex
            aps.CurrentRefFolderPath = System.IO.Path.GetDirectoryName(ofd.FileName)
            Return ofd.FileName
        End If
        Return FilePath
    End Function

    ''' <summary>
    ''' ColorDialogで色を選択する（キャンセル時は元の色を返す）
    ''' </summary>
    Public Function ColorSetDialog(ByVal c As Color) As Color
        Dim cd As New ColorDialog
        cd.Color = c
        If cd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return cd.Color
        End If
        Return c
    End Function

End Class
