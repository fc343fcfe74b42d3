Imports System.Net
Imports RensaTix

Public Class DownloaderTests
    Inherits ProgramTest

    ''' <summary>
    ''' The file goes in the per-test folder, so Dispose removes it with everything else.
    ''' </summary>
    Private ReadOnly msSaveAs As String = Path.Combine(StubState, "RensaTix_Install.exe")

    Private Function StartDownload(sURL As String, bRunWhenDone As Boolean) As frmMain
        Dim oForm As frmMain = ShowMain()
        ' WebClient raises its events on the synchronization context current when the download
        ' starts, so this lets the completion handler run on this thread while PumpUntil calls
        ' DoEvents.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        ' The object is not kept; its constructor alone starts the download.
        Dim oDownload As New Downloader_class(sURL, msSaveAs, oForm.ProgressBar1, oForm.lblStatus, True, bRunWhenDone, False)
        Return oForm
    End Function

    <Fact>
    Public Sub Update_DownloadsFromLoopbackAndSavesTheBytes()
        ' The upper bound 200000 gives 200001 bytes, and the fixed seed makes them the same on
        ' every run.
        Dim oBytes(200000) As Byte
        Call New Random(1).NextBytes(oBytes)
        ' Random.Next excludes its upper bound, so the port is between 20000 and 59999.
        Dim iPort As Integer = New Random().Next(20000, 60000)
        Using oListener As New HttpListener()
            oListener.Prefixes.Add("http://127.0.0.1:" & iPort & "/")
            oListener.Start()
            ' The listener answers one request, setting ContentLength64 so the client knows the
            ' total size.
            oListener.BeginGetContext(Sub(r)
                                          Dim oContext As HttpListenerContext = oListener.EndGetContext(r)
                                          oContext.Response.ContentLength64 = oBytes.Length
                                          oContext.Response.OutputStream.Write(oBytes, 0, oBytes.Length)
                                          oContext.Response.Close()
                                      End Sub, Nothing)
            Dim oForm As frmMain = StartDownload("http://127.0.0.1:" & iPort & "/RensaTix_Install.exe", False)
            Assert.True(oForm.ProgressBar1.Visible)
            PumpUntil(Function() oForm.lblStatus.Text.StartsWith("Download finished"))
            Assert.Equal("Download finished: " & msSaveAs, oForm.lblStatus.Text)
            Assert.False(oForm.ProgressBar1.Visible)
        End Using
        ' Compared after the Using block, once the listener has stopped, with every byte checked.
        Assert.Equal(oBytes, File.ReadAllBytes(msSaveAs))
    End Sub

    <Fact>
    Public Sub Update_FailedDownloadSavesAndStartsNothing()
        ' Run-when-done is True here, so the assertions show that a failed download starts
        ' nothing.
        Dim oForm As frmMain = StartDownload("http://127.0.0.1:9/RensaTix_Install.exe", True)
        PumpUntil(Function() oForm.lblStatus.Text.StartsWith("Download failed"))
        Assert.StartsWith("Download failed: ", oForm.lblStatus.Text)
        Assert.False(File.Exists(msSaveAs))
        Assert.Contains("| Downloader_class | DownloadFileCompleted | ", ErrorLog())
        Assert.DoesNotContain("Could not start", oForm.lblStatus.Text)
    End Sub
End Class
