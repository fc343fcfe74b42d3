Imports System.Net.NetworkInformation
Imports System.Reflection
Imports RensaTix

Public Class MainFormTests
    Inherits ProgramTest

    ''' <summary>
    ''' Column positions in each row's SubItems; the hand-built rows below have 11 columns, with the
    ''' index at 9 and the type at 10.
    ''' </summary>
    Private Const Type_e As Integer = 10
    Private Const Index_e As Integer = 9

    ''' <summary>
    ''' Returns every row's index text in list order; tests key the netprofiles.txt lines by these
    ''' values.
    ''' </summary>
    Private Function Indexes(oForm As frmMain) As String()
        Return oForm.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(Index_e).Text).ToArray()
    End Function

    <Fact>
    Public Sub Start_ListsEveryCardWithTitleIntervalAndAutoMode()
        Dim oForm As frmMain = ShowMain()
        Assert.Equal("RensaTix, v." & GetType(frmMain).Assembly.GetName().Version.ToString() & ", by Jordan Lee", oForm.Text)
        Dim oCards() As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces()
        ' One row per NetworkInterface, in the same order, with the card's name in column 2 and
        ' column 1 colored by its OperationalStatus.
        Assert.Equal(oCards.Length, oForm.ListView1.Items.Count)
        For i As Integer = 0 To oCards.Length - 1
            Dim oItem As ListViewItem = oForm.ListView1.Items(i)
            Assert.Equal(oCards(i).Name, oItem.SubItems(2).Text)
            Assert.Equal(If(oCards(i).OperationalStatus = OperationalStatus.Up, Color.LightGreen, Color.LightPink), oItem.SubItems(1).BackColor)
        Next
        ' With RensaTix.ini deleted by the test base, the interval falls back to 60.
        Assert.Equal("60", oForm.cboInterval.Text)
        Assert.True(oForm.TimerAuto.Enabled)
    End Sub

    <Fact>
    Public Sub RefreshEverything_FillsTypeFromPowerShell()
        Dim oForm As frmMain = ShowMain()
        ' Every test that checks the Type column first selects the second entry of cboReadAllNic.
        oForm.cboReadAllNic.SelectedIndex = 1
        ' Even indexes are written as Public and odd ones as Private, for example "12=Public" and
        ' "7=Private".
        WriteProfiles(Indexes(oForm).Select(Function(s) s & "=" & If(CInt(s) Mod 2 = 0, "Public", "Private")).ToArray())
        oForm.cmdRefresh.PerformClick()
        For Each oItem As ListViewItem In oForm.ListView1.Items
            Assert.Equal(If(CInt(oItem.SubItems(Index_e).Text) Mod 2 = 0, "Public", "Private"), oItem.SubItems(Type_e).Text)
        Next
    End Sub

    <Fact>
    Public Sub ContextMenu_SwitchesSelectedCardAndRefreshes()
        Dim oForm As frmMain = ShowMain()
        oForm.cboReadAllNic.SelectedIndex = 1
        Dim sIndex As String = Indexes(oForm)(0)
        WriteProfiles(sIndex & "=Private")
        oForm.ListView1.Items(0).Selected = True
        ' The switch must rewrite the selected card's line in netprofiles.txt and update its Type
        ' cell.
        oForm.mnuSwitchToPublic.PerformClick()
        Assert.Equal(sIndex & "=Public", ReadProfiles().Trim())
        Assert.Equal("Public", oForm.ListView1.Items(0).SubItems(Type_e).Text)
        oForm.ListView1.Items(0).Selected = True
        oForm.mnuSwitchToPrivate.PerformClick()
        Assert.Equal(sIndex & "=Private", ReadProfiles().Trim())
    End Sub

    <Fact>
    Public Sub AutoFix_SwitchesPublicCardsAtZeroAndTurnsOffAndOn()
        ' Written before ShowMain, so the new form starts its countdown at 10.
        RensaTix.modINI.WriteIni(RensaTix.modINI.gsIniFileName, "Settings", "Interval", "10")
        Dim oForm As frmMain = ShowMain()
        oForm.cboReadAllNic.SelectedIndex = 1
        WriteProfiles(Indexes(oForm).Select(Function(s) s & "=Public").ToArray())
        Raise(oForm.TimerAuto, "OnTick")
        Assert.Equal("9", oForm.lblAuto.Text)
        ' Nine more ticks make ten in all, bringing the countdown from 10 to 0, where every Public
        ' card must be switched.
        For i As Integer = 1 To 9
            Raise(oForm.TimerAuto, "OnTick")
        Next
        Assert.DoesNotContain("Public", ReadProfiles())
        Assert.All(oForm.ListView1.Items.Cast(Of ListViewItem), Sub(i) Assert.Equal("Private", i.SubItems(Type_e).Text))

        ' The label toggles auto mode: the first click shows "Off" and stops the timer, the second
        ' restarts it and shows the warning box that a click on the warning label hides.
        oForm.lblAutoFix_Label.PerformClick()
        Assert.Equal("Off", oForm.lblAuto.Text)
        Assert.False(oForm.TimerAuto.Enabled)
        oForm.lblAutoFix_Label.PerformClick()
        Assert.True(oForm.TimerAuto.Enabled)
        Assert.True(oForm.GroupBoxAutoModeWarning.Visible)
        Raise(oForm.lblAutoModeWarning, "OnClick")
        Assert.False(oForm.GroupBoxAutoModeWarning.Visible)
    End Sub

    <Fact>
    Public Sub Interval_RestartsCountdownIsSavedAndReadAtNextStart()
        Dim oForm As frmMain = ShowMain()
        oForm.cboInterval.SelectedItem = "30"
        ' Setting SelectedItem alone is not enough; the DropDownClosed handler restarts the
        ' countdown at 30, so one tick shows 29, and saves the value.
        Raise(oForm.cboInterval, "OnDropDownClosed")
        Raise(oForm.TimerAuto, "OnTick")
        Assert.Equal("29", oForm.lblAuto.Text)
        Assert.Equal("30", RensaTix.modINI.ReadIni(RensaTix.modINI.gsIniFileName, "Settings", "Interval", ""))
        ' CloseForms drops the default instance, so ShowMain builds a new form that must read 30
        ' back from the ini file.
        CloseForms()
        Assert.Equal("30", ShowMain().cboInterval.Text)
    End Sub

    <Fact>
    Public Sub Clock_ShowsTheTime()
        Dim oForm As frmMain = ShowMain()
        Raise(oForm.Timer1, "OnTick")
        ' Only the first 16 characters, "yyyy-MM-dd HH:mm", are compared.
        Assert.Equal(Format(Now(), "yyyy-MM-dd HH:mm"), oForm.lblTime.Text.Substring(0, 16))
    End Sub

    <Fact>
    Public Sub Errors_GoToErrorLogBesideTheProgram()
        Dim oForm As frmMain = ShowMain()
        oForm.cboReadAllNic.SelectedIndex = 1
        ' PATH now holds only the per-test folder, so running PowerShell fails and the failure
        ' must reach ErrorLog.txt.
        Environment.SetEnvironmentVariable("PATH", StubState)
        oForm.cmdRefresh.PerformClick()
        Assert.Contains("| frmMain | RunPowerShellScriptAndReturnResult | ", ErrorLog())
    End Sub

    <Fact>
    Public Sub ActiveOnly_ReadsOnlyUpCardsWithAddressAndNonLinkLocalGateway()
        Dim oForm As frmMain = ShowMain()
        oForm.ListView1.Items.Clear()
        ' Status, IP, gateway, index: only the first row is an active card.
        For Each sRow As String() In {({"Up", "10.0.0.2", "10.0.0.1", "7"}), ({"Up", "10.0.0.3", "169.254.0.1", "8"}),
                                      ({"Down", "10.0.0.4", "10.0.0.1", "9"}), ({"Up", " ", "10.0.0.1", "10"}), ({"Up", "10.0.0.6", "10.0.0.1", "0"})}
            ' sRow(3) lands at Index_e (9) and the Type cell at Type_e (10) starts empty.
            oForm.ListView1.Items.Add(New ListViewItem({"Ethernet", sRow(0), "n", "d", sRow(1), sRow(2), "", "", "", sRow(3), ""}))
        Next
        ' Every index is marked Public, so a blank Type in the result means the row was skipped,
        ' not that it read Private.
        WriteProfiles("7=Public", "8=Public", "9=Public", "10=Public", "0=Public")
        ' GetNetworkTypes is a non-public instance method, so it is called through reflection and
        ' types the hand-made rows as they stand.
        GetType(frmMain).GetMethod("GetNetworkTypes", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(oForm, Nothing)
        ' The fifth row has status Up, an address and an ordinary gateway, yet stays blank, so
        ' index 0 is skipped as well.
        Assert.Equal({"Public", "", "", "", ""}, oForm.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(Type_e).Text).ToArray())
    End Sub

    <Fact>
    Public Sub Ini_WriteKeepsOtherKeysAndMissingFileSectionOrKeyGiveDefault()
        Dim sFile As String = Path.Combine(StubState, "t.ini")
        ' The file does not exist yet, so the default 60 comes back through CStr as "60".
        Assert.Equal("60", RensaTix.modINI.ReadIni(sFile, "Settings", "Interval", 60))
        File.WriteAllLines(sFile, {"[Settings]", "Interval=10", "Other=a=b", "", "[ServiceControl]", "txtServiceUserName=bob"})
        RensaTix.modINI.WriteIni(sFile, "Settings", "Interval", "120")
        RensaTix.modINI.WriteIni(sFile, "Settings", "New", "x")
        RensaTix.modINI.WriteIni(sFile, "Extra", "Key", "y")
        ' Interval is replaced in place, New goes after Other and ahead of the blank line, and
        ' Extra is appended at the end with its key.
        Assert.Equal({"[Settings]", "Interval=120", "Other=a=b", "New=x", "", "[ServiceControl]", "txtServiceUserName=bob", "[Extra]", "Key=y"}, File.ReadAllLines(sFile))
        Assert.Equal("a=b", RensaTix.modINI.ReadIni(sFile, "Settings", "Other", ""))
        Assert.Equal("bob", RensaTix.modINI.ReadIni(sFile, "ServiceControl", "txtServiceUserName", ""))
        ' With the section missing, the default True comes back as "True"; the next line shows the
        ' same for a missing key in a section that exists.
        Assert.Equal("True", RensaTix.modINI.ReadIni(sFile, "Missing", "Interval", True))
        Assert.Equal("d", RensaTix.modINI.ReadIni(sFile, "ServiceControl", "Interval", "d"))
    End Sub
End Class
