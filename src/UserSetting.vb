' Stores the user's settings and the save data as XML files. Each U_/S_ pair writes an object's
' public fields with XmlSerializer and reads them back into the caller's variable.
Imports System.IO

Public Class UserSetting
    ''' <summary>
    ''' The serializer builds a new object first, so these initializers run and a file lacking this
    ''' element keeps 100.
    ''' </summary>
    Public VersionInfo As Integer = 100
    Public BGMVolume As Integer
    Public SEVolume As Integer
    Public VoiceVolume As Integer
    Public ScreenMode As Short = 0
    Public MsgSpeed As Integer = 0
    Public GameTittle As String
    ''' <summary>
    ''' A bound of 2 gives three flags, indexes 0 to 2.
    ''' </summary>
    Public TrueEndFlag(2) As Boolean

End Class

''' <summary>
''' The player's progress, read at the start from the save-data file.
''' </summary>
Public Class SaveData
    Public GameClearFlag As Boolean
    Public ExtraPlayFlag As Boolean
End Class
Public Class XmlSerialize

    Public Shared Sub U_Serialize(ByVal FilePath As String, ByVal us As UserSetting)
        Dim serializer As New Serialization.XmlSerializer(GetType(UserSetting))
        ' FileMode.Create truncates any existing file, so the old contents are fully replaced.
        Dim sw As New FileStream(FilePath, FileMode.Create)
        serializer.Serialize(sw, us)
        sw.Close()
    End Sub

    Public Shared Sub U_DeSerialize(ByVal FilePath As String, ByRef us As UserSetting)
        Dim serializer As New Serialization.XmlSerializer(GetType(UserSetting))
        Using sr As New FileStream(FilePath, FileMode.Open)
            ' ByRef lets the new object replace the caller's variable. If the file is missing,
            ' FileMode.Open throws and the variable stays unchanged.
            us = CType(serializer.Deserialize(sr), UserSetting)
        End Using
    End Sub

    Public Shared Sub S_Serialize(ByVal FilePath As String, ByVal sd As SaveData)
        Dim serializer As New Serialization.XmlSerializer(GetType(SaveData))
        Dim sw As New FileStream(FilePath, FileMode.Create)
        serializer.Serialize(sw, sd)
        sw.Close()
    End Sub

    Public Shared Sub S_DeSerialize(ByVal FilePath As String, ByRef sd As SaveData)
        Dim serializer As New Serialization.XmlSerializer(GetType(SaveData))
        Using sr As New FileStream(FilePath, FileMode.Open)
            sd = CType(serializer.Deserialize(sr), SaveData)
        End Using
    End Sub
End Class
