Namespace App.Support

    ''' <summary>
    ''' State shared by the windows: the update window's dragging, and the network check.
    ''' </summary>
    Public Module AppState
        Public DragState As Integer
        Public WindowOrigin As Point
        Public DragStartPoint As Point

        Public Function IsConnected() As Boolean
            Return My.Computer.Network.IsAvailable
        End Function
    End Module

End Namespace
