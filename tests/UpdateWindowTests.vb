Imports Ionic.Zip

''' <summary>
''' Drives the update window, Form4, which reads update.zip and writes its extracted entry beside
''' the running program. Each test that touches those files first calls BesideApp: in the test host
''' it reruns itself in Tests.exe and returns, and the body runs only in Tests.exe. Each zip holds
''' one entry, entry.bin, filled from a fixed seed, so its bytes are the same on every run. The
''' Dialogs helper is opened before the step that shows a box, and its answer decides how the window
''' goes on.
''' </summary>
Public Class UpdateWindowTests

    Private Shared ReadOnly UpdateFile As String = Path.Combine(Application.StartupPath, "update.zip")
    Private Shared ReadOnly ExtractedFile As String = Path.Combine(Application.StartupPath, "entry.bin")

    ''' <summary>
    ''' A new working folder, away from App.exe's, where the entries must not go.
    ''' </summary>
    Private Shared Function NewWorkingFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        ' With the current directory elsewhere, an extraction that followed it instead of the
        ' program's folder would leave entry.bin at StartupPath with the wrong length.
        Environment.CurrentDirectory = folder
        Return folder
    End Function

    Private Shared Sub MakeZip(ByVal file As String, ByVal entrySize As Integer)
        Dim content(entrySize - 1) As Byte
        Dim random As New Random(1)
        random.NextBytes(content)
        Using zip As New ZipFile()
            zip.AddEntry("entry.bin", content)
            zip.Save(file)
        End Using
    End Sub

    Private Shared Sub Click(ByVal link As LinkLabel)
        Raise(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
    End Sub

    <Fact>
    Public Sub DownloadLinkSavesAndExtractsTheUpdate()
        If BesideApp(NameOf(DownloadLinkSavesAndExtractsTheUpdate)) IsNot Nothing Then Return
        Dim working As String = NewWorkingFolder()
        Dim served As String = Path.Combine(working, "served.zip")
        MakeZip(served, 1000)
        ' A 10-byte entry.bin is written first, so the 1000-byte length checked later proves that
        ' extraction overwrote it.
        File.WriteAllBytes(ExtractedFile, New Byte(9) {})
        Dim server As Process = StartServer(served)
        Try
            Run(Sub()
                    Dim window As New Form4
                    window.Show()
                    ' Answering No to the one box that follows the download keeps the window open,
                    ' as the Visible check shows.
                    Using answer As New Dialogs(DialogResult.No)
                        Click(window.DownloadLink)
                        Assert.True(window.ProgressBar.Visible)
                        WaitUntil(Function() answer.Answered.Count = 1)
                    End Using
                    Assert.Equal(File.ReadAllBytes(served), File.ReadAllBytes(UpdateFile))
                    Assert.Equal(1000, New FileInfo(ExtractedFile).Length)
                    Assert.True(window.Visible)
                    window.Dispose()
                End Sub)
        Finally
            server.Kill()
            File.Delete(UpdateFile)
            File.Delete(ExtractedFile)
            Directory.Delete(working, True)
        End Try
    End Sub

    <Fact>
    Public Sub ABrokenUpdateFileIsReportedAndDeletedOnShowingAndOnTheRunLink()
        If BesideApp(NameOf(ABrokenUpdateFileIsReportedAndDeletedOnShowingAndOnTheRunLink)) IsNot Nothing Then Return
        ' A file that is no valid archive must be reported in a box and deleted, both when the
        ' window is shown and when the run link is clicked.
        File.WriteAllBytes(UpdateFile, New Byte(99) {})
        Try
            Run(Sub()
                    Using answer As New Dialogs(DialogResult.OK)
                        Dim window As New Form4
                        window.Show()
                        WaitUntil(Function() answer.Answered.Count = 1)
                        Assert.False(File.Exists(UpdateFile))
                        File.WriteAllBytes(UpdateFile, New Byte(99) {})
                        Click(window.RunLink)
                        ' No waiting is needed: the run link's box is modal within the click, and
                        ' the Dialogs timer answers it from that box's message loop.
                        Assert.Equal(2, answer.Answered.Count)
                        Assert.False(File.Exists(UpdateFile))
                        window.Dispose()
                    End Using
                End Sub)
        Finally
            File.Delete(UpdateFile)
        End Try
    End Sub

    <Fact>
    Public Sub ALargeUpdateFileIsInstalledAndTheUpdaterStarted()
        Dim output As String = BesideApp(NameOf(ALargeUpdateFileIsInstalledAndTheUpdaterStarted))
        If output IsNot Nothing Then
            Assert.Contains("updater started in", output)
            Return
        End If
        Dim working As String = NewWorkingFolder()
        MakeZip(UpdateFile, 4000000)
        Try
            Run(Sub()
                    Using answer As New Dialogs(DialogResult.Yes)
                        Dim window As New Form4
                        window.Show()
                        ' Both boxes are answered Yes; afterwards the window hides itself, and the
                        ' 4,000,000-byte entry lands beside the program.
                        WaitUntil(Function() answer.Answered.Count = 2)
                        Application.DoEvents()
                        Assert.False(window.Visible)
                    End Using
                End Sub)
            Assert.Equal(4000000, New FileInfo(ExtractedFile).Length)
        Finally
            File.Delete(UpdateFile)
            File.Delete(ExtractedFile)
            Directory.Delete(working, True)
        End Try
    End Sub

    <Fact>
    Public Sub ExitLinkEndsTheApplication()
        If BesideApp(NameOf(ExitLinkEndsTheApplication)) IsNot Nothing Then Return
        Run(Sub()
                Dim window As New Form4
                window.Show()
                Click(window.ExitLink)
                ' Pumping messages once lets the exit take effect before the window is checked.
                Application.DoEvents()
                Assert.False(window.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub DraggingMovesTheWindow()
        ' This test touches no update files, so it runs in the host without BesideApp.
        Run(Sub()
                Dim window As New Form4
                window.Show()
                Dim start As Point = window.Location
                Drag(window)
                Assert.Equal(start + New Size(5, 2), window.Location)
                window.Dispose()
            End Sub)
    End Sub

End Class
