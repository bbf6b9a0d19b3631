Public Class MsgString
    ''' <summary>
    ''' Returns the marker count; TempArray ends with count + 1 entries, so "a&lt;p&gt;b" gives 1
    ''' and {"a","b"}.
    ''' </summary>
    Public Shared Function MsgPreservation(ByVal MsgLine As String, ByRef TempArray As String()) As Integer
        Dim L As Boolean = 0
        Dim T As Integer = 0
        ReDim TempArray(T)
        While L = 0
            Dim Temp As Integer = MsgLine.IndexOf("<p>")
            If Temp > -1 Then
                TempArray(T) = MsgLine.Remove(Temp)
                MsgLine = MsgLine.Substring(Temp + 3)
                T = T + 1
                ' The slot is added ahead so the text after the last marker lands in TempArray(T).
                ReDim Preserve TempArray(T)
            ElseIf Temp = -1 Then
                TempArray(T) = MsgLine
                L = 1
            End If
        End While
        Return T
    End Function

    Public Shared Function LineFeedConversion(ByVal MsgLine As String) As String
        Dim L As Boolean = 0

        While L = 0
            Dim Temp As Integer = MsgLine.IndexOf("<br>")
            If Temp > -1 Then
                Dim Temp2 As String = MsgLine.Remove(Temp)
                ' Adding 4 skips the "<br>" marker itself.
                MsgLine = Temp2 & vbNewLine & MsgLine.Substring(Temp + 4)
            ElseIf Temp = -1 Then
                L = 1
            End If
        End While
        Return MsgLine
    End Function
End Class
