' Stand-in for the program's settings decryption. The settings file is hidden from the player by
' encryption, and no working decoder is part of this code: this copies the file unchanged to the
' place where the caller reads the decrypted text.
Public Class Crypto
    Public Shared Sub Decryption(ByVal FolderPath As String, ByVal FileName As String, ByVal Key As String)
        IO.File.Copy(IO.Path.Combine(FolderPath, FileName), TittleForm.TempFolderPath & "\" & FileName, True)
    End Sub
End Class
