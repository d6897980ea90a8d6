' Holds the form's settings objects and load-state flags, and creates and releases its designer
' components. The constructor builds the controls through InitializeComponent. Dispose frees the
' components container only on an explicit dispose, and only when it exists.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'ファイル変数
    Public ps As New ProjectSetting
    Dim us As New UserSetting
    Public aps As New AppSetting

   
    'フラグ関連
    Dim MeStartingFlag As Boolean = False 'フォーム(Me)のロード中のフラグ（値が変化するときのイベントを無効にするため）
    Dim PrimaryCode As String = "95a59c9acfb794889ec9"
    Dim SecondaryCode As String = "8fa6cabdc690b8a7ac93c988beccb1"
    Dim IfSettingFlag As Boolean = False 'ユーザー設定インターフェースをセットしたかどうか
    Dim ScrSizeSettingFlag As Boolean = False 'プロジェクト設定の画面サイズをロードしたかどうか
    Dim _FontFamily As String = "MS UI Gothic"

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form's cleanup still runs even if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
End Class
