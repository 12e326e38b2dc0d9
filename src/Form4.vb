Imports Ionic.Zip
Imports System.Net
Imports App.Support

Public Class Form4
    ''' <summary>
    ''' Path of the downloaded archive. The Shown handler and the completion handler build this same
    ''' startup-folder path again, so all three must stay in step.
    ''' </summary>
    Dim filepath As String = Application.StartupPath & "\update.zip"
    ''' <summary>
    ''' Kept as a field so that closing the form can cancel a running download, and so the download
    ''' link can refuse to start a second transfer while IsBusy is set.
    ''' </summary>
    Dim updateClient As WebClient
    Private Sub Form4_Closing(ByVal sender As Object, _
                           ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                           Handles MyBase.FormClosing
        If updateClient IsNot Nothing AndAlso updateClient.IsBusy = True Then
            ' Once the download is cancelled, the completion handler receives e.Cancelled as True
            ' and takes its empty first branch, so nothing is extracted.
            updateClient.CancelAsync()

        End If

    End Sub
    Private Sub OnClientDownloadProgressChanged(ByVal sender As Object, _
            ByVal e As System.Net.DownloadProgressChangedEventArgs)

        ' The value arrives in the 0 to 100 range reported by WebClient.
        ProgressBar.Value = e.ProgressPercentage
    End Sub

    ''' <summary>
    ''' Raised by WebClient when DownloadFileAsync ends. Only a download that was neither cancelled
    ''' nor failed goes on to extraction.
    ''' </summary>
    Private Sub OnClientDownloadCompleted(ByVal sender As Object, _
            ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

        If e.Cancelled = True Then

        ElseIf e.Error IsNot Nothing Then

        Else
            ProgressBar.Value = 100
            ProgressBar.Visible = False
            ' Every entry is extracted into the startup folder, silently replacing existing files.
            ' This happens before the user is asked, so the files are already in place even if
            ' they answer No.
            Using zip1 As ZipFile = New ZipFile(Application.StartupPath & "\update.zip")
                Dim e1 As ZipEntry
                For Each e1 In zip1
                    e1.Extract(Application.StartupPath, ExtractExistingFileAction.OverwriteSilently)
                Next
            End Using
            Dim r As DialogResult = MsgBox("فایل‌ آپدیت با موفقیت دانلود شد آیا مایل به نصب آن هستید؟", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation, "دایانا بانک لغت")
            If r = Windows.Forms.DialogResult.Yes Then
                TitleLabel.Text = "در حال استخراج فایل مورد نظر لطفا کمی صبر کنید"
                MessageLabel.Text = "نصب فایل آپدیت"
                Threading.Thread.Sleep(1000)

                ' The updater is started from the resources folder, which the archive may have
                ' just overwritten, and then the application exits.
                Process.Start(Application.StartupPath & "\resources\updater.exe")
                MsgBox("در حال اجرای فایل آپدیت لطفا صبر کنید")
                Application.Exit()
            End If
        End If

    End Sub



    Public Sub DownloadComplete(ByVal cancelled As Boolean)
        If (cancelled = True) Then


        Else

        End If
    End Sub
    Private Sub Form4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ' Records where the form was and where the pointer was pressed. MouseMove measures the
        ' drag from these values.
        AppState.DragState = 1
        AppState.WindowOrigin = Me.Location
        AppState.DragStartPoint = e.Location
    End Sub
    Private Sub Form4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If AppState.DragState = 1 Then
            ProgressBar.Value = 2
            ' e.Location is relative to the form, so the offset from the press point is the
            ' pointer's movement. For example, pressed at (10,10) and moved to (15,12), the form
            ' shifts by (5,2). The pointer is then back at (10,10) relative to the form, so the
            ' next move measures only new motion.
            Me.Location = Me.Location + CType(e.Location - CType(AppState.DragStartPoint, Size), Size)
        End If

    End Sub

    Private Sub Form4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        AppState.DragState = 0
    End Sub

    ''' <summary>
    ''' Runs both when the form is first shown and when RunLink is clicked. An existing archive
    ''' under 4,000,000 bytes is treated as damaged and deleted: 3,999,999 bytes is deleted, while
    ''' 4,000,000 is offered for installation.
    ''' </summary>
    Private Sub Form4_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown, RunLink.LinkClicked
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\update.zip") Then
            Dim fileSize As Long = My.Computer.FileSystem.GetFileInfo(Application.StartupPath & "\update.zip").Length
            If fileSize < 4000000 Then
                MsgBox("فایل آپدیت در پوشه برنامه شما وجود دارد اما این فایل دچار خطا شده لذا فایل مورد نظر از پوشه برنامه پاک شد لطفا مجدد تلاش کنید", MsgBoxStyle.Critical)
                My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\update.zip")
            Else
                Dim r As DialogResult = MsgBox("فایل آپدیت در پوشه برنامه شما وجود دارد آیا میخواهید نسبت به نصب آن اقدام کنید؟", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation, "دایانا بانک لغت")
                If r = Windows.Forms.DialogResult.Yes Then
                    Using zip1 As ZipFile = New ZipFile(Application.StartupPath & "\update.zip")
                        Dim e1 As ZipEntry
                        For Each e1 In zip1
                            e1.Extract(Application.StartupPath, ExtractExistingFileAction.OverwriteSilently)
                        Next
                    End Using
                    Process.Start(Application.StartupPath & "\resources\updater.exe")
                    MsgBox("در حال اجرای فایل آپدیت لطفا صبر کنید")
                    Application.Exit()
                End If
            End If

        End If
    End Sub

    Private Sub ExitLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ExitLink.LinkClicked
        Application.Exit()
    End Sub

    Private Sub DownloadLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles DownloadLink.LinkClicked

        ' Clicks during an active download are ignored. Otherwise a fresh WebClient is created,
        ' and the handlers are attached to that new instance.
        If updateClient IsNot Nothing AndAlso updateClient.IsBusy Then Exit Sub
        updateClient = New WebClient
        ProgressBar.Visible = True 'enable visibility so it can be seen when the button is clicked
        AddHandler updateClient.DownloadProgressChanged, AddressOf OnClientDownloadProgressChanged 'add a DownloadProgressChanged event handler
        AddHandler updateClient.DownloadFileCompleted, AddressOf OnClientDownloadCompleted 'add a DownloadFileCompleted event handler (fire code imediantly the download is complete)
        ' The download is written to filepath, replacing any earlier archive there.
        updateClient.DownloadFileAsync(New Uri("http://dianadict.ir/wpp/wpp.php"), filepath) 'use a asyncronous method to download the file, this allows the progress bar to update through the OnClientDownloadProgressChanged sub
    End Sub
End Class
