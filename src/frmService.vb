''' <summary>
''' Controls a Windows service from this form and reports progress in the main form's status label.
''' Each button passes the service name from the text box, plus account and description fields on
''' install, to modServices.ServiceControl along with an operation value and the form itself. The
''' restart handler reports each stage through SetStatus. The form's own settings live in the
''' application INI file under the ServiceControl section: LoadSettings fills the controls on Load
''' and the save button writes them back, passing the password through EncryptString on save and
''' DecryptString on load. The install button first writes a separate MyService.ini in the
''' application folder.
''' </summary>
Public Class frmService
    ''' <summary>
    ''' Module name written into every error log entry from this form so entries can be traced back
    ''' here.
    ''' </summary>
    Dim msModuleName As String = "frmService"
    ''' <summary>
    ''' Returns True once the label text and colour are applied; any exception is logged and False
    ''' is returned instead.
    ''' </summary>
    Public Function SetStatus(sText As String, Optional cBackColor As System.Drawing.Color = Nothing) As Boolean
        Dim bReturn = False
        Try
            frmMain.lblStatus.Text = sText
            ' An omitted colour arrives as the empty default Color, which equals Nothing here, so
            ' the label falls back to the system ButtonFace colour.
            If cBackColor = Nothing Then
                frmMain.lblStatus.BackColor = Drawing.SystemColors.ButtonFace
            Else
                frmMain.lblStatus.BackColor = cBackColor
            End If
            ' Invalidate plus Refresh repaint at once, so the text appears even while the calling
            ' handler keeps the UI thread busy, as restart does during its wait.
            frmMain.lblStatus.Invalidate()
            frmMain.Refresh()
            bReturn = True
        Catch ex As Exception
            modErrorHandling.WriteToErrorLog(msModuleName, "SetStatus", ex.Message, Erl())
        End Try
        Return bReturn
    End Function

    Private Sub cmdServiceStart_Click(sender As Object, e As EventArgs) Handles cmdServiceStart.Click
        Try
            ' The True/False result of ServiceControl is ignored here; only exceptions are caught
            ' and logged.
            modServices.ServiceControl(txtServiceServiceName.Text, modServices.ServiceFunction_enum.Start_e, Me, "", "", "", "", "")
        Catch ex As Exception
            modErrorHandling.WriteToErrorLog(msModuleName, "cmdServiceStart_Click", ex.Message, Erl())
        End Try
    End Sub

    Private Sub cmdServiceStop_Click(sender As Object, e As EventArgs) Handles cmdServiceStop.Click
        Try
            modServices.ServiceControl(txtServiceServiceName.Text, modServices.ServiceFunction_enum.Stop_e, Me, "", "", "", "", "")
        Catch ex As Exception
            modErrorHandling.WriteToErrorLog(msModuleName, "cmdServiceStop_Click", ex.Message, Erl())
        End Try
    End Sub

    Private Sub cmdServiceRestart_Click(sender As Object, e As EventArgs) Handles cmdServiceRestart.Click
        Try
            SetStatus("Stoping Service...", Drawing.Color.Yellow)
            ' Start runs only when Stop reports success, and waits two seconds after it. "Finished"
            ' is shown only when both succeed, so a failure's message stays in the status bar.
            If modServices.ServiceControl(txtServiceServiceName.Text, modServices.ServiceFunction_enum.Stop_e, Me, "", "", "", "", "") Then
                modProgram.Wait(2)
                SetStatus("Starting Service...", Drawing.Color.Yellow)
                If modServices.ServiceControl(txtServiceServiceName.Text, modServices.ServiceFunction_enum.Start_e, Me, "", "", "", "", "") Then
                    SetStatus("Finished")
                End If
            End If
        Catch ex As Exception
            modErrorHandling.WriteToErrorLog(msModuleName, "cmdServiceStop_Click", ex.Message, Erl())
            ' After an exception the status shows a generic message with the default colour rather
            ' than the yellow progress colour.
            SetStatus("Something went wrong")
        End Try
    End Sub

    ''' <summary>
    ''' Writes fixed values, not the form's fields, to MyService.ini in the application folder.
    ''' Returns True only if all six writes finish; an exception partway leaves the earlier keys
    ''' already written.
    ''' </summary>
    Function SaveServiceINI() As Boolean
        Dim bReturn = False
        Try
            modINI.WriteIni(modProgram.gsAppPath & "\MyService.ini", "Settings", "Priority", "BelowNormal")
            ' The executable path is built from gsAppPath, so it points into the same folder as
            ' the INI file.
            modINI.WriteIni(modProgram.gsAppPath & "\MyService.ini", "Settings", "ExeToLoad", modProgram.gsAppPath & "\RensaTix.exe")
            modINI.WriteIni(modProgram.gsAppPath & "\MyService.ini", "Settings", "ProcessPriority", "BelowNormal")
            modINI.WriteIni(modProgram.gsAppPath & "\MyService.ini", "Settings", "ServiceName", "RensaTixService")
            modINI.WriteIni(modProgram.gsAppPath & "\MyService.ini", "Settings", "DisplayName", "RensaTix Service")
            modINI.WriteIni(modProgram.gsAppPath & "\MyService.ini", "Settings", "Description", "Use to switch NIC to Private")
            bReturn = True
        Catch ex As Exception
            modErrorHandling.WriteToErrorLog(msModuleName, "SaveServiceINI", ex.Message, Erl())
        End Try
        Return bReturn
    End Function

    Private Sub cmdServiceInstall_Click(sender As Object, e As EventArgs) Handles cmdServiceInstall.Click
        Try
            ' The result of SaveServiceINI is not checked, so installation goes ahead whether or
            ' not the INI write succeeded.
            SaveServiceINI()
            If modServices.ServiceControl(txtServiceServiceName.Text, modServices.ServiceFunction_enum.Install_e, Me, "", txtServiceUserName.Text, txtServicePassword.Text, txtServiceDisplayName.Text, txtServiceDescription.Text) Then
            End If
        Catch ex As Exception
            modErrorHandling.WriteToErrorLog(msModuleName, "cmdServiceInstall_Click", ex.Message, Erl())
        End Try
    End Sub

    Private Sub cmdServiceRemove_Click(sender As Object, e As EventArgs) Handles cmdServiceRemove.Click
        Try
            modServices.ServiceControl(txtServiceServiceName.Text, modServices.ServiceFunction_enum.UnInstall_e, Me, "", "", "", "", "")
        Catch ex As Exception
            modErrorHandling.WriteToErrorLog(msModuleName, "cmdServiceRemove_Click", ex.Message, Erl())
        End Try
    End Sub

    Private Sub cmdServiceOpenServices_Click(sender As Object, e As EventArgs) Handles cmdServiceOpenServices.Click
        Try
            ' Errors from launching the Services console go to a message box rather than the error
            ' log.
            Shell("mmc services.msc", AppWinStyle.NormalFocus)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmdSaveServiceControl_Click(sender As Object, e As EventArgs) Handles cmdSaveServiceControl.Click
        Try
            ' Each key written here matches a key read back in LoadSettings, so the form reopens
            ' with the saved values.
            modINI.WriteIni(modINI.gsIniFileName, "ServiceControl", "txtServiceUserName", txtServiceUserName.Text)
            ' The password is stored through EncryptString; LoadSettings reverses it with
            ' DecryptString.
            modINI.WriteIni(modINI.gsIniFileName, "ServiceControl", "txtServicePassword", modProgram.EncryptString(txtServicePassword.Text))
            ' CStr turns the radio state into "True" or "False", which LoadSettings reads back to
            ' set the option.
            modINI.WriteIni(modINI.gsIniFileName, "ServiceControl", "rbServiceAsSystem", CStr(rbServiceAsSystem.Checked))
            modINI.WriteIni(modINI.gsIniFileName, "ServiceControl", "txtServiceServiceName", txtServiceServiceName.Text)
            modINI.WriteIni(modINI.gsIniFileName, "ServiceControl", "txtServiceDisplayName", txtServiceDisplayName.Text)
            modINI.WriteIni(modINI.gsIniFileName, "ServiceControl", "txtServiceDescription", txtServiceDescription.Text)
            modINI.WriteIni(modINI.gsIniFileName, "ServiceControl", "bServiceAsSystem", CStr(rbServiceAsSystem.Checked))
        Catch ex As Exception
            modErrorHandling.WriteToErrorLog(Me.Name, "cmdSaveServiceControl_Click", ex.Message, Erl())
        End Try
    End Sub

    Private Sub cmdServiceMe_Click(sender As Object, e As EventArgs) Handles cmdServiceMe.Click
        txtServiceUserName.Text = My.User.Name
    End Sub

    Private Sub rbServiceAsUser_CheckedChanged(sender As Object, e As EventArgs) Handles rbServiceAsUser.CheckedChanged
        ' The account fields and the Me button are enabled only while the user-account option is
        ' checked.
        txtServiceUserName.Enabled = rbServiceAsUser.Checked
        txtServicePassword.Enabled = rbServiceAsUser.Checked
        cmdServiceMe.Enabled = rbServiceAsUser.Checked
    End Sub

    Private Sub frmService_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Errors while loading are logged, and the form still opens with whatever controls
            ' were already filled.
            LoadSettings()
        Catch ex As Exception
            modErrorHandling.WriteToErrorLog(msModuleName, "frmService_Load", ex.Message, Erl())
        End Try
    End Sub
    Public Sub LoadSettings()
        Try
            ' Each ReadIni call supplies a default used when the key is missing; the user name
            ' defaults to the current user.
            txtServiceUserName.Text = modINI.ReadIni(modINI.gsIniFileName, "ServiceControl", "txtServiceUserName", My.User.Name)
            txtServicePassword.Text = DecryptString(modINI.ReadIni(gsIniFileName, "ServiceControl", "txtServicePassword", ""))
            rbServiceAsSystem.Checked = modINI.ReadIni(gsIniFileName, "ServiceControl", "rbServiceAsSystem", True)
            ' The two radio buttons are set to opposite states. Changing rbServiceAsUser raises
            ' its CheckedChanged handler, which updates which account fields are enabled.
            rbServiceAsUser.Checked = Not rbServiceAsSystem.Checked
            txtServiceServiceName.Text = modINI.ReadIni(gsIniFileName, "ServiceControl", "txtServiceServiceName", "RensaTixService")
            txtServiceDisplayName.Text = modINI.ReadIni(gsIniFileName, "ServiceControl", "txtServiceDisplayName", "RENSATIX Service")
            txtServiceDescription.Text = modINI.ReadIni(gsIniFileName, "ServiceControl", "txtServiceDescription", "RensaTix is used to see all the NIC on a PC and also allows to change the type of connection from Public to Private and back.")
        Catch ex As Exception
            modErrorHandling.WriteToErrorLog(msModuleName, "LoadSettings", ex.Message, Erl())
        End Try
    End Sub
End Class
