Imports System.Security.Cryptography
Imports System.Text

Module modProgram
    ''' <summary>
    ''' The folder RensaTix.exe runs from; the ini files and the error log live here.
    ''' </summary>
    Public gsAppPath As String = My.Application.Info.DirectoryPath

    ''' <summary>
    ''' Waits the given seconds while the window keeps painting and answering.
    ''' </summary>
    Public Sub Wait(iSeconds As Integer)
        Dim dEnd As Date = Now.AddSeconds(iSeconds)
        Do While Now < dEnd
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>
    ''' Encrypts the text for the current user with DPAPI and returns it as Base64. "" stays "".
    ''' </summary>
    Public Function EncryptString(sText As String) As String
        If sText = "" Then Return ""
        Return Convert.ToBase64String(ProtectedData.Protect(Encoding.UTF8.GetBytes(sText), Nothing, DataProtectionScope.CurrentUser))
    End Function

    ''' <summary>
    ''' Reverses EncryptString. Text that does not decrypt gives "" and goes to the error log.
    ''' </summary>
    Public Function DecryptString(sText As String) As String
        Try
            If sText = "" Then Return ""
            Return Encoding.UTF8.GetString(ProtectedData.Unprotect(Convert.FromBase64String(sText), Nothing, DataProtectionScope.CurrentUser))
        Catch ex As Exception
            WriteToErrorLog("modProgram", "DecryptString", ex.Message, Erl)
            Return ""
        End Try
    End Function
End Module
