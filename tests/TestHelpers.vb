Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Gives each test a fresh stand-in state folder with stubs/ first on PATH, and a program folder
''' without RensaTix.ini or ErrorLog.txt; raises the events that a user's click or a timer would.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own folder from a new Guid.
    ''' </summary>
    Protected ReadOnly StubState As String = Path.Combine(Path.GetTempPath(), "rensatix-test-" & Guid.NewGuid().ToString("N"))
    Protected ReadOnly AppPath As String = RensaTix.modProgram.gsAppPath
    ''' <summary>
    ''' Captured when the test starts and restored in Dispose.
    ''' </summary>
    Private ReadOnly msOldPath As String = Environment.GetEnvironmentVariable("PATH")

    Protected Sub New()
        Dim sStubs As String = AppPath
        ' Walks up from the program folder until it finds one that holds a stubs folder.
        Do Until Directory.Exists(Path.Combine(sStubs, "stubs"))
            sStubs = Path.GetDirectoryName(sStubs)
        Loop
        Directory.CreateDirectory(StubState)
        ' The tests read netprofiles.txt, services.json and mmc.args from this same folder after
        ' the program acts.
        Environment.SetEnvironmentVariable("RENSATIX_STUBS", StubState)
        Environment.SetEnvironmentVariable("PATH", Path.Combine(sStubs, "stubs") & Path.PathSeparator & msOldPath)
        ' Deleting these makes every test start from default settings and see only its own error
        ' log lines.
        For Each sFile As String In {"RensaTix.ini", "ErrorLog.txt", "MyService.ini"}
            File.Delete(Path.Combine(AppPath, sFile))
        Next
    End Sub

    Protected ReadOnly Property MainForm As RensaTix.frmMain
        Get
            ' My.Forms hands out the same default instance until CloseForms sets it to Nothing.
            Return Global.RensaTix.My.MyProject.Forms.frmMain
        End Get
    End Property

    Protected Function ShowMain() As RensaTix.frmMain
        MainForm.Show()
        Return MainForm
    End Function

    Protected Shared Sub CloseForms()
        ' Assigning Nothing to a My.Forms entry disposes that form, and the next access creates a
        ' new one.
        Global.RensaTix.My.MyProject.Forms.frmService = Nothing
        Global.RensaTix.My.MyProject.Forms.frmMain = Nothing
    End Sub

    Protected Sub WriteProfiles(ParamArray sLines() As String)
        File.WriteAllLines(Path.Combine(StubState, "netprofiles.txt"), sLines)
    End Sub

    Protected Function ReadProfiles() As String
        Return File.ReadAllText(Path.Combine(StubState, "netprofiles.txt"))
    End Function

    Protected Function ErrorLog() As String
        Dim sFile As String = Path.Combine(AppPath, "ErrorLog.txt")
        Return If(File.Exists(sFile), File.ReadAllText(sFile), "")
    End Function

    Protected Shared Sub Raise(oTarget As Object, sMethod As String)
        ' Finds the protected OnX(EventArgs) method by name, such as OnTick, OnClick or
        ' OnDropDownClosed, and calls it with EventArgs.Empty, so the handlers run as if a timer
        ' or the user had raised the event.
        oTarget.GetType().GetMethod(sMethod, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {GetType(EventArgs)}, Nothing).Invoke(oTarget, {EventArgs.Empty})
    End Sub

    Protected Shared Sub PumpUntil(fDone As Func(Of Boolean))
        ' Pumps messages every 20 ms for at most 20 seconds and returns either way, leaving a
        ' timeout for the assertions that follow to reveal.
        Dim dEnd As Date = Now.AddSeconds(20)
        Do Until fDone() OrElse Now > dEnd
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Forms are closed first, then PATH is restored, then the per-test folder is deleted with
        ' all its contents.
        CloseForms()
        Environment.SetEnvironmentVariable("PATH", msOldPath)
        Directory.Delete(StubState, True)
    End Sub
End Class
