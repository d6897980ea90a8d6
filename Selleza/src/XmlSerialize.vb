' Writes UserSetting and SaveData objects to XML files and reads them back with XmlSerializer,
' each type through its own pair of shared methods, with loaded objects returned through the ByRef
' argument.
Imports System.IO
Imports System.Xml.Serialization


Public Class XmlSerialize

    'UserSettingをXMLにシリアライズ
    Public Shared Sub U_Serialize(ByVal FilePath As String, ByVal us As UserSetting)
        Dim Serializer As New XmlSerializer(GetType(UserSetting))

        ' FileMode.Create overwrites any existing file at FilePath, so earlier settings are fully
        ' replaced.
        Dim FS As New FileStream(FilePath, FileMode.Create)

        Serializer.Serialize(FS, us)

        FS.Close()
    End Sub

    'XMLファイルをUserSettingオブジェクトにデシリアライズ
    Public Shared Sub U_DeSerialize(ByVal FilePath As String, ByRef us As UserSetting)
        Dim Serializer As New XmlSerializer(GetType(UserSetting))

        ' FileMode.Open throws if the file does not exist, leaving us unchanged.
        Using FS As New FileStream(FilePath, FileMode.Open)

            us = Serializer.Deserialize(FS)

        End Using
    End Sub
    Public Shared Sub S_Serialize(ByVal FilePath As String, ByVal sd As SaveData)
        Dim Serializer As New XmlSerializer(GetType(SaveData))

        Dim FS As New FileStream(FilePath, FileMode.Create)

        Serializer.Serialize(FS, sd)

        FS.Close()
    End Sub

    Public Shared Sub S_DeSerialize(ByVal FilePath As String, ByRef sd As SaveData)
        Dim Serializer As New XmlSerializer(GetType(SaveData))

        Using FS As New FileStream(FilePath, FileMode.Open)

            sd = Serializer.Deserialize(FS)

        End Using
    End Sub


End Class
