''' <summary>
''' 画面表示モード（UserSetting.ScreenMode、OptionFormの設定値）
''' </summary>
Public Enum ScreenMode As Short
    FixedMode = 0
    FullScreenMode = 1
End Enum
