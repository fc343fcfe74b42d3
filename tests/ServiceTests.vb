Imports System.ServiceProcess
Imports RensaTix

Public Class ServiceTests
    Inherits ProgramTest

    ''' <summary>
    ''' The main form is shown first because the dialog's SetStatus writes to the main form's
    ''' lblStatus.
    ''' </summary>
    Private Function ShowService() As frmService
        ShowMain()
        Dim oDialog As frmService = Global.RensaTix.My.MyProject.Forms.frmService
        oDialog.Show()
        Return oDialog
    End Function

    ''' <summary>
    ''' services.json in the per-test folder holds the installed services as JSON; when it is
    ''' absent, none are installed.
    ''' </summary>
    Private Function Services() As String
        Dim sFile As String = Path.Combine(StubState, "services.json")
        Return If(File.Exists(sFile), File.ReadAllText(sFile), "")
    End Function

    <Fact>
    Public Sub StatusBar_ShowsServiceStateEveryTick()
        Dim oForm As frmMain = ShowMain()
        ' The main form's service timer posts the state to its own status label, pink for "Not
        ' Installed".
        Raise(oForm.TimerService, "OnTick")
        Assert.Equal("Not Installed", oForm.lblServiceStatus.Text)
        Assert.Equal(Color.LightPink, oForm.lblServiceStatus.BackColor)
        ' A state of 4 is ServiceControllerStatus.Running, so the next tick must show "Running" in
        ' green.
        File.WriteAllText(Path.Combine(StubState, "services.json"), "{""RensaTixService"": {""DisplayName"": ""R"", ""state"": 4}}")
        Raise(oForm.TimerService, "OnTick")
        Assert.Equal("Running", oForm.lblServiceStatus.Text)
        Assert.Equal(Color.LightGreen, oForm.lblServiceStatus.BackColor)
    End Sub

    <Fact>
    Public Sub Dialog_LoadsDefaultsThenSaveChangesWritesEncryptedPasswordThatReopenBrings()
        Dim oDialog As frmService = ShowService()
        Assert.True(oDialog.rbServiceAsSystem.Checked)
        Assert.Equal("RensaTixService", oDialog.txtServiceServiceName.Text)
        Assert.Equal("", oDialog.txtServicePassword.Text)
        oDialog.rbServiceAsUser.Checked = True
        oDialog.txtServiceUserName.Text = "PC\bob"
        oDialog.txtServicePassword.Text = "s3cret"
        oDialog.txtServiceDisplayName.Text = "My Display"
        ' Saving must store the user name as typed but never the plain password, as the next
        ' assertions check.
        oDialog.cmdSaveServiceControl.PerformClick()
        Dim sIni As String = File.ReadAllText(modINI.gsIniFileName)
        Assert.Contains("txtServiceUserName=PC\bob", sIni)
        Assert.DoesNotContain("s3cret", sIni)
        ' Clearing the default instance makes ShowService build a fresh dialog that loads the
        ' saved values, with the password decrypted back to "s3cret".
        Global.RensaTix.My.MyProject.Forms.frmService = Nothing
        oDialog = ShowService()
        Assert.Equal({"PC\bob", "s3cret", "My Display"}, {oDialog.txtServiceUserName.Text, oDialog.txtServicePassword.Text, oDialog.txtServiceDisplayName.Text})
        Assert.True(oDialog.rbServiceAsUser.Checked)
    End Sub

    <Fact>
    Public Sub StoredPassword_WrongOrEmptyGivesEmpty()
        ' A value that DPAPI cannot unprotect gives "" and a log line, while "" passes through
        ' both functions unchanged.
        Assert.Equal("", modProgram.DecryptString("bm90IGVuY3J5cHRlZA=="))
        Assert.Contains("| modProgram | DecryptString | ", ErrorLog())
        Assert.Equal("", modProgram.DecryptString(modProgram.EncryptString("")))
    End Sub

    <Fact>
    Public Sub Install_WritesMyServiceIniAndCreatesServiceAsSystem()
        Dim oDialog As frmService = ShowService()
        oDialog.cmdServiceInstall.PerformClick()
        ' Installing also writes MyService.ini beside the program, naming RensaTix.exe under
        ' ExeToLoad.
        Assert.Equal(AppPath & "\RensaTix.exe", modINI.ReadIni(AppPath & "\MyService.ini", "Settings", "ExeToLoad", ""))
        Dim sServices As String = Services()
        ' JSON escapes each backslash, so the path's "\" appears as "\\" in the expected text.
        Assert.Contains("""binPath"": """ & AppPath & "\\MyService.exe""", sServices)
        Assert.Contains("""DisplayName"": ""RENSATIX Service""", sServices)
        Assert.Contains("""description"": ""RensaTix is used to see all the NIC", sServices)
        ' The system radio button is checked by default, so the account is LocalSystem.
        Assert.Contains("""account"": ""LocalSystem""", sServices)
        ' A freshly created service reads as Stopped.
        Assert.Equal("Stopped", oDialog.lblServiceStatus.Text)
    End Sub

    <Fact>
    Public Sub Install_AsUserPassesDomainAndUser()
        Dim oDialog As frmService = ShowService()
        oDialog.rbServiceAsUser.Checked = True
        oDialog.txtServiceUserName.Text = "bob"
        oDialog.cmdServiceInstall.PerformClick()
        ' With an empty domain, "bob" becomes ".\bob", written as ".\\bob" in JSON.
        Assert.Contains("""account"": "".\\bob""", Services())
        ' The service is removed first, since creating the same name twice fails, as FailedAnswers
        ' shows.
        oDialog.cmdServiceRemove.PerformClick()
        oDialog.txtServiceUserName.Text = "PC\bob"
        oDialog.cmdServiceInstall.PerformClick()
        ' A name that already holds a backslash keeps its own domain.
        Assert.Contains("""account"": ""PC\\bob""", Services())
    End Sub

    <Fact>
    Public Sub StartStopRestartRemove_ActOnNamedServiceAndShowState()
        Dim oDialog As frmService = ShowService()
        ' Every button acts on the name in txtServiceServiceName, not on the default name.
        oDialog.txtServiceServiceName.Text = "OtherService"
        oDialog.cmdServiceInstall.PerformClick()
        oDialog.cmdServiceStart.PerformClick()
        Assert.Equal("Running", oDialog.lblServiceStatus.Text)
        Assert.Contains("""state"": 4", Services())
        oDialog.cmdServiceStop.PerformClick()
        Assert.Equal("Stopped", oDialog.lblServiceStatus.Text)
        oDialog.cmdServiceStart.PerformClick()
        ' Restart from Running must end Running again.
        oDialog.cmdServiceRestart.PerformClick()
        Assert.Equal("Running", oDialog.lblServiceStatus.Text)
        oDialog.cmdServiceRemove.PerformClick()
        Assert.Equal("Not Installed", oDialog.lblServiceStatus.Text)
        ' Removing the last service leaves an empty JSON object in the file.
        Assert.Equal("{}", Services())
    End Sub

    <Fact>
    Public Sub FailedAnswers_GiveFalseAndReachTheStatusBar()
        Dim oDialog As frmService = ShowService()
        ' Starting a service that is not installed returns False, and sc's FAILED text reaches the
        ' main form's status bar.
        Assert.False(modServices.ServiceControl("RensaTixService", modServices.ServiceFunction_enum.Start_e, oDialog, "", "", "", "", ""))
        Assert.Contains("FAILED 1060", MainForm.lblStatus.Text)
        ' The first install succeeds; a second install with the same name returns False.
        Assert.True(modServices.ServiceControl("RensaTixService", modServices.ServiceFunction_enum.Install_e, oDialog, "", "", "", "R", "d"))
        Assert.False(modServices.ServiceControl("RensaTixService", modServices.ServiceFunction_enum.Install_e, oDialog, "", "", "", "R", "d"))
        ' Stopping an already stopped service fails, and the status bar turns LightPink.
        Assert.False(modServices.ServiceControl("RensaTixService", modServices.ServiceFunction_enum.Stop_e, oDialog, "", "", "", "", ""))
        Assert.Contains("FAILED 1062", MainForm.lblStatus.Text)
        Assert.Equal(Color.LightPink, MainForm.lblStatus.BackColor)
        ' Besides the text, ReturnServiceStatus must set its ByRef argument to the matching enum
        ' value.
        Dim eStatus As ServiceControllerStatus = Nothing
        Assert.Equal("Stopped", modServices.ReturnServiceStatus("RensaTixService", eStatus))
        Assert.Equal(ServiceControllerStatus.Stopped, eStatus)
    End Sub

    <Fact>
    Public Sub WindowsServices_RunsMmcServicesMsc()
        ' A shell script named mmc records its arguments in mmc.args; chmod makes it runnable, and
        ' StubState is put first on PATH so it is the mmc found.
        File.WriteAllText(Path.Combine(StubState, "mmc"), "#!/bin/sh" & vbLf & "echo ""$@"" > """ & StubState & "/mmc.args""" & vbLf)
        Process.Start("chmod", "+x " & StubState & "/mmc").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", StubState & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        ShowService().cmdServiceOpenServices.PerformClick()
        ' The script runs as a separate process, so the test pumps until its output file appears.
        PumpUntil(Function() File.Exists(Path.Combine(StubState, "mmc.args")))
        Assert.Equal("services.msc", File.ReadAllText(Path.Combine(StubState, "mmc.args")).Trim())
    End Sub

    <Fact>
    Public Sub RunAsSpecifiedUser_EnablesUserPasswordAndMe()
        Dim oDialog As frmService = ShowService()
        oDialog.rbServiceAsUser.Checked = True
        Assert.True(oDialog.txtServiceUserName.Enabled AndAlso oDialog.txtServicePassword.Enabled AndAlso oDialog.cmdServiceMe.Enabled)
        oDialog.txtServiceUserName.Text = ""
        ' With the user name cleared, the Me button must fill in the current user's name.
        oDialog.cmdServiceMe.PerformClick()
        Assert.Equal(New Microsoft.VisualBasic.ApplicationServices.User().Name, oDialog.txtServiceUserName.Text)
        ' Going back to the system account disables the user name, password and Me button again.
        oDialog.rbServiceAsSystem.Checked = True
        Assert.False(oDialog.txtServiceUserName.Enabled OrElse oDialog.txtServicePassword.Enabled OrElse oDialog.cmdServiceMe.Enabled)
    End Sub
End Class
