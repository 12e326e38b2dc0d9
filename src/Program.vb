Module Program

    ''' <summary>
    ''' Starts the translator window, or the update window when given /update.
    ''' </summary>
    <STAThread()> _
    Sub Main(ByVal args() As String)
        If args.Length > 0 AndAlso args(0) = "/update" Then
            Application.Run(New Form4)
        Else
            Application.Run(New Form2)
        End If
    End Sub

End Module
