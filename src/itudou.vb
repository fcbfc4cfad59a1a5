''' <summary>
''' Holds PassTemp, the string shared between forms, and two checks. TudouUrl accepts a string only
''' if it contains "http", "tudou.com", "playlist" and "id" but not "lid". CheckTudou reports
''' whether any running process name contains "iTudou".
''' </summary>
Module itudou
    Public PassTemp As String
    Function TudouUrl(ByVal url As String) As Boolean
        ' Or evaluates every InStr, and a match on "lid" rejects the string even when the other
        ' four tests pass.
        If (InStr(url, "http") = 0) Or (InStr(url, "tudou.com") = 0) Or (InStr(url, "playlist") = 0) Or (InStr(url, "id") = 0) Or (Not InStr(url, "lid") = 0) Then
            Return False
        Else
            Return True 'http://www.tudou.com/playlist/p/a441730i315990.html
        End If
    End Function

    Function CheckTudou() As Boolean
        Dim p As Process
        Dim Mi() As Process = Process.GetProcesses()
        For Each p In Mi
            If InStr(p.ProcessName, "iTudou") <> 0 Then
                Return True
            End If
        Next
        Return False
    End Function
End Module
