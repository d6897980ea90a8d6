''' <summary>
''' Holds a game project's settings as plain public fields with no methods or checks: title screen
''' images, sounds and button layout, volumes, screen mode, message window colors and font, extra
''' mode appearance, and staff roll options. Every field starts at its type's default (Nothing for
''' strings, zero for numbers, Point and Size, False for flags) until something assigns it.
''' </summary>
Public Class ProjectSetting
    'PROJECT Tag
    Public VersionInfo As Integer

    'GENERAL Tag
    Public GameTittle As String
    Public IconImg As String
    Public TittleImg As String
    Public PRImg As String


    Public TittleBGM As String
    Public TittleSE As String

    Public ExtraMode As Short
    Public StartBtnImg As String
    Public Ro_StartBtnImg As String
    Public StartBtn_Point As Point
    ''' <summary>
    ''' One size shared by the title buttons, while each button keeps its own position field.
    ''' </summary>
    Public TittleBtn_Size As Size
    Public ExitBtnImg As String
    Public Ro_ExitBtnImg As String
    Public ExitBtn_Point As Point
    Public ExtraBtnImg As String
    Public Ro_ExtraBtnImg As String
    Public ExtraBtn_Point As Point


    ''' <summary>
    ''' This class enforces no range on the volumes or MsgSpeed, so any limit lies with the code
    ''' that sets or reads them.
    ''' </summary>
    Public BGMVolume As Integer
    Public SEVolume As Integer
    Public VoiceVolume As Integer

    Public VoiceOpt As Boolean '共通音声の読み込み

    Public MsgSpeed As Integer

    Public ScreenRatio As Short '0:4:3,:16:9,線形補間-実サイズ
    Public ScreenSize As Short '0:adapt,1:origin,2:
    Public Resol_Width As Integer
    Public Resol_Height As Integer

    Public FacePic_UnEnabled As Boolean

    Public MW_FrameImg As String

    ''' <summary>
    ''' Colors are kept as four separate bytes in alpha, red, green, blue order, which limits each
    ''' channel to 0 through 255.
    ''' </summary>
    Public MW_BgColor_A As Byte
    Public MW_BgColor_R As Byte
    Public MW_BgColor_G As Byte
    Public MW_BgColor_B As Byte
    Public MW_BgColorOpt As Boolean  '色合成


    Public MW_FontColor_A As Byte
    Public MW_FontColor_R As Byte
    Public MW_FontColor_G As Byte
    Public MW_FontColor_B As Byte
    ''' <summary>
    ''' FontStyle is a flags enumeration, so styles combine, for example Bold Or Italic gives the
    ''' value 3.
    ''' </summary>
    Public MW_FontStyle As System.Drawing.FontStyle

    Public MW_ShadowColor_A As Byte
    Public MW_ShadowColor_R As Byte
    Public MW_ShadowColor_G As Byte
    Public MW_ShadowColor_B As Byte
    Public MW_ShadowOpt As Boolean

    Public MW_RectColor_A As Byte
    Public MW_RectColor_R As Byte
    Public MW_RectColor_G As Byte
    Public MW_RectColor_B As Byte

    Public StandImg_Size As Size

    Public ClickSE As String

    'EXTRA SETTING
    Public Thumbnail_MonoEffect As Boolean
    Public ExtraBgImg As String
    Public ExtraBgColor_A As Byte
    Public ExtraBgColor_R As Byte
    Public ExtraBgColor_G As Byte
    Public ExtraBgColor_B As Byte

    Public LinkColor_A As Byte
    Public LinkColor_R As Byte
    Public LinkColor_G As Byte
    Public LinkColor_B As Byte

    Public SelectPageColor_A As Byte
    Public SelectPageColor_R As Byte
    Public SelectPageColor_G As Byte
    Public SelectPageColor_B As Byte

    Public BlindImg As String
    Public ThumbnailSetting As String
    Public ExtraBGM As String
    Public ExtraSE As String

    'Staff

    Public EventScript As String

    'EVENTモードからCGモードに移行する場合
    '開始位置が必ず0で始まるとはかぎらない
    Public EventStartPos As Short

    'EVENTモードからCGモードに移行する場合
    '終了位置が必ず0で終了するとはかぎらない
    Public EventExitPos As Short

    Public StaffrollMsg As String
    Public StaffrollMode As Short
    Public StaffrollBGM As String
    Public StaffrollPrevImg As String

End Class
