''' <summary>
''' Options dialog that edits a UserSetting while the form is open and pushes volume changes to an
''' MciSound. On load it turns the stored volumes and message speed into slider positions, shows the
''' screen mode and the window resolution, and then hides the voice slider. Each scroll writes the
''' scaled value back to the settings and, if that channel is playing, reapplies its volume. The
''' screen mode is written back only when the form closes.
''' </summary>
Public Class OptionForm
    Dim ms As MciSound
    Dim us As UserSetting
    Sub New(ByVal msValue As MciSound, ByVal usValue As UserSetting)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' Kept for the scroll and closing handlers, which write to us and call into ms.
        ms = msValue
        us = usValue

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Private Sub OptionForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = My.Forms.MainForm.Icon

        '数値を取得
        BGMTrackBar.Value = CInt(us.BGMVolume / 100)
        ' Stored volumes are divided by 100 for the sliders and multiplied by 100 on scroll, so a
        ' stored 500 shows as 5. CInt rounds halves to even, so 250 shows as 2 and 350 as 4.
        SETrackBar.Value = CInt(us.SEVolume / 100)
        VoiceTrackBar.Value = CInt(us.VoiceVolume / 100)

        '音声ONなら使用可にする
        If GameSetting.VoiceOpt = True Then
            VoiceControl.Enabled = True
        Else
            VoiceControl.Enabled = False
        End If

        '解像度でフルスクリーンの表示を切り替える
        WndMode.Text = "ウインドウ (" & GameSetting.Resol_Size.Width & "×" & GameSetting.Resol_Size.Height & ")"

        '画面設定
        Select Case us.ScreenMode
            Case ScreenMode.FixedMode
                WndMode.Checked = True
            Case ScreenMode.FullScreenMode
                FullScMode.Checked = True
        End Select

        'メッセージスピード
        MsgSpeedTrackBar.Value = CInt(us.MsgSpeed / 10)

        ' Runs last, so it blanks and hides the voice controls whatever VoiceOpt enabled above.
        LiteVersionSetting()
    End Sub

    Private Sub LiteVersionSetting()

        VoiceControl.Text = ""
        VoiceTrackBar.Visible = False
        MinusLabel3.Visible = False
        PlusLabel3.Visible = False

    End Sub

    Private Sub OptionForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The screen mode is written only here, unlike the volumes, which are written on each
        ' scroll; FormResize is called afterwards.
        If WndMode.Checked = True Then
            us.ScreenMode = ScreenMode.FixedMode
        Else
            us.ScreenMode = ScreenMode.FullScreenMode
        End If

        FormResize()
    End Sub


    '=============================================
    '各トラックバースクロール時、設定する
    '=============================================
    Private Sub BGMTrackBar_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles BGMTrackBar.Scroll

        '個別音量設定
        us.BGMVolume = BGMTrackBar.Value * 100

        '音量反映
        If ms.BGMPlaying = True Then
            ' Only a playing BGM gets the new volume now; otherwise only the stored setting
            ' changes.
            ms.BGM_SetVolume()
        End If
    End Sub

    Private Sub SETrackBar_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles SETrackBar.Scroll

        '個別音量設定
        us.SEVolume = SETrackBar.Value * 100

        '音量反映
        If ms.SEPlaying = True Then
            ms.SE_SetVolume()
        End If
    End Sub

    Private Sub VoiceTrackBar_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles VoiceTrackBar.Scroll

        '個別音量設定
        us.VoiceVolume = VoiceTrackBar.Value * 100

        '音量反映
        If ms.VoicePlaying = True Then
            ms.Voice_SetVolume()
        End If
    End Sub

    Private Sub MsgSpeedTrackBar_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles MsgSpeedTrackBar.Scroll
        ' This reverses the load step's division by 10, so position 3 stores 30.
        us.MsgSpeed = MsgSpeedTrackBar.Value * 10
    End Sub

    Private Sub OkBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkBtn.Click
        ' Closing raises FormClosing, so both this button and the window's close box save the
        ' screen mode.
        Me.Close()
    End Sub


End Class
