' Stand-in for the third-party NotificationWindow.PopupNotifier component: Popup() shows a small
' window at the bottom right of the screen with a header, an image, TitleText and ContentText,
' slides it in (Scroll) or fades it in over AnimationDuration ms, keeps it Delay ms and closes it.
' Clicking the window raises Click. Written from the calls of the forms.

Imports System.ComponentModel

Public Class PopupNotifier
    Inherits Component

    Public Event Click As EventHandler

    Public Property TitleText() As String
    Public Property ContentText() As String
    Public Property Image() As Image
    Public Property TitleFont() As Font = New Font("Segoe UI", 9.0!)
    Public Property ContentFont() As Font = New Font("Segoe UI", 9.0!)
    Public Property TitleColor() As Color = Color.Gray
    Public Property ContentColor() As Color = Color.Black
    Public Property BodyColor() As Color = SystemColors.Control
    Public Property HeaderColor() As Color = SystemColors.ControlDark
    Public Property HeaderHeight() As Integer = 9
    Public Property TitlePadding() As Padding
    Public Property ContentPadding() As Padding
    Public Property ImagePadding() As Padding
    Public Property Size() As Size = New Size(400, 100)
    Public Property ShowCloseButton() As Boolean = True
    Public Property OptionsMenu() As ContextMenuStrip
    ''' <summary>Milliseconds the window stays fully shown.</summary>
    Public Property Delay() As Integer = 3000
    ''' <summary>Milliseconds the window takes to come in.</summary>
    Public Property AnimationDuration() As Integer = 1000
    ''' <summary>Milliseconds between two steps of the animation.</summary>
    Public Property AnimationInterval() As Integer = 10
    ''' <summary>True: the window slides up from the screen's edge; False: it fades in.</summary>
    Public Property Scroll() As Boolean = True

    Private _window As PopupWindow

    Public Sub Popup()
        If _window IsNot Nothing AndAlso Not _window.IsDisposed Then _window.Close()
        _window = New PopupWindow(Me)
        _window.Start()
    End Sub

    Friend Sub RaiseClick()
        RaiseEvent Click(Me, EventArgs.Empty)
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso _window IsNot Nothing AndAlso Not _window.IsDisposed Then _window.Close()
        MyBase.Dispose(disposing)
    End Sub

    Private Class PopupWindow
        Inherits Form

        Private ReadOnly _owner As PopupNotifier
        Private ReadOnly _timer As New Timer()
        Private ReadOnly _target As Point
        Private ReadOnly _clock As New Stopwatch()
        Private _shown As Boolean

        Public Sub New(ByVal owner As PopupNotifier)
            _owner = owner
            Me.FormBorderStyle = FormBorderStyle.None
            Me.StartPosition = FormStartPosition.Manual
            Me.ShowInTaskbar = False
            Me.TopMost = True
            Me.Size = owner.Size
            Me.BackColor = owner.BodyColor
            Me.DoubleBuffered = True
            If owner.OptionsMenu IsNot Nothing Then Me.ContextMenuStrip = owner.OptionsMenu
            Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
            _target = New Point(area.Right - Me.Width - 10, area.Bottom - Me.Height - 10)
            Me.Location = If(owner.Scroll, New Point(_target.X, area.Bottom), _target)
            _timer.Interval = Math.Max(1, owner.AnimationInterval)
            AddHandler _timer.Tick, AddressOf OnTick
        End Sub

        Public Sub Start()
            If Not _owner.Scroll Then Me.Opacity = 0
            Me.Show()
            _clock.Start()
            _timer.Start()
        End Sub

        Private Sub OnTick(ByVal sender As Object, ByVal e As EventArgs)
            Dim elapsed As Long = _clock.ElapsedMilliseconds
            If Not _shown Then
                Dim part As Double = If(_owner.AnimationDuration <= 0, 1.0, Math.Min(1.0, elapsed / _owner.AnimationDuration))
                If _owner.Scroll Then
                    Dim bottom As Integer = Screen.PrimaryScreen.WorkingArea.Bottom
                    Me.Top = CInt(bottom - (bottom - _target.Y) * part)
                Else
                    Me.Opacity = part
                End If
                If part >= 1.0 Then
                    _shown = True
                    _clock.Restart()
                End If
            ElseIf elapsed >= _owner.Delay Then
                Me.Close()
            End If
        End Sub

        Private ReadOnly Property CloseBox() As Rectangle
            Get
                Return New Rectangle(Me.Width - 18, _owner.HeaderHeight + 4, 14, 14)
            End Get
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Using b As New SolidBrush(_owner.HeaderColor)
                g.FillRectangle(b, 0, 0, Me.Width, _owner.HeaderHeight)
            End Using
            Dim left As Integer = 0
            If _owner.Image IsNot Nothing Then
                Dim p As Padding = _owner.ImagePadding
                g.DrawImage(_owner.Image, p.Left, _owner.HeaderHeight + p.Top, _owner.Image.Width, _owner.Image.Height)
                left = p.Left + _owner.Image.Width + p.Right
            End If
            Dim tp As Padding = _owner.TitlePadding
            Dim titleTop As Integer = _owner.HeaderHeight + tp.Top
            TextRenderer.DrawText(g, If(_owner.TitleText, ""), _owner.TitleFont, New Point(left + tp.Left, titleTop), _owner.TitleColor)
            Dim titleHeight As Integer = TextRenderer.MeasureText(If(_owner.TitleText, " "), _owner.TitleFont).Height
            Dim cp As Padding = _owner.ContentPadding
            Dim body As New Rectangle(left + cp.Left, titleTop + titleHeight + tp.Bottom + cp.Top,
                                      Me.Width - left - cp.Horizontal, Me.Height - titleTop - titleHeight - tp.Bottom - cp.Vertical)
            TextRenderer.DrawText(g, If(_owner.ContentText, ""), _owner.ContentFont, body, _owner.ContentColor, TextFormatFlags.WordBreak)
            If _owner.ShowCloseButton Then
                Using p As New Pen(Color.Gray, 2)
                    Dim r As Rectangle = CloseBox
                    g.DrawLine(p, r.Left + 3, r.Top + 3, r.Right - 3, r.Bottom - 3)
                    g.DrawLine(p, r.Right - 3, r.Top + 3, r.Left + 3, r.Bottom - 3)
                End Using
            End If
            Using p As New Pen(Color.Gray)
                g.DrawRectangle(p, 0, 0, Me.Width - 1, Me.Height - 1)
            End Using
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Button <> MouseButtons.Left Then Return
            If _owner.ShowCloseButton AndAlso CloseBox.Contains(e.Location) Then
                Me.Close()
            Else
                _owner.RaiseClick()
            End If
        End Sub

        Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
            _timer.Stop()
            _timer.Dispose()
            MyBase.OnFormClosed(e)
        End Sub
    End Class

End Class
