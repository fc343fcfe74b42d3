Imports System.ComponentModel
Imports System.Net

''' <summary>
''' Downloads sURL to sSaveAs in the background as soon as it is made, showing the progress on the
''' given status bar items; when it ends it can start the file and close the program.
''' </summary>
Public Class Downloader_class
    Private msModuleName As String = "Downloader_class"
    ''' <summary>
    ''' WithEvents lets the Handles clauses below receive the client's progress and completion
    ''' events; DownloadFileAsync returns at once, and those events carry the rest of the work.
    ''' </summary>
    Private WithEvents moWebClient As New WebClient
    Private msSaveAs As String
    Private moProgressBar As ToolStripProgressBar
    Private moStatusLabel As ToolStripStatusLabel
    Private mbRunWhenDone As Boolean
    Private mbCloseAppWhenDone As Boolean

    Public Sub New(sURL As String, sSaveAs As String, oProgressBar As ToolStripProgressBar, oStatusLabel As ToolStripStatusLabel, bShowProgress As Boolean, bRunWhenDone As Boolean, bCloseAppWhenDone As Boolean)
        msSaveAs = sSaveAs
        moProgressBar = oProgressBar
        moStatusLabel = oStatusLabel
        mbRunWhenDone = bRunWhenDone
        mbCloseAppWhenDone = bCloseAppWhenDone
        ' The bar is reset before the download starts, so it never shows a percentage left over
        ' from an earlier use.
        moProgressBar.Value = 0
        moProgressBar.Visible = bShowProgress
        moStatusLabel.Text = "Downloading " & sURL & "..."
        ' Creating the object alone starts the download; the caller gets no handle to wait on,
        ' only the bar and label updates.
        moWebClient.DownloadFileAsync(New Uri(sURL), sSaveAs)
    End Sub

    Private Sub moWebClient_DownloadProgressChanged(sender As Object, e As DownloadProgressChangedEventArgs) Handles moWebClient.DownloadProgressChanged
        moProgressBar.Value = e.ProgressPercentage
        moStatusLabel.Text = "Downloading: " & e.ProgressPercentage & "% (" & e.BytesReceived & " of " & e.TotalBytesToReceive & " bytes)"
    End Sub

    Private Sub moWebClient_DownloadFileCompleted(sender As Object, e As AsyncCompletedEventArgs) Handles moWebClient.DownloadFileCompleted
        Try
            ' The bar is hidden before the branch, so it disappears on success and on failure
            ' alike.
            moProgressBar.Visible = False
            If e.Error IsNot Nothing Then
                moStatusLabel.Text = "Download failed: " & e.Error.Message
                WriteToErrorLog(msModuleName, "DownloadFileCompleted", e.Error.Message, 0)
                ' WebClient leaves an empty or partial file behind.
                IO.File.Delete(msSaveAs)
                ' Returning here keeps a failed download from starting the file or closing the
                ' program.
                Return
            End If
            moStatusLabel.Text = "Download finished: " & msSaveAs
            ' The file is started before Application.Exit is reached, and a failure to start it
            ' lands in the Catch below with the "Could not start" text.
            If mbRunWhenDone Then Process.Start(msSaveAs)
            If mbCloseAppWhenDone Then Application.Exit()
        Catch ex As Exception
            moStatusLabel.Text = "Could not start " & msSaveAs & ": " & ex.Message
            WriteToErrorLog(msModuleName, "DownloadFileCompleted", ex.Message, Erl)
        End Try
    End Sub
End Class
