' Runs a packaged visual-novel game. Load decrypts the settings and event script into a temporary
' folder, reads them into GameSetting, the form's controls and the ExeEventScript list, then
' deletes the plain copies. Shown then opens either a logo screen or the title. ShownForm decides
' which handlers act: 0 title, 1 event, 2 staff roll, 3 album of thumbnails. ScriptProcessing
' walks the script from LinePointer and pauses on wait or select, so key, mouse and timer handlers
' resume it; reaching exit saves progress and starts the staff roll. Label progress is kept twice,
' index for index: AdminLabelFlag for this session and sd for later sessions.
Imports System.IO
Imports System.Threading

Public Class MainForm

    ''' <summary>
    ''' キャラクター立ち絵を格納するPictureBoxオブジェクト型配列
    ''' </summary>
    ''' <remarks></remarks>
    Public StandPic() As PictureBox

    ''' <summary>
    ''' おまけ画面用背景イメージを表示するPictureBoxオブジェクト型配列
    ''' </summary>
    ''' <remarks></remarks>
    Public ExtraBgPic() As PictureBox

    ''' <summary>
    ''' サムネイルの変化をキャプチャする為の中枢をなすPictureBoxオブジェクト型配列
    ''' </summary>
    ''' <remarks></remarks>
    Public ThumbnailBtnPic() As PictureBox

    ''' <summary>
    ''' サムネイルのフォーカスを表示するPictureBoxオブジェクト型配列
    ''' </summary>
    ''' <remarks></remarks>
    Public Ro_ThumbnailBtnPic() As PictureBox

    ''' <summary>
    ''' サムネイル画像を表示するPictureBoxオブジェクト型配列
    ''' </summary>
    ''' <remarks></remarks>
    Public ThumbnailPic() As PictureBox

    ''' <summary>
    ''' おまけ画面のページ数を表示するLabelオブジェクト型配列
    ''' </summary>
    ''' <remarks></remarks>
    Public SelectPageLabel() As Label

    ''' <summary>
    ''' おまけ画面の『<<PREV』を表示するLabelオブジェクト型配列
    ''' </summary>
    ''' <remarks></remarks>
    Public PrevPageLinkLabel() As Label
    ''' <summary>
    ''' おまけ画面の『NEXT>>』を表示するLabelオブジェクト型配列
    ''' </summary>
    ''' <remarks></remarks>
    Public NextPageLinkLabel() As Label

#Region "インスタンス"

    ''' <summary>
    ''' MsgDrawクラスインスタンス
    ''' </summary>
    ''' <remarks></remarks>
    Dim md_MsgWnd As MsgDraw

    ''' <summary>
    ''' UserSettingクラスインスタンス
    ''' </summary>
    ''' <remarks></remarks>
    Public us As New UserSetting

    ''' <summary>
    ''' SaveDataクラスインスタンス
    ''' </summary>
    ''' <remarks></remarks>
    Public sd As New SaveData

    ''' <summary>
    ''' MciSoundクラスインスタンス
    ''' </summary>
    ''' <remarks></remarks>
    Public ms As New MciSound

#End Region

#Region "フィールド変数"
    ''' <summary>
    '''　暗号化キー生成用一次コード
    ''' </summary>
    ''' <remarks></remarks>
    Dim PrimaryCode As String = "95a59c9acfb794889ec9"

    ''' <summary>
    '''　暗号化キー生成用二次コード
    ''' </summary>
    ''' <remarks></remarks>
    Dim SecondaryCode As String = "8fa6cabdc690b8a7ac93c988beccb1"

    ''' <summary>
    ''' 暗号化キー
    ''' </summary>
    ''' <remarks></remarks>
    Public CryptoKey As String

    ''' <summary>
    ''' プログラム起動時に作成するテンポラリフォルダの格納フォルダパス
    ''' </summary>
    ''' <remarks></remarks>
    Public TempFolderPath As String

    ''' <summary>
    ''' BGM用一時テンポラリフォルダ格納ディレクトリパス
    ''' </summary>
    ''' <remarks></remarks>
    Public BGMTempFolderPath As String

    ''' <summary>
    ''' ボイス用一時テンポラリフォルダ格納ディレクトリパス
    ''' </summary>
    ''' <remarks></remarks>
    Public VoiceTempFolderPath As String

    ''' <summary>
    ''' ゲームデータ格納ディレクトリパス
    ''' </summary>
    ''' <remarks></remarks>
    Public DataFolderPath As String

    ''' <summary>
    ''' ローカルアプリケーションフォルダ格納ディレクトリパス
    ''' </summary>
    ''' <remarks></remarks>
    Public LocalAppFolderPath As String

    ''' <summary>
    ''' ゲーム内で実行するスクリプト文中にあるラベル名リスト
    ''' </summary>
    ''' <remarks></remarks>
    Public AdminLabelName() As String

    ''' <summary>
    ''' AdminLabelNameの各ラベルが実行済みか否かを示す論理値リスト
    ''' </summary>
    ''' <remarks></remarks>
    Public AdminLabelFlag() As Boolean

    ''' <summary>
    ''' Save.datから読み込んだラベル名を一時的にキープするリスト
    ''' </summary>
    ''' <remarks></remarks>
    Dim TempLabelName() As String

    ''' <summary>
    ''' Save.datから読み込んだラベルの実行済み有無を一時的にキープするリスト
    ''' </summary>
    ''' <remarks></remarks>
    Dim TempLabelFlag() As Boolean

    ''' <summary>
    ''' ゲームスタート判定を下すフラグ
    ''' </summary>
    ''' <remarks></remarks>
    Public MeStartingFlag As Boolean = False

    ''' <summary>
    ''' 表示画面を示すフラグ
    ''' </summary>
    ''' <remarks></remarks>
    Public ShownForm As Short = 0

    ''' <summary>
    ''' おまけモードのステータス
    ''' </summary>
    ''' <remarks></remarks>
    Dim ExtraMode_Enabled As Boolean = False

    ''' <summary>
    ''' ボタンクリック状態を示すフラグ
    ''' </summary>
    ''' <remarks></remarks>
    Dim BtnClickFlag As Boolean = False

    ''' <summary>
    ''' 何らかのキーが押された事を示すフラグ
    ''' </summary>
    ''' <remarks></remarks>
    Dim PressKey As Boolean = False

    ''' <summary>
    ''' タイトル選択カーソル指し示し番号
    ''' </summary>
    ''' <remarks></remarks>
    Dim ChoiceBtnNo As Short

    ''' <summary>
    ''' 各種イベントを表示中である事を示すフラグ
    ''' </summary>
    ''' <remarks></remarks>
    Dim EventShowFlag As Boolean = False

    ''' <summary>
    ''' イベント実行中LinesArray()におけるスクリプト行へのポインタ
    ''' </summary>
    ''' <remarks></remarks>
    Dim LinePointer As Integer

    ''' <summary>
    ''' 実行ラベルLabelLinesArray()におけるスクリプト行へのポインタ
    ''' </summary>
    ''' <remarks></remarks>
    Dim LabelLinePointer As Integer

    ''' <summary>
    ''' メッセージウィンドウ描画状態を表すフラグ
    ''' </summary>
    ''' <remarks></remarks>
    Dim MsgWndDrawFlag As Boolean

    ''' <summary>
    ''' スタッフロールメッセージにおけるMsgStringArray()のデータへのポインタ
    ''' </summary>
    ''' <remarks></remarks>
    Dim MsgPointer As Integer

    ''' <summary>
    ''' 選択肢データ解析結果を一時的にキープしておくためのデータ構造リスト
    ''' </summary>
    ''' <remarks></remarks>
    Dim SelectStr(,) As String

    ''' <summary>
    ''' Selectステートメント展開時に必要になるMW_Font設定リスト
    ''' </summary>
    ''' <remarks></remarks>
    Dim SelectStrSize() As Size

    ''' <summary>
    ''' Selectステートメント展開時に必要となる座標設定リスト
    ''' </summary>
    ''' <remarks></remarks>
    Dim SelectStrPoint() As Point

    ''' <summary>
    ''' 選択肢カーソル指し示し番号
    ''' </summary>
    ''' <remarks></remarks>
    Dim ChoiceSelectNo As Short

    ''' <summary>
    ''' 選択状態フラグ
    ''' </summary>
    ''' <remarks></remarks>
    Dim SelectFlag As Boolean

    ''' <summary>
    ''' 選択肢点滅状態
    ''' </summary>
    ''' <remarks></remarks>
    Dim SelectBlink As Boolean

    ''' <summary>
    ''' 選択エフェクトのブリンク設定数を計数するためのカウンタ
    ''' </summary>
    ''' <remarks></remarks>
    Dim BlinkCount As Integer

    ''' <summary>
    ''' 立ち絵画像処理を行う際の一時的なZ-Order管理情報を格納するためのデータ
    ''' </summary>
    ''' <remarks></remarks>
    Dim TempStandPic_ZOrder(2) As Integer

    ''' <summary>
    ''' 立ち絵の表示に関する状況を表すフラグ.
    ''' </summary>
    ''' <remarks>Drawメソッド内で作成する立ち絵のZ-Order設定を保持しておく為に必要</remarks>
    Public StandPic_ZOrder(2) As Integer

    ''' <summary>
    ''' 立ち絵表示に関する状況を表すフラグ
    ''' </summary>
    ''' <remarks></remarks>
    Dim StandPicFlag(2) As Boolean

    ''' <summary>
    ''' おまけ画面からのイベント再生中フラグ
    ''' </summary>
    ''' <remarks></remarks>
    Dim ExtraPlayFlag As Boolean

    ''' <summary>
    ''' サムネイル枚数
    ''' </summary>
    ''' <remarks></remarks>
    Dim ThumbnailCount As Integer = 0

    ''' <summary>
    ''' おまけ画面ページ数
    ''' </summary>
    ''' <remarks></remarks>
    Dim PageCount As Integer

    ''' <summary>
    ''' おまけ画面選択されているページインデックス
    ''' </summary>
    ''' <remarks></remarks>
    Dim SelectPageIndex As Integer

    ''' <summary>
    ''' おまけ画面選択されているサムネイルインデックス
    ''' </summary>
    ''' <remarks></remarks>
    Dim SelectThumbnailIndex As Integer
#End Region

#Region "プロパティ"
    ''' <summary>
    ''' 実行するイベント実行ラベル名
    ''' </summary>
    ''' <remarks></remarks>
    Public ExeLabelName As String

    ''' <summary>
    ''' LBは実行ラベル内の何行目から実行する事となったかを示す
    ''' </summary>
    ''' <remarks></remarks>
    Public SavePoint_LineNo As Integer

    ''' <summary>
    ''' LLは実行ラベル内でいちばん最後に実行した set_txt 行を示す
    ''' </summary>
    ''' <remarks></remarks>
    Public SavePoint_Script As String

    ''' <summary>
    ''' Saveされた時点で実行されていたBGMファイル
    ''' </summary>
    ''' <remarks></remarks>
    Public EventBGM As String

    ''' <summary>
    ''' Saveされた時点で表示されていたメイン画像
    ''' </summary>
    ''' <remarks></remarks>
    Public MainImg As String

    ''' <summary>
    ''' Saveされた時点で表示されていた顔グラフィック
    ''' </summary>
    ''' <remarks></remarks>
    Public FaceImg As String

    ''' <summary>
    ''' Saveされた時点で表示されていた立ち絵画像
    ''' </summary>
    ''' <remarks></remarks>
    Public StandImg(2) As String
#End Region

#Region "フォーム関連"
    ''' <summary>
    ''' フォームロード時
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load


        '暗号化キーの生成
        CryptoKey = HexBinConvert.HexToString(PrimaryCode + SecondaryCode)

        'ゲームデータフォルダパスを設定
        DataFolderPath = GetMyPath() + "Data"

        '一時フォルダのフォルダパス設定
        TempFolderPath = System.IO.Path.GetTempPath() + "\Selleza_Temp"

        'ファイルの存在チェック（必要なファイルが存在しない場合、何もせず終了）
        If My.Computer.FileSystem.FileExists(DataFolderPath + "\UserSetting.dat") And My.Computer.FileSystem.FileExists(DataFolderPath + "\GameSetting.dat") And My.Computer.FileSystem.FileExists(DataFolderPath + "\EventScript.dat") Then

            'テンポラリフォルダ作成
            My.Computer.FileSystem.CreateDirectory(TempFolderPath)

            'ローカルアプリケーションフォルダ作成（存在する場合そのまま）
            MakeLocalAppFolder()

            'BGM用一時テンポラリフォルダのフォルダパスを設定（必要なフォルダを作成）
            BGMTempFolderPath = LocalAppFolderPath + "\BGM_Temp"
            ' Both media caches sit under the per-user local folder chosen by MakeLocalAppFolder,
            ' not under TempFolderPath. Deleting the temporary folder at close therefore does not
            ' cover them, and FormClosing removes them separately.
            VoiceTempFolderPath = LocalAppFolderPath + "\Voice_Temp"

            '既存のテンポラリフォルダを削除
            If My.Computer.FileSystem.DirectoryExists(BGMTempFolderPath) Then

                ' Anything left from an earlier session is removed so each run starts with empty
                ' BGM and voice caches. The folders are created again below only when the game
                ' ships the matching Data subfolder, and FormClosing checks that each exists
                ' before deleting it.
                My.Computer.FileSystem.DeleteDirectory(BGMTempFolderPath, FileIO.DeleteDirectoryOption.DeleteAllContents)

            End If

            If My.Computer.FileSystem.DirectoryExists(VoiceTempFolderPath) Then

                My.Computer.FileSystem.DeleteDirectory(VoiceTempFolderPath, FileIO.DeleteDirectoryOption.DeleteAllContents)

            End If

            ' A game with no Data\BGM folder gets no BGM cache folder at all; the same rule holds
            ' for Data\Voice just below.
            If My.Computer.FileSystem.DirectoryExists(DataFolderPath + "\BGM") Then

                My.Computer.FileSystem.CreateDirectory(BGMTempFolderPath)

            End If

            If My.Computer.FileSystem.DirectoryExists(DataFolderPath + "\Voice") Then

                My.Computer.FileSystem.CreateDirectory(VoiceTempFolderPath)

            End If

            'UserSetting復元処理
            Call Crypto.Decryption(LocalAppFolderPath, "UserSetting.dat", CryptoKey)
            ' Decryption reads the copy in the local folder, but the deserializer reads from
            ' TempFolderPath, so the decrypted UserSetting.dat is taken from there. It stays there
            ' until the deletions after MsgDraw is built. MakeLocalAppFolder must have run first
            ' so the local copy exists.
            Call XmlSerialize.U_DeSerialize(TempFolderPath + "\UserSetting.dat", us)

            'GameSetting復元処理
            Call Crypto.Decryption(DataFolderPath, "GameSetting.dat", CryptoKey)

            'Tittle前処理（Tittle時に必要となる各種設定処理等）
            Call ReadTittleFormSetting()
            ' Each Read...Setting and Read...Img call reopens the decrypted GameSetting.dat in
            ' TempFolderPath and scans only its own tagged section, so all six must finish before
            ' that file is deleted further down. resol_size from the title section and
            ' stand_pic_size from the common section must both be known before SetCtrlProperty
            ' derives positions from them.
            Call ReadGameFormCommonSetting()
            ' Besides colours and sounds, this reader sets ThumbnailCount and sizes the
            ' GameSetting thumbnail arrays, which ControlSetting needs to build album pages, so it
            ' has to run before ControlSetting.
            Call ReadExtraFormSetting()

            'ファイルから引き出した設定を元に各々フォーム上のコントロール配置処理
            Call SetCtrlProperty()

            'Lite版の制限設定
            Call LiteVersionSetting()
            ' LiteVersionSetting runs after the readers so its values win over the settings file.
            ' It also runs before ControlSetting, so ExtraMode 0 skips building the album controls
            ' and TrialMode True makes the link label visible.
            Call ControlSetting()

            'フォームサイズに見合うリサイズ処理
            Call FormResize()

            '各種画像の読み込み
            Call ReadTittleFormImg()
            ' Images are loaded only after ControlSetting and FormResize. ReadExtraFormImg writes
            ' into the ExtraBgPic pages and thumbnail boxes that ControlSetting creates, and
            ' ImageCopy sizes each copy from the target box's current size.
            Call ReadGameFormCommonImg()
            Call ReadExtraFormImg()

            'MsgWindowフォント設定（Deserialize後）
            '解像度に合わせたフォントサイズの設定
            Dim MW_FontSize, MW_Margin As Integer
            ' Font size and inner margin follow the screen height: 480 gives 10 and 12, 600 gives
            ' 13 and 15, and any other height, for example 768, falls to 16 and 19.
            If GameSetting.Resol_Size.Height = 480 Then

                MW_FontSize = 10
                MW_Margin = 12

            ElseIf GameSetting.Resol_Size.Height = 600 Then

                MW_FontSize = 13
                MW_Margin = 15

            Else

                MW_FontSize = 16
                MW_Margin = 19

            End If

            ' MW_FontStyle comes from msgwnd_fontstyle in the common section, so the font can only
            ' be built after ReadGameFormCommonSetting. FormClosing disposes this font when the
            ' game quits from the title screen.
            GameSetting.MW_Font = New Font("MS UI Gothic", MW_FontSize, GameSetting.MW_FontStyle)
            GameSetting.MW_Margin = MW_Margin

            'MsgDrawクラスインスタンス作成
            md_MsgWnd = New MsgDraw(MsgWndPic, TempMsgWndPic, MW_FramePic, GameSetting.MW_Margin, GameSetting.MW_Font, GameSetting.MW_FontColor, GameSetting.MW_ShadowOpt, GameSetting.MW_ShadowColor)

            '不要なデータ削除
            Dim LineText As String
            ' Neither decrypted settings file is read again after this: UserSetting.dat has been
            ' deserialized into us, and every GameSetting reader has finished.
            My.Computer.FileSystem.DeleteFile(TempFolderPath + "\UserSetting.dat")
            My.Computer.FileSystem.DeleteFile(TempFolderPath + "\GameSetting.dat")

            'EventScript
            Call Crypto.Decryption(DataFolderPath, "EventScript.dat", CryptoKey)
            ' The script is read with the system's default ANSI code page, so the decrypted file
            ' has to be in that encoding for its text and the Japanese label names to compare
            ' correctly.
            Dim sr_Script As New StreamReader(TempFolderPath + "\EventScript.dat", System.Text.Encoding.Default)

            'スクリプトを一括読み込み
            Do While sr_Script.EndOfStream = False
                LineText = sr_Script.ReadLine()

                '無効行（スクリプト判定以前の行）
                If LineText <> "" And Not "<event>" = LineText And Not "</event>" = LineText Then

                    ' Blank lines and the bare <event> and </event> markers are dropped. Every
                    ' other line, label lines included, is kept in file order, so an index into
                    ' ExeEventScript is the line pointer that ScriptProcessing, label searches and
                    ' save points all share.
                    ExeEventScript.Items.Add(LineText)

                End If

            Loop
            sr_Script.Close()

            '不要なファイル削除
            My.Computer.FileSystem.DeleteFile(TempFolderPath + "\EventScript.dat")

            '選択肢行のメッセージかき集め処理
            Call SelectScriptConv()

            'セーブデータ復元========================================================================================================

            'イベントスクリプトを調べラベルがある場合ユーザー設定ファイルを読み込みセーブデータ領域にラベル名の情報がある場合、
            'ラベルフラグをキープする
            '
            '条件判定から以下の場合、セーブデータの再構築を行う
            '
            '　（１）Save.datがない場合
            '　（２）ゲーム名に変更があった場合

            Call SetEventAdminInfo()

        Else

            ' Reached when any of the three required files is missing from the Data folder. The
            ' message tells the player that settings built by the authoring tool are needed.
            MessageBox.Show("このファイルは『ツクって ADV!! Lite』で作成されたゲームを起動するためのプログラムです。" & _
                                vbNewLine & _
                                "ゲーム起動には別途『ツクって ADV!! Lite』でビルドされた設定ファイルが必要です。" _
                            , "警告", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            ' Closing from inside Load skips all later setup. FormClosing then sees ShownForm 0
            ' with MeStartingFlag still False and writes nothing.
            Me.Close()

        End If

    End Sub

    ''' <summary>
    ''' Liteの制限を満たす為にUser設定データの偽装を行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LiteVersionSetting()

        ' Overrides the values read from GameSetting.dat. ExtraMode 0 keeps the album button
        ' hidden in TittleFormShown and skips the album controls in ControlSetting, VoiceOpt is
        ' turned off, and TrialMode True makes ControlSetting show the link label.
        GameSetting.ExtraMode = 0
        GameSetting.VoiceOpt = False
        GameSetting.TrialMode = True

    End Sub

    ''' <summary>
    ''' 選択肢行のメッセージかき集め処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelectScriptConv()

        Dim i As Integer
        Dim pointer As Integer
        Dim TempStr As String
        Dim ConvStr As String
        Dim FindFlag As Boolean
        Dim count As Integer

        ' Runs once after the script list is filled and before SetEventAdminInfo, checking every
        ' line.
        For i = 0 To ExeEventScript.Items.Count - 1

            ' IndexOf = 0 matches only lines that begin with the command; a "select;" later in a
            ' line is ignored.
            pointer = CStr(ExeEventScript.Items(i)).IndexOf("select;")

            If pointer = 0 Then

                ' The first nine characters are the command and the opening <" of the first
                ' choice, so the work string starts at the first choice's text.
                TempStr = CStr(ExeEventScript.Items(i)).Substring(9)
                ConvStr = ""
                FindFlag = False
                count = 0

                Do While Not FindFlag

                    ' For select;<"A":L1>,<"B":L2>,<"C":L3> the loop moves A":L1>,<" and then
                    ' B":L2>,<" into ConvStr, counting two separators, and leaves C":L3> in
                    ' TempStr.
                    pointer = TempStr.IndexOf(">,<" + """")
                    If pointer > -1 Then

                        ' Remove(pointer + 4) keeps the chunk together with its four-character
                        ' separator >,<" and Substring(pointer + 4) continues just after it.
                        ConvStr += TempStr.Remove(pointer + 4)
                        TempStr = TempStr.Substring(pointer + 4)
                        count += 1

                    Else

                        ' Only lines with three or more choices, that is two or more separators,
                        ' are rewritten. The new line is the same nine-character prefix, followed
                        ' by the gathered chunks and the remaining tail.
                        If count >= 2 Then

                            ' Removing and inserting at the same index keeps the list length and
                            ' every other line's index unchanged, so the For bound and the line
                            ' pointers stay valid.
                            ExeEventScript.Items.RemoveAt(i)
                            ExeEventScript.Items.Insert(i, ("select;<""" + ConvStr + TempStr))

                        End If

                        FindFlag = True

                    End If

                Loop

            End If

        Next

    End Sub

    ''' <summary>
    ''' "C:\Users\(username)"/AppData/Local　フォルダパスを取得，Gameフォルダがない場合作成
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MakeLocalAppFolder()

        ' The folder name is the last segment of the executable's directory: for ...\Games\MyStory
        ' it is MyStory. Each game copy therefore gets its own folder under the per-user local
        ' application data folder.
        Dim CharPos As Integer
        Dim FolderName As String
        CharPos = My.Application.Info.DirectoryPath.LastIndexOfAny("\/".ToCharArray())
        FolderName = My.Application.Info.DirectoryPath.Substring(CharPos + 1)
        ' An empty last segment, which happens when the directory path ends in a separator, falls
        ' back to the name Game.
        If FolderName = "" Then

            FolderName = "Game"

        End If

        LocalAppFolderPath = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\Selleza\" + FolderName

        ' The shipped default settings seed the per-user copy only when none exists. After that,
        ' Load decrypts the user's copy, which FormClosing rewrites.
        If Not My.Computer.FileSystem.FileExists(LocalAppFolderPath + "\UserSetting.dat") Then

            My.Computer.FileSystem.CopyFile(GetMyPath() + "Data\UserSetting.dat", LocalAppFolderPath + "\UserSetting.dat", True)

        End If


    End Sub

    ''' <summary>
    ''' MsgDraw.LoadPicture()の為に必要なファイルパスを取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetMyPath() As String

        ' Application.StartupPath normally has no trailing separator. Adding one lets callers
        ' append names such as Data directly: C:\Game becomes C:\Game\ and then C:\Game\Data.
        Dim st As String

        st = Application.StartupPath

        If st.EndsWith("\") = False Then

            st += "\"

        End If

        Return st

    End Function

    ''' <summary>
    ''' EventScriptの構造を調べ新規データ作成または、
    ''' 新規データに含まれるラベル名フラグ情報の反映を行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetEventAdminInfo()

        '■========EventScriptのラベル情報出力(AdminLabel関連)

        'AdminLabel数
        Dim LabelCount As Integer = 0

        'EventScriptのラベル情報格納処理（新規Saveデータ作成に必要）
        For i As Integer = 0 To ExeEventScript.Items.Count - 1

            Dim TempStr As String = CStr(ExeEventScript.Items(i))

            ' A label line has the form <label NAME> at the very start of the line; closing
            ' </label NAME> lines do not match.
            If TempStr.IndexOf("<label ") = 0 Then

                'Label数Up
                LabelCount += 1

                ' Both arrays grow by one per label with Preserve, so names and flags stay
                ' index-aligned in script order, and every flag starts False for this session.
                ' Later code reads AdminLabelName.Length, so the script is expected to hold at
                ' least one label.
                ReDim Preserve AdminLabelName(LabelCount - 1)
                ReDim Preserve AdminLabelFlag(LabelCount - 1)

                ' Substring(7) drops "<label " and Remove drops the closing >, so <label メイン>
                ' yields メイン.
                TempStr = TempStr.Substring(7)
                TempStr = TempStr.Remove(TempStr.Length - 1)

                AdminLabelName(LabelCount - 1) = TempStr
                AdminLabelFlag(LabelCount - 1) = False

            End If

        Next

        'セーブデータ存在チェック
        If My.Computer.FileSystem.FileExists(LocalAppFolderPath + "\Save.dat") Then

            'セーブデータ存在＝＞Save.dat復元
            Call Crypto.Decryption(LocalAppFolderPath, "Save.dat", CryptoKey)
            ' Same decrypt-then-deserialize pattern as UserSetting.dat. In the merge branch below,
            ' the plain Save.dat in TempFolderPath is deleted once the merge is done.
            Call XmlSerialize.S_DeSerialize(TempFolderPath + "\Save.dat", sd)

            'ゲーム名チェック
            If (sd.GameTittle <> Text) Then

                '異なっていた場合、セーブデータの再構築を行う
                Call SaveDataReSetting()

            Else

                '値が存在した場合、そのまま格納する
                ReDim TempLabelName(sd.SaveLabelName.Length - 1)
                ' Text was set from game_tittle by ReadTittleFormSetting, so a changed game title
                ' rebuilds the save and drops stored progress. Here the titles match: sd's arrays
                ' are about to be re-dimensioned without Preserve, which empties them, so the
                ' saved names and flags are first copied to the Temp arrays.
                ReDim TempLabelFlag(sd.SaveLabelFlag.Length - 1)

                'データ復元
                For i As Integer = 0 To TempLabelName.Length - 1

                    TempLabelName(i) = sd.SaveLabelName(i)
                    TempLabelFlag(i) = sd.SaveLabelFlag(i)

                Next

                'データ復元後、イベントスクリプトに含まれるラベルラインフラグとセーブデータをマージ

                '配列の再構築
                ReDim sd.SaveLabelName(AdminLabelName.Length - 1)
                ' After this, sd.SaveLabelName and SaveLabelFlag have exactly one slot per current
                ' script label, in AdminLabelName's order. SetExeLabelFlag and GetExeLabelFlag
                ' rely on this when they use one index for both arrays.
                ReDim sd.SaveLabelFlag(AdminLabelFlag.Length - 1)

                '各ADMIN配列に対応する一時データの有無を調べ有る場合、一時データのフラグ値を引き継ぐ
                Dim FindFlag As Boolean
                Dim j As Integer
                ' Matching is by name. With script labels [メイン, A, B] and saved [メイン=True, B=True,
                ' C=True], the result is [True, False, True]; C, no longer in the script, is
                ' dropped.
                For i As Integer = 0 To AdminLabelName.Length - 1

                    FindFlag = False

                    For j = 0 To TempLabelName.Length - 1

                        ' Only the first equal name counts, so if the save held a name twice, the
                        ' earlier entry's flag is used.
                        If AdminLabelName(i) = TempLabelName(j) Then

                            FindFlag = True

                            Exit For

                        End If

                    Next

                    '一時データが存在
                    If FindFlag Then

                        ' The saved flag goes only into sd; AdminLabelFlag stays False.
                        ' AdminLabelFlag therefore records labels reached in this session, while
                        ' sd.SaveLabelFlag keeps the lifetime record that GetExeLabelFlag reads.
                        sd.SaveLabelName(i) = TempLabelName(j)
                        sd.SaveLabelFlag(i) = TempLabelFlag(j)

                    Else

                        '新規データ
                        sd.SaveLabelName(i) = AdminLabelName(i)
                        sd.SaveLabelFlag(i) = AdminLabelFlag(i)

                    End If

                Next

                '不要なファイル削除
                My.Computer.FileSystem.DeleteFile(TempFolderPath + "\Save.dat")

            End If

        Else

            '新規データ作成処理
            Call SaveDataReSetting()

        End If

    End Sub

    ''' <summary>
    ''' Save.dat内のAdminLabelNameの情報に合わせて再構築する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SaveDataReSetting()

        ' Builds sd from scratch, both on first run and when the stored game title differs;
        ' lifetime progress, the clear flag and every slot are reset. SaveCount must already be
        ' set, which SetCtrlProperty does earlier in Load.
        sd.VersionInfo = 101
        ' Storing the current title is what lets the next launch's title check accept this save.
        sd.GameTittle = Text
        ReDim sd.SaveLabelName(AdminLabelName.Length - 1)
        ReDim sd.SaveLabelFlag(AdminLabelFlag.Length - 1)

        For i As Integer = 0 To sd.SaveLabelName.Length - 1

            sd.SaveLabelName(i) = AdminLabelName(i)
            sd.SaveLabelFlag(i) = AdminLabelFlag(i)

        Next

        sd.GameClearFlag = False

        ' Each per-slot array has SaveCount entries. The stand arrays are jagged, with three
        ' entries per slot matching the centre, left and right positions.
        ReDim sd.SavePoint_StandImg(GameSetting.SaveCount - 1)
        ReDim sd.SavePoint_StandPic_ZOrder(GameSetting.SaveCount - 1)
        ReDim sd.SavePoint_AdminLabelName(GameSetting.SaveCount - 1)
        ReDim sd.SavePoint_AdminLabelFlag(GameSetting.SaveCount - 1)

        ReDim sd.SavePoint_DateTime(GameSetting.SaveCount - 1)
        ReDim sd.SavePoint_ExeLabelName(GameSetting.SaveCount - 1)
        ReDim sd.SavePoint_LineNo(GameSetting.SaveCount - 1)
        ReDim sd.SavePoint_Script(GameSetting.SaveCount - 1)

        ReDim sd.SavePoint_EventBGM(GameSetting.SaveCount - 1)
        ReDim sd.SavePoint_MainImg(GameSetting.SaveCount - 1)
        ReDim sd.SavePoint_FaceImg(GameSetting.SaveCount - 1)

        For i As Integer = 0 To GameSetting.SaveCount - 1

            ReDim sd.SavePoint_StandImg(i)(2)
            ReDim sd.SavePoint_StandPic_ZOrder(i)(2)
            ReDim sd.SavePoint_AdminLabelName(i)(AdminLabelName.Length - 1)
            ReDim sd.SavePoint_AdminLabelFlag(i)(AdminLabelFlag.Length - 1)

            sd.SavePoint_DateTime(i) = "--/--/-- --:--"
            sd.SavePoint_ExeLabelName(i) = ""
            sd.SavePoint_LineNo(i) = 1
            sd.SavePoint_Script(i) = ""

            sd.SavePoint_EventBGM(i) = "Nothing"
            sd.SavePoint_MainImg(i) = "Nothing"
            sd.SavePoint_FaceImg(i) = "Nothing"

            For j As Integer = 0 To 2

                sd.SavePoint_StandImg(i)(j) = "Nothing"
                ' Layer j holds position j, the same identity order that GameSettingFormat starts
                ' a run with.
                sd.SavePoint_StandPic_ZOrder(i)(j) = j

            Next

            For j As Integer = 0 To sd.SavePoint_AdminLabelName(i).Length - 1

                ' Each slot snapshots every label name with its current session flag; during
                ' startup all AdminLabelFlag values are still False.
                sd.SavePoint_AdminLabelName(i)(j) = AdminLabelName(j)
                sd.SavePoint_AdminLabelFlag(i)(j) = AdminLabelFlag(j)

            Next

        Next

    End Sub

    ''' <summary>
    ''' Size構造体の取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetSizeStructure(ByVal SizeStr As String) As Size

        ' Parses "width,height". Each comma-separated piece before the last overwrites the width,
        ' so only the final two numbers count: "640,480" gives 640x480 and "1,2,3" gives 2x3. A
        ' string with no comma sets only the height, and non-numeric text makes CInt throw.
        Dim FindFlag As Boolean = False
        Dim SizeWidth, commaPoint, SizeHeight As Integer

        Do While Not FindFlag

            commaPoint = SizeStr.IndexOf(",")

            '幅を取り出し、残った方を高さとする
            If commaPoint > -1 Then

                SizeWidth = CInt(SizeStr.Remove(commaPoint))
                SizeStr = SizeStr.Substring(commaPoint + 1)

            Else

                SizeHeight = CInt(SizeStr)
                FindFlag = True

            End If

        Loop

        Return New Size(SizeWidth, SizeHeight)

    End Function

    ''' <summary>
    ''' Point構造体の取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetPointStructure(ByVal PosStr As String) As Point

        ' Same parsing as GetSizeStructure, but for "x,y": "10,20" gives (10, 20), and the last
        ' piece is always Y.
        Dim FindFlag As Boolean = False
        Dim PosX, commaPoint, PosY As Integer

        Do While Not FindFlag

            commaPoint = PosStr.IndexOf(",")

            'x座標Remove()
            If commaPoint > -1 Then

                PosX = CInt(PosStr.Remove(commaPoint))
                PosStr = PosStr.Substring(commaPoint + 1)

            Else

                PosY = CInt(PosStr)
                FindFlag = True

            End If

        Loop

        Return New Point(PosX, PosY)

    End Function

    ''' <summary>
    ''' Argb色空間からColor構造体への変換を行う
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ColorFromArgb(ByVal ArgbStr As String) As Color

        ' Expects "alpha,red,green,blue" with each value from 0 to 255; CByte throws outside that
        ' range or on non-numeric text.
        Dim ArgbValue(3) As Byte
        Dim FindFlag As Boolean = False
        Dim i As Integer = 0

        Do While Not FindFlag

            Dim commaPoint As Integer = ArgbStr.IndexOf(",")

            'AlphaRemove()
            If commaPoint > -1 Then

                ' Pieces fill ArgbValue in order, so a fifth comma-separated piece would index
                ' past the four-element array.
                ArgbValue(i) = CByte(ArgbStr.Remove(commaPoint))
                ArgbStr = ArgbStr.Substring(commaPoint + 1)
                i += 1

            Else

                ' Missing trailing parts stay 0: "255,10" gives alpha 255, red 10, green 0 and
                ' blue 0, while "255,0,0,0" is opaque black.
                ArgbValue(i) = CByte(ArgbStr)
                FindFlag = True

            End If

        Loop

        'ArgbValue(0) = Alpha
        'ArgbValue(1) = R
        'ArgbValue(2) = G
        'ArgbValue(3) = B
        Return Color.FromArgb(ArgbValue(0), ArgbValue(1), ArgbValue(2), ArgbValue(3))

    End Function

    ''' <summary>
    ''' フォームクローズイベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'タイトル画面
        If ShownForm = 0 Then

            ' MeStartingFlag becomes True only once the title has been reached, so a close on
            ' Load's missing-file path writes nothing. Quitting from the title is the only path
            ' that saves settings and removes the temporary files.
            If MeStartingFlag Then

                'UserSettingSerialize
                us.VersionInfo = 101
                sd.VersionInfo = 101
                ' us holds the sound and option values changed through OptionForm, which every
                ' right-click handler gives this same instance.
                Call XmlSerialize.U_Serialize(TempFolderPath + "\UserSetting.dat", us)

                '暗号化処理
                Call Crypto.Encryption("UserSetting.dat", CryptoKey)

                'Saveデータシリアライズ
                Call XmlSerialize.S_Serialize(TempFolderPath + "\Save.dat", sd)
                '暗号化処理
                Call Crypto.Encryption("Save.dat", CryptoKey)

                'BGM停止（MciSound）
                ms.BGM_Stop()

                'フォントメモリ開放
                GameSetting.MW_Font.Dispose()

                '最終的な不要ファイル削除
                My.Computer.FileSystem.DeleteFile(TempFolderPath + "\UserSetting.dat")
                My.Computer.FileSystem.DeleteFile(TempFolderPath + "\Save.dat")
                ' Errors while removing the temporary folder and the media caches are swallowed,
                ' so a file still in use cannot stop the window from closing.
                Try

                    My.Computer.FileSystem.DeleteDirectory(TempFolderPath, FileIO.DeleteDirectoryOption.DeleteAllContents)

                    If My.Computer.FileSystem.DirectoryExists(BGMTempFolderPath) Then

                        My.Computer.FileSystem.DeleteDirectory(BGMTempFolderPath, FileIO.DeleteDirectoryOption.DeleteAllContents)

                    End If

                    If My.Computer.FileSystem.DirectoryExists(VoiceTempFolderPath) Then

                        My.Computer.FileSystem.DeleteDirectory(VoiceTempFolderPath, FileIO.DeleteDirectoryOption.DeleteAllContents)

                    End If
                Catch ex As Exception


                End Try


            End If

        Else

            '各描画画面分岐処理

            'イベント，スタッフロール中
            If ShownForm = 1 Or ShownForm = 2 Then

                '画面遷移確認メッセージ格納
                Dim MsgStr As String
                ' From the event or staff-roll screen, closing never quits: both answers cancel
                ' the close. Yes goes back to the title or, during album play, to the album page
                ' the scene came from.
                If ExtraPlayFlag = False Then

                    MsgStr = "タイトル"

                Else

                    MsgStr = "おまけ（アルバム）画面"

                End If

                Dim res As DialogResult = MessageBox.Show(MsgStr + "に戻りますか？", "ゲーム中断", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If res = Windows.Forms.DialogResult.Yes Then

                    'クローズ処理にならないよう無効化
                    e.Cancel = True

                    'メッセージ描画タイマーを停止し、停止時点で表示されているメッセージをすべて描画
                    If md_MsgWnd.MW_Drawing Then

                        md_MsgWnd.DrawMsgTimer.Enabled = False
                        md_MsgWnd.MW_Drawing = False

                    End If

                    'イベント待機中の場合、音を停止する
                    ms.BGM_Stop()
                    ' All three sound channels stop before the title or album BGM starts. The
                    ' album branch replays GameSetting.ExtraBGM itself rather than calling
                    ' ExtraEventEndSetting.
                    ms.SE_Stop()
                    ms.Voice_Stop()

                    'クローズ処理
                    SelectEffectTimer.Enabled = False
                    StaffrollTimer.Enabled = False
                    MainPic.Visible = False
                    EventShowFlag = False

                    ' TittleFormShown resets the title state and sets ShownForm to 0, so the next
                    ' close from there saves and quits.
                    If Not ExtraPlayFlag Then

                        Call TittleFormShown()

                    Else

                        ' SelectPageIndex is not changed during album play, so the page the scene
                        ' was started from reappears.
                        ExtraBgPic(SelectPageIndex).Visible = True
                        ShownForm = 3
                        ms.BGM_Play(GameSetting.ExtraBGM, True)

                    End If

                ElseIf res = Windows.Forms.DialogResult.No Then

                    e.Cancel = True

                End If

            ElseIf Not BtnClickFlag Then

                ' On the album screen, Yes hides the current page and returns to the title. While
                ' a button sound is still pending (BtnClickFlag), the close is cancelled without
                ' asking.
                Dim res As DialogResult = MessageBox.Show("タイトルに戻りますか？", "ゲーム中断", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If res = Windows.Forms.DialogResult.Yes Then

                    e.Cancel = True
                    ExtraBgPic(SelectPageIndex).Visible = False

                    'タイトル面初期化処理
                    Call TittleFormShown()

                ElseIf res = Windows.Forms.DialogResult.No Then

                    e.Cancel = True

                End If

            Else

                e.Cancel = True

            End If

        End If

    End Sub

    ''' <summary>
    ''' キーダウン時に呼び出されるイベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MainForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        '表示ページ内の先頭・末尾サムネイルインデックス
        Dim FirstThumbnailIndex, LastThumbnailIndex As Integer

        'Shiftキー押下状態
        Dim ShiftPressed As Boolean = False

        'キーはフォームで処理する（KeyPreview：フォーカスのあるリンクラベルには渡さない）
        e.Handled = True

        'キー押下状態を示すフラグが降りている場合
        If Not PressKey Then

            'Esc押下時の処理は常に有効（ゲーム終了）
            If e.KeyCode = Keys.Escape Then

                ' Escape is handled before PressKey is set and goes through FormClosing like the
                ' window's close box: quit and save from the title, a return prompt on other
                ' screens.
                Me.Close()

            Else

                ' PressKey stays True until KeyUp, so the repeated KeyDown events of a held key
                ' are ignored and each press acts once.
                PressKey = True

                'ShownFormにより色々と分岐
                Select Case ShownForm

                    'タイトル画面
                    Case 0

                        ' ChoiceBtnNo is -1 for no button, 0 for Start, 1 for Exit and 2 for
                        ' Extra; the hover and leave handlers set the same values.
                        If Not BtnClickFlag Then

                            If e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Then

                                ' Moving forward: from -1 the first press lands on Start. From
                                ' Exit it goes to Extra when that button is shown, otherwise it
                                ' wraps to Start, and from Extra (case 3) it wraps to Start.
                                Select Case ChoiceBtnNo + 1

                                    Case 0
                                        ChoiceBtnNo = 0

                                    Case 1
                                        ChoiceBtnNo = 1

                                    Case 2

                                        If ExtraBtnPic.Visible Then

                                            ChoiceBtnNo = 2

                                        Else

                                            ChoiceBtnNo = 0

                                        End If

                                    Case 3
                                        ChoiceBtnNo = 0

                                End Select

                                ' Putting the pointer at the button's centre lets the hover and
                                ' leave handlers swap in the rollover image, so keyboard and mouse
                                ' show the same selection.
                                Select Case ChoiceBtnNo

                                    Case 0

                                        Cursor.Position = StartBtnPic.PointToScreen(New Point(CInt(StartBtnPic.Width / 2), CInt(StartBtnPic.Height / 2)))

                                    Case 1

                                        Cursor.Position = ExitBtnPic.PointToScreen(New Point(CInt(ExitBtnPic.Width / 2), CInt(ExitBtnPic.Height / 2)))

                                    Case 2

                                        Cursor.Position = ExtraBtnPic.PointToScreen(New Point(CInt(ExtraBtnPic.Width / 2), CInt(ExtraBtnPic.Height / 2)))

                                End Select

                            ElseIf e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Then

                                ' Moving back: from -1 (case -2) it lands on Start, and from Start
                                ' (case -1) it wraps to Extra when shown, otherwise to Exit. Exit
                                ' goes back to Start and Extra to Exit.
                                Select Case ChoiceBtnNo - 1

                                    Case -2
                                        ChoiceBtnNo = 0

                                    Case -1

                                        If ExtraBtnPic.Visible Then

                                            ChoiceBtnNo = 2

                                        Else

                                            ChoiceBtnNo = 1

                                        End If

                                    Case 0
                                        ChoiceBtnNo = 0

                                    Case 1
                                        ChoiceBtnNo = 1

                                End Select

                                Select Case ChoiceBtnNo

                                    Case 0

                                        Cursor.Position = StartBtnPic.PointToScreen(New Point(CInt(StartBtnPic.Width / 2), CInt(StartBtnPic.Height / 2)))

                                    Case 1

                                        Cursor.Position = ExitBtnPic.PointToScreen(New Point(CInt(ExitBtnPic.Width / 2), CInt(ExitBtnPic.Height / 2)))

                                    Case 2

                                        Cursor.Position = ExtraBtnPic.PointToScreen(New Point(CInt(ExtraBtnPic.Width / 2), CInt(ExtraBtnPic.Height / 2)))

                                End Select

                            ElseIf e.KeyCode = Keys.Enter Then

                                ' Enter does nothing until a button is chosen. Each Enter routine
                                ' only plays the title sound and leaves the rest to its timer.
                                If ChoiceBtnNo > -1 Then

                                    Select Case ChoiceBtnNo

                                        Case 0

                                            Call StartBtn_Enter()

                                        Case 1

                                            Call ExitBtn_Enter()

                                        Case 2

                                            Call ExtraBtn_Enter()

                                    End Select

                                End If

                            End If

                        End If

                    'イベント画面
                    Case 1

                        ' With no choice menu open, Enter advances the story exactly like a left
                        ' click in MsgWndPic_MouseUp, so the two paths should be changed together.
                        If Not SelectFlag Then

                            '処理待機中の場合

                            If e.KeyCode = Keys.Enter Then

                                ' While a message is still being typed, the first Enter only sets
                                ' MW_Cancel; the script resumes on a later Enter, once drawing has
                                ' stopped.
                                If md_MsgWnd.MW_Drawing Then

                                    '未描画メッセージをクリア
                                    md_MsgWnd.MW_Cancel = True

                                Else

                                    ms.Voice_Stop()

                                    '描画表示が終了している
                                    If EventShowFlag Then

                                        'スクリプト再開
                                        Dim WaitExitOpt As Boolean = ScriptProcessing()

                                        ' ScriptProcessing returns True only for exit, or for
                                        ' extra_exit during album play. A wait or select returns
                                        ' False and leaves the screen waiting for input.
                                        If WaitExitOpt Then

                                            If md_MsgWnd.MW_Drawing Then

                                                md_MsgWnd.DrawMsgTimer.Enabled = False
                                                md_MsgWnd.MW_Drawing = False

                                            End If

                                            ' In the story, an exit ends the game: the clear flag
                                            ' is saved, which unlocks the album button when
                                            ' ExtraMode is 1, and the staff roll starts. In album
                                            ' play it only returns to the album.
                                            If Not ExtraPlayFlag Then

                                                ms.Voice_Stop()
                                                ms.BGM_Stop()

                                                sd.GameClearFlag = True

                                                'ゲームデータ書き込み
                                                Call WriteSaveData()

                                                'スタッフロール開始
                                                Call DrawStaffroll()

                                            Else

                                                ExtraEventEndSetting()

                                            End If

                                        End If

                                    End If

                                End If

                            End If

                        Else

                            '選択中の場合

                            '選択演出中
                            If SelectEffectTimer.Enabled Then

                                ' Keys are ignored during the blink effect, so the chosen entry
                                ' cannot change before SelectEffectTimer jumps to its label.
                                Exit Sub

                            End If

                            If e.KeyCode = Keys.Down Then

                                ' In the story every choice can be selected, and Down stops at the
                                ' last one without wrapping. In album play only choices whose
                                ' label was reached, where SelectStr(i, 2) is "True", can take the
                                ' cursor.
                                If Not ExtraPlayFlag Then

                                    If ChoiceSelectNo + 1 <= SelectStr.GetLength(0) - 1 Then

                                        ChoiceSelectNo += 1
                                        Call DrawSelectStrRect()

                                    End If

                                Else

                                    Dim TempChoiceNo As Short = ChoiceSelectNo

                                    If ChoiceSelectNo > -1 Then

                                        ' Scans downward for the next reachable choice. With flags
                                        ' [True, False, True] and the cursor on 0, Down skips 1
                                        ' and lands on 2; if none is left, the cursor stays put.
                                        Do While TempChoiceNo < SelectStr.GetLength(0) - 1

                                            TempChoiceNo += 1

                                            If CBool(SelectStr(TempChoiceNo, 2)) Then
                                                ChoiceSelectNo = TempChoiceNo
                                                Call DrawSelectStrRect()
                                                Exit Do
                                            End If
                                        Loop

                                    End If

                                End If

                            ElseIf e.KeyCode = Keys.Up Then

                                ' Up mirrors Down: it stops at the first choice in the story and
                                ' skips unreached choices in album play.
                                If Not ExtraPlayFlag Then

                                    If ChoiceSelectNo - 1 >= 0 Then
                                        ChoiceSelectNo -= 1
                                        Call DrawSelectStrRect()

                                    End If

                                Else

                                    Dim TempChoiceNo As Short = ChoiceSelectNo

                                    If ChoiceSelectNo > -1 Then

                                        Do While TempChoiceNo > 0

                                            TempChoiceNo -= 1

                                            If CBool(SelectStr(TempChoiceNo, 2)) Then

                                                ChoiceSelectNo = TempChoiceNo
                                                Call DrawSelectStrRect()
                                                Exit Do

                                            End If
                                        Loop

                                    End If

                                End If

                            ElseIf e.KeyCode = Keys.Enter Then

                                'クリックされた選択肢が無効な場合メッセージを出す
                                If ChoiceSelectNo > -1 Then

                                    ' The click sound and a blink of the chosen entry come before
                                    ' the jump. BlinkCount 3 gives four blink steps, and the label
                                    ' runs on the fifth tick.
                                    ms.SE_Play(GameSetting.ClickSE)

                                    BlinkCount = 3

                                    SelectEffectTimer.Enabled = True

                                Else

                                    ' ChoiceSelectNo is -1 only when album play found no reached
                                    ' choice. After the notice, the scene ends and the album page
                                    ' returns.
                                    Dim res As DialogResult = MessageBox.Show("表示されている選択肢のイベントは未閲覧のため選択出来ません", "ゲーム中断", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                                    If res = Windows.Forms.DialogResult.OK Then

                                        EventShowFlag = False
                                        ExtraEventEndSetting()

                                    End If

                                End If


                            End If

                        End If

                    'おまけ画面（各種背景）
                    Case 2

                        'SKIP

                    'おまけ画面（サムネイル・ボタン表示等）
                    Case 3

                        If Not BtnClickFlag Then

                            '表示ページ内のサムネイル範囲を調べる
                            Dim FindFlag As Boolean = False
                            Dim PageThumbnailCount As Integer

                            ' ThumbnailAddPageIndex rises in steps of nine thumbnails, so the
                            ' matching indexes are contiguous and the scan can stop at the first
                            ' miss after a match. With 20 thumbnails, page 1 gives first 9 and
                            ' last 17, and page 2 gives 18 and 19.
                            For i As Integer = 0 To GameSetting.ThumbnailAddPageIndex.Length - 1

                                If GameSetting.ThumbnailAddPageIndex(i) = SelectPageIndex Then

                                    If Not FindFlag Then

                                        FirstThumbnailIndex = i
                                        LastThumbnailIndex = i
                                        FindFlag = True

                                    Else

                                        LastThumbnailIndex = i

                                    End If

                                ElseIf FindFlag Then

                                    Exit For

                                End If

                            Next

                            PageThumbnailCount = LastThumbnailIndex - FirstThumbnailIndex + 1

                            If e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Then

                                ' Arrow keys wrap inside the page: Right on the last thumbnail
                                ' returns to the first, and Left on the first goes to the last. A
                                ' page with a single thumbnail ignores them.
                                If PageThumbnailCount > 1 Then

                                    If SelectThumbnailIndex + 1 <= LastThumbnailIndex Then

                                        SelectThumbnailIndex += 1

                                    Else

                                        SelectThumbnailIndex = FirstThumbnailIndex

                                    End If

                                    Call ThumbnailChange()
                                    Cursor.Position = ThumbnailPic(SelectThumbnailIndex).PointToScreen(New Point(CInt(ThumbnailPic(SelectThumbnailIndex).Width / 2), CInt(ThumbnailPic(SelectThumbnailIndex).Height / 2)))

                                End If

                            ElseIf e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Then

                                If PageThumbnailCount > 1 Then

                                    If SelectThumbnailIndex - 1 >= FirstThumbnailIndex Then

                                        SelectThumbnailIndex -= 1

                                    Else

                                        SelectThumbnailIndex = LastThumbnailIndex

                                    End If

                                    Call ThumbnailChange()
                                    Cursor.Position = ThumbnailPic(SelectThumbnailIndex).PointToScreen(New Point(CInt(ThumbnailPic(SelectThumbnailIndex).Width / 2), CInt(ThumbnailPic(SelectThumbnailIndex).Height / 2)))

                                End If

                            ElseIf e.KeyCode = Keys.Enter Then

                                ' ThumbnailBtn_Enter itself refuses thumbnails whose scene is not
                                ' viewable.
                                Call ThumbnailBtn_Enter()

                            ElseIf e.KeyCode = Keys.PageUp Then

                                ' PageUp moves to the next, higher page and PageDown to the
                                ' previous one. The index changes first because NextPageChange and
                                ' PrevPageChange work out the page to hide from the new index.
                                If SelectPageIndex + 1 <= PageCount - 1 Then

                                    SelectPageIndex += 1
                                    Call NextPageChange()

                                End If

                            ElseIf e.KeyCode = Keys.PageDown Then

                                If SelectPageIndex - 1 >= 0 Then

                                    SelectPageIndex -= 1
                                    Call PrevPageChange()

                                End If

                            End If

                        End If

                End Select

            End If

        End If

    End Sub

    ''' <summary>
    ''' キーアップ時に呼び出されるイベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MainForm_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        'キー押下状態の解除
        If PressKey Then

            ' Clearing the flag lets the next KeyDown act again.
            PressKey = False

        End If

    End Sub

    ''' <summary>
    ''' フォームShownイベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MainForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Mono still raises Shown after Load has closed the form for want of Data.
        If IsDisposed Then Exit Sub

        ' ReadTittleFormImg sets PRFlag only when pr_img names an image. In that case the title
        ' appears only after PR_FadeOutTimer has faded the logo out.
        If GameSetting.PRFlag Then

            PRPic.Visible = True

            'フェードアウトタイマーのスタート
            PR_FadeOutTimer.Enabled = True

        Else

            ' Reaching the title sets MeStartingFlag, which lets FormClosing save when the game
            ' quits.
            MeStartingFlag = True
            Call TittleFormShown()

        End If

    End Sub

#End Region

#Region "初期配置"

    ''' <summary>
    ''' ファイルから引き出した設定を元に各々フォーム上のコントロール配置処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetCtrlProperty()

        ' Places in design units, which ControlResize scales by DrawRatio, as the editor lays them
        ' out at ratio r (480 high 1, 600 high 1.25, else 1.6): at 640x480 the message
        ' window is (12, 383) 523x85 with the face box (543, 383) 85x85 to its right, the staff roll
        ' (49, 59) 535x360, and the stands stand on the bottom edge centred on W/2, W/4 and 3W/4.
        Dim W As Integer = GameSetting.Resol_Size.Width
        Dim H As Integer = GameSetting.Resol_Size.Height
        Dim r As Double = If(H = 480, 1, If(H = 600, 1.25, 1.6))

        ' At 800x600, r is 1.25. The message window is (15, 479) and 654x106, the face box is
        ' (679, 479) and 106x106, and the staff roll is (61, 74) and 669x450. The Double results
        ' are rounded to the nearest integer, with halves going to even, when converted for Point
        ' and Size.
        GameSetting.MsgWnd_Point = New Point(12 * r, H - 97 * r)
        GameSetting.MsgWnd_Size = New Size(W - 117 * r, 85 * r)
        GameSetting.FacePic_Point = New Point(W - 97 * r, GameSetting.MsgWnd_Point.Y)
        GameSetting.FacePic_Size = New Size(85 * r, 85 * r)

        GameSetting.Staffroll_Point = New Point(49 * r, 59 * r)
        GameSetting.Staffroll_Size = New Size(W - 105 * r, 360 * r)

        ' StandPic_Size comes from stand_pic_size in the common section, so
        ' ReadGameFormCommonSetting must run before this method.
        Dim sw As Integer = GameSetting.StandPic_Size.Width
        Dim sy As Integer = H - GameSetting.StandPic_Size.Height
        ' The three entries match StandPic = {CenterStandPic, LeftStandPic, RightStandPic}: index
        ' 0 is centre, 1 left and 2 right, as in the position number of set_stand_img. A stand 300
        ' wide on an 800-wide screen gets x values 250, 50 and 450, with its bottom on the
        ' screen's bottom edge.
        GameSetting.StandPic_Point = New Point() {New Point(W / 2 - sw / 2, sy), New Point(W / 4 - sw / 2, sy), New Point(W * 3 / 4 - sw / 2, sy)}

        ' SavePic_MouseMove tests 16 slots. The list bitmap grows with the message font, and the
        ' dialog adds the 6x27 border that FormResize allows for the main window.
        GameSetting.SaveCount = 16
        ' At r 1 the list bitmap is 324x278 and the dialog 330x305. The Save and Load menu
        ' handlers multiply SaveForm_Size by DrawRatio when they open the dialog.
        GameSetting.SavePic_Size = New Size(324 * r, 278 * r)
        GameSetting.SaveForm_Size = New Size(GameSetting.SavePic_Size.Width + 6, GameSetting.SavePic_Size.Height + 27)

    End Sub

    ''' <summary>
    '''  各種フォームのタイトル描画に必要なコントロールをタイトル背景に配置する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ControlSetting()

        Me.BackColor = Color.Black

        'タイトル背景イメージ内に置くPictureBoxオブジェクトを配置
        TittlePic.Controls.Add(Ro_StartBtnPic)
        TittlePic.Controls.Add(Ro_ExitBtnPic)
        TittlePic.Controls.Add(Ro_ExtraBtnPic)

        ' Controls added earlier sit in front in the child order, so each rollover box lies above
        ' its normal box. The hover and leave handlers then switch Visible between the two boxes
        ' of a pair.
        TittlePic.Controls.Add(StartBtnPic)
        TittlePic.Controls.Add(ExitBtnPic)
        TittlePic.Controls.Add(ExtraBtnPic)

        'タイトル背景イメージ
        TittlePic.Controls.Add(FreeLicenseLinkLabel)
        ' The whole label text becomes one link, whose data FreeLicenseLinkLabel_LinkClicked
        ' passes to Process.Start.
        FreeLicenseLinkLabel.Links.Add(0, FreeLicenseLinkLabel.Text.Length, "http://tsukutte.example/")
        FreeLicenseLinkLabel.LinkVisited = True

        '■初期表示分PictureBoxオブジェクトの描画

        'StartBtnは初期状態で描画する必要がある為
        StartBtnPic.Visible = True

        'Exitボタンを描画
        ExitBtnPic.Visible = True

        'フリー配布ゲームの場合リンク表示
        If GameSetting.TrialMode Then

            ' LiteVersionSetting has set TrialMode to True before this runs, so the label is
            ' shown.
            FreeLicenseLinkLabel.Visible = True

        End If


        '■イベント画面

        'フォームに配置するPictureBoxオブジェクトのコントロール化
        MainPic.Controls.Add(MsgWndPic)
        ' As children of MainPic, the message window, face box, staff roll and menu strip are
        ' drawn over the scene picture and are hidden whenever MainPic is hidden.
        MainPic.Controls.Add(FacePic)
        MainPic.Controls.Add(StaffrollPic)

        'MenuStripをコントロール化
        MainPic.Controls.Add(MenuStrip)

        '立ち絵PictureBox配列
        StandPic = New PictureBox() {CenterStandPic, LeftStandPic, RightStandPic}

        '■おまけ画像専用コントロールの追加
        If GameSetting.ExtraMode > 0 Then

            'ページ数の算出（1ページ9枚）
            If ThumbnailCount Mod 9 > 0 Then

                ' Nine thumbnails per page, rounded up: 20 thumbnails give 20 \ 9 + 1 = 3 pages,
                ' while 18 give exactly 2.
                PageCount = ThumbnailCount \ 9 + 1

            Else

                PageCount = ThumbnailCount \ 9

            End If

            'ThumbnailCountが0だった場合でも1ページは用意する
            If PageCount = 0 Then

                ' With no thumbnails the album still gets one empty page, so ExtraBgPic(0) exists
                ' for ExtraFormShown and the close handler.
                PageCount = 1

            End If

            'ページ数分の背景を定義
            ReDim ExtraBgPic(PageCount - 1)
            ' Each page gets one background, one page counter, one PREV and one NEXT label. The
            ' array index equals the page index, which the Tag values of the PREV and NEXT labels
            ' rely on.
            ReDim SelectPageLabel(PageCount - 1)
            ReDim PrevPageLinkLabel(PageCount - 1)
            ReDim NextPageLinkLabel(PageCount - 1)

            '定義したPictureBoxオブジェクト実体化（Tagに対象オブジェクト要素番号を設定）
            For i As Integer = 0 To PageCount - 1

                ' MakePictureBox and MakeLabel receive array slots ByRef and store new controls in
                ' them. MakeLabel reads PageCount for the counter text, so PageCount must already
                ' be final here.
                MakePictureBox(ExtraBgPic(i), "ExtraBgPic_", i)

                MakeLabel(SelectPageLabel(i), "SelectPageLabel_", i)

                MakeLabel(PrevPageLinkLabel(i), "PrevPageLinkLabel_", i)
                MakeLabel(NextPageLinkLabel(i), "NextPageLinkLabel_", i)

                '初期背景色用意
                ExtraBgPic(i).BackColor = GameSetting.ExtraBgColor

                'ExtraFormに関する各マウスアップイベント
                AddHandler ExtraBgPic(i).MouseUp, AddressOf ExtraBgPic_MouseUp

                'ページ移動ラベルのマウスアップイベント
                AddHandler PrevPageLinkLabel(i).MouseUp, AddressOf PrevPageLinkLabel_MouseUp
                ' Controls created at runtime cannot use Handles, so each page's events are
                ' attached here. One handler serves every page and tells them apart by Tag.
                AddHandler NextPageLinkLabel(i).MouseUp, AddressOf NextPageLinkLabel_MouseUp

            Next

            'サムネイルボタン（サムネイルが無ければ1枚だけ用意）
            If ThumbnailCount > 0 Then

                ReDim ThumbnailPic(ThumbnailCount - 1)
                ReDim ThumbnailBtnPic(ThumbnailCount - 1)
                ReDim Ro_ThumbnailBtnPic(ThumbnailCount - 1)

                For i As Integer = 0 To ThumbnailCount - 1

                    MakePictureBox(ThumbnailPic(i), "ThumbnailPic_", i)

                    MakePictureBox(ThumbnailBtnPic(i), "ThumbnailBtnPic_", i)
                    MakePictureBox(Ro_ThumbnailBtnPic(i), "Ro_ThumbnailBtnPic_", i)

                Next

            Else

                ' Without thumbnails, one hidden placeholder trio is made so the later loops over
                ' ThumbnailPic have exactly one element, matching the one-element arrays from
                ' SetThumbnailSetting.
                ReDim ThumbnailPic(0)
                ReDim ThumbnailBtnPic(0)
                ReDim Ro_ThumbnailBtnPic(0)

                MakePictureBox(ThumbnailPic(0), "ThumbnailPic_", 0)
                MakePictureBox(ThumbnailBtnPic(0), "ThumbnailBtnPic_", 0)
                MakePictureBox(Ro_ThumbnailBtnPic(0), "Ro_ThumbnailBtnPic", 0)

            End If

            '作成したPictureBoxコントロールの配置
            Me.Controls.AddRange(ExtraBgPic)

            'コントロール内へのサムネイルボタンコントロール配置
            Dim ControlIndex As Integer

            ' Walks the thumbnails in order; indexes 0, 9, 18 and so on open a new page, so page p
            ' holds indexes 9p to 9p+8.
            For i As Integer = 0 To ThumbnailPic.Length - 1

                If i Mod 9 = 0 Then

                    If i = 0 Then

                        '初期状態で必要なため
                        ControlIndex = 0

                        ExtraBgPic(ControlIndex).Controls.Add(SelectPageLabel(ControlIndex))
                        ExtraBgPic(ControlIndex).Controls.Add(PrevPageLinkLabel(ControlIndex))
                        ExtraBgPic(ControlIndex).Controls.Add(NextPageLinkLabel(ControlIndex))

                        SelectPageLabel(ControlIndex).Visible = True

                        ' The first page shows NEXT only when a second page exists, and it never
                        ' shows PREV.
                        If PageCount > 1 Then

                            NextPageLinkLabel(ControlIndex).Visible = True

                        End If

                    Else

                        ControlIndex += 1

                        ExtraBgPic(ControlIndex).Controls.Add(SelectPageLabel(ControlIndex))
                        ExtraBgPic(ControlIndex).Controls.Add(PrevPageLinkLabel(ControlIndex))
                        ExtraBgPic(ControlIndex).Controls.Add(NextPageLinkLabel(ControlIndex))

                        PrevPageLinkLabel(ControlIndex).Visible = True
                        SelectPageLabel(ControlIndex).Visible = True

                        ' Later pages always show PREV, and every page except the last shows NEXT.
                        If ControlIndex < PageCount - 1 Then

                            NextPageLinkLabel(ControlIndex).Visible = True

                        End If

                    End If

                End If

                ' The rollover box is added first and so lies above the button box, which lies
                ' above ThumbnailPic. ThumbnailPic stays hidden and is only the image source that
                ' ExtraFormShown copies from.
                ExtraBgPic(ControlIndex).Controls.Add(Ro_ThumbnailBtnPic(i))
                ExtraBgPic(ControlIndex).Controls.Add(ThumbnailBtnPic(i))
                ExtraBgPic(ControlIndex).Controls.Add(ThumbnailPic(i))

                '表示
                ThumbnailBtnPic(i).Visible = True

                ' This page map drives the keyboard ranges in MainForm_KeyDown and the choice of
                ' first thumbnail in PrevPageChange and NextPageChange.
                GameSetting.ThumbnailAddPageIndex(i) = ControlIndex

                'それぞれの背景枠色、背景色の設定
                ThumbnailPic(i).BorderStyle = BorderStyle.FixedSingle
                ThumbnailBtnPic(i).BorderStyle = BorderStyle.FixedSingle
                Ro_ThumbnailBtnPic(i).BorderStyle = BorderStyle.FixedSingle
                Ro_ThumbnailBtnPic(i).Cursor = Cursors.Hand

                'サムネイルに関する各マウスイベント
                AddHandler ThumbnailBtnPic(i).MouseHover, AddressOf ThumbnailBtnPic_MouseHover
                AddHandler Ro_ThumbnailBtnPic(i).MouseUp, AddressOf Ro_ThumbnailBtnPic_MouseUp

            Next

        End If

    End Sub

    ''' <summary>
    ''' 引数で渡されたPictureBoxオブジェクトの内容を設定
    ''' </summary>
    ''' <param name="p">実体化対象PictureBox</param>
    ''' <param name="pName">オブジェクト名称ベース</param>
    ''' <param name="pTag">オブジェクトに割り当てる数値（通常要素番号等）</param>
    ''' <remarks></remarks>
    Private Sub MakePictureBox(ByRef p As PictureBox, ByVal pName As String, ByVal pTag As Integer)

        'フォームに配置する表示対象となるPictureBoxオブジェクトの定義
        p = New PictureBox

        'プロパティ設定
        p.Name = pName + CStr(pTag)
        ' A transparent back colour and StretchImage let the picture fill whatever size later
        ' layout gives the box; 30x30 at the origin is only a starting value.
        p.BackColor = Color.Transparent
        p.SizeMode = PictureBoxSizeMode.StretchImage
        p.Location = New Point(0, 0)
        p.Size = New Size(30, 30)
        ' Tag holds the array index; ThumbnailBtnPic_MouseHover reads it back to set
        ' SelectThumbnailIndex.
        p.Tag = pTag

        '開始時点では不可視であることが望ましい（表示後に表示有効化）
        p.Visible = False

    End Sub

    ''' <summary>
    ''' エクストラ画面頁数情報表示コントロールのプロパティ設定
    ''' </summary>
    ''' <param name="l">実体化対象Label</param>
    ''' <param name="lName">オブジェクト名称ベース</param>
    ''' <param name="i">オブジェクトに割り当てる数値（通常要素番号等）</param>
    ''' <remarks></remarks>
    Private Sub MakeLabel(ByRef l As Label, ByVal lName As String, ByVal i As Integer)

        'Labelオブジェクトの定義
        l = New Label

        ' The name base decides the label's role. PREV and NEXT get the link colour and a hand
        ' cursor, and any other base becomes the page counter.
        l.Name = lName + CStr(i)
        l.AutoSize = True
        l.BackColor = Color.Transparent
        l.Location = New Point(0, 0)

        'PREVボタン
        If lName = "PrevPageLinkLabel_" Then

            l.Cursor = Cursors.Hand
            l.ForeColor = GameSetting.LinkColor
            l.Text = "<<PREV"

            'NEXTボタン
        ElseIf lName = "NextPageLinkLabel_" Then

            l.Cursor = Cursors.Hand
            l.ForeColor = GameSetting.LinkColor
            l.Text = "NEXT>>"

            'ページ表示
        Else

            ' The page counter text is 1-based: page index 1 of 3 reads "2 / 3".
            l.ForeColor = GameSetting.SelectPageColor
            l.Text = CStr(i + 1) + " / " + CStr(PageCount)

        End If

        ' Tag keeps the 0-based page index; the PREV and NEXT handlers compute the target page as
        ' Tag - 1 or Tag + 1.
        l.Tag = i

        l.Visible = False

    End Sub

#End Region

#Region "タイトル処理"

    ''' <summary>
    ''' PR画像表示処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PR_FadeOutTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PR_FadeOutTimer.Tick

        '処理停止
        Me.PR_FadeOutTimer.Enabled = False

        'フェードアウト
        Call PictureDraw.FadeOut(PRPic, PRPic.Image, 1)

        '背景色描画
        Call PictureDraw.DrawBackColor(PRPic)

        '待機
        Thread.Sleep(1000)

        ' The timer is switched off first, so this runs only once. The fade, the background fill
        ' and the one-second Sleep all run on the UI thread, which handles no input until the
        ' title appears.
        MeStartingFlag = True
        PRPic.Visible = False


        'タイトル表示
        Call TittleFormShown()

    End Sub

    ''' <summary>
    ''' タイトル画面表示前の設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TittleFormShown()

        'ボタン選択状態初期化
        ChoiceBtnNo = -1

        'おまけ画面描画フラグオフ
        ExtraPlayFlag = False
        ' ExtraMode 0 never shows the album button. ExtraMode 1 shows it only after finishing the
        ' story has set sd.GameClearFlag, and ExtraMode 2 always shows it.
        If GameSetting.ExtraMode = 1 Then

            'おまけモード1の場合、Save.datのGameClearFlagがTrueの場合ビュー変更
            If sd.GameClearFlag Then

                ExtraMode_Enabled = True
                ExtraBtnPic.Visible = True

            End If

        ElseIf GameSetting.ExtraMode = 2 Then

            ExtraMode_Enabled = True
            ExtraBtnPic.Visible = True

        End If

        'タイトル描画（文字列・ボタン）
        Call DrawStartBtnPic()
        ' The three draws rebuild each title button over a backdrop of the other buttons, so they
        ' reflect the ExtraMode_Enabled value just decided.
        Call DrawExitBtnPic()
        Call DrawExtraBtnPic()

        'Tittleフォーム描画
        TittlePic.Visible = True

        ShownForm = 0

        'BGM再生
        ms.BGM_Play(GameSetting.TittleBGM, True)

    End Sub

    ''' <summary>
    ''' Startボタンの描画
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DrawStartBtnPic()

        ' TempTittleBtnPic is a scratch surface. Each Draw...BtnPic paints the other buttons'
        ' images at their own positions into a fresh bitmap and passes that bitmap to CompoundPic
        ' together with the button's own image.
        With TempTittleBtnPic

            .Refresh()
            'ビットマップイメージ定義/PictureBoxオブジェクトに登録
            .Image = New Bitmap(TempTittleBtnPic.Width, TempTittleBtnPic.Height)

            'グラフィックオブジェクトの具現化
            Dim g As Graphics
            g = Graphics.FromImage(.Image)

            '背景画像の描画
            If ExtraMode_Enabled Then

                ' The album button is part of the backdrop only when album mode is enabled.
                g.DrawImage(ExtraPic.Image, ExtraBtnPic.Left, ExtraBtnPic.Top, ExtraBtnPic.Width, ExtraBtnPic.Height)

            End If

            g.DrawImage(ExitPic.Image, ExitBtnPic.Left, ExitBtnPic.Top, ExitBtnPic.Width, ExitBtnPic.Height)

            'Startボタン設定
            CompoundPic(StartBtnPic, StartPic.Image, .Image)
            CompoundPic(Ro_StartBtnPic, Ro_StartPic.Image, .Image)

            'リソース解放
            g.Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Exitボタンの描画
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DrawExitBtnPic()

        With TempTittleBtnPic

            .Refresh()
            'ビットマップイメージ定義/PictureBoxオブジェクトに登録
            .Image = New Bitmap(TempTittleBtnPic.Width, TempTittleBtnPic.Height)

            'グラフィックオブジェクトの具現化
            Dim g As Graphics
            g = Graphics.FromImage(.Image)

            '背景画像の描画
            If ExtraMode_Enabled Then

                g.DrawImage(ExtraPic.Image, ExtraBtnPic.Left, ExtraBtnPic.Top, ExtraBtnPic.Width, ExtraBtnPic.Height)

            End If


            ' ExitBtnPic is composed before the Start image is painted in, so its backdrop holds
            ' only the album button, while Ro_ExitBtnPic, composed afterwards, also contains
            ' Start.
            CompoundPic(ExitBtnPic, ExitPic.Image, .Image)

            g.DrawImage(StartPic.Image, StartBtnPic.Left, StartBtnPic.Top, StartBtnPic.Width, StartBtnPic.Height)
            CompoundPic(Ro_ExitBtnPic, Ro_ExitPic.Image, .Image)

            'リソース解放
            g.Dispose()


        End With

    End Sub

    ''' <summary>
    ''' Extraボタンの描画
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DrawExtraBtnPic()


        With TempTittleBtnPic

            .Refresh()
            'ビットマップイメージ定義/PictureBoxオブジェクトに登録
            .Image = New Bitmap(TempTittleBtnPic.Width, TempTittleBtnPic.Height)

            'グラフィックオブジェクトの具現化
            Dim g As Graphics
            g = Graphics.FromImage(.Image)

            '背景画像の描画
            g.DrawImage(ExitPic.Image, ExitBtnPic.Left, ExitBtnPic.Top, ExitBtnPic.Width, ExitBtnPic.Height)
            g.DrawImage(StartPic.Image, StartBtnPic.Left, StartBtnPic.Top, StartBtnPic.Width, StartBtnPic.Height)

            ' The plain album button gets a direct copy of ExtraPic rather than a composite; only
            ' its rollover image uses the Exit and Start backdrop.
            ImageCopy(ExtraPic, ExtraBtnPic)


            CompoundPic(Ro_ExtraBtnPic, Ro_ExtraPic.Image, .Image)

            'リソース解放
            g.Dispose()


        End With

    End Sub

    ''' <summary>
    ''' Startボタンマウスアップイベント(タイトル）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Ro_StartBtnPic_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ro_StartBtnPic.MouseUp

        ' Clicks arrive on the rollover box because hovering has already made it the visible one.
        If e.Button = Windows.Forms.MouseButtons.Left Then

            Call StartBtn_Enter()

        End If

    End Sub

    ''' <summary>
    ''' Startボタン押下時処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub StartBtn_Enter()

        '他のボタンが押されていない場合
        If Not BtnClickFlag Then

            'クリック状態にする
            BtnClickFlag = True

            'クリックされた事をプレイヤーへ認知してもらうため、短い音を流し、終了を待ってから処理を行う
            ms.SE_Play(GameSetting.TittleSE)

            'クリック後の処理を行う為のタイマーをスタートする
            PlayStartTimer.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' ゲームスタートに向けSE再生が終了し完了している事を確認するためのタイマー
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PlayStartTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayStartTimer.Tick

        '再生終了
        If ms.SEPlaying = False Then

            'SE待機処理停止
            PlayStartTimer.Enabled = False

            'SE未設定時は待機する
            If GameSetting.TittleSE = "Nothing" Then

                '待機
                Thread.Sleep(1000)

            End If

            'クリック状態解除
            BtnClickFlag = False

            'Startボタンを描画
            StartBtnPic.Visible = True
            ' The timer polls ms.SEPlaying; when no title sound is set ("Nothing"), a one-second
            ' Sleep takes its place. Restoring the normal Start image makes the title look right
            ' on the next visit before the event screen opens.
            Ro_StartBtnPic.Visible = False

            'BGM停止
            ms.BGM_Stop()

            'タイトル描画消去
            TittlePic.Visible = False

            'イベント画面表示
            GameFormShown()


        End If

    End Sub

    ''' <summary>
    ''' Exitボタンマウスアップイベント（タイトル)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Ro_ExitBtnPic_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ro_ExitBtnPic.MouseUp

        ' Exit goes through ExitTimer, which closes the form once the sound has ended. FormClosing
        ' then saves, since ShownForm is still 0.
        If e.Button = Windows.Forms.MouseButtons.Left Then

            ExitBtn_Enter()

        End If

    End Sub

    ''' <summary>
    ''' Exitボタン押下時処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ExitBtn_Enter()

        '他のボタンが押されていない場合
        If Not BtnClickFlag Then

            'クリック状態にする
            BtnClickFlag = True

            'クリックされた事をプレイヤーへ認知してもらうため、短い音を流し、終了を待ってから処理を行う
            ms.SE_Play(GameSetting.TittleSE)

            'クリック後の処理を行う為のタイマーをスタートする
            ExitTimer.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' ゲーム終了に向けSE再生が終了し完了している事を確認するためのタイマー
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ExitTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitTimer.Tick

        '再生終了
        If ms.SEPlaying = False Then

            'SE待機処理停止
            Me.ExitTimer.Enabled = False

            'フォームクローズ
            Me.Close()

        End If

    End Sub

    ''' <summary>
    ''' Extraボタンマウスアップイベント（タイトル)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Ro_ExtraBtnPic_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ro_ExtraBtnPic.MouseUp

        If e.Button = Windows.Forms.MouseButtons.Left Then

            ExtraBtn_Enter()

        End If

    End Sub

    ''' <summary>
    ''' Extraボタン押下時処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ExtraBtn_Enter()

        '他のボタンが押されていない場合
        If Not BtnClickFlag Then

            'クリック状態にする
            BtnClickFlag = True

            'クリックされた事をプレイヤーへ認知してもらうため、短い音を流し、終了を待ってから処理を行う
            ms.SE_Play(GameSetting.TittleSE)

            'クリック後の処理を行う為のタイマーをスタートする
            ExtraTimer.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Extra処理に向けSE再生が終了し完了している事を確認するためのタイマー
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ExtraTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtraTimer.Tick

        '再生終了
        If ms.SEPlaying = False Then

            'SE待機処理停止
            ExtraTimer.Enabled = False

            'SE未設定時は待機する
            If GameSetting.TittleSE = "Nothing" Then

                '待機
                Thread.Sleep(1000)

            End If

            'クリック状態解除
            BtnClickFlag = False

            'Extraボタンを描画
            ExtraBtnPic.Visible = True
            ' Same sound wait as PlayStartTimer_Tick; the normal Extra image is restored, the
            ' title hides and ExtraFormShown builds the album.
            Ro_ExtraBtnPic.Visible = False

            'Tittle画面を消去する
            TittlePic.Visible = False
            Call ExtraFormShown()


        End If

    End Sub

    ''' <summary>
    ''' Startボタンマウスホバーイベント（タイトル）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub StartBtnPic_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartBtnPic.MouseHover

        If Not BtnClickFlag Then

            ' Hovering sets the same ChoiceBtnNo the arrow keys use, and it is ignored while a
            ' click is pending.
            ChoiceBtnNo = 0 'StartBtn

            Ro_StartBtnPic.Visible = True
            StartBtnPic.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Startボタンマウスリーブイベント（タイトル）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Ro_StartBtnPic_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ro_StartBtnPic.MouseLeave

        If Not BtnClickFlag Then

            ' Leaving a button clears the keyboard selection too, so the next arrow key starts
            ' again from Start or its neighbour.
            ChoiceBtnNo = -1

            StartBtnPic.Visible = True
            Ro_StartBtnPic.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Exitボタンマウスホバーイベント（タイトル）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ExitBtnPic_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitBtnPic.MouseHover

        If Not BtnClickFlag Then

            ChoiceBtnNo = 1 'ExitBtn
            Ro_ExitBtnPic.Visible = True
            ExitBtnPic.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Exitボタンマウスリーブイベント（タイトル)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Ro_ExitBtnPic_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ro_ExitBtnPic.MouseLeave

        If Not BtnClickFlag Then

            ChoiceBtnNo = -1
            ExitBtnPic.Visible = True
            Ro_ExitBtnPic.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Extraボタンマウスホバーイベント（タイトル）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ExtraBtnPic_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtraBtnPic.MouseHover

        If Not BtnClickFlag Then

            ChoiceBtnNo = 2 'ExtraBtn
            Ro_ExtraBtnPic.Visible = True
            ExtraBtnPic.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Extraボタンマウスリーブイベント（タイトル)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Ro_ExtraBtnPic_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ro_ExtraBtnPic.MouseLeave

        If Not BtnClickFlag Then

            ChoiceBtnNo = -1
            ExtraBtnPic.Visible = True
            Ro_ExtraBtnPic.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' 右クリックオプション画面表示（タイトル）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TittlePic_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TittlePic.MouseUp

        ' OptionForm is modal and gets the live ms and us, so the sound and option values changed
        ' in it are the ones FormClosing serializes.
        If Not BtnClickFlag AndAlso e.Button = Windows.Forms.MouseButtons.Right Then

            Dim op As New OptionForm(ms, us)
            op.ShowDialog()

        End If

    End Sub

    ''' <summary>
    ''' LinkLabelアクセス
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FreeLicenseLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles FreeLicenseLinkLabel.LinkClicked

        System.Diagnostics.Process.Start(FreeLicenseLinkLabel.Links(0).LinkData.ToString())

    End Sub

#End Region

#Region "イベント処理・描画"

    ''' <summary>
    ''' メイン画面表示前の設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GameFormShown()

        'メイン画像描画用オブジェクトの初期化
        PictureBoxImgFormat(MainPic)
        ' Every picture used by the event screen gets a fresh blank bitmap, so nothing from an
        ' earlier run or album scene shows through.
        PictureBoxImgFormat(TempMainPic)
        StaffrollPic.Visible = False
        PictureBoxImgFormat(StaffrollPic)

        '顔グラフィック描画用オブジェクトの初期化
        If GameSetting.FacePic_Enabled Then

            'メッセージ枠描画前に初期色で描画しておく
            FacePic.Visible = True

            ' FacePic is blanked only when face graphics are enabled; otherwise it stays hidden
            ' for the whole run.
            PictureBoxImgFormat(FacePic)

        Else

            FacePic.Visible = False

        End If

        'MsgWndの初期化
        MsgWndPic.Visible = True
        md_MsgWnd.DrawMsgStr("")

        'イベント画面描画
        MainPic.Visible = True

        ' ShownForm becomes 1 before the script starts, so key, mouse and close handlers already
        ' treat input as event-screen input.
        ShownForm = 1

        'ゲーム開始時実行設定
        Call GameSettingFormat()

    End Sub

    ''' <summary>
    ''' ゲーム展開前の設定を行う（行数指定・変数の初期化・その他関連プロパティの設定)
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub GameSettingFormat()

        'イベント表示準備完了
        EventShowFlag = True

        '選択状態終了
        SelectFlag = False

        'スタッフロールメッセージ描画関連
        MsgPointer = 0

        'MsgWnd表示状態
        MsgWndDrawFlag = True

        'EventBGM
        EventBGM = "Nothing"

        'MainImg
        MainImg = "Nothing"

        'FaceImg
        FaceImg = "Nothing"

        'ラベルフラグの初期化（ExtraFormからTittleForm遷移後の初期化）
        For i As Integer = 0 To AdminLabelFlag.Length - 1

            ' The result is that every AdminLabelFlag is False: session progress restarts, while
            ' sd.SaveLabelFlag keeps what earlier runs reached.
            For j As Integer = 0 To AdminLabelFlag.Length - 1

                AdminLabelFlag(j) = False

            Next

        Next

        '各立ち絵設定を初期化
        For i As Integer = 0 To 2

            ' Stand layers return to identity order, position i on layer i. Every position is
            ' marked empty with "Nothing" and its picture blanked.
            TempStandPic_ZOrder(i) = i
            StandPic_ZOrder(i) = i

            StandPicFlag(i) = False
            StandImg(i) = "Nothing"
            PictureBoxImgFormat(StandPic(i))

        Next

        'Exeラベルを検索
        For i As Integer = 0 To ExeEventScript.Items.Count - 1

            ' The story always begins on the line after <label メイン>, which the script has to
            ' contain.
            If "<label メイン>" = CStr(ExeEventScript.Items(i)) Then

                'メイン行＋１がLinePointerの開始地点（メイン内最初のスクリプト行）
                LinePointer = i + 1
                Exit For

            End If

        Next

        'メインの実行が判定されたためラベルフラグを立てる
        Call SetExeLabelFlag("メイン")

        'Script処理
        Dim WaitExitOpt As Boolean = ScriptProcessing()

        'Script処理内で処理終了ステートメント「exit」に当たった場合，終了処理を行う
        If WaitExitOpt Then

            ' This end sequence (finish typing, stop voice and BGM, set the clear flag, write the
            ' save, start the staff roll) is repeated in the key, click, choice and load handlers,
            ' and every copy needs to stay alike.
            If md_MsgWnd.MW_Drawing Then

                md_MsgWnd.DrawMsgTimer.Enabled = False
                md_MsgWnd.MW_Drawing = False

            End If

            ms.Voice_Stop()
            ms.BGM_Stop()

            sd.GameClearFlag = True

            'ゲームデータ書き込み
            Call WriteSaveData()

            'スタッフロール開始
            Call DrawStaffroll()

        End If

    End Sub

    ''' <summary>
    ''' 実行ラベルフラグを立てる
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetExeLabelFlag(ByVal LabelName As String)

        'おまけ再生中の場合、スルー
        If Not ExtraPlayFlag Then

            '実行ラベル名格納
            ExeLabelName = LabelName

            'ライン情報検索の為のポインタを初期化
            LabelLinePointer = 1

            SavePoint_LineNo = 1
            SavePoint_Script = ""

            '該当するラベルインデクスのフラグを立てる
            For i As Integer = 0 To AdminLabelName.Length - 1

                ' Only the first label with this name is marked, in both the session array and sd
                ' at the same index.
                If ExeLabelName = AdminLabelName(i) Then

                    AdminLabelFlag(i) = True
                    'Saveオブジェクト内の値も更新しておく
                    sd.SaveLabelFlag(i) = True

                    Exit For

                End If

            Next

        End If

    End Sub

    ''' <summary>
    ''' 実行ラベルフラグの取得
    ''' </summary>
    ''' <param name="LabelName">ラベル名</param>
    ''' <returns>実行済みの場合Trueを返す</returns>
    ''' <remarks></remarks>
    Private Function GetExeLabelFlag(ByVal LabelName As String) As Boolean

        '該当するラベルインデクスのフラグを返す
        For i As Integer = 0 To AdminLabelName.Length - 1

            If LabelName = AdminLabelName(i) Then

                ' In ExtraMode 2 every label in the script counts as reached. A name that is not
                ' in the script returns False in every mode.
                If GameSetting.ExtraMode = 2 Then

                    Return True

                End If

                ' The lifetime flag in sd is used rather than AdminLabelFlag, so a label reached
                ' in an earlier session also counts.
                Return sd.SaveLabelFlag(i)

            End If

        Next

        Return False

    End Function

    ''' <summary>
    ''' スクリプトから命令を抽出し、実行
    ''' </summary>
    ''' <remarks></remarks>
    Private Function ScriptProcessing() As Boolean

        ' Runs script lines from LinePointer until one pauses or ends the run. wait and select
        ' return False with the pointer kept for resuming, exit returns True, and running past the
        ' last line returns False with nothing left to do.
        While LinePointer <= ExeEventScript.Items.Count - 1

            Dim TempStr As String = CStr(ExeEventScript.Items(LinePointer))
            Dim CommandStr As String
            Dim ParamStr As String

            'セミコロン有ならファイル名等オプションデータが存在する事を保証
            Dim TermIndex As Integer = TempStr.IndexOf(";")
            ' Lines without a semicolon, such as <label ...> and </label ...>, do nothing but
            ' still advance both pointers at NextLine.
            If TermIndex > -1 Then

                'コマンド/オプション切り分け
                CommandStr = TempStr.Remove(TermIndex)
                ParamStr = TempStr.Substring(TermIndex + 1)

                ' CommandStr is the text before the first semicolon and ParamStr is all the rest,
                ' which may hold further semicolons. Unknown commands are skipped.
                Select Case CommandStr

                    Case "set_img"

                        'セーブ・ロードされた時の画像復元用に保持する
                        If Not ExtraPlayFlag Then

                            MainImg = ParamStr

                        End If

                        'イメージアップデート
                        PictureDraw.LoadPicture(MainPic, ParamStr)

                        '立ち絵更新
                        Call ImageCopy(MainPic, TempMainPic)
                        ' TempMainPic keeps the bare scene, and ReDrawStandPic rebuilds MainPic
                        ' from it plus the stands, so a new scene does not remove stands already
                        ' on screen.
                        Call ReDrawStandPic()

                    Case "set_face_img"

                        'セーブ・ロードされた時の画像復元用に保持する
                        If Not ExtraPlayFlag Then

                            FaceImg = ParamStr

                        End If

                        'イメージアップデート
                        PictureDraw.LoadPicture(FacePic, ParamStr)

                    Case "set_txt"

                        'セーブポイントとしてメッセージラインを保持（おまけ中は使わない）
                        If Not ExtraPlayFlag Then

                            ' The line number inside the label and the full line text are the save
                            ' point that the Save dialog can store.
                            SavePoint_LineNo = LabelLinePointer
                            SavePoint_Script = TempStr

                        End If

                        'ウィンドウ描画
                        Call md_MsgWnd.DrawMsgChar(ParamStr)

                    Case "play_bgm"

                        'すでに再生中のBGMが同じ場合再生せずに維持
                        If ms.BGMPlaying And EventBGM = ParamStr Then

                            'すでに再生中のため次の行へ
                            GoTo NextLine

                        Else

                            ' For play_bgm;a.mp3 while a.mp3 is already playing, the music just
                            ' continues. Any other name, or stopped music, starts playback with
                            ' the same True argument the title BGM uses.
                            EventBGM = ParamStr
                            ms.BGM_Play(ParamStr, True)

                        End If

                    Case "play_voice"

                        ms.Voice_Play(ParamStr)

                    Case "wait"

                        'Wait指定されたメッセージを起点に設定
                        If Not ExtraPlayFlag Then

                            '直前のセーブポイントがset_txt行でない場合
                            If SavePoint_Script <> "" Then

                                ' A set_txt save point just before a wait is kept, so loading
                                ' shows that message again. Any other kind of save point, or none
                                ' at all, is replaced by this wait line.
                                TermIndex = SavePoint_Script.IndexOf(";")

                                ' TermIndex is reused here; it now holds the semicolon position in
                                ' SavePoint_Script, not in the current line.
                                If SavePoint_Script.Remove(TermIndex) <> "set_txt" Then

                                    SavePoint_LineNo = LabelLinePointer
                                    SavePoint_Script = TempStr

                                End If

                            Else

                                SavePoint_LineNo = LabelLinePointer
                                SavePoint_Script = TempStr

                            End If

                            ' Both pointers advance here because the Return below skips NextLine.
                            ' Resuming then starts on the line after the wait.
                            LabelLinePointer += 1

                        End If

                        'ウェイト指定
                        LinePointer += 1
                        Return False

                    Case "set_stand_img"

                        ' DrawStandPic expects "file,position", with position 0 for centre, 1 for
                        ' left and 2 for right.
                        DrawStandPic(ParamStr)

                    Case "del_stand_img"

                        ' del_stand_img takes only the position number; CInt throws on other text.
                        DeleteStandPic(CInt(ParamStr))

                    Case "select"
                        '選択肢数
                        Dim SelectCount As Integer = 0
                        ' SelectCount ends as the number of >,<" separators plus one:
                        ' <"Go":L1>,<"Stay":L2> gives 2.
                        Dim FindFlag As Boolean = False
                        Dim TempSelectStr As String = ParamStr

                        If ExtraPlayFlag Then

                            '当該ラインが選択肢の場合フラグは立てず、選択処理のみ行う

                        Else
                            'おまけではない場合のみ必要
                            SavePoint_LineNo = LabelLinePointer
                            ' The select line itself becomes the save point, so loading presents
                            ' the same choices again.
                            SavePoint_Script = TempStr

                        End If
                        '選択肢の数数え事前処理
                        Do While Not FindFlag

                            TermIndex = TempSelectStr.IndexOf(">,<" + """")
                            If TermIndex > -1 Then

                                SelectCount += 1
                                TempSelectStr = TempSelectStr.Substring(TermIndex + 4)

                            Else

                                SelectCount += 1
                                FindFlag = True

                            End If

                        Loop

                        '選択肢２次元配列定義
                        ReDim SelectStr(SelectCount - 1, 2)

                        '選択肢抽出
                        ParamStr = ParamStr.Substring(2)
                        ' Stripping the leading <" and the trailing > leaves Go":L1>,<"Stay":L2.
                        ParamStr = ParamStr.Remove(ParamStr.Length - 1)

                        For i As Integer = 0 To SelectCount - 1

                            ' Each pass cuts one choice at >,<" and splits it at ": into display
                            ' text and label name, so Go":L1 gives "Go" and "L1".
                            TermIndex = ParamStr.IndexOf(">,<" + """")
                            If TermIndex > -1 Then

                                TempSelectStr = ParamStr.Remove(TermIndex)

                                ParamStr = ParamStr.Substring(TermIndex + 4)

                                TermIndex = TempSelectStr.IndexOf("""" + ":")
                                SelectStr(i, 0) = TempSelectStr.Remove(TermIndex)
                                SelectStr(i, 1) = TempSelectStr.Substring(TermIndex + 2)
                                ' Column 2 holds "True" or "False" produced by CStr; the album
                                ' paths turn it back with CBool.
                                SelectStr(i, 2) = CStr(GetExeLabelFlag(SelectStr(i, 1)))

                            Else

                                TermIndex = ParamStr.IndexOf("""" + ":")
                                SelectStr(i, 0) = ParamStr.Remove(TermIndex)
                                SelectStr(i, 1) = ParamStr.Substring(TermIndex + 2)
                                SelectStr(i, 2) = CStr(GetExeLabelFlag(SelectStr(i, 1)))

                            End If

                        Next

                        ' The function returns without advancing LinePointer; SelectEffectTimer
                        ' later moves it to the chosen label's first line.
                        ms.Voice_Stop()

                        '選択肢描画プロセスへのジャンプ
                        Call DrawSelectStr()

                        'ループから抜ける
                        Return False

                    Case "extra_exit"

                        ' Outside album play, extra_exit falls through to NextLine and the story
                        ' continues past it.
                        If ExtraPlayFlag Then

                            EventShowFlag = False
                            Return True

                        End If

                    Case "exit"

                        ' exit ends the run in both modes; the caller decides between the staff
                        ' roll and returning to the album.
                        EventShowFlag = False
                        Return True

                End Select

            End If

' Reached after every command except wait, select and the exits. During album play only
' LinePointer moves, so save-point numbering is left alone.
NextLine:

            '実行ラベルポインタ・行ポインタを進める
            If Not ExtraPlayFlag Then

                LabelLinePointer += 1

            End If

            LinePointer += 1

        End While

        Return False

    End Function

    ''' <summary>
    ''' PictureBoxオブジェクトを空のイメージで初期化する
    ''' </summary>
    ''' <param name="p">初期化対象PictureBoxオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub PictureBoxImgFormat(ByVal p As PictureBox)

        ' The new bitmap starts fully transparent, so the box shows only its back colour; the
        ' Graphics object is created and released without drawing anything.
        Call p.Refresh()  'リフレッシュ

        'ビットマップイメージ定義//PictureBoxオブジェクトに登録
        p.Image = New Bitmap(p.Width, p.Height)

        'グラフィック定義
        Dim TempG As Graphics

        TempG = Graphics.FromImage(p.Image)

        TempG.Dispose()

    End Sub

    ''' <summary>
    ''' PictureboxImage複写
    ''' </summary>
    ''' <param name="p1">Image複写元</param>
    ''' <param name="p2">Image複写先</param>
    ''' <remarks></remarks>
    Private Sub ImageCopy(ByVal p1 As PictureBox, ByVal p2 As PictureBox)

        ' The copy is stretched to p2's current size in a new bitmap, so later changes to p1's
        ' image do not reach p2. p1.Image must be set, since DrawImage throws on Nothing.
        Call p2.Refresh()

        'ビットマップイメージ定義/PictureBoxオブジェクトに登録
        p2.Image = New Bitmap(p2.Width, p2.Height)

        'データコピー
        Dim g As Graphics
        g = Graphics.FromImage(p2.Image)

        g.DrawImage(p1.Image, 0, 0, p2.Width, p2.Height)

        'オブジェクト解放
        g.Dispose()

    End Sub

    ''' <summary>
    ''' キャラクター立ち絵画像を表示する
    ''' </summary>
    ''' <param name="FileName">立ち絵ファイルパス,表示位置番号</param>
    ''' <remarks></remarks>
    Private Sub DrawStandPic(ByVal FileName As String)

        'ファイルパスと表示位置番号を分解
        Dim CommaPos As Integer = FileName.LastIndexOf(",")

        'カンマが存在するか否か
        If CommaPos > -1 Then

            '表示位置番号とファイルパスを切り分ける
            Dim StandPos As Integer = CInt(FileName.Substring(CommaPos + 1))
            ' Splitting at the last comma lets file paths contain commas: "chara\a,b.png,2" gives
            ' the path chara\a,b.png and position 2. A parameter with no comma is ignored
            ' entirely.
            FileName = FileName.Remove(CommaPos)

            'すでに指定の位置に立ち絵が表示されている場合、描画順位の初期化を行わず上書き
            If Not StandPicFlag(StandPos) Then

                ' Only an empty position is brought to the front; replacing the image at an
                ' occupied position keeps its current layer.
                Call ChangeStand_ZOrder(StandPos)

            End If

            'フラグを立てる
            StandPicFlag(StandPos) = True

            'イメージアップデート
            PictureDraw.LoadPicture(StandPic(StandPos), FileName)

            ' Image names are recorded only in story play, so album scenes leave the story's
            ' stored state untouched.
            If Not ExtraPlayFlag Then

                '値を一時保持する
                StandImg(StandPos) = FileName

            End If

            'Z-Orderに従って再描画
            ReDrawStandPic()

        End If

    End Sub

    ''' <summary>
    ''' Z-Orderの再編成
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ChangeStand_ZOrder(ByVal StandPos As Integer)

        '指定された立ち位置を最前面にする

        If TempStandPic_ZOrder(StandPos) < 2 Then

            '一時キープしておく描画順序の再編成（Zオーダー）
            For i As Integer = 0 To 2

                ' TempStandPic_ZOrder maps each position to its layer, with 2 at the front.
                ' Bringing position 0 forward from [0,1,2] sets it to 2 and steps the others down,
                ' giving [2,0,1]; with three positions the layers stay a permutation of 0 to 2.
                If i = StandPos Then

                    '最前面

                    TempStandPic_ZOrder(i) = 2

                Else

                    If TempStandPic_ZOrder(i) > 0 Then

                        TempStandPic_ZOrder(i) -= 1

                    End If

                End If

            Next

        End If

        '描画順に立ち絵の要素番号を並べ直す
        For i As Integer = 0 To 2

            ' StandPic_ZOrder is the inverse, mapping layer to position: [2,0,1] becomes [1,2,0],
            ' so ReDrawStandPic paints left, then right, then centre on top.
            For j As Integer = 0 To 2

                If TempStandPic_ZOrder(j) = i Then

                    StandPic_ZOrder(i) = j
                    Exit For

                End If

            Next

        Next

    End Sub

    ''' <summary>
    ''' 立ち絵画像を削除
    ''' </summary>
    ''' <param name="StandPos">立ち絵表示位置</param>
    ''' <remarks></remarks>
    Private Sub DeleteStandPic(ByVal StandPos As Integer)

        'StandPicFlags更新(False)
        StandPicFlag(StandPos) = False

        ' The layer is left as it was; only the image is blanked and the position marked empty.
        PictureBoxImgFormat(StandPic(StandPos))

        If Not ExtraPlayFlag Then

            '保持している立ち絵情報をクリア
            StandImg(StandPos) = "Nothing"

        End If

        'もう一度描画
        ReDrawStandPic()

    End Sub

    ''' <summary>
    ''' メイン画像に立ち絵をZ-Order順に重ねて再描画する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReDrawStandPic()

        'マージ処理
        With MainPic

            ' MainPic is rebuilt from the bare scene in TempMainPic, then each stand's image is
            ' drawn at its own box's location and size, from back to front.
            .Refresh()
            'ビットマップイメージ定義/PictureBoxオブジェクトに登録
            .Image = New Bitmap(.Width, .Height)

            Dim g As Graphics
            g = Graphics.FromImage(.Image)

            'まず先にTempMainデータ複写
            g.DrawImage(TempMainPic.Image, 0, 0, .Width, .Height)

            'それぞれのZ-Orderの描画
            For i As Integer = 0 To 2

                With StandPic(StandPic_ZOrder(i))

                    g.DrawImage(StandPic(StandPic_ZOrder(i)).Image, .Left, .Top, .Width, .Height)

                End With

            Next

            'リソース解放
            g.Dispose()

        End With

    End Sub

    ''' <summary>
    ''' 影文字列描画
    ''' </summary>
    ''' <param name="g">描画対象Graphicsオブジェクト</param>
    ''' <param name="s">描画対象String</param>
    ''' <param name="fnt">描画対象Fontインスタンス</param>
    ''' <param name="DrawPoint">描画位置Point</param>
    ''' <param name="ShadowOpt">ShaDowオプション有効化判定フラグ</param>
    ''' <param name="ShadowColor">ShaDow描画色</param>
    ''' <remarks></remarks>
    Private Sub DrawShadowText(ByVal g As Graphics, ByVal s As String, ByVal fnt As Font, ByVal DrawPoint As Point, ByVal ShadowOpt As Boolean, ByVal ShadowColor As Color)

        ' Draws only the shadow. Callers pass a point offset by (1, 1) and then draw the main text
        ' on top of it.
        If ShadowOpt Then

            TextRenderer.DrawText(g, s, fnt, DrawPoint, ShadowColor, TextFormatFlags.NoPrefix)

        End If

    End Sub

    ''' <summary>
    ''' MouseMoveイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MsgWndPic_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MsgWndPic.MouseMove

        '選択処理中（クリックエフェクト発生中ではない時）
        If SelectFlag Then

            ' Hovering is ignored during the blink, so the choice already taken stays highlighted.
            If Not SelectEffectTimer.Enabled Then

                Dim MousePt As Point
                ' Choice rectangles are laid out in the unscaled TempMsgWndPic, so the hit test
                ' multiplies them by DrawRatio. At 1.25, a choice at (10, 20) sized 100x18 answers
                ' to x from 12.5 to 137.5 and y from 25 to 47.5 in MsgWndPic.
                MousePt = MsgWndPic.PointToClient(System.Windows.Forms.Cursor.Position)

                '選択肢の数により分岐
                Select Case SelectStr.GetLength(0)

                    '選択肢1
                    Case 1

                        'マウス位置が選択肢の矩形内の場合
                        If MousePt.X >= SelectStrPoint(0).X * GameSetting.DrawRatio And MousePt.X <= (SelectStrPoint(0).X + SelectStrSize(0).Width) * GameSetting.DrawRatio And _
                            MousePt.Y >= SelectStrPoint(0).Y * GameSetting.DrawRatio And MousePt.Y <= (SelectStrPoint(0).Y + SelectStrSize(0).Height) * GameSetting.DrawRatio Then

                            ' Only menus of one to three choices respond to the mouse; with more,
                            ' only the arrow keys move the cursor. In album play an unreached
                            ' choice never takes the cursor.
                            If Not ExtraPlayFlag Then

                                '選択肢を示す数値を設定
                                ChoiceSelectNo = 0
                                DrawSelectStrRect()


                            Else

                                If CBool(SelectStr(0, 2)) Then

                                    '選択肢を示す数値を設定
                                    ChoiceSelectNo = 0
                                    DrawSelectStrRect()

                                End If

                            End If

                        End If

                    ' The tests run in order, so where rectangles overlap, the earlier choice
                    ' wins.
                    Case 2

                        '選択肢1
                        If MousePt.X >= SelectStrPoint(0).X * GameSetting.DrawRatio And MousePt.X <= (SelectStrPoint(0).X + SelectStrSize(0).Width) * GameSetting.DrawRatio And _
                            MousePt.Y >= SelectStrPoint(0).Y * GameSetting.DrawRatio And MousePt.Y <= (SelectStrPoint(0).Y + SelectStrSize(0).Height) * GameSetting.DrawRatio Then

                            If Not ExtraPlayFlag Then

                                '選択肢を示す数値を設定
                                ChoiceSelectNo = 0
                                DrawSelectStrRect()

                            Else

                                If CBool(SelectStr(0, 2)) Then

                                    '選択肢を示す数値を設定
                                    ChoiceSelectNo = 0
                                    DrawSelectStrRect()

                                End If

                            End If

                            '選択肢2
                        ElseIf MousePt.X >= SelectStrPoint(1).X * GameSetting.DrawRatio And MousePt.X <= (SelectStrPoint(1).X + SelectStrSize(1).Width) * GameSetting.DrawRatio And _
                            MousePt.Y >= SelectStrPoint(1).Y * GameSetting.DrawRatio And MousePt.Y <= (SelectStrPoint(1).Y + SelectStrSize(1).Height) * GameSetting.DrawRatio Then

                            If Not ExtraPlayFlag Then

                                ChoiceSelectNo = 1
                                DrawSelectStrRect()

                            Else

                                If CBool(SelectStr(1, 2)) Then

                                    ChoiceSelectNo = 1
                                    DrawSelectStrRect()

                                End If

                            End If

                        End If

                    Case 3

                        '選択肢1
                        If MousePt.X >= SelectStrPoint(0).X * GameSetting.DrawRatio And MousePt.X <= (SelectStrPoint(0).X + SelectStrSize(0).Width) * GameSetting.DrawRatio And _
                            MousePt.Y >= SelectStrPoint(0).Y * GameSetting.DrawRatio And MousePt.Y <= (SelectStrPoint(0).Y + SelectStrSize(0).Height) * GameSetting.DrawRatio Then

                            If Not ExtraPlayFlag Then

                                '選択肢を示す数値を設定
                                ChoiceSelectNo = 0
                                DrawSelectStrRect()

                            Else

                                If CBool(SelectStr(0, 2)) Then

                                    '選択肢を示す数値を設定
                                    ChoiceSelectNo = 0
                                    DrawSelectStrRect()

                                End If

                            End If

                        ElseIf MousePt.X >= SelectStrPoint(1).X * GameSetting.DrawRatio And MousePt.X <= (SelectStrPoint(1).X + SelectStrSize(1).Width) * GameSetting.DrawRatio And _
                                MousePt.Y >= SelectStrPoint(1).Y * GameSetting.DrawRatio And MousePt.Y <= (SelectStrPoint(1).Y + SelectStrSize(1).Height) * GameSetting.DrawRatio Then

                            If Not ExtraPlayFlag Then

                                ChoiceSelectNo = 1
                                DrawSelectStrRect()

                            Else

                                If CBool(SelectStr(1, 2)) Then

                                    ChoiceSelectNo = 1
                                    DrawSelectStrRect()

                                End If

                            End If

                        ElseIf MousePt.X >= SelectStrPoint(2).X * GameSetting.DrawRatio And MousePt.X <= (SelectStrPoint(2).X + SelectStrSize(2).Width) * GameSetting.DrawRatio And _
                        MousePt.Y >= SelectStrPoint(2).Y * GameSetting.DrawRatio And MousePt.Y <= (SelectStrPoint(2).Y + SelectStrSize(2).Height) * GameSetting.DrawRatio Then

                            If Not ExtraPlayFlag Then

                                ChoiceSelectNo = 2
                                DrawSelectStrRect()

                            Else

                                If CBool(SelectStr(2, 2)) Then

                                    ChoiceSelectNo = 2
                                    DrawSelectStrRect()

                                End If

                            End If

                        End If

                End Select

            End If

        End If

    End Sub

    ''' <summary>
    ''' 選択肢展開：選択肢文字列の描画位置・サイズを決めて描画
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DrawSelectStr()

        ' One choice a row in the unscaled TempMsgWndPic (MsgDraw.LayoutSelectStr). Normal play
        ' starts on the first choice, album play on the first one whose label was reached, or on
        ' none (-1) when no label was.
        md_MsgWnd.LayoutSelectStr(SelectStr, SelectStrPoint, SelectStrSize)
        ChoiceSelectNo = -1
        For i As Integer = 0 To SelectStr.GetLength(0) - 1

            ' With album flags [False, True, True], the first reachable choice, 1, is taken; in
            ' story play choice 0 always is.
            If ChoiceSelectNo = -1 And (Not ExtraPlayFlag OrElse CBool(SelectStr(i, 2))) Then

                ChoiceSelectNo = i

            End If

        Next

        ' SelectBlink True keeps the highlight visible until the blink effect toggles it, and
        ' SelectFlag routes key and mouse input to the menu.
        SelectBlink = True
        SelectFlag = True
        Call DrawSelectStrRect()

    End Sub

    ''' <summary>
    ''' 選択肢描画
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DrawSelectStrRect()

        With TempMsgWndPic

            ' Each call repaints the frame and every choice into a new bitmap and shows it in
            ' MsgWndPic, so cursor moves and blink steps are full redraws.
            .Refresh()

            'ビットマップイメージ定義
            .Image = New Bitmap(.Size.Width, .Size.Height)

            Dim g As Graphics
            g = Graphics.FromImage(.Image)

            'フレーム描画
            g.DrawImage(MW_FramePic.Image, 0, 0, .Width, .Height)

            'フレーム内描画
            For i As Integer = 0 To SelectStr.GetLength(0) - 1

                ' The highlight is filled before the text, so the text is drawn on top of it.
                If ChoiceSelectNo = i And SelectBlink Then

                    Using RectBrush As New SolidBrush(GameSetting.MW_RectColor)
                        g.FillRectangle(RectBrush, SelectStrPoint(i).X, SelectStrPoint(i).Y, SelectStrSize(i).Width, SelectStrSize(i).Height)
                    End Using

                End If

                If Not ExtraPlayFlag Then

                    DrawShadowText(g, SelectStr(i, 0), GameSetting.MW_Font, New Point(SelectStrPoint(i).X + 1, SelectStrPoint(i).Y + 1), GameSetting.MW_ShadowOpt, GameSetting.MW_ShadowColor)
                    TextRenderer.DrawText(g, SelectStr(i, 0), GameSetting.MW_Font, SelectStrPoint(i), GameSetting.MW_FontColor, TextFormatFlags.NoPrefix)

                Else

                    If CBool(SelectStr(i, 2)) Then

                        DrawShadowText(g, SelectStr(i, 0), GameSetting.MW_Font, New Point(SelectStrPoint(i).X + 1, SelectStrPoint(i).Y + 1), GameSetting.MW_ShadowOpt, GameSetting.MW_ShadowColor)
                        TextRenderer.DrawText(g, SelectStr(i, 0), GameSetting.MW_Font, SelectStrPoint(i), GameSetting.MW_FontColor, TextFormatFlags.NoPrefix)

                    Else

                        ' Unreached album choices are drawn in light grey over a dark grey shadow,
                        ' the shadow again only when shadows are enabled.
                        DrawShadowText(g, SelectStr(i, 0), GameSetting.MW_Font, New Point(SelectStrPoint(i).X + 1, SelectStrPoint(i).Y + 1), GameSetting.MW_ShadowOpt, Color.DarkGray)
                        TextRenderer.DrawText(g, SelectStr(i, 0), GameSetting.MW_Font, SelectStrPoint(i), Color.Gainsboro, TextFormatFlags.NoPrefix)

                    End If

                End If
            Next

            'リソース解放
            g.Dispose()

            'TempMsgWndPic描画
            MsgWndPic.Image = .Image

        End With

    End Sub

    ''' <summary>
    ''' 選択肢が選択された際の演出タイマー
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SelectEffectTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectEffectTimer.Tick

        '選択肢点滅
        If BlinkCount >= 0 Then

            ' Ticks with BlinkCount 3, 2, 1 and 0 hide, show, hide and show the highlight. The
            ' fifth tick, at -1, stops the timer and jumps to the chosen label.
            Select Case BlinkCount

                Case 3
                    SelectBlink = False
                Case 2
                    SelectBlink = True
                Case 1
                    SelectBlink = False
                Case 0
                    SelectBlink = True

            End Select

            Call DrawSelectStrRect()

            BlinkCount -= 1

        Else

            ' SelectFlag is cleared before the jump, so input after it counts as message advancing
            ' again.
            SelectEffectTimer.Enabled = False
            SelectFlag = False

            ' WaitTempFlag receives ScriptProcessing's result: False means the new label paused on
            ' a wait or select, True that it reached exit.
            Dim WaitTempFlag As Boolean = False
            For i As Integer = 0 To ExeEventScript.Items.Count - 1

                '選択肢条件合致ラベルを検索
                If "<label " + SelectStr(ChoiceSelectNo, 1) + ">" = CStr(ExeEventScript.Items(i)) Then

                    '実行ラベル名設定
                    Call SetExeLabelFlag(SelectStr(ChoiceSelectNo, 1))

                    '待機
                    Thread.Sleep(500)

                    '前に表示されているメッセージを消去
                    md_MsgWnd.DrawMsgStr("")

                    ' Running starts on the line after the matched <label NAME>; SetExeLabelFlag
                    ' has already reset the line count inside the label.
                    LinePointer = i + 1

                    'スクリプト実行
                    WaitTempFlag = ScriptProcessing()

                    'イベント終了でない場合はここで抜ける
                    If Not WaitTempFlag Then

                        Exit For

                    End If

                    '表示中メッセージ描画タイマーを停止（表示中のメッセージは一気に描画）
                    If md_MsgWnd.MW_Drawing Then

                        md_MsgWnd.DrawMsgTimer.Enabled = False
                        md_MsgWnd.MW_Drawing = False
                    End If

                    If Not ExtraPlayFlag Then

                        '選択肢中にexitが含まれていた場合イベントプロセス終了後処理を行う
                        ms.Voice_Stop()
                        ms.BGM_Stop()
                        sd.GameClearFlag = True

                        'ゲームデータ書き込み
                        Call WriteSaveData()

                        'スタッフロール開始
                        Call DrawStaffroll()

                    Else

                        Call ExtraEventEndSetting()

                    End If

                    Exit For

                   '対象となるラベル名がない場合
                Else

                    ' Every non-matching line reaches this Else, but the error appears only on the
                    ' last index, that is, when no line matched. The story then returns to the
                    ' title, and album play to the album.
                    If i = ExeEventScript.Items.Count - 1 Then

                        MessageBox.Show("ラベル（" + SelectStr(ChoiceSelectNo, 1) + ") が存在しないため、イベントを実行出来ません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        EventShowFlag = False

                        If Not ExtraPlayFlag Then

                            Call TittleFormShown()

                        Else

                            ExtraEventEndSetting()

                        End If

                    End If

                End If

            Next

        End If

    End Sub

    ''' <summary>
    ''' MsgWndPicMouseUpイベント・左クリックによるメッセージ送り処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MsgWndPic_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MsgWndPic.MouseUp

        ' A left click here mirrors Enter in MainForm_KeyDown's event case, for both the choice
        ' menu and message advancing.
        If e.Button = Windows.Forms.MouseButtons.Left Then

            '選択中の場合
            If SelectFlag Then

                If Not SelectEffectTimer.Enabled Then

                    If ChoiceSelectNo > -1 Then

                        'SEセット
                        ms.SE_Play(GameSetting.ClickSE)

                        '選択肢を点滅させる
                        BlinkCount = 3

                        SelectEffectTimer.Enabled = True

                    Else

                        Dim res As DialogResult = MessageBox.Show("表示されている選択肢のイベントは未閲覧のため選択出来ません", "ゲーム中断", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                        If res = Windows.Forms.DialogResult.OK Then

                            EventShowFlag = False
                            ExtraEventEndSetting()

                        End If

                    End If

                End If

            Else

                '未描画メッセージクリア
                If md_MsgWnd.MW_Drawing Then

                    md_MsgWnd.MW_Cancel = True

                Else

                    ' Voice stops before the script resumes, so the previous line's voice ends
                    ' when the player advances.
                    ms.Voice_Stop()

                    'イベント画面において
                    If EventShowFlag Then

                        'スクリプト再開
                        Dim WaitExitOpt As Boolean = ScriptProcessing()

                        If WaitExitOpt Then

                            '表示中メッセージ描画タイマーを停止（表示中のメッセージは一気に描画）
                            If md_MsgWnd.MW_Drawing Then

                                md_MsgWnd.DrawMsgTimer.Enabled = False
                                md_MsgWnd.MW_Drawing = False

                            End If

                            If Not ExtraPlayFlag Then

                                ms.Voice_Stop()
                                ms.BGM_Stop()
                                sd.GameClearFlag = True

                                'ゲームデータ書き込み
                                Call WriteSaveData()

                                'スタッフロール開始
                                Call DrawStaffroll()

                            Else

                                Call ExtraEventEndSetting()

                            End If

                        End If

                    End If

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' GameDataを外部ファイルに書き込む
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub WriteSaveData()

        'Saveデータシリアライズ
        Call XmlSerialize.S_Serialize(TempFolderPath + "\Save.dat", sd)

        '暗号化処理
        Call Crypto.Encryption("Save.dat", CryptoKey)

        '不要なファイル削除
        My.Computer.FileSystem.DeleteFile(TempFolderPath + "\Save.dat")

    End Sub

    ''' <summary>
    ''' スタッフロール表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DrawStaffroll()

        'フォーム描画
        FacePic.Visible = False
        ' The face and message window hide, and ShownForm 2 makes the close prompt offer the
        ' title. MsgPointer was reset to 0 in GameSettingFormat.
        MsgWndPic.Visible = False
        ShownForm = 2

        PictureBoxImgFormat(StaffrollPic)

        'モノクロ効果をかけた状態でMainPicを描画
        TempMainPic.Image = PictureDraw.MonotoneEffect(MainPic.Image, 1)

        '現在表示されているMainPicをフェードアウトさせる
        PictureDraw.FadeOut(MainPic, MainPic.Image, 0)

        ' The scene fades out and is then replaced by its monochrome copy, which stays behind the
        ' credits.
        MainPic.Image = TempMainPic.Image

        ' StaffrollMode 0 rolls the credits straight over the grey scene. Any other mode starts
        ' the timer, waits two seconds, starts the music, fades the scene to the background
        ' colour, and only then shows the credits.
        If GameSetting.StaffrollMode = 0 Then

            StaffrollPic.Visible = True

            'スタッフロールタイマー開始
            StaffrollTimer.Enabled = True

            'スタッフロールBGM開始
            ms.BGM_Play(GameSetting.StaffrollBGM, False)

        Else

            'スタッフロールタイマー開始
            StaffrollTimer.Enabled = True

            ' The staff-roll BGM is played with False, where the title and album BGM pass True.
            Thread.Sleep(2000)

            'スタッフロールBGM開始
            ms.BGM_Play(GameSetting.StaffrollBGM, False)

            'MainPic暗転
            PictureDraw.FadeOut(MainPic, MainPic.Image, 1)

            'MainPic背景色描画
            PictureDraw.DrawBackColor(MainPic)

            StaffrollPic.Visible = True

        End If

    End Sub

    ''' <summary>
    ''' スタッフロールメッセージを順に描画するタイマー
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub StaffrollTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StaffrollTimer.Tick

        'MsgPointerがスタッフロールメッセージ行数に達していない場合
        If MsgPointer < GameSetting.StaffrollMsg.Length Then

            ' Each tick draws one StaffrollMsg entry. With "A<p>B<p>C" there are three entries,
            ' drawn on ticks one to three, and the fourth tick ends the roll.
            DrawString()
            MsgPointer += 1

        Else

            'フェードアウト
            StaffrollPic.Visible = False

            'MainPic暗転
            PictureDraw.FadeOut(MainPic, MainPic.Image, 1)

            'MainPic背景色描画
            PictureDraw.DrawBackColor(MainPic)
            '描画完了のため待機
            Thread.Sleep(2000)
            ' After the fade and a two-second pause, the timer stops and the title returns, where
            ' the just-saved sd.GameClearFlag may now show the album button.
            StaffrollTimer.Enabled = False
            MainPic.Visible = False
            Call TittleFormShown()

        End If

    End Sub

    ''' <summary>
    ''' StaffrollにStringデータを出力
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DrawString()

        With TempStaffrollPic

            .Refresh()

            'ビットマップイメージ定義
            .Image = New Bitmap(.Width, .Height)

            Dim g As Graphics
            g = Graphics.FromImage(.Image)

            Dim DrawRatio As Double

            ' Same height-to-ratio rule as SetCtrlProperty: 480 gives 1, 600 gives 1.25 and any
            ' other height 1.6.
            Select Case GameSetting.Resol_Size.Height

                Case 480

                    DrawRatio = 1

                Case 600

                    DrawRatio = 1.25

                Case Else

                    DrawRatio = 1.6

            End Select

            '縁取り文字
            If GameSetting.StaffrollMode = 0 Then

                ' Mode 0 draws outlined text: the message becomes a path at 20 times the ratio (25
                ' at 600 high, 32 at larger sizes), filled white and outlined in dark slate grey
                ' from the top-left corner.
                Dim gh As New Drawing2D.GraphicsPath
                Dim ghFamily As New FontFamily("ＭＳ ゴシック")

                ' <br> tags are turned into line breaks first.
                gh.AddString(LineFeedConv(GameSetting.StaffrollMsg(MsgPointer)), ghFamily, _
                     FontStyle.Bold, CInt(20 * DrawRatio), New Point(0, 0), StringFormat.GenericDefault)

                '文字列描画
                g.FillPath(Brushes.White, gh)
                g.DrawPath(Pens.DarkSlateGray, gh)
                gh.Dispose()
                ghFamily.Dispose()

            Else

                ' Other modes draw plain bold text at 14 times the ratio, 18 at 600 high, wrapped
                ' inside the whole surface.
                Dim DrawArea As New RectangleF(0, 0, .Width, .Height)

                g.FillRectangle(Brushes.Transparent, DrawArea)

                Dim DrawFont As New Font("ＭＳ ゴシック", CInt(14 * DrawRatio), FontStyle.Bold)
                g.DrawString(LineFeedConv(GameSetting.StaffrollMsg(MsgPointer)), DrawFont, _
                             Brushes.White, DrawArea)
                DrawFont.Dispose()

            End If

            'リソース解放
            g.Dispose()

            ' Each call replaces the staff-roll image, so only the current entry is visible.
            StaffrollPic.Image = .Image


        End With

    End Sub

    ''' <summary>
    ''' MouseUpイベント・右クリックでオプション表示、左クリックでメッセージウィンドウ表示切替
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MainPic_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MainPic.MouseUp

        '右クリック
        If e.Button = Windows.Forms.MouseButtons.Right Then

            '各種オプション画面に必要なインスタンスを取得（設定値を保持している)
            Dim op As New OptionForm(ms, us)
            op.ShowDialog()

        ElseIf e.Button = Windows.Forms.MouseButtons.Left AndAlso EventShowFlag Then

            ' A left click on the scene toggles the message window so the whole picture can be
            ' seen; EventShowFlag limits this to a running event.
            If MsgWndDrawFlag Then

                Call MsgWindowDraw(False)

            Else

                Call MsgWindowDraw(True)

            End If

        End If

    End Sub

    ''' <summary>
    ''' MsgWindowPic,FacePicの表示・非表示を切り替える
    ''' </summary>
    ''' <param name="DrawFlag"></param>
    ''' <remarks></remarks>
    Private Sub MsgWindowDraw(ByVal DrawFlag As Boolean)

        MsgWndPic.Visible = DrawFlag

        ' FacePic follows the window only when face graphics are enabled, so a disabled face box
        ' never appears.
        If GameSetting.FacePic_Enabled Then

            FacePic.Visible = DrawFlag

        End If

        MsgWndDrawFlag = DrawFlag

    End Sub

    ''' <summary>
    ''' スタッフロール右クリックによるオプション表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub StaffRollPic_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles StaffrollPic.MouseUp

        '右クリック
        If e.Button = Windows.Forms.MouseButtons.Right Then

            'オプション描画
            '各種オプション画面に必要なインスタンスを取得（設定値を保持している)
            Dim op As New OptionForm(ms, us)
            op.ShowDialog()

        End If

    End Sub

    ''' <summary>
    ''' wait;による分断処理に対応する為、連続したメッセージをwaitごとにバラバラに保持する
    ''' </summary>
    ''' <param name="MsgLine">wait;処理されていないメッセージをまとめて入れる</param>
    ''' <param name="TempArray">分断されたメッセージのデータを格納する配列</param>
    ''' <returns>MsgArrayの配列インデクス値の最高値</returns>
    ''' <remarks></remarks>
    Private Function MsgPreservation(ByVal MsgLine As String, ByRef TempArray() As String) As Integer

        ' Splits at each <p>: "A<p>B<p>C" fills TempArray with A, B and C and returns 2, the last
        ' index rather than the count. Text without <p> yields one element and 0, and "A<p>"
        ' yields "A" plus an empty last entry.
        Dim ArrayIndex As Integer
        Dim FindFlag As Boolean = False
        Dim CutPoint As Integer

        ArrayIndex = 0
        ReDim TempArray(ArrayIndex)

        Do While Not FindFlag

            CutPoint = MsgLine.IndexOf("<p>")

            If CutPoint > -1 Then

                TempArray(ArrayIndex) = MsgLine.Remove(CutPoint)

                MsgLine = MsgLine.Substring(CutPoint + 3)

                ArrayIndex += 1
                ReDim Preserve TempArray(ArrayIndex)

            Else

                TempArray(ArrayIndex) = MsgLine
                FindFlag = True

            End If

        Loop

        Return ArrayIndex

    End Function

    ''' <summary>
    ''' 改行処理を行う
    ''' </summary>
    ''' <param name="MsgLine">改行を反映させる文字列</param>
    ''' <returns>改行コードに置き換えられた文字列</returns>
    ''' <remarks></remarks>
    Private Function LineFeedConv(ByVal MsgLine As String) As String

        Dim FindFlag As Boolean = False
        Dim CutPoint As Integer

        Do While Not FindFlag

            ' Replaces each <br> with vbNewLine, one per pass, so "Cast<br>Name" becomes Cast, a
            ' line break, then Name. Each pass removes one tag, so the loop ends.
            CutPoint = MsgLine.IndexOf("<br>")

            If CutPoint > -1 Then

                '改行記号に置き換え
                MsgLine = MsgLine.Remove(CutPoint) + vbNewLine + MsgLine.Substring(CutPoint + 4)

            Else

                FindFlag = True

            End If

        Loop

        Return MsgLine

    End Function

#End Region

#Region "おまけ画面"

    ''' <summary>
    ''' ExtraFormへ遷移
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ExtraFormShown()

        ' Viewability is recomputed on every visit. A thumbnail setting "LABEL,OFFSET" is viewable
        ' only when LABEL was reached and OFFSET is smaller than the number of lines inside that
        ' label.
        For i As Integer = 0 To GameSetting.ThumbnailSetting.Length - 1

            ' Empty settings, such as the placeholder made when the game has no thumbnails, keep
            ' their viewability False.
            If GameSetting.ThumbnailSetting(i) <> "" Then

                'サムネイル設定（ラベル名,行数）を分解する
                Dim TempIndex As Integer
                ' LastIndexOf lets the label name itself contain commas; only the final number is
                ' the offset.
                TempIndex = GameSetting.ThumbnailSetting(i).LastIndexOf(",")

                'ラベルが実行済みでなければ鑑賞不可
                If GetExeLabelFlag(GameSetting.ThumbnailSetting(i).Remove(TempIndex)) Then

                    'ラベル内の行数を数える
                    Dim RowCount As Integer = 0
                    Dim TempPoint As Integer

                    'ラベル開始行を検索
                    For j As Integer = 0 To ExeEventScript.Items.Count - 1

                        If "<label " + GameSetting.ThumbnailSetting(i).Remove(TempIndex) + ">" = CStr(ExeEventScript.Items(j)) Then

                            '対象実行ラベル発見，現在値を検索開始点として保持
                            TempPoint = j

                            'ループを抜ける
                            Exit For

                        End If

                    Next j

                    'ラベル開始行からラベル終了行までの行数を数える
                    For j As Integer = TempPoint + 1 To ExeEventScript.Items.Count - 1

                        ' Counts the lines after the label line up to the closing </label NAME>,
                        ' then takes the closing line back off: <label A> at index 10 and </label
                        ' A> at 15 give 4.
                        RowCount += 1

                        If "</label " + GameSetting.ThumbnailSetting(i).Remove(TempIndex) + ">" = CStr(ExeEventScript.Items(j)) Then

                            '終了行自体は数えない
                            RowCount -= 1
                            Exit For

                        End If

                    Next j

                    '開始行数がラベル内行数に収まる場合のみ鑑賞可能
                    If CInt(GameSetting.ThumbnailSetting(i).Substring(TempIndex + 1)) < RowCount Then

                        ' With those 4 lines, offsets 0 to 3 are accepted; ExtraEventProcessing
                        ' starts the scene at the label's index plus the offset.
                        GameSetting.Thumbnail_Enabled(i) = True

                    Else

                        GameSetting.Thumbnail_Enabled(i) = False

                    End If

                Else

                    GameSetting.Thumbnail_Enabled(i) = False

                End If

            End If

        Next

        '鑑賞可能判定の終了後のサムネイル添付処理
        For i As Integer = 0 To ThumbnailPic.Length - 1
            '通常サムネイル表示
            If GameSetting.Thumbnail_Enabled(i) Then

                'サムネイルイメージ格納
                Call ImageCopy(ThumbnailPic(i), Ro_ThumbnailBtnPic(i))

            Else

                '鑑賞不可サムネイルイメージ格納
                Call ImageCopy(BlindPic, Ro_ThumbnailBtnPic(i))

            End If

            'モノクロ処理設定時モノクロ処理
            If Not GameSetting.Thumbnail_MonoEffect Then

                ' The rollover box holds the real thumbnail or, for a scene that cannot be viewed,
                ' BlindPic. Without the mono effect, the normal box is a plain copy of it.
                Call ImageCopy(Ro_ThumbnailBtnPic(i), ThumbnailBtnPic(i))

            Else

                ' With the mono effect, the normal box gets a monochrome version, so the selected
                ' thumbnail's rollover stands out in colour against grey neighbours.
                With ThumbnailBtnPic(i)

                    .Refresh()

                    'ビットマップイメージ定義/PictureBoxオブジェクトに登録
                    .Image = New Bitmap(.Width, .Height)

                    'グラフィックオブジェクトの具現化
                    Dim g As Graphics
                    g = Graphics.FromImage(.Image)

                    'モノクロ画像描画
                    g.DrawImage(PictureDraw.MonotoneEffect(Ro_ThumbnailBtnPic(i).Image, 0), 0, 0, .Width, .Height)

                    'リソース解放
                    g.Dispose()

                End With

            End If

        Next

        '初期表示用ページ切り替え
        ExtraBgPic(0).Visible = True
        ' ExtraPlayFlag makes ScriptProcessing run scenes without touching save points or label
        ' progress, and sends exits back to the album.
        ExtraPlayFlag = True
        ShownForm = 3
        SelectPageIndex = 0
        ' The first thumbnail is selected; page 0, which holds index 0, is the page shown on
        ' arrival.
        SelectThumbnailIndex = 0   '0固定

        If ThumbnailCount > 0 Then

            Call ThumbnailChange()
            Cursor.Position = ThumbnailPic(SelectThumbnailIndex).PointToScreen(New Point(CInt(ThumbnailPic(SelectThumbnailIndex).Width / 2), CInt(ThumbnailPic(SelectThumbnailIndex).Height / 2)))

        Else

            ' With no thumbnails the placeholder stays hidden and no thumbnail is highlighted.
            ThumbnailPic(0).Visible = False

        End If

        'BGM再生
        ms.BGM_Play(GameSetting.ExtraBGM, True)

    End Sub

    ''' <summary>
    ''' サムネイルマウスホバーイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ThumbnailBtnPic_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If Not BtnClickFlag Then

            ' The Tag set in MakePictureBox gives the array index directly.
            SelectThumbnailIndex = CInt(CType(sender, PictureBox).Tag)

            'サムネイル切り替え
            Call ThumbnailChange()

        End If

    End Sub

    ''' <summary>
    ''' サムネイルマウスアップイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Ro_ThumbnailBtnPic_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        '左クリック
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso Not BtnClickFlag Then

            ' The click lands on the rollover box because hovering made it visible above the
            ' button.
            Call ThumbnailBtn_Enter()

        End If

    End Sub

    ''' <summary>
    ''' 選択されているサムネイルIndexに依り、フォーカス表示を切り替える
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ThumbnailChange()

        ' Afterwards exactly one rollover box is visible: the one for SelectThumbnailIndex.
        For i As Integer = 0 To ThumbnailBtnPic.Length - 1

            Ro_ThumbnailBtnPic(i).Visible = False

        Next

        Ro_ThumbnailBtnPic(SelectThumbnailIndex).Visible = True

    End Sub

    ''' <summary>
    ''' サムネイルクリックイベントエンター処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ThumbnailBtn_Enter()

        '該当サムネイルが鑑賞可能な場合
        If GameSetting.Thumbnail_Enabled(SelectThumbnailIndex) Then

            'クリック状態にする
            BtnClickFlag = True

            'クリックされた事をプレイヤーへ認知してもらうため、短い音を流し、終了を待ってから処理を行う
            ms.SE_Play(GameSetting.ExtraSE)

            'クリック後の処理を行う為のタイマーをスタートする
            ExtraEventStartTimer.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' サムネイル・SEEnd確認タイマー
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ExtraEventStartTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtraEventStartTimer.Tick

        '再生終了
        If ms.SEPlaying = False Then

            'SE待機処理停止
            Me.ExtraEventStartTimer.Enabled = False

            'イベント起動
            Call ExtraEventStartSetting()

        End If

    End Sub


    ''' <summary>
    ''' サムネイルクリックに依るイベント起動
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ExtraEventStartSetting()

        '以下TittleStartBtn導入時との類似処理

        'イベント表示準備完了
        EventShowFlag = True

        '選択状態終了
        SelectFlag = False

        'MsgWnd表示状態
        MsgWndDrawFlag = True

        'EventBGM
        EventBGM = "Nothing"

        '各立ち絵設定を初期化
        For i As Integer = 0 To 2

            ' Stands are reset as in GameSettingFormat, but StandImg, MainImg, FaceImg and the
            ' label flags keep the story's values, because album play never records them.
            TempStandPic_ZOrder(i) = i
            StandPic_ZOrder(i) = i

            StandPicFlag(i) = False
            PictureBoxImgFormat(StandPic(i))

        Next

        '立ち絵表示用MainPic初期化
        PictureBoxImgFormat(MainPic)
        PictureBoxImgFormat(TempMainPic)                       'TempMainPicも初期化しておく必要が有る

        '顔グラフィックFacePicオブジェクトの初期化
        If GameSetting.FacePic_Enabled Then

            'メッセージ枠描画前に初期色で描画しておく
            FacePic.Visible = True

            PictureBoxImgFormat(FacePic)

        Else

            FacePic.Visible = False

        End If

        'スタッフロールPicオブジェクトの初期化
        StaffrollPic.Visible = False

        'MsgWndをリセット
        MsgWndPic.Visible = True
        md_MsgWnd.DrawMsgStr("")

        'BGM停止
        ms.BGM_Stop()

        'おまけ画面消去
        ExtraBgPic(SelectPageIndex).Visible = False

        'クリック状態解除
        BtnClickFlag = False

        'イベント描画
        MainPic.Visible = True

        'シフト
        ShownForm = 1

        'スクリプト実行
        Dim WaitExitOpt As Boolean = ExtraEventProcessing()

        'スクリプト内にExtraExitが含まれていた場合
        If WaitExitOpt Then

            '表示中メッセージ描画タイマーを停止（表示中のメッセージは一気に描画）
            If md_MsgWnd.MW_Drawing Then

                md_MsgWnd.DrawMsgTimer.Enabled = False
                md_MsgWnd.MW_Drawing = False

            End If

            Call ExtraEventEndSetting()

        End If

    End Sub

    ''' <summary>
    ''' Extraイベント終了処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ExtraEventEndSetting()

        ' SelectPageIndex is left unchanged during a scene, so the page it was started from is
        ' shown again.
        MainPic.Visible = False
        ExtraBgPic(SelectPageIndex).Visible = True
        ShownForm = 3

        'イベント中に鳴っていたボイスを停止しBGMをロードする
        ms.Voice_Stop()
        ' The album BGM is started again here because ExtraEventStartSetting stopped it.
        ms.BGM_Play(GameSetting.ExtraBGM, True)

    End Sub

    ''' <summary>
    ''' サムネイル設定に基づいて開始行を決め、イベントを実行する
    ''' </summary>
    ''' <remarks></remarks>
    Private Function ExtraEventProcessing() As Boolean

        '対象ラベルを検索する
        For i As Integer = 0 To ExeEventScript.Items.Count - 1

            '区切り位置格納用
            Dim TempIndex As Integer
            ' The setting "LABEL,OFFSET" is split at its last comma for the label search.
            TempIndex = GameSetting.ThumbnailSetting(SelectThumbnailIndex).LastIndexOf(",")

            '該当ラベルを調べる
            If "<label " + GameSetting.ThumbnailSetting(SelectThumbnailIndex).Remove(TempIndex) + ">" = CStr(ExeEventScript.Items(i)) Then

                '対象行を検出次第LinePointerに該当インデックスを格納
                LinePointer = i + CInt(GameSetting.ThumbnailSetting(SelectThumbnailIndex).Substring(TempIndex + 1))
                ' The start line is the label's index plus the offset: <label A> at 10 with offset
                ' 1 starts at 11, the first line inside. Offset 0 would start on the label line,
                ' which has no semicolon and is skipped.
                Exit For

            End If

        Next

        ' ScriptProcessing runs in album mode here because ExtraFormShown set ExtraPlayFlag.
        Return ScriptProcessing()

    End Function

    ''' <summary>
    ''' おまけモード中の『<<PREV』がクリックされた時の動作
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PrevPageLinkLabel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        '左クリックであり，ボタンエンタ処理中でない場合
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso Not BtnClickFlag Then

            ' Tag - 1 is the page before the clicked label's page; page 0 never shows PREV, so the
            ' result is at least 0.
            SelectPageIndex = CInt(CType(sender, Label).Tag) - 1
            Call PrevPageChange()

        End If

    End Sub

    ''' <summary>
    ''' PREVがクリックされる度に呼ばれるページ変更処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PrevPageChange()

        'ページ切り替え
        ExtraBgPic(SelectPageIndex + 1).Visible = False
        ' Expects SelectPageIndex to be lowered already, since it hides the page above the new
        ' index; the PageDown key calls it the same way.
        ExtraBgPic(SelectPageIndex).Visible = True

        ' Selects the first thumbnail on the new page; every page has at least one, because pages
        ' are counted from thumbnails.
        For i As Integer = 0 To GameSetting.ThumbnailAddPageIndex.Length - 1

            If GameSetting.ThumbnailAddPageIndex(i) = SelectPageIndex Then

                SelectThumbnailIndex = i
                Exit For

            End If

        Next

        'サムネイル切り替え
        Call ThumbnailChange()

        ' The pointer moves onto PREV so repeated clicks step back page by page; on page 0 it
        ' stays where it was.
        If PrevPageLinkLabel(SelectPageIndex).Visible Then

            Cursor.Position = PrevPageLinkLabel(SelectPageIndex).PointToScreen(New Point(CInt(PrevPageLinkLabel(SelectPageIndex).Width / 2), CInt(PrevPageLinkLabel(SelectPageIndex).Height / 2)))

        End If

    End Sub

    ''' <summary>
    ''' おまけ画面において『NEXT>>』がクリックされた際の動作イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub NextPageLinkLabel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        '左クリックであり，ボタンエンタ処理中でない場合
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso Not BtnClickFlag Then

            ' Tag + 1 is the following page; NEXT is never visible on the last page, so the result
            ' stays in range.
            SelectPageIndex = CInt(CType(sender, Label).Tag) + 1
            Call NextPageChange()

        End If

    End Sub

    ''' <summary>
    ''' NEXTがクリックされる度に呼ばれるページ変更処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub NextPageChange()

        'ページ切り替え
        ExtraBgPic(SelectPageIndex - 1).Visible = False
        ' Expects SelectPageIndex to be raised already and hides the page below it, mirroring
        ' PrevPageChange.
        ExtraBgPic(SelectPageIndex).Visible = True

        '調査
        For i As Integer = 0 To GameSetting.ThumbnailAddPageIndex.Length - 1

            If GameSetting.ThumbnailAddPageIndex(i) = SelectPageIndex Then

                SelectThumbnailIndex = i
                Exit For

            End If

        Next

        Call ThumbnailChange()

        If NextPageLinkLabel(SelectPageIndex).Visible Then

            Cursor.Position = NextPageLinkLabel(SelectPageIndex).PointToScreen(New Point(CInt(NextPageLinkLabel(SelectPageIndex).Width / 2), CInt(NextPageLinkLabel(SelectPageIndex).Height / 2)))

        End If

    End Sub

    ''' <summary>
    ''' おまけ画面右クリックによるオプション表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ExtraBgPic_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Right-click options on an album page, blocked while a thumbnail click is waiting for its
        ' sound.
        If Not BtnClickFlag AndAlso e.Button = Windows.Forms.MouseButtons.Right Then

            '各種オプション画面に必要なインスタンスを取得（設定値を保持している)
            Dim op As New OptionForm(ms, us)
            op.ShowDialog()

        End If

    End Sub

    ''' <summary>
    ''' Shows the Save/Load menu strip only while the pointer is over its area at the top of the
    ''' scene during story play. Album scenes never show it, so they cannot be saved or loaded.
    ''' </summary>
    Private Sub MainPic_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MainPic.MouseMove

        If Not ExtraPlayFlag And ShownForm = 1 Then

            Dim MousePt As Point
            MousePt = MainPic.PointToClient(System.Windows.Forms.Cursor.Position)

            ' The test uses MenuStrip's Left, Width and Height with the top fixed at 0 in MainPic
            ' coordinates.
            If MousePt.X >= MenuStrip.Left And MousePt.X <= MenuStrip.Left + MenuStrip.Width And MousePt.Y >= 0 And MousePt.Y <= MenuStrip.Height Then

                MenuStrip.Visible = True

            Else

                MenuStrip.Visible = False

            End If

        End If

    End Sub

    ''' <summary>
    ''' SaveClick
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub セーブToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles セーブToolStripMenuItem.Click

        ' SaveForm receives the sd object itself, so slots it fills are already in sd when the
        ' dialog closes.
        Dim sf As New SaveForm(sd, LabelShowMode.Save_Mode)
        sf.Size = New Size(CInt(GameSetting.SaveForm_Size.Width * GameSetting.DrawRatio), CInt(GameSetting.SaveForm_Size.Height * GameSetting.DrawRatio))
        ' WriteSaveData runs after every close of the dialog, whether or not a slot was written.
        sf.ShowDialog()

        'SaveFormクローズ後にSaveデータを書き込む
        Call WriteSaveData()

        MenuStrip.Visible = False

    End Sub

    ''' <summary>
    ''' LoadClick
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ロードToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ロードToolStripMenuItem.Click

        Dim sf As New SaveForm(sd, LabelShowMode.Load_Mode)

        '解像度に合わせてリサイズを行う
        sf.Size = New Size(CInt(GameSetting.SaveForm_Size.Width * GameSetting.DrawRatio), CInt(GameSetting.SaveForm_Size.Height * GameSetting.DrawRatio))
        Call sf.ShowDialog()

        ' A ReStartLineNo above -1 means a slot was chosen; the load is applied only on the event
        ' screen.
        If ShownForm = 1 And sf.ReStartLineNo > -1 Then

            '表示中メッセージ描画タイマーを停止（表示中のメッセージは一気に描画）
            If md_MsgWnd.MW_Drawing Then

                md_MsgWnd.DrawMsgTimer.Enabled = False
                md_MsgWnd.MW_Drawing = False

            End If

            'イベント待機中の場合、音を停止する
            ms.BGM_Stop()
            ms.SE_Stop()
            ms.Voice_Stop()

            'クローズ処理
            SelectEffectTimer.Enabled = False

            '保存されていた画像・BGM情報の復元
            MainImg = sd.SavePoint_MainImg(sf.SaveNo)
            ' Restored values become the current state, so a later save or wait records them
            ' again.
            FaceImg = sd.SavePoint_FaceImg(sf.SaveNo)
            EventBGM = sd.SavePoint_EventBGM(sf.SaveNo)

            For i As Integer = 0 To 2

                '値を一時保持する
                StandImg(i) = sd.SavePoint_StandImg(sf.SaveNo)(i)
                StandPic_ZOrder(i) = sd.SavePoint_StandPic_ZOrder(sf.SaveNo)(i)

                ' A position counts as occupied when its saved image name is not "Nothing".
                If StandImg(i) <> "Nothing" Then

                    StandPicFlag(i) = True

                Else

                    StandPicFlag(i) = False

                End If

                ' TempStandPic_ZOrder is rebuilt as the inverse of the saved layer-to-position
                ' list: saved [1,2,0] gives position 0 layer 2, position 1 layer 0 and position 2
                ' layer 1, that is [2,0,1].
                For j As Integer = 0 To 2

                    '一時Z-Orderの復元
                    If i = sd.SavePoint_StandPic_ZOrder(sf.SaveNo)(j) Then

                        TempStandPic_ZOrder(i) = j

                    End If

                Next

            Next

            'メッセージウィンドウのリセット
            MsgWndPic.Visible = True
            md_MsgWnd.DrawMsgStr("")

            '画像復元
            PictureDraw.LoadPicture(MainPic, MainImg)
            ' As with set_img, the bare scene is copied to TempMainPic before the stands are drawn
            ' over it.
            Call ImageCopy(MainPic, TempMainPic)
            '顔グラの復元
            If GameSetting.FacePic_Enabled Then

                FacePic.Visible = True

                PictureDraw.LoadPicture(FacePic, FaceImg)

            Else

                FacePic.Visible = False

            End If

            For i As Integer = 0 To 2

                '立ち絵復元
                PictureDraw.LoadPicture(StandPic(i), StandImg(i))

            Next

            '立ち絵を再描画
            Call ReDrawStandPic()

            '選択肢フラグ降ろす
            SelectFlag = False

            'MW表示状態
            MsgWndDrawFlag = True

            'ラベルフラグの復元
            For i As Integer = 0 To AdminLabelFlag.Length - 1

                ' Session flags come back from the slot's snapshot by name, and labels added to
                ' the script after that save stay False. sd.SaveLabelFlag is not touched, so
                ' lifetime progress is kept.
                AdminLabelFlag(i) = False

            Next

            For i As Integer = 0 To AdminLabelName.Length - 1

                For j As Integer = 0 To sd.SavePoint_AdminLabelName(sf.SaveNo).Length - 1

                    If AdminLabelName(i) = sd.SavePoint_AdminLabelName(sf.SaveNo)(j) Then

                        AdminLabelFlag(i) = sd.SavePoint_AdminLabelFlag(sf.SaveNo)(j)

                    End If

                Next

            Next

            'BGM再生
            ms.BGM_Play(EventBGM, True)

            'セーブ時保持情報のロード
            ExeLabelName = sd.SavePoint_ExeLabelName(sf.SaveNo)
            ' Both pointers come from the dialog. The save point is set to the line about to run,
            ' so saving straight away stores the same place.
            LinePointer = sf.ReStartLineNo
            LabelLinePointer = sf.ReStartLabelLineNo

            'SavePoint更新
            SavePoint_LineNo = LabelLinePointer
            SavePoint_Script = CStr(ExeEventScript.Items(LinePointer))

            'Script処理
            Dim WaitExitOpt As Boolean = ScriptProcessing()

            'Script処理内で処理終了ステートメント「exit」に当たった場合，終了処理を行う
            If WaitExitOpt Then

                '表示中メッセージ描画タイマーを停止（表示中のメッセージは一気に描画）
                If md_MsgWnd.MW_Drawing Then

                    md_MsgWnd.DrawMsgTimer.Enabled = False
                    md_MsgWnd.MW_Drawing = False

                End If

                ' Same end sequence as in GameSettingFormat, for a loaded point that runs straight
                ' into exit.
                ms.Voice_Stop()
                ms.BGM_Stop()

                sd.GameClearFlag = True

                'ゲームデータ書き込み
                Call WriteSaveData()

                'スタッフロール開始
                Call DrawStaffroll()

            End If

        End If

        ' The strip is hidden after the dialog; MainPic_MouseMove shows it again when the pointer
        ' returns to the top.
        MenuStrip.Visible = False

    End Sub

#End Region

#Region "Setup処理"

    ''' <summary>
    ''' タイトル設定の読み込み
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReadTittleFormSetting()

        Dim sr_Setup As StreamReader
        Dim KeyStr As String
        Dim TittleFlag As Boolean = False
        Dim ReadLine As String
        Dim tempPoint As Integer
        'スタッフロール設定行要素数
        Dim StaffrollRowCount As Integer
        'スタッフロール行データ
        Dim StaffrollRowStr(0) As String

        ' Reads the decrypted GameSetting.dat in the ANSI code page, skips everything up to a
        ' "<tittle>" line, then handles "key;value" lines until "</tittle>". Unknown keys and
        ' lines without a semicolon are ignored.
        sr_Setup = New StreamReader(TempFolderPath + "\GameSetting.dat", System.Text.Encoding.Default)

        Do While sr_Setup.EndOfStream = False

            ReadLine = sr_Setup.ReadLine()

            'タイトル設定行でない場合
            If Not (TittleFlag) Then

                If ReadLine = "<tittle>" Then

                    'タイトルフラグを立てる
                    TittleFlag = True

                End If

            Else

                '実行データの取り込み
                If ReadLine <> "" Then

                    'セミコロン検出
                    tempPoint = ReadLine.IndexOf(";")

                    'セミコロンが存在する場合
                    If tempPoint > -1 Then

                        'サブコマンド取得
                        Dim temppara As String = ReadLine.Substring(tempPoint + 1)
                        ' The split is at the first semicolon, so values may contain further
                        ' semicolons.
                        KeyStr = ReadLine.Remove(tempPoint)

                        Select Case KeyStr

                            Case "version_info"

                                GameSetting.VersionInfo = CInt(temppara)

                            Case "game_tittle"

                                ' An empty title keeps the current Text; Text is also the game
                                ' title that SetEventAdminInfo checks against the save data.
                                If temppara <> "" Then

                                    'ゲームタイトルを設定
                                    Me.Text = temppara

                                End If

                            Case "icon_img"

                                If temppara <> "Nothing" Then

                                    'ファイルIconの設定
                                    Try

                                        ' The icon is decrypted from Data\Img into the temporary
                                        ' folder, loaded, and the plain copy deleted; any failure
                                        ' leaves the current icon in place.
                                        Crypto.Decryption(DataFolderPath + "\Img", temppara, CryptoKey)

                                        Icon = New Icon(TempFolderPath + "\" + temppara)

                                        My.Computer.FileSystem.DeleteFile(TempFolderPath + "\" + temppara)

                                    Catch ex As Exception


                                    End Try

                                End If

                            Case "resol_size"

                                ' resol_size feeds both the font choice in Load and every layout
                                ' ratio.
                                GameSetting.Resol_Size = GetSizeStructure(temppara)

                            Case "start_btn_point"

                                GameSetting.StartBtn_Point = GetPointStructure(temppara)

                            Case "exit_btn_point"

                                GameSetting.ExitBtn_Point = GetPointStructure(temppara)

                            Case "extra_btn_point"

                                GameSetting.ExtraBtn_Point = GetPointStructure(temppara)

                            Case "tittle_btn_size"

                                GameSetting.TittleBtn_Size = GetSizeStructure(temppara)

                            Case "extra_mode"

                                ' CShort, CBool and CInt throw on malformed values, and such an
                                ' exception propagates out of Load.
                                GameSetting.ExtraMode = CShort(temppara)

                            Case "voice_opt"

                                GameSetting.VoiceOpt = CBool(temppara)

                            Case "staffroll_mode"

                                GameSetting.StaffrollMode = CShort(temppara)

                            Case "staffroll_msg"

                                'スタッフロールメッセージを分割して保持
                                StaffrollRowCount = MsgPreservation(temppara, StaffrollRowStr)
                                ' MsgPreservation returns the last index; the array is then
                                ' replaced by a copy of the split entries, one per credits page.
                                ReDim GameSetting.StaffrollMsg(StaffrollRowCount)
                                GameSetting.StaffrollMsg = CType(StaffrollRowStr.Clone(), String())

                            Case "trial_mode"

                                GameSetting.TrialMode = CBool(temppara)

                            Case "tittle_bgm"

                                GameSetting.TittleBGM = temppara

                            Case "tittle_se"

                                GameSetting.TittleSE = temppara

                            Case "staffroll_bgm"

                                GameSetting.StaffrollBGM = temppara

                        End Select

                    ElseIf ReadLine = "</tittle>" Then

                        '終端に到達
                        Exit Do

                    End If


                End If

            End If

        Loop

        sr_Setup.Close()

    End Sub


    ''' <summary>
    ''' タイトル画像の読み込み
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReadTittleFormImg()

        Dim sr_Setup As StreamReader
        Dim KeyStr As String
        Dim TittleFlag As Boolean = False
        Dim ReadLine As String
        Dim tempPoint As Integer

        ' A second pass over the same title section, this time reading only image keys;
        ' LoadPicture receives each value as given.
        sr_Setup = New StreamReader(TempFolderPath + "\GameSetting.dat", System.Text.Encoding.Default)

        Do While sr_Setup.EndOfStream = False

            ReadLine = sr_Setup.ReadLine()

            'タイトル設定行でない場合
            If Not (TittleFlag) Then

                If ReadLine = "<tittle>" Then

                    'タイトルフラグを立てる
                    TittleFlag = True

                End If

            Else

                '実行データの取り込み
                If ReadLine <> "" Then

                    'セミコロン検出
                    tempPoint = ReadLine.IndexOf(";")

                    'セミコロンが存在する場合
                    If tempPoint > -1 Then

                        'サブコマンド取得
                        Dim temppara As String = ReadLine.Substring(tempPoint + 1)
                        KeyStr = ReadLine.Remove(tempPoint)

                        Select Case KeyStr

                            Case "tittle_img"

                                PictureDraw.LoadPicture(TittlePic, temppara)

                            Case "pr_img"

                                If temppara <> "Nothing" Then

                                    ' PRFlag is set only here, and only when a logo image is
                                    ' named; MainForm_Shown reads it.
                                    GameSetting.PRFlag = True
                                    PictureDraw.LoadPicture(PRPic, temppara)

                                End If

                            Case "start_btn_img"
                                PictureDraw.LoadPicture(StartPic, temppara)

                            Case "ro_start_btn_img"

                                PictureDraw.LoadPicture(Ro_StartPic, temppara)

                            Case "exit_btn_img"

                                PictureDraw.LoadPicture(ExitPic, temppara)

                            Case "ro_exit_btn_img"

                                PictureDraw.LoadPicture(Ro_ExitPic, temppara)

                            Case "extra_btn_img"

                                PictureDraw.LoadPicture(ExtraPic, temppara)

                            Case "ro_extra_btn_img"

                                PictureDraw.LoadPicture(Ro_ExtraPic, temppara)

                        End Select

                    ElseIf ReadLine = "</tittle>" Then

                        '終端に到達
                        Exit Do

                    End If


                End If

            End If

        Loop

        sr_Setup.Close()

    End Sub


    ''' <summary>
    ''' 共通設定の読み込み
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReadGameFormCommonSetting()

        Dim sr As StreamReader
        Dim KeyStr As String
        Dim SettingFlag As Boolean = False
        Dim ReadLine As String
        Dim tempPoint As Integer

        ' Same scanning pattern as the title reader, over the <common_setting> section.
        sr = New StreamReader(TempFolderPath + "\GameSetting.dat", System.Text.Encoding.Default)

        Do While sr.EndOfStream = False

            ReadLine = sr.ReadLine()

            '特定の設定行でない場合
            If Not (SettingFlag) Then

                If ReadLine = "<common_setting>" Then

                    '設定フラグを立てる
                    SettingFlag = True

                End If

            Else

                '実行データの取り込み
                If ReadLine <> "" Then

                    'セミコロン検出
                    tempPoint = ReadLine.IndexOf(";")

                    'セミコロンが存在する場合
                    If tempPoint > -1 Then

                        'サブコマンド取得
                        Dim temppara As String = ReadLine.Substring(tempPoint + 1)
                        KeyStr = ReadLine.Remove(tempPoint)

                        Select Case KeyStr

                            Case "face_pic_enabled"

                                GameSetting.FacePic_Enabled = CBool(temppara)

                            Case "msgwnd_bgcolor"

                                ' The message window's back colour is applied straight to the
                                ' control; the other colours are stored for MsgDraw and the choice
                                ' drawing.
                                MsgWndPic.BackColor = Me.ColorFromArgb(temppara)

                            Case "msgwnd_fontcolor"

                                GameSetting.MW_FontColor = Me.ColorFromArgb(temppara)

                            Case "msgwnd_fontstyle"

                                ' The number is cast to FontStyle flags, so 0 is regular, 1 bold,
                                ' 2 italic and 3 bold italic.
                                GameSetting.MW_FontStyle = CType(CInt(temppara), FontStyle)

                            Case "msgwnd_shadow_opt"

                                GameSetting.MW_ShadowOpt = CBool(temppara)

                            Case "msgwnd_shadow_color"

                                GameSetting.MW_ShadowColor = Me.ColorFromArgb(temppara)

                            Case "msgwnd_rectcolor"

                                GameSetting.MW_RectColor = Me.ColorFromArgb(temppara)

                            Case "stand_pic_size"

                                ' SetCtrlProperty needs this size to place the stands on the
                                ' bottom edge.
                                GameSetting.StandPic_Size = GetSizeStructure(temppara)

                            Case "click_se"

                                GameSetting.ClickSE = temppara

                        End Select

                    ElseIf ReadLine = "</common_setting>" Then

                        '終端に到達
                        Exit Do

                    End If

                End If

            End If

        Loop

        sr.Close()

    End Sub

    ''' <summary>
    ''' MsgwndFrameImg流し込み
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReadGameFormCommonImg()

        Dim sr_Setup As StreamReader
        Dim KeyStr As String
        Dim SettingFlag As Boolean = False
        Dim ReadLine As String
        Dim TempPoint As Integer

        ' A separate pass over <common_setting> for the frame image; MsgDraw and DrawSelectStrRect
        ' paint the message window and the choice menus over MW_FramePic.
        sr_Setup = New StreamReader(TempFolderPath + "\GameSetting.dat", System.Text.Encoding.Default)

        Do While sr_Setup.EndOfStream = False

            ReadLine = sr_Setup.ReadLine()

            '特定の設定行でない場合
            If Not (SettingFlag) Then

                If ReadLine = "<common_setting>" Then

                    '設定フラグを立てる
                    SettingFlag = True

                End If

            Else

                '実行データの取り込み
                If ReadLine <> "" Then

                    'セミコロン検出
                    TempPoint = ReadLine.IndexOf(";")

                    'セミコロンが存在する場合
                    If TempPoint > -1 Then

                        'サブコマンド取得
                        Dim tempPara As String = ReadLine.Substring(TempPoint + 1)
                        KeyStr = ReadLine.Remove(TempPoint)

                        Select Case KeyStr

                            Case "msgwnd_frame_img"

                                PictureDraw.LoadPicture(MW_FramePic, tempPara)

                        End Select

                    ElseIf ReadLine = "</common_setting>" Then

                        '終端に到達
                        Exit Do

                    End If

                End If

            End If

        Loop

        sr_Setup.Close()

    End Sub

    ''' <summary>
    ''' おまけ画面設定の読み込み
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReadExtraFormSetting()

        Dim sr_Setup As StreamReader
        Dim KeyStr As String
        Dim ExtraFormFlag As Boolean = False
        Dim ReadLine As String
        Dim tempPoint As Integer

        ' Same scanning pattern over the <extra> section. It must run before ControlSetting, which
        ' sizes the album from ThumbnailCount.
        sr_Setup = New StreamReader(TempFolderPath + "\GameSetting.dat", System.Text.Encoding.Default)

        Do While sr_Setup.EndOfStream = False

            ReadLine = sr_Setup.ReadLine()

            '特定の設定行でない場合
            If Not (ExtraFormFlag) Then

                If ReadLine = "<extra>" Then

                    '設定フラグを立てる
                    ExtraFormFlag = True

                End If

            Else

                '実行データの取り込み
                If ReadLine <> "" Then

                    'セミコロン検出
                    tempPoint = ReadLine.IndexOf(";")

                    'セミコロンが存在する場合
                    If tempPoint > -1 Then

                        'サブコマンド取得
                        Dim tempPara As String = ReadLine.Substring(tempPoint + 1)
                        KeyStr = ReadLine.Remove(tempPoint)

                        Select Case KeyStr

                            Case "thumbnail_mono_effect"

                                GameSetting.Thumbnail_MonoEffect = CBool(tempPara)

                            Case "extra_bgcolor"

                                '背景色設定
                                GameSetting.ExtraBgColor = Me.ColorFromArgb(tempPara)

                            Case "link_color"

                                GameSetting.LinkColor = Me.ColorFromArgb(tempPara)

                            Case "selectpage_color"

                                GameSetting.SelectPageColor = Me.ColorFromArgb(tempPara)

                            Case "thumbnail_setting"

                                ' SetThumbnailSetting sizes every GameSetting thumbnail array.
                                Me.SetThumbnailSetting(tempPara)

                            Case "extra_bgm"

                                GameSetting.ExtraBGM = tempPara

                            Case "extra_se"

                                GameSetting.ExtraSE = tempPara

                        End Select

                    ElseIf ReadLine = "</extra>" Then

                        '終端に到達
                        Exit Do

                    End If

                End If

            End If

        Loop

        sr_Setup.Close()

    End Sub

    ''' <summary>
    ''' Parses &lt;IMAGE :LABEL,OFFSET&gt;,&lt;...&gt; into the parallel arrays ThumbnailImg and
    ''' ThumbnailSetting, and adds the entry count to ThumbnailCount. It sizes Thumbnail_Enabled,
    ''' Thumbnail_Point and ThumbnailAddPageIndex to match, and every entry starts out not viewable.
    ''' </summary>
    Private Sub SetThumbnailSetting(ByVal Value As String)

        Dim FindFlag As Boolean = False
        Dim tempPoint As Integer
        Dim CountStr As String = Value

        ' An empty value adds no thumbnails.
        Select Case Value

            Case ""


            Case Else

                Do While Not FindFlag

                    ' Each >,< separator adds one entry and the tail adds the last, so <a.png
                    ' :ev1,3>,<b.png :ev2,1> counts two.
                    tempPoint = CountStr.IndexOf(">,<")

                    If tempPoint > -1 Then

                        ThumbnailCount += 1
                        CountStr = CountStr.Substring(tempPoint + 3)

                    Else

                        ThumbnailCount += 1
                        FindFlag = True

                    End If

                Loop

        End Select

        If ThumbnailCount > 0 Then

            ReDim GameSetting.ThumbnailImg(ThumbnailCount - 1)
            ReDim GameSetting.ThumbnailSetting(ThumbnailCount - 1)
            ReDim GameSetting.Thumbnail_Enabled(ThumbnailCount - 1)
            ReDim GameSetting.Thumbnail_Point(ThumbnailCount - 1)
            ReDim GameSetting.ThumbnailAddPageIndex(ThumbnailCount - 1)

            'Serializeデータから該当ラベルへのジャンプスクリプト取り出し処理
            Value = Value.Substring(1)
            ' Dropping the outer < and > leaves a.png :ev1,3>,<b.png :ev2,1.
            Value = Value.Remove(Value.Length - 1)

            For i As Integer = 0 To ThumbnailCount - 1

                tempPoint = Value.IndexOf(">,<")

                If tempPoint > -1 Then

                    '該当行情報を切り出し（NEXTがあればそれまで，無ければ終了まで）
                    Dim TempStr As String = Value.Remove(tempPoint)

                    Value = Value.Substring(tempPoint + 3)
                    'Stringデータの分解
                    tempPoint = TempStr.LastIndexOf(" " + ":")
                    ' Each entry is split at its last " :", a space followed by a colon: a.png
                    ' :ev1,3 gives image a.png and setting ev1,3, and the + 2 skips both
                    ' characters.
                    GameSetting.ThumbnailImg(i) = TempStr.Remove(tempPoint)
                    GameSetting.ThumbnailSetting(i) = TempStr.Substring(tempPoint + 2)
                    '鑑賞可否の初期化
                    GameSetting.Thumbnail_Enabled(i) = False

                Else

                    'Stringデータの分解
                    tempPoint = Value.LastIndexOf(" " + ":")
                    GameSetting.ThumbnailImg(i) = Value.Remove(tempPoint)
                    GameSetting.ThumbnailSetting(i) = Value.Substring(tempPoint + 2)
                    '鑑賞可否の初期化
                    GameSetting.Thumbnail_Enabled(i) = False

                End If

            Next

        Else

            ' With no thumbnails, one placeholder entry with image "Nothing" and an empty setting
            ' keeps every array at one element, matching the single placeholder boxes made in
            ' ControlSetting.
            ReDim GameSetting.ThumbnailImg(0)
            ReDim GameSetting.ThumbnailSetting(0)
            ReDim GameSetting.Thumbnail_Enabled(0)
            ReDim GameSetting.Thumbnail_Point(0)
            ReDim GameSetting.ThumbnailAddPageIndex(0)

            GameSetting.ThumbnailImg(0) = "Nothing"
            GameSetting.ThumbnailSetting(0) = ""
            GameSetting.Thumbnail_Enabled(0) = False

        End If

    End Sub

    ''' <summary>
    ''' おまけ画面画像の読み込み
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReadExtraFormImg()

        Dim sr_Setup As StreamReader
        Dim KeyStr As String
        Dim ExtraFormFlag As Boolean = False
        Dim ReadLine As String
        Dim tempPoint As Integer

        ' Same scanning pattern over <extra>, this time for images.
        sr_Setup = New StreamReader(TempFolderPath + "\GameSetting.dat", System.Text.Encoding.Default)

        Do While sr_Setup.EndOfStream = False

            ReadLine = sr_Setup.ReadLine()

            '特定の設定行でない場合
            If Not (ExtraFormFlag) Then

                If ReadLine = "<extra>" Then

                    '設定フラグを立てる
                    ExtraFormFlag = True

                End If

            Else

                '実行データの取り込み
                If ReadLine <> "" Then

                    'セミコロン検出
                    tempPoint = ReadLine.IndexOf(";")

                    'セミコロンが存在する場合
                    If tempPoint > -1 Then

                        'サブコマンド取得
                        Dim tempPara As String = ReadLine.Substring(tempPoint + 1)
                        KeyStr = ReadLine.Remove(tempPoint)

                        Select Case KeyStr

                            Case "extra_bg_img"

                                ' Only ExtraBgPic(0) is loaded and the other pages get copies, so
                                ' all pages share one background. ExtraBgPic comes from
                                ' ControlSetting, so this reader has to run after it; it is created
                                ' only when ExtraMode is above 0.
                                If GameSetting.ExtraMode > 0 Then
                                PictureDraw.LoadPicture(ExtraBgPic(0), tempPara)
                                'コピーを作成
                                For i As Integer = 1 To ExtraBgPic.Length - 1

                                    Call ImageCopy(ExtraBgPic(0), ExtraBgPic(i))

                                Next
                                End If

                            Case "blind_img"

                                ' BlindPic is the image shown in place of any thumbnail whose
                                ' scene cannot be viewed.
                                PictureDraw.LoadPicture(BlindPic, tempPara)

                        End Select

                    ElseIf ReadLine = "</extra>" Then

                        '終端に到達
                        Exit Do

                    End If


                End If

            End If

        Loop

        sr_Setup.Close()

        'おまけモードである場合
        If GameSetting.ExtraMode > 0 Then

            ' Each ThumbnailPic gets its picture from ThumbnailImg; ExtraFormShown later copies
            ' from these boxes, which stay hidden.
            For i As Integer = 0 To ThumbnailPic.Length - 1

                'サムネイル(ベース)
                PictureDraw.LoadPicture(ThumbnailPic(i), GameSetting.ThumbnailImg(i))

            Next

        End If

    End Sub

    ''' <summary>
    ''' タイトルバーに空きメモリ量を表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ResourceCheckTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResourceCheckTimer.Tick

        ' Overwrites the title bar text that game_tittle set with the available physical and
        ' virtual memory in bytes.
        Me.Text = "物理メモリ：" + CStr(My.Computer.Info.AvailablePhysicalMemory) + ", 仮想メモリ：" + CStr(My.Computer.Info.AvailableVirtualMemory)

    End Sub

#End Region

End Class
