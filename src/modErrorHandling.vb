Module modErrorHandling
    ''' <summary>
    ''' Appends one dated line with the module, procedure, message and line to ErrorLog.txt in
    ''' gsAppPath. It never throws, so every handler's Catch can call it.
    ''' </summary>
    Public Sub WriteToErrorLog(sModule As String, sProcedure As String, sMessage As String, iLine As Integer)
        Try
            IO.File.AppendAllText(gsAppPath & "\ErrorLog.txt", Format(Now(), "yyyy-MM-dd HH:mm:ss") & " | " & sModule & " | " & sProcedure & " | " & sMessage & " | Line " & iLine & vbCrLf)
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub
End Module
