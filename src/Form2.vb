' Translates the text typed in InputTextBox between the two languages picked in the combo boxes
' and shows the result in OutputTextBox. Enter or the translate button shows a wait panel and
' starts TranslateWorker. The worker joins the input lines with "|", passes them through
' JoinedTextBox to TranslateText, which scrapes Google Translate's HTML page, and writes the
' result back through Invoke. Key releases also read the active keyboard layout to set the source
' language and text alignment. The form can be dragged by the mouse, and other handlers swap
' button images, open Form3 on the output and read the input aloud.
Imports System.Text
Imports System.Globalization
Imports App.Support

Public NotInheritable Class Form2

    Private Declare Function GetKeyboardLayoutName Lib "user32" ( _
        ByVal pwszKLID As System.Text.StringBuilder) As Integer

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Close()
    End Sub

    Private Sub CloseButton_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.MouseHover
        CloseButton.Image = Resources2.close_1
    End Sub

    Private Sub CloseButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.MouseLeave
        CloseButton.Image = Resources2.close_0
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. The input is escaped with Uri.EscapeDataString, but the two
    ''' language codes are inserted into the query as given.
    ''' </summary>
    Public Function TranslateText(ByVal input As String, ByVal langFrom As String, ByVal langTo As String) As String
        ' Set up the webclient
        Dim wc As New System.Net.WebClient()
        wc.Headers.Add("user-agent", "Mozilla/5.0 (Windows; U; Windows NT 5.1; en-US; rv:1.9.1.1) Gecko/20090718 Firefox/3.5.1")
        ' langFrom: language to translate FROM.
        ' langTo: language to translate TO.
        Dim address As String = "http://translate.google.com/translate_t?hl=tr&ie=UTF-8&q=" & Uri.EscapeDataString(input) & "&sl=" & langFrom & "&tl=" & langTo
        ' Download source of translated web page to a string 
        Dim page As String = wc.DownloadString(address)
        ' Get the translated text from the web page of the translator
        page = page.Substring(page.IndexOf("target=" & """" & "_top" & """" & ">") + 9)
        ' Keeps the page up to and including the first "</li>" after the cut; 5 is the length of
        ' "</li>".
        page = page.Remove(page.IndexOf("</li>") + 5)
        ' Remove all other HTML: take the text between "<" and ">"
        Dim reg_exp As New System.Text.RegularExpressions.Regex("<")
        Dim results As Integer = reg_exp.Matches(page).Count
        Dim text As String = ""
        ' With n "<" characters left the loop runs n-1 times. Each pass takes the text between the
        ' next "<" and ">", drops everything up to its first space (when there is no space IndexOf
        ' gives -1, so the whole text is kept), then moves the page past that ">".
        For i As Integer = 1 To results - 1
            Dim s As String = page.Substring(page.IndexOf("<") + 1)
            s = s.Remove(s.IndexOf(">"))
            s = s.Substring(s.IndexOf(" ") + 1)
            page = page.Substring(page.IndexOf(">") + 1)
            ' change "<br>" to a new line character
            text = (text & s).Replace("<br>", vbLf)
        Next
        ' Strips a leftover ")</span" fragment from the joined result.
        Return text.Replace(")</span", "")
    End Function

    Private Sub Form2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim layoutName As StringBuilder
        Dim languageName As String
        ' Capacity 9 holds the eight hex digits of the layout identifier plus the terminating
        ' null.
        layoutName = New StringBuilder("00000000", 9)
        GetKeyboardLayoutName(layoutName)
        ' The low word of the layout name is the language id
        languageName = CultureInfo.GetCultureInfo(Int32.Parse(layoutName.ToString(), _
            System.Globalization.NumberStyles.AllowHexSpecifier) And &HFFFF).EnglishName
        ' EnglishName has the form "English (United States)", so part 0 is "English " and Trim
        ' leaves "English".
        Dim nameParts() As String = languageName.Split(CChar("("))
        ' Or evaluates both sides, so an index that is already 0 re-applies right alignment. The
        ' second If runs after this one and sees any index it set.
        If nameParts(0).Trim = "English" Or _comboFrom.SelectedIndex = 0 Then
            InputTextBox.TextAlign = HorizontalAlignment.Right
            _comboFrom.SelectedIndex = 0
        End If
        If nameParts(0).Trim = "Türkçe" Or _comboFrom.SelectedIndex = 1 Then
            InputTextBox.TextAlign = HorizontalAlignment.Left
            _comboFrom.SelectedIndex = 1
        End If
        ' KeyPreview is set, so Enter and Escape work from any control.
        If e.KeyCode = Keys.Enter Then
            If InputTextBox.Text = String.Empty Then
                OutputTextBox.Text = "Enter text first."
                Exit Sub
            End If
            ' Every path through TranslateWorker_DoWork calls ModalBox.Close, which takes down the
            ' wait panel shown here.
            ModalBox.Show(Me, WaitPanel)
            TranslateWorker.RunWorkerAsync()
        End If
        If e.KeyCode = Keys.Escape Then Close()
    End Sub

    Private Sub Form2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' DoWork reaches the controls through Invoke, on this thread, so the check stays on.
        CheckForIllegalCrossThreadCalls = True
        _comboFrom.SelectedItem = "Türkçe"
        _comboTo.SelectedItem = "English"
    End Sub

    ''' <summary>
    ''' 1 while a mouse button is held over the form, 0 otherwise; only MouseMove reads it.
    ''' </summary>
    Private dragFlag As Integer
    Private formStart As Point
    Private dragStart As Point

    Private Sub Form2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        dragFlag = 1
        formStart = Me.Location
        dragStart = e.Location
    End Sub

    Private Sub Form2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        ' Adds the cursor's offset from the press point. e.Location is in client coordinates and
        ' the form moves with the cursor, so the press point stays under the cursor.
        If dragFlag = 1 Then Location += CType((e.Location - CType(dragStart, Size)), Size)
    End Sub

    Private Sub Form2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        dragFlag = 0
    End Sub

    Private Sub TranslateWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles TranslateWorker.DoWork
        ' Each control access goes through Invoke to run on the UI thread, since DoWork runs on a
        ' pool thread.
        Dim text As String = CStr(Invoke(Function() InputTextBox.Text))
        ' Split at every line break, as Lines does: under Mono a typed line break is a lone line feed.
        Dim arr() As String = text.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)
        Dim newtext As String = ""
        ' Each line is followed by "|", so the lines "a" and "b" become "a|b|".
        For f As Integer = 0 To CInt(Invoke(Function() InputTextBox.Lines.Length)) - 1
            newtext &= arr(f) & "|"
        Next
        ' The joined text is shown in JoinedTextBox and read back from there as the translation
        ' input.
        Invoke(Sub() JoinedTextBox.Text = newtext)
        Dim fromLang As String = Translator.LanguageEnumToIdentifier(CStr(Invoke(Function() _comboFrom.Text)))
        Dim toLang As String = Translator.LanguageEnumToIdentifier(CStr(Invoke(Function() _comboTo.Text)))
        Try
            ' The outer Try covers the connection check and the no-connection message. Translation
            ' errors are handled by the inner Catch.
            If AppState.IsConnected() Then
                Try
                    Dim translated As String = Me.TranslateText(CStr(Invoke(Function() JoinedTextBox.Text)), fromLang, toLang)
                    Invoke(Sub() OutputTextBox.Text = translated)
                    ' ModalBox.Close runs again in Finally, so it is called twice on the success
                    ' path and three times on the failure path.
                    ModalBox.Close()
                Catch ex As Exception
                    Dim d As String
                    d = "Sorry, but translating failed. This may be caused by a number of things:" & vbLf
                    d &= "Please try again in a few minutes, (or if you select a different language). " & vbLf
                    d &= " " & vbLf
                    d &= "  1. The server is busy" & vbLf
                    d &= "  2. The language (or languages) you selected is not currently supported" & vbLf
                    d &= " " & vbLf
                    d &= "Please try again in a few minutes, (or if you select a different language). " & vbLf
                    ModalBox.Close()
                    ' The message box is shown through Invoke, so it appears on the UI thread and
                    ' blocks the worker until it is dismissed.
                    Invoke(Function() MsgBox(d, MsgBoxStyle.OkOnly))
                Finally
                    Invoke(Sub() Me.Cursor = Cursors.Default)
                    ModalBox.Close()
                End Try
            Else
                ModalBox.Close()
                Invoke(Function() MsgBox("No internet connection may be available.  To use the Internet translation feature, you must have broadband or dial-up connectivity." & vbLf & _
                          "First check to make sure you do have internet connectivity before trying the translation function.", MsgBoxStyle.OkOnly))
            End If
        Catch ex As Exception
            ModalBox.Close()
            Invoke(Function() MsgBox("No internet connection may be available.  To use the Internet translation feature, you must have broadband or dial-up connectivity." & vbLf & _
                      "First check to make sure you do have internet connectivity before trying the translation function.", MsgBoxStyle.OkOnly))
        End Try
    End Sub

    Private Sub OutputTextBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles OutputTextBox.DoubleClick
        ' Only outputs longer than two characters open Form3. Using disposes the dialog once
        ' ShowDialog returns.
        If OutputTextBox.Text.Length > 2 Then
            Using g As New Form3
                g.TextBox1.Text = OutputTextBox.Text
                g.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub TranslateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TranslateButton.Click
        If InputTextBox.Text = String.Empty Then
            OutputTextBox.Text = "Enter text first."
            Exit Sub
        Else
            ModalBox.Show(Me, WaitPanel)
            TranslateWorker.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' SAPI voice. Its Rate runs from -10 to 10, and 0 is the normal rate.
    ''' </summary>
    Private WithEvents vox As New SpeechLib.SpVoice
    Dim speed As Integer = 0

    Private Sub SpeechButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpeechButton.Click
        vox.Rate = speed
        ' With the default flags Speak is synchronous, so the UI thread waits until the whole
        ' input has been spoken.
        vox.Speak(InputTextBox.Text)
    End Sub
End Class
