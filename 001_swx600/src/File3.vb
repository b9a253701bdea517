' When the form is shown, it sets a caption and a marquee progress bar, then starts
' BackgroundWorker1 asynchronously with progress reporting and cancellation enabled.
Imports System.ComponentModel

Public Class File3

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork

    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged

    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

    End Sub

    Private Sub File3_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' RunWorkerAsync throws if the worker is already running, so a repeat Shown event returns
        ' early.
        If BackgroundWorker1.IsBusy Then Return

        Label1.Text = "Save YIM Folder"
        ProgressBar1.Style = ProgressBarStyle.Marquee
        ProgressBar1.MarqueeAnimationSpeed = 25
        ' Lets the new label text and the marquee paint before the worker starts.
        Application.DoEvents()

        ' These flags are set before RunWorkerAsync, because ReportProgress and CancelAsync throw
        ' when their flag is False.
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        BackgroundWorker1.RunWorkerAsync()
    End Sub

End Class
