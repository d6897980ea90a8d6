' Writes and reads ProjectSetting, UserSetting and AppSetting objects as XML files through
' XmlSerializer, building one serializer per call for the exact type. Save methods open the path
' with FileMode.Create, so an existing file is overwritten from the start, while load methods open
' it read-only and hand the result back through a ByRef argument. Only P_Serialize2 catches an
' error; elsewhere exceptions from the file or the serializer reach the caller.
Option Explicit On : Option Strict On

Imports System.Xml.Serialization
Imports System.IO

Public Class XmlSerialize

    Public Shared Sub P_Serialize(ByVal FilePath As String, ByVal ps As ProjectSetting)
        'XmlSerializerオブジェクトを作成
        'オブジェクトの型を指定する
        Dim serializer As New XmlSerializer(GetType(ProjectSetting))
        'ファイルを開く
        Dim fs As New FileStream(FilePath, FileMode.Create)

        serializer.Serialize(fs, ps)

        fs.Close()

    End Sub
    ''' <summary>
    ''' Returns False when the project file was written and True when access was denied, after
    ''' showing an error box; any other exception propagates to the caller.
    ''' </summary>
    Public Shared Function P_Serialize2(ByVal FilePath As String, ByVal ps As ProjectSetting) As Boolean
        Try
            'XmlSerializerオブジェクトを作成
            'オブジェクトの型を指定する
            Dim serializer As New XmlSerializer(GetType(ProjectSetting))
            'ファイルを開く
            Dim fs As New FileStream(FilePath, FileMode.Create)

            serializer.Serialize(fs, ps)
            '閉じる
            fs.Close()

            Return False

        Catch ex As UnauthorizedAccessException
            MessageBox.Show(ex.Message & vbCrLf & "プロジェクトデータは保存されていません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return True
        End Try
    End Function

    Public Shared Sub U_Serialize(ByVal FilePath As String, ByVal us As UserSetting)
        'XmlSerializerオブジェクトを作成
        'オブジェクトの型を指定する
        Dim serializer As New XmlSerializer(GetType(UserSetting))
        'ファイルを開く
        Dim fs As New FileStream(FilePath, FileMode.Create)

        serializer.Serialize(fs, us)
        '閉じる
        fs.Close()

    End Sub

    ''' <summary>
    ''' FileMode.Open throws if the file does not exist; on success the caller's variable is
    ''' replaced by the new object, and Using closes the stream even if deserialization throws.
    ''' </summary>
    Public Shared Sub P_DeSerialize(ByVal FilePath As String, ByRef ps As ProjectSetting)
        'XmlSerializerオブジェクトを作成
        'オブジェクトの型を指定する
        Dim serializer As New XmlSerializer(GetType(ProjectSetting))
        'ファイルを開く
        Using fs As New FileStream(FilePath, FileMode.Open, FileAccess.Read)
            ps = CType(serializer.Deserialize(fs), ProjectSetting)

            '閉じる
        End Using

    End Sub

    Public Shared Sub A_Serialize(ByVal FilePath As String, ByVal aps As AppSetting)
        'XmlSerializerオブジェクトを作成
        'オブジェクトの型を指定する
        Dim serializer As New XmlSerializer(GetType(AppSetting))
        'ファイルを開く
        Dim fs As New FileStream(FilePath, FileMode.Create)

        serializer.Serialize(fs, aps)
        fs.Close()
    End Sub

    ''' <summary>
    ''' Works like P_DeSerialize but for AppSetting, so the file must already exist and the caller's
    ''' variable is replaced on success.
    ''' </summary>
    Public Shared Sub A_DeSerialize(ByVal FilePath As String, ByRef aps As AppSetting)
        'XmlSerializerオブジェクトを作成
        'オブジェクトの型を指定する
        Dim serializer As New XmlSerializer(GetType(AppSetting))
        'ファイルを開く
        Using fs As New FileStream(FilePath, FileMode.Open, FileAccess.Read)
            aps = CType(serializer.Deserialize(fs), AppSetting)

            '閉じる
        End Using
    End Sub

End Class
