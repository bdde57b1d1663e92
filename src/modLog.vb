Module modLog

    ''' <summary>
    ''' Logs an error with the place it came from, through ERRORLOG.
    ''' </summary>
    Public Sub ErrLog(ByVal pi_strMessage As String, ByVal pi_strWhere As String)
        ERRORLOG(pi_strWhere & " : " & pi_strMessage)
    End Sub

End Module
