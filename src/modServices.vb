Imports System.Text.RegularExpressions

Module modServices
    Public Enum ServiceFunction_enum
        Start_e
        Stop_e
        Install_e
        UnInstall_e
    End Enum

    ''' <summary>
    ''' Drives the Windows service manager through sc.exe. True when sc reports no FAILED. The
    ''' service's state goes to the dialog's lblServiceStatus, and sc's failure message to the
    ''' status bar.
    ''' </summary>
    Public Function ServiceControl(sServiceName As String, eFunction As ServiceFunction_enum, oForm As frmService, sDomain As String, sUserName As String, sPassword As String, sDisplayName As String, sDescription As String) As Boolean
        Dim bReturn As Boolean = False
        Dim sResult As String = ""
        Dim sError As String = ""
        Try
            Select Case eFunction
                Case ServiceFunction_enum.Install_e
                    Dim sAccount As String = "obj= LocalSystem"
                    If Not oForm.rbServiceAsSystem.Checked Then
                        If sDomain = "" Then sDomain = "."
                        ' A name such as "PC\user" already holds its domain.
                        If Not sUserName.Contains("\") Then sUserName = sDomain & "\" & sUserName
                        sAccount = "obj= """ & sUserName & """ password= """ & sPassword & """"
                    End If
                    frmMain.RunAndReturnResultOrError("sc", "create " & sServiceName & " binPath= """ & gsAppPath & "\MyService.exe"" DisplayName= """ & sDisplayName & """ start= auto " & sAccount, sResult, sError)
                    If Not sResult.Contains("FAILED") Then
                        frmMain.RunAndReturnResultOrError("sc", "description " & sServiceName & " """ & sDescription & """", sResult, sError)
                    End If
                Case ServiceFunction_enum.Start_e
                    frmMain.RunAndReturnResultOrError("sc", "start " & sServiceName, sResult, sError)
                Case ServiceFunction_enum.Stop_e
                    frmMain.RunAndReturnResultOrError("sc", "stop " & sServiceName, sResult, sError)
                Case ServiceFunction_enum.UnInstall_e
                    frmMain.RunAndReturnResultOrError("sc", "delete " & sServiceName, sResult, sError)
            End Select
            bReturn = sResult <> "" AndAlso Not sResult.Contains("FAILED")
            oForm.lblServiceStatus.Text = ReturnServiceStatus(sServiceName, Nothing)
            If bReturn Then
                oForm.SetStatus(sServiceName & ": " & oForm.lblServiceStatus.Text)
            Else
                oForm.SetStatus(Regex.Replace(sResult & sError, "\s+", " ").Trim, Color.LightPink)
            End If
        Catch ex As Exception
            WriteToErrorLog("modServices", "ServiceControl", ex.Message, Erl)
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Asks sc for the service's state. ServiceStatus gets sc's STATE code, whose numbers are the
    ''' enum's values; a service that is not installed gives "Not Installed" and leaves it unset.
    ''' </summary>
    Public Function ReturnServiceStatus(sServiceName As String, ByRef ServiceStatus As ServiceProcess.ServiceControllerStatus) As String
        Dim sResult As String = ""
        frmMain.RunAndReturnResultOrError("sc", "query " & sServiceName, sResult, "")
        Dim oMatch As Match = Regex.Match(sResult, "STATE\s*:\s*(\d+)")
        If Not oMatch.Success Then Return "Not Installed"
        ServiceStatus = CInt(oMatch.Groups(1).Value)
        Return ServiceStatus.ToString
    End Function
End Module
