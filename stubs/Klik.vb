' Stand-in for the third-party control library Klik.Windows.Forms.v1 (EntryLib's ELRichPanel and
' ELModalBox, Common's PaintTypes), which no package registry serves. It holds only the members
' that Form2 and its designer use.
Imports System.ComponentModel

Namespace Klik.Windows.Forms.v1.Common

    Public Enum PaintTypes
        GradientVertical
    End Enum

End Namespace

Namespace Klik.Windows.Forms.v1.EntryLib

    Public Class ELPaintStyle
        Public Property GradientAngle As Short
        Public Property PaintType As Common.PaintTypes
        Public Property SolidColor As Color = SystemColors.Control
    End Class

    Public Class ELTextStyle
        Public Property Font As Font = SystemFonts.DefaultFont
        Public Property Text As String = ""
        Public Property TextAlign As ContentAlignment = ContentAlignment.MiddleLeft
    End Class

    ''' <summary>
    ''' The look of a panel's container, header or footer.
    ''' </summary>
    Public Class ELRichPanelStyle
        Public ReadOnly Property BackgroundStyle As New ELPaintStyle
        Public ReadOnly Property FlashStyle As New ELPaintStyle
        Public ReadOnly Property TextStyle As New ELTextStyle
        Public Property Height As Integer = 19
        Public Property Visible As Boolean = True
    End Class

    ''' <summary>
    ''' A panel with a header band at its top and, where its footer is visible, a footer band at its
    ''' bottom, each filled with its flash colour and showing its text.
    ''' </summary>
    Public Class ELRichPanel
        Inherits Panel
        Implements ISupportInitialize

        Public ReadOnly Property ContainerStyle As New ELRichPanelStyle
        Public ReadOnly Property HeaderStyle As New ELRichPanelStyle
        Public ReadOnly Property FooterStyle As New ELRichPanelStyle
        Public Property Expanded As Boolean = True

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            PaintBand(e.Graphics, HeaderStyle, New Rectangle(0, 0, Width, HeaderStyle.Height))
            If FooterStyle.Visible Then
                PaintBand(e.Graphics, FooterStyle, New Rectangle(0, Height - FooterStyle.Height, Width, FooterStyle.Height))
            End If
        End Sub

        Private Sub PaintBand(ByVal g As Graphics, ByVal style As ELRichPanelStyle, ByVal band As Rectangle)
            Using fill As New SolidBrush(style.FlashStyle.SolidColor), text As New SolidBrush(ForeColor), format As New StringFormat(StringFormatFlags.NoWrap)
                Dim align As Integer = style.TextStyle.TextAlign
                format.Alignment = Place(align, &H111, &H222)
                format.LineAlignment = Place(align, &H7, &H70)
                g.FillRectangle(fill, band)
                g.DrawString(style.TextStyle.Text, style.TextStyle.Font, text, band, format)
            End Using
        End Sub

        ' ContentAlignment keeps its three columns (and rows) in separate bits.
        Private Shared Function Place(ByVal align As Integer, ByVal nearBits As Integer, ByVal centerBits As Integer) As StringAlignment
            If (align And nearBits) <> 0 Then Return StringAlignment.Near
            If (align And centerBits) <> 0 Then Return StringAlignment.Center
            Return StringAlignment.Far
        End Function
    End Class

    ''' <summary>
    ''' Shows a control in the middle of a window over a backdrop that keeps input from the rest of
    ''' the window until Close.
    ''' </summary>
    Public Class ELModalBox
        Inherits Component

        Private ReadOnly backdrop As New Panel
        Private ReadOnly blocked As New List(Of Control)
        Private shownControl As Control

        Public Property BackColor As Color = Color.Black
        Public Property BackgroundAlpha As Integer = 128
        Public Property CloseOnClick As Boolean = True

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
            AddHandler backdrop.Click, AddressOf Backdrop_Click
        End Sub

        Public Sub Show(ByVal owner As Control, ByVal control As Control)
            For Each c As Control In owner.Controls
                If c.Enabled AndAlso c IsNot control Then
                    blocked.Add(c)
                    c.Enabled = False
                End If
            Next
            backdrop.BackColor = Color.FromArgb(BackgroundAlpha, BackColor)
            backdrop.Bounds = owner.ClientRectangle
            owner.Controls.Add(backdrop)
            backdrop.BringToFront()
            shownControl = control
            backdrop.Controls.Add(control)
            control.Location = New Point((backdrop.Width - control.Width) \ 2, (backdrop.Height - control.Height) \ 2)
            control.Visible = True
        End Sub

        ''' <summary>
        ''' Hides the box and gives the window back; it may be called from any thread, and again.
        ''' </summary>
        Public Sub Close()
            If backdrop.InvokeRequired Then
                backdrop.Invoke(New MethodInvoker(AddressOf Close))
                Return
            End If
            If backdrop.Parent Is Nothing Then Return
            shownControl.Visible = False
            backdrop.Parent.Controls.Remove(backdrop)
            For Each c As Control In blocked
                c.Enabled = True
            Next
            blocked.Clear()
        End Sub

        Private Sub Backdrop_Click(ByVal sender As Object, ByVal e As EventArgs)
            If CloseOnClick Then Close()
        End Sub
    End Class

End Namespace
