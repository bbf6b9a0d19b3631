Public Class MsgString
    ''' <summary>
    ''' Returns the marker count; Parts ends with count + 1 entries, so "a&lt;p&gt;b" gives 1
    ''' and {"a","b"}.
    ''' </summary>
    Public Shared Function MsgPreservation(ByVal MsgLine As String, ByRef Parts As String()) As Integer
        Dim Finished As Boolean = False
        Dim MarkerCount As Integer = 0
        ReDim Parts(MarkerCount)
        While Finished = False
            Dim MarkerIndex As Integer = MsgLine.IndexOf("<p>")
            If MarkerIndex > -1 Then
                Parts(MarkerCount) = MsgLine.Remove(MarkerIndex)
                MsgLine = MsgLine.Substring(MarkerIndex + 3)
                MarkerCount = MarkerCount + 1
                ' The slot is added ahead so the text after the last marker lands in Parts(MarkerCount).
                ReDim Preserve Parts(MarkerCount)
            ElseIf MarkerIndex = -1 Then
                Parts(MarkerCount) = MsgLine
                Finished = True
            End If
        End While
        Return MarkerCount
    End Function

    Public Shared Function LineFeedConversion(ByVal MsgLine As String) As String
        Dim Finished As Boolean = False

        While Finished = False
            Dim MarkerIndex As Integer = MsgLine.IndexOf("<br>")
            If MarkerIndex > -1 Then
                ' Adding 4 skips the "<br>" marker itself.
                MsgLine = MsgLine.Remove(MarkerIndex) & vbNewLine & MsgLine.Substring(MarkerIndex + 4)
            ElseIf MarkerIndex = -1 Then
                Finished = True
            End If
        End While
        Return MsgLine
    End Function
End Class
