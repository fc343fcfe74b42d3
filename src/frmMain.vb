' Lists the machine's network interfaces in a ListView, looks up each one's Windows network
' category through PowerShell, and lets the user or a countdown timer change those categories.
' GetIPv4Addresses rebuilds the rows in ListCol_e column order. GetNetworkTypes then reads those
' same cells back to choose which rows get a Get-NetConnectionProfile query, so RefreshEverything
' must run the two in that order. Profile changes go through SwitchNetworkProfile, which, like the
' query, shells out through RunAndReturnResultOrError and counts any standard-error text as
' failure. When the auto countdown held in iAuto reaches zero, FixMyNICs switches rows typed
' Public to Private, and a separate timer shows the state of a Windows service.
Imports System.ServiceProcess

Public Class frmMain
    ''' <summary>
    ''' Module name passed to WriteToErrorLog, so every log entry from this form carries the same
    ''' source tag.
    ''' </summary>
    Private msModuleName As String = "frmMain"
    ''' <summary>
    ''' Auto-fix on/off flag. The auto-fix label click toggles it, and Load sets it to True once the
    ''' first scan is done.
    ''' </summary>
    Private mbAutoMode As Boolean = False
    ''' <summary>
    ''' Stays False until Load has finished, so the interval combo cannot write to the INI file
    ''' while the form is still filling its controls.
    ''' </summary>
    Private mbOkToWriteInterval As Boolean = False
    ''' <summary>
    ''' Remaining countdown before the next auto-fix. TimerAuto decrements it once per tick and
    ''' resets it from cboInterval at zero.
    ''' </summary>
    Private iAuto As Integer = 15
    ''' <summary>
    ''' Column positions in ListView1. Column 0 is the item's own Text, and each later value must
    ''' match the order of the SubItems.Add calls in GetIPv4Addresses, or every reader of these
    ''' cells gets the wrong column.
    ''' </summary>
    Private Enum ListCol_e
        NetworkInterfaceType_e = 0
        OperationalStatus_e = 1
        Name_e = 2
        Description_e = 3
        IP_e = 4
        Gate_e = 5
        DNS_e = 6
        Metric_e = 7
        Speed_e = 8
        Index_e = 9
        Type_e = 10
    End Enum

    ''' <summary>
    ''' Shows a status message. An omitted color arrives as Color.Empty, which equals Nothing, so
    ''' the label falls back to ButtonFace.
    ''' </summary>
    Public Function SetStatus(sText As String, Optional cBackColor As Color = Nothing) As Boolean

        Dim bReturn As Boolean = False

        Try
            lblStatus.Text = sText
            If cBackColor = Nothing Then
                lblStatus.BackColor = SystemColors.ButtonFace
            Else
                lblStatus.BackColor = cBackColor
            End If
            lblStatus.Invalidate()
            ' The form is repainted immediately because the callers do long synchronous work on
            ' the UI thread; without this the new text would not appear until that work ended.
            Me.Refresh()
            bReturn = True

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SetStatus", ex.Message, Erl)
        End Try

        Return bReturn

    End Function

    ''' <summary>
    ''' Clears the list and adds one row per interface the OS reports, whatever its state. Finally
    ''' colors the rows and resets the status even if the loop stops early.
    ''' </summary>
    Public Function GetIPv4Addresses() As String

        Dim sReturn As String = ""

        Try
            SetStatus("Getting Internal IP Info...", Color.Yellow)
            ListView1.Items.Clear()

            Dim oNetInterfaces() As System.Net.NetworkInformation.NetworkInterface
            oNetInterfaces = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces

            For Each ni As System.Net.NetworkInformation.NetworkInterface In oNetInterfaces

                Dim item As New ListViewItem
                item.Text = ni.NetworkInterfaceType.ToString                                                                 'Type_col
                item.SubItems.Add(ReturnString(ni.OperationalStatus))                                                        'Status_col
                item.SubItems.Add(ReturnString(ni.Name))                                                                     'Name_col
                item.SubItems.Add(ReturnString(ni.Description))                                                              'Description_col
                ' With more than one unicast address, the cell shows the second address, then " /
                ' ", then the first. Otherwise ReturnString puts the first address in the cell, or
                ' leaves it empty when there is none.
                If ni.GetIPProperties.UnicastAddresses.Count > 1 Then
                    item.SubItems.Add(ni.GetIPProperties.UnicastAddresses.Item(1).Address.ToString & "  /  " &
                                      ni.GetIPProperties.UnicastAddresses.Item(0).Address.ToString)                          'IP_Address_col
                Else
                    item.SubItems.Add(ReturnString(ni.GetIPProperties.UnicastAddresses, 0))                                  'IP_Address_col
                End If
                item.SubItems.Add(ReturnString(ni.GetIPProperties.GatewayAddresses, 0))                                      'Gateway_col
                ' An empty property name makes ReturnString call ToString on the first DNS entry
                ' itself rather than reading an Address member.
                item.SubItems.Add(ReturnString(ni.GetIPProperties.DnsAddresses, 0, ""))                                      'DNS_col
                ' Placeholder so the Speed, Index and Type cells stay at their enum positions.
                item.SubItems.Add("")                                                                                        'Metric_col
                item.SubItems.Add(ReturnMySpeed(ni.Speed))                                                                   'Speed_col
                ' This Index cell is the IPv4 interface index. Both PowerShell commands take it as
                ' -InterfaceIndex. An interface without IPv4, such as an IPv6-only tunnel, has none:
                ' its cell stays empty and the loop goes on. If any other call in the loop throws,
                ' the rows added so far stay, and Finally still colors them and sets the status.
                Dim sIPv4Index As String = ""
                Try
                    sIPv4Index = ni.GetIPProperties.GetIPv4Properties.Index
                Catch exIPv4 As System.Net.NetworkInformation.NetworkInformationException
                End Try
                item.SubItems.Add(sIPv4Index)                                                                                'Index_c
                ' Left empty here; GetNetworkTypes fills it later for rows that pass its filter.
                item.SubItems.Add("")                                                                                        'Type_c
                ListView1.Items.Add(item)
            Next
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "GetIPv4Addresses", ex.Message, Erl)
        Finally
            ColorMyList()
            SetStatus("Finished Getting Internal IP Info.")
        End Try

        Return sReturn

    End Function

    ''' <summary>
    ''' Colors only the Status cell of each row: green when the text is exactly "Up", the
    ''' OperationalStatus enum name, and pink otherwise.
    ''' </summary>
    Private Sub ColorMyList()

        Try
            For Each item As ListViewItem In ListView1.Items
                ' WinForms ignores subitem colors while this is True, so it must be cleared before
                ' a cell color can show.
                item.UseItemStyleForSubItems = False
                If item.SubItems(ListCol_e.OperationalStatus_e).Text = "Up" Then
                    item.SubItems(ListCol_e.OperationalStatus_e).BackColor = Color.LightGreen
                Else
                    item.SubItems(ListCol_e.OperationalStatus_e).BackColor = Color.LightPink
                End If
            Next
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ColorMyList", ex.Message, Erl)
        End Try

    End Sub
    ''' <summary>
    ''' Scales a bit rate to a readable unit. For example, 100000000 is below 1000000000 but at
    ''' least 1000000, so it becomes "100 Meg/Sec". A negative speed gives an empty cell.
    ''' </summary>
    Private Function ReturnMySpeed(lSpeed As Long) As String

        Dim sReturn As String = ""

        Try
            If lSpeed >= 1000000000 Then
                ' Dividing with / gives a Double that is stored back into the Long, so the shown
                ' value is rounded to a whole number.
                lSpeed = lSpeed / 1000000000
                sReturn = lSpeed & " Gig/Sec"
            ElseIf lSpeed >= 1000000 Then
                lSpeed = lSpeed / 1000000
                sReturn = lSpeed & " Meg/Sec"
            ElseIf lSpeed < 0 Then
                sReturn = ""
            Else
                sReturn = lSpeed & " Bits/Sec"
            End If

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ReturnMySpeed", ex.Message, Erl)
        End Try

        Return sReturn

    End Function
    ''' <summary>
    ''' Late-bound helper for ListView cells. An index of 0 or more returns the first element of a
    ''' collection: either its Address member or, when sProperty is not "Address", the element's own
    ''' ToString. An empty collection gives "". Any other index returns oObject.ToString, which is
    ''' how enum values and plain strings are shown.
    ''' </summary>
    Private Function ReturnString(oObject As Object, Optional iIndex As Integer = -1, Optional sProperty As String = "Address") As String

        Dim sReturn = ""

        Try
            'Getting a specific item from a list
            If iIndex >= 0 Then
                ' The count and item members are resolved at run time, so any object without them
                ' throws and ends up in the error log with an empty result.
                If oObject.count > 0 Then
                    If sProperty = "Address" Then
                        sReturn = oObject.item(0).address.ToString
                    Else
                        sReturn = oObject.Item(0).ToString
                    End If
                Else
                    sReturn = ""
                End If
            Else
                'Getting a specific category from a list item.
                If iIndex = -2 Then
                    For ilist As Integer = 0 To (oObject.count - 1)
                        If ilist > 0 Then
                            sReturn &= ", "
                        End If
                        sReturn &= oObject.item(ilist).address.ToString
                    Next
                End If

                'List the whole thing.
                sReturn = oObject.ToString
            End If

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ReturnString", ex.Message, Erl)
        End Try

        Return sReturn

    End Function

    ''' <summary>
    ''' Loads the saved countdown interval, defaulting to 60, and fills the list once. Only after
    ''' that does it arm the auto and interval-write flags.
    ''' </summary>
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            ListView1.Items.Clear()

            iAuto = ReadIni(gsIniFileName, "Settings", "Interval", 60)
            cboInterval.Text = iAuto


            ' Index 0 selects the filtered reading mode that GetNetworkTypes checks.
            cboReadAllNic.SelectedIndex = 0

            Me.Text = My.Application.Info.AssemblyName & ", v." & My.Application.Info.Version.ToString & ", by Jordan Lee"
            GetIPv4Addresses()

            mbAutoMode = True
            mbOkToWriteInterval = True

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "frmMain_Load", ex.Message, Erl)
        End Try

    End Sub

    ''' <summary>
    ''' For each row, decides whether to ask PowerShell for its network category, and writes the
    ''' answer into the Type cell. The status bar shows progress such as "Reading Type: 3 of 7".
    ''' </summary>
    Private Sub GetNetworkTypes()

        Try
            MouseWait(Me)
            Dim x As Integer = 0
            SetStatus("Getting Network Types...", Color.Yellow)
            For Each item As ListViewItem In ListView1.Items
                x = x + 1
                Dim bOkToReadThis As Boolean = False
                Dim sGateway As String = item.SubItems(ListCol_e.Gate_e).Text
                Dim sStatus As String = item.SubItems(ListCol_e.OperationalStatus_e).Text
                Dim sIPv4 As String = item.SubItems(ListCol_e.IP_e).Text
                SetStatus("Reading Type: " & x & " of " & ListView1.Items.Count, Color.Yellow)

                ' An empty Index cell, meaning the interface had no IPv4 index, is not numeric and
                ' so converts to 0.
                Dim iInterfaceIndex As Integer = MakeZeroIfNull(item.SubItems(ListCol_e.Index_e).Text)

                If cboReadAllNic.SelectedIndex = 0 Then
                    If sGateway <> "" And sIPv4.Trim <> "" Then
                        If Not sGateway.Substring(0, 3) = "169" Then
                            If sStatus = "Up" And iInterfaceIndex > 0 Then
                                bOkToReadThis = True
                            End If
                        End If
                    End If
                Else
                    bOkToReadThis = True
                End If
                If bOkToReadThis Then
                    item.SubItems(ListCol_e.Type_e).Text = ReturnNetworkTypeFromIndex(iInterfaceIndex).Trim
                End If
            Next
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "GetNetworkTypes", ex.Message, Erl)
        Finally
            SetStatus("Done Getting Network Types")

            MouseGo(Me)
        End Try

    End Sub

    ''' <summary>
    ''' Runs Get-NetConnectionProfile for one interface index and returns just the category text,
    ''' for example "Private" or "Public", which FixMyNICs compares against.
    ''' </summary>
    Function ReturnNetworkTypeFromIndex(iIndex As Integer) As String

        Dim sReturn As String = "N/A"
        Dim sExecutable As String = ""
        Dim sCommandLine As String = ""

        Try
            MouseWait(Me)

            sExecutable = "powershell"
            ' Piping through Format-Table without headers leaves only the category value
            ' surrounded by line breaks, which the next lines strip off.
            sCommandLine = "Get-NetConnectionProfile -InterfaceIndex " & iIndex & " | select networkcategory | Format-Table -HideTableHeaders"
            Dim sError As String = ""

            If RunAndReturnResultOrError(sExecutable, sCommandLine, sReturn, sError) Then
                ' The callee clears the ByRef result before running, so the return value is the
                ' command's output; line breaks are removed only when nothing was written to
                ' standard error.
                sReturn = sReturn.Replace(vbCrLf, "").Trim
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ReturnNetworkTypeFromIndex", ex.Message, Erl)
        Finally
            MouseGo(Me)
        End Try

        Return sReturn

    End Function

    ''' <summary>
    ''' Starts a process with both output streams redirected, which requires UseShellExecute to be
    ''' False. It reads all of standard output, then all of standard error, and waits for the
    ''' process to exit. Success is decided only by standard error being empty; the exit code is not
    ''' checked.
    ''' </summary>
    Public Function RunAndReturnResultOrError(sExecutableFullPath As String, sArguments As String, ByRef sReturnResult As String, ByRef sReturnErrors As String, Optional bCreateNoWindow As Boolean = True) As Boolean

        Dim bReturn As Boolean = False

        Try

            sReturnResult = ""
            Using process As New System.Diagnostics.Process()
                process.StartInfo.FileName = sExecutableFullPath
                process.StartInfo.Arguments = sArguments
                process.StartInfo.RedirectStandardOutput = True
                process.StartInfo.RedirectStandardError = True
                process.StartInfo.UseShellExecute = False
                process.StartInfo.CreateNoWindow = bCreateNoWindow
                process.Start()

                sReturnResult = process.StandardOutput.ReadToEnd
                sReturnErrors = process.StandardError.ReadToEnd
                process.WaitForExit()
            End Using
            If sReturnErrors = "" Then
                bReturn = True
            Else
                bReturn = False
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "RunPowerShellScriptAndReturnResult", ex.Message, Erl)
        End Try

        Return bReturn

    End Function

    ''' <summary>
    ''' Turns cell text into a number after removing commas and spaces, so "1,234" becomes 1234.
    ''' Nothing, and non-numeric text such as "", give 0 unless a non-empty fallback is passed.
    ''' </summary>
    Function MakeZeroIfNull(oValue As Object, Optional ValueIfNull As Object = "") As Double

        Dim dReturn As Double = 0

        Try
            If oValue Is Nothing Then
                dReturn = 0
            Else
                oValue = oValue.ToString.Replace(",", "").Replace(" ", "")
                If IsNumeric(oValue) Then
                    dReturn = CDbl(oValue)
                Else
                    If Not ValueIfNull = "" Then
                        dReturn = ValueIfNull
                    End If
                End If
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "MakeZeroIfNull", ex.Message, Erl)
        End Try

        Return dReturn

    End Function

    ''' <summary>
    ''' Sets the wait cursor. Every caller pairs it with MouseGo in a Finally block.
    ''' </summary>
    Sub MouseWait(ByRef MyForm As Form)

        Try
            MyForm.Cursor = Cursors.WaitCursor
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "MouseWait", ex.Message, Erl)
        End Try

    End Sub

    Sub MouseGo(ByRef MyForm As Form)

        Try
            MyForm.Cursor = Cursors.Default
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "MouseWait", ex.Message, Erl)
        End Try

    End Sub

    Private Sub mnuSwitchToPrivate_Click(sender As Object, e As EventArgs) Handles mnuSwitchToPrivate.Click
        SwitchMySelectedProfilesNow(False)
    End Sub

    Private Sub mnuSwitchToPublic_Click(sender As Object, e As EventArgs) Handles mnuSwitchToPublic.Click
        SwitchMySelectedProfilesNow(True)
    End Sub

    ''' <summary>
    ''' Applies the chosen category to each selected row's interface index. After each success the
    ''' whole list is refreshed, and the result is True if at least one switch succeeded.
    ''' </summary>
    Private Function SwitchMySelectedProfilesNow(bSetProfileToPublic As Boolean) As Boolean

        Dim bReturn As Boolean = False

        Try
            If ListView1.SelectedItems.Count > 0 Then
                For Each oItem As ListViewItem In ListView1.SelectedItems
                    Dim iInterfaceIndex As Integer = MakeZeroIfNull(oItem.SubItems(ListCol_e.Index_e).Text)
                    If SwitchNetworkProfile(iInterfaceIndex, bSetProfileToPublic) Then
                        RefreshEverything()
                        bReturn = True
                    End If
                Next
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "mnuSwitchToPublic_Click", ex.Message, Erl)
        End Try
        Return bReturn
    End Function

    Public Function SwitchNetworkProfile(iIndex As Integer, bSetProfileToPublic As Boolean) As Boolean

        Dim bReturn As Boolean = False
        Dim sNetTypeText As String = ""

        Try

            If bSetProfileToPublic Then
                sNetTypeText = "Public"
            Else
                sNetTypeText = "Private"
            End If

            Dim sExecutable As String = "powershell"
            Dim sCommandLine As String = "Set-NetConnectionProfile -InterfaceIndex " & iIndex & " -NetworkCategory " & sNetTypeText
            Dim sResult As String = ""
            Dim sError As String = ""
            If RunAndReturnResultOrError(sExecutable, sCommandLine, sResult, sError) Then
                bReturn = True
            Else
                WriteToErrorLog(msModuleName, "SwitchNetworkProfile", sError, 0)
            End If

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "NetworkTrypes", ex.Message, Erl)
        End Try

        Return bReturn

    End Function
    ''' <summary>
    ''' Launches the given app through a helper executable kept in the application folder, quoting
    ''' the app and its arguments where needed. True means only that no exception was raised; the
    ''' helper's own result is not checked.
    ''' </summary>
    Function Run64BitApp(sApp As String, Optional sArgs As String = "", Optional ByRef ReturnedText As String = "") As Boolean

        Dim bReturn As Boolean = False

        Try
            Dim sExe As String = My.Application.Info.DirectoryPath & "\Run64.exe"
            RunAndReturnResultOrError(sExe, (DoubleQuoteMyPath(sApp) & " " & DoubleQuoteMyPath(sArgs)).Trim, ReturnedText, "")
            bReturn = True
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "Run64BitApp", ex.Message, Erl)
        End Try

        Return bReturn

    End Function
    ''' <summary>
    ''' Wraps the text in double quotes only when it contains a space. For example, C:\Program
    ''' Files\a.exe becomes "C:\Program Files\a.exe", while C:\a.exe is returned unchanged.
    ''' </summary>
    Function DoubleQuoteMyPath(sPath As Object) As String

        Try
            Dim sReturn As String = ""
            sReturn = sPath.ToString
            If sReturn.Contains(" ") Then
                sReturn = Chr(34) & sReturn & Chr(34)
            End If
            Return sReturn
        Catch ex As Exception
            Debug.Print(ex.Message)
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' The order matters: the first call rebuilds the rows and empties their Type cells, and the
    ''' second reads those fresh cells to fill Type back in.
    ''' </summary>
    Private Sub RefreshEverything()
        GetIPv4Addresses()
        GetNetworkTypes()
    End Sub

    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        RefreshEverything()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        lblTime.Text = Format(Now(), "yyyy-MM-dd HH:mm:ss")
    End Sub

    Private Sub cmdUpdate_Click(sender As Object, e As EventArgs) Handles cmdUpdate.Click
        Try
            ' The target file goes to the user's temp folder, and the progress bar and status
            ' label are handed to the downloader. The instance is not stored.
            Dim Down As New Downloader_class("https://downloads.example/zips/Tools/RensaTix/RensaTix_Install.exe", My.Computer.FileSystem.SpecialDirectories.Temp & "\RensaTix_Install.exe", ProgressBar1, lblStatus, True, True, False)
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cmdUpdate_Click", ex.Message, Erl)
        End Try
    End Sub

    Private Sub TimerService_Tick(sender As Object, e As EventArgs) Handles TimerService.Tick
        Try
            ' Each tick alternates the caption's background, which makes it blink.
            If lblServiceStatusLabel.BackColor = SystemColors.Control Then
                lblServiceStatusLabel.BackColor = Color.LightGray
            Else
                lblServiceStatusLabel.BackColor = SystemColors.Control
            End If
            Dim ServiceStatus As ServiceProcess.ServiceControllerStatus = Nothing
            lblServiceStatus.Text = ReturnServiceStatus("RensaTixService", ServiceStatus)
            ' ServiceControllerStatus has no member with value 0 (Stopped is 1), so a status left
            ' at Nothing is shown pink like any state other than Running.
            If ServiceStatus = Nothing Then
                lblServiceStatus.BackColor = Color.LightPink
            Else
                If ServiceStatus = ServiceProcess.ServiceControllerStatus.Running Then
                    lblServiceStatus.BackColor = Color.LightGreen
                Else
                    lblServiceStatus.BackColor = Color.LightPink
                End If
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "TimerService_Tick", ex.Message, Erl)
        End Try
    End Sub

    Private Sub cmdService_Click(sender As Object, e As EventArgs) Handles cmdService.Click
        My.Forms.frmService.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Counts down one step per tick and shows the remaining count. For example, with an interval
    ''' of 60, the 60th tick hides the warning, reloads the count from the combo and runs FixMyNICs.
    ''' </summary>
    Private Sub TimerAuto_Tick(sender As Object, e As EventArgs) Handles TimerAuto.Tick
        Try
            iAuto = iAuto - 1
            lblAuto.Text = iAuto
            lblAuto.BackColor = Color.Yellow
            If iAuto <= 0 Then
                If GroupBoxAutoModeWarning.Visible Then
                    GroupBoxAutoModeWarning.Visible = False
                End If
                iAuto = cboInterval.Text
                ' The countdown is stopped while the fix runs and restarted afterwards, so the new
                ' cycle starts from the freshly loaded count.
                TimerAuto.Enabled = False
                FixMyNICs()
                TimerAuto.Enabled = True
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "TimerAuto_Tick", ex.Message, Erl)
        End Try


    End Sub
    ''' <summary>
    ''' Refreshes first so the Type cells are current. Every row still reading "Public" is then
    ''' switched to Private and the list is refreshed again. Rows skipped by the filter in
    ''' GetNetworkTypes have an empty Type cell and are never switched.
    ''' </summary>
    Private Sub FixMyNICs()
        'Refresh before fixing anything
        Try
            RefreshEverything()
            For Each item As ListViewItem In ListView1.Items
                If item.SubItems(ListCol_e.Type_e).Text = "Public" Then
                    Dim iInterfaceIndex As Integer = MakeZeroIfNull(item.SubItems(ListCol_e.Index_e).Text)
                    If SwitchNetworkProfile(iInterfaceIndex, False) Then

                    End If
                    RefreshEverything()
                End If
            Next

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "FixMyNICs", ex.Message, Erl)
        End Try

    End Sub

    ''' <summary>
    ''' Blinks the auto-mode warning between pink and the control color.
    ''' </summary>
    Private Sub TimerBlink_Tick(sender As Object, e As EventArgs) Handles TimerBlink.Tick

        If lblAutoModeWarning.BackColor = SystemColors.Control Then
            lblAutoModeWarning.BackColor = Color.LightPink
        Else
            lblAutoModeWarning.BackColor = SystemColors.Control
        End If

    End Sub

    Private Sub lblAutoModeWarning_Click(sender As Object, e As EventArgs) Handles lblAutoModeWarning.Click
        GroupBoxAutoModeWarning.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles auto mode. Turning it off stops the countdown and shows "Off". Turning it on does
    ''' not reset iAuto, so the countdown continues from its last value.
    ''' </summary>
    Private Sub lblAutoFix_Label_Click(sender As Object, e As EventArgs) Handles lblAutoFix_Label.Click
        If mbAutoMode Then
            mbAutoMode = False
            GroupBoxAutoModeWarning.Visible = False
            TimerAuto.Enabled = False
            lblAuto.BackColor = SystemColors.Control
            lblAuto.Text = "Off"
        Else
            mbAutoMode = True
            GroupBoxAutoModeWarning.Visible = True
            TimerAuto.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Uses DropDownClosed rather than TextChanged, so only a user's choice restarts the countdown
    ''' with the new interval and saves it to the INI file.
    ''' </summary>
    Private Sub cboInterval_DropDownClosed(sender As Object, e As EventArgs) Handles cboInterval.DropDownClosed
        Try
            If mbOkToWriteInterval Then
                iAuto = cboInterval.Text
                WriteIni(gsIniFileName, "Settings", "Interval", iAuto)
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "cboInterval_TextChanged", ex.Message, Erl)
        End Try
    End Sub
End Class
