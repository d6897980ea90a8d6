Imports System.Drawing

''' <summary>
''' Every setting is a Shared field, so one copy for the whole process is read and written from
''' anywhere without an instance. Nothing here assigns a value, so each field keeps its type default
''' (0, Empty, False or Nothing) until other code sets it.
''' </summary>
Public Class GameSetting

    Public Shared VersionInfo As Int32

    Public Shared Resol_Size As Size
    Public Shared DrawRatio As Double

    Public Shared StartBtn_Point As Point
    Public Shared ExitBtn_Point As Point
    Public Shared ExtraBtn_Point As Point
    Public Shared TittleBtn_Size As Size

    Public Shared ExtraMode As Int16

    Public Shared VoiceOpt As Boolean
    Public Shared StaffrollMode As Int16
    Public Shared StaffrollMsg() As String
    Public Shared PRFlag As Boolean
    Public Shared TrialMode As Boolean

    Public Shared TittleBGM As String
    Public Shared TittleSE As String
    Public Shared StaffrollBGM As String

    Public Shared MsgWnd_Point As Point
    Public Shared MsgWnd_Size As Size

    Public Shared FacePic_Point As Point
    Public Shared FacePic_Size As Size

    Public Shared Staffroll_Point As Point
    Public Shared Staffroll_Size As Size
    ''' <summary>
    ''' StandPic_Point is Nothing until assigned, like every array field here, so code must size or
    ''' set it before indexing.
    ''' </summary>
    Public Shared StandPic_Point() As Point
    Public Shared StandPic_Size As Size

    Public Shared SaveForm_Size As Size
    Public Shared SavePic_Size As Size

    Public Shared MW_Font As Font
    Public Shared MW_Margin As Int32
    Public Shared MW_FontColor As Color
    Public Shared MW_FontStyle As FontStyle

    Public Shared MW_RectColor As Color
    Public Shared MW_ShadowOpt As Boolean
    Public Shared MW_ShadowColor As Color

    Public Shared FacePic_Enabled As Boolean

    Public Shared SaveCount As Int32

    Public Shared ClickSE As String

    ''' <summary>
    ''' The Thumbnail arrays are separate fields with nothing tying their lengths together, so code
    ''' that indexes them in parallel must keep them the same size.
    ''' </summary>
    Public Shared Thumbnail_Point() As Point
    Public Shared Thumbnail_Size As Size
    Public Shared LinkColor As Color
    Public Shared SelectPageColor As Color
    Public Shared ThumbnailImg() As String
    Public Shared ThumbnailSetting() As String
    Public Shared Thumbnail_Enabled() As Boolean
    Public Shared ThumbnailAddPageIndex() As Int32
    Public Shared Thumbnail_MonoEffect As Boolean

    Public Shared ExtraBgColor As Color
    Public Shared ExtraBGM As String
    Public Shared ExtraSE As String
End Class
