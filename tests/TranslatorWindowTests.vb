Imports App.Support

Public Class TranslatorWindowTests

    Private Shared Function ShowTranslator() As Form2
        Dim window As New Form2
        window.Show()
        Application.DoEvents()
        Return window
    End Function

    Private Shared Function FromCombo(ByVal window As Form2) As ComboBox
        ' Looked up by name among the form's own controls, so the combo must sit directly on the
        ' form under this name; otherwise the result is Nothing.
        Return CType(window.Controls("_comboFrom"), ComboBox)
    End Function

    Private Shared Sub Translate(ByVal window As Form2)
        Raise(window.TranslateButton, "OnClick", EventArgs.Empty)
        ' Checked right after the click, so the panel must be shown before the work goes to the
        ' background.
        Assert.True(window.WaitPanel.Visible)
        ' Waiting on both, not the worker alone, makes sure the completion handling that hides the
        ' panel has run before the assertions.
        WaitUntil(Function() Not window.TranslateWorker.IsBusy AndAlso Not window.WaitPanel.Visible)
    End Sub

    <Fact>
    Public Sub TranslatesEveryLineThroughTheTranslationAddress()
        Dim server As Process = StartServer()
        Try
            Run(Sub()
                    Dim window As Form2 = ShowTranslator()
                    ' The worker must reach the controls through the window's thread.
                    Control.CheckForIllegalCrossThreadCalls = True
                    window.InputTextBox.Text = "merhaba & selam" & vbLf & "dünya"
                    Translate(window)
                    ' Each input line is followed by a bar: two lines give "merhaba &
                    ' selam|dünya|".
                    Assert.Equal("merhaba & selam|dünya|", window.JoinedTextBox.Text)
                    ' The server answers "[sl-tl] q", so this shows that the request carried sl=tr
                    ' and tl=en and that the ampersand arrived escaped; unescaped, it would have
                    ' cut q short at the &.
                    Assert.Equal("[tr-en] merhaba & selam|dünya|", window.OutputTextBox.Text)
                    Assert.True(window.InputTextBox.Enabled)
                    window.Dispose()
                End Sub)
        Finally
            server.Kill()
            server.WaitForExit()
        End Try
    End Sub

    <Fact>
    Public Sub ReportsAFailedTranslationAndKeepsTheOutput()
        Run(Sub()
                Dim window As Form2 = ShowTranslator()
                ' No server runs here, so the request fails; the earlier output must survive, and
                ' the error box is answered with OK.
                window.OutputTextBox.Text = "earlier"
                window.InputTextBox.Text = "merhaba"
                Using answer As New Dialogs(DialogResult.OK)
                    Translate(window)
                    WaitUntil(Function() answer.Answered.Count = 1)
                    Assert.Contains("Sorry, but translating failed", MessageText(answer.Answered(0)))
                End Using
                Assert.Equal("earlier", window.OutputTextBox.Text)
                Assert.True(window.InputTextBox.Enabled)
                window.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub AsksForTextWhenTheInputIsEmpty()
        Run(Sub()
                Dim window As Form2 = ShowTranslator()
                Raise(window.TranslateButton, "OnClick", EventArgs.Empty)
                Assert.Equal("Enter text first.", window.OutputTextBox.Text)
                window.OutputTextBox.Text = ""
                ' Enter released on the window takes the same path as the button, and neither
                ' starts the worker when the input is empty.
                Raise(window, "OnKeyUp", New KeyEventArgs(Keys.Enter))
                Assert.Equal("Enter text first.", window.OutputTextBox.Text)
                Assert.False(window.TranslateWorker.IsBusy)
                window.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub EnglishLayoutAlignsTheInputRightAndPicksTheFirstLanguage()
        Run(Sub()
                Dim window As Form2 = ShowTranslator()
                ' Form2 reads this variable while handling the key; it is cleared before the
                ' asserts, so the second key press sees no layout and must give right alignment
                ' and the first language.
                Environment.SetEnvironmentVariable("KEYBOARD_LAYOUT", "0000041F")
                Raise(window, "OnKeyUp", New KeyEventArgs(Keys.A))
                Environment.SetEnvironmentVariable("KEYBOARD_LAYOUT", Nothing)
                Assert.Equal(HorizontalAlignment.Left, window.InputTextBox.TextAlign)
                Assert.Equal("Türkçe", FromCombo(window).Text)
                Raise(window, "OnKeyUp", New KeyEventArgs(Keys.A))
                Assert.Equal(HorizontalAlignment.Right, window.InputTextBox.TextAlign)
                Assert.Equal(0, FromCombo(window).SelectedIndex)
                window.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub EscapeAndTheCloseButtonCloseTheWindow()
        Run(Sub()
                Dim window As Form2 = ShowTranslator()
                ' Escape is handled on key up and disposes the window, as the close button does.
                Raise(window, "OnKeyUp", New KeyEventArgs(Keys.Escape))
                Assert.True(window.IsDisposed)
                window = ShowTranslator()
                Raise(window.CloseButton, "OnClick", EventArgs.Empty)
                Assert.True(window.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub DoubleClickShowsALongerOutputInForm3()
        Run(Sub()
                Dim window As Form2 = ShowTranslator()
                Using answer As New Dialogs(DialogResult.OK)
                    window.OutputTextBox.Text = "ab"
                    ' A two-character output opens nothing; only the three-character one opens
                    ' Form3, so exactly one dialog is answered and it carries the full text.
                    Raise(window.OutputTextBox, "OnDoubleClick", EventArgs.Empty)
                    window.OutputTextBox.Text = "abc"
                    Raise(window.OutputTextBox, "OnDoubleClick", EventArgs.Empty)
                    Assert.Equal(1, answer.Answered.Count)
                    Assert.Equal("abc", CType(answer.Answered(0), Form3).TextBox1.Text)
                End Using
                window.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub SpeechButtonSpeaksTheInputText()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim espeak As String = Path.Combine(folder, "espeak-ng")
        ' The fake espeak-ng is a shell script that writes its standard input to a file beside
        ' itself; being first on PATH, it is started instead of any installed one.
        File.WriteAllText(espeak, "#!/bin/sh" & vbLf & "cat > """ & espeak & ".txt""" & vbLf)
        Process.Start("chmod", "+x " & espeak).WaitForExit()
        Dim searchPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", folder & ":" & searchPath)
        Try
            Run(Sub()
                    Dim window As Form2 = ShowTranslator()
                    window.InputTextBox.Text = "merhaba dünya"
                    Raise(window.SpeechButton, "OnClick", EventArgs.Empty)
                    window.Dispose()
                End Sub)
            Assert.Equal("merhaba dünya", File.ReadAllText(espeak & ".txt"))
        Finally
            ' PATH is restored even on failure, since later tests share this process.
            Environment.SetEnvironmentVariable("PATH", searchPath)
            Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub DraggingMovesTheWindow()
        Run(Sub()
                Dim window As Form2 = ShowTranslator()
                Dim start As Point = window.Location
                Drag(window)
                ' Drag presses at (10,10) and releases at (15,12), so the window moves by (5,2);
                ' the later move without a button to (40,40) must not move it further.
                Assert.Equal(start + New Size(5, 2), window.Location)
                window.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub EveryListedLanguageHasItsCode()
        Run(Sub()
                Dim window As New Form2
                Dim codes As New HashSet(Of String)
                ' The window is built but never shown; its combo items are already filled.
                For Each name As String In FromCombo(window).Items
                    codes.Add(Translator.LanguageEnumToIdentifier(name))
                Next
                Assert.Equal(52, codes.Count)
                Assert.DoesNotContain("", codes)
                Assert.Equal("tr", Translator.LanguageEnumToIdentifier("Türkçe"))
                Assert.Equal("zh-CN", Translator.LanguageEnumToIdentifier("Chinese Simplified"))
                Assert.Equal("zh-TW", Translator.LanguageEnumToIdentifier("Chinese Traditional"))
                window.Dispose()
            End Sub)
    End Sub

End Class
