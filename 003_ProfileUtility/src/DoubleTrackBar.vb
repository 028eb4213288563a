''' <summary>
''' A track bar with two thumbs that select a range: ValueLeft is the start and ValueRight the end,
''' both within Minimum..Maximum. Main1 and FastChart use it to pick the visible part of a chart;
''' they handle LeftValueChanged and RightValueChanged. Moving one thumb past the other pushes the
''' other along, so ValueLeft never exceeds ValueRight.
''' </summary>
Public Class DoubleTrackBar
    Inherits System.Windows.Forms.Control

    ''' <summary>
    ''' Both events are raised by SetValues only after both backing fields hold their final values,
    ''' so a handler that reads ValueLeft and ValueRight sees a consistent pair. When one call
    ''' changes both values, LeftValueChanged fires first.
    ''' </summary>
    Public Event LeftValueChanged As EventHandler
    Public Event RightValueChanged As EventHandler

    Private _Minimum As Integer = 0
    Private _Maximum As Integer = 100
    Private _ValueLeft As Integer = 0
    Private _ValueRight As Integer = 100
    Private _SmallChange As Integer = 1
    Private _Orientation As Orientation = Orientation.Horizontal
    ' 0 = no thumb held, 1 = left thumb, 2 = right thumb
    Private DragThumb As Integer = 0
    ''' <summary>
    ''' Thumb width in pixels. The track is inset by this much at each end, so a thumb at Minimum or
    ''' Maximum is still drawn fully inside the control.
    ''' </summary>
    Private Const ThumbSize As Integer = 10

    Public Sub New()
        ' UserPaint with double buffering means OnPaint draws everything. ResizeRedraw repaints on
        ' resize because thumb positions depend on ClientSize. Selectable lets the Focus call on
        ' mouse down take keyboard focus, so the arrow keys arrive here.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.Selectable, True)
        Me.Size = New Size(200, 27)
    End Sub

    <DefaultValue(0)>
    Public Property Minimum As Integer
        Get
            Return _Minimum
        End Get
        Set(value As Integer)
            _Minimum = value
            ' Raising Minimum past Maximum drags Maximum along, and SetValues then re-clamps both
            ' thumbs. For example, Minimum 150 with Maximum 100 leaves a range of 150 to 150, with
            ' both values at 150.
            If _Maximum < _Minimum Then _Maximum = _Minimum
            SetValues(_ValueLeft, _ValueRight)
        End Set
    End Property

    <DefaultValue(100)>
    Public Property Maximum As Integer
        Get
            Return _Maximum
        End Get
        Set(value As Integer)
            _Maximum = value
            If _Minimum > _Maximum Then _Minimum = _Maximum
            SetValues(_ValueLeft, _ValueRight)
        End Set
    End Property

    Public Property ValueLeft As Integer
        Get
            Return _ValueLeft
        End Get
        Set(value As Integer)
            value = Clamp(value)
            ' Math.Max keeps the pair ordered. Setting ValueLeft to 70 while ValueRight is 50
            ' moves the right thumb to 70 as well, and both events fire.
            SetValues(value, Math.Max(value, _ValueRight))
        End Set
    End Property

    Public Property ValueRight As Integer
        Get
            Return _ValueRight
        End Get
        Set(value As Integer)
            value = Clamp(value)
            SetValues(Math.Min(value, _ValueLeft), value)
        End Set
    End Property

    <DefaultValue(1)>
    Public Property SmallChange As Integer
        Get
            Return _SmallChange
        End Get
        Set(value As Integer)
            ' The value is not range-checked. A value of 0 makes OnKeyDown return without moving
            ' anything, and a negative value reverses the arrow directions.
            _SmallChange = value
        End Set
    End Property

    <DefaultValue(GetType(Orientation), "Horizontal")>
    Public Property Orientation As Orientation
        Get
            Return _Orientation
        End Get
        Set(value As Orientation)
            _Orientation = value
            Invalidate()
        End Set
    End Property

    Private Function Clamp(value As Integer) As Integer
        Return Math.Min(Math.Max(value, _Minimum), _Maximum)
    End Function

    ''' <summary>
    ''' Stores both values inside Minimum..Maximum and raises the event of each one that changed.
    ''' </summary>
    Private Sub SetValues(left As Integer, right As Integer)
        left = Clamp(left)
        right = Clamp(right)
        ' A pair that arrives out of order ends with both values at the right one: left 80 with
        ' right 60 stores 60 and 60.
        If left > right Then left = right
        Dim LeftChanged As Boolean = left <> _ValueLeft
        Dim RightChanged As Boolean = right <> _ValueRight
        _ValueLeft = left
        _ValueRight = right
        If LeftChanged Or RightChanged Then Invalidate()
        If LeftChanged Then RaiseEvent LeftValueChanged(Me, EventArgs.Empty)
        If RightChanged Then RaiseEvent RightValueChanged(Me, EventArgs.Empty)
    End Sub

    ' Length of the track in pixels along the orientation, less the thumb size at each end.
    Private Function TrackLength() As Integer
        Dim Length As Integer = If(_Orientation = Orientation.Horizontal, ClientSize.Width, ClientSize.Height)
        ' The floor of 1 keeps PixelToValue from dividing by zero when the control is 20 pixels
        ' long or less.
        Return Math.Max(1, Length - 2 * ThumbSize)
    End Function

    Private Function ValueToPixel(value As Integer) As Integer
        Dim Range As Integer = _Maximum - _Minimum
        ' With Minimum equal to Maximum there is no span to scale, so both thumbs sit at the start
        ' of the track.
        If Range <= 0 Then Return ThumbSize
        ' Example: a width of 220 gives a 200-pixel track. With a range of 0 to 100, value 25 maps
        ' to 10 + 25 * 200 / 100 = 60.
        Return ThumbSize + CInt(CDbl(value - _Minimum) * TrackLength() / Range)
    End Function

    Private Function PixelToValue(pixel As Integer) As Integer
        Dim Range As Integer = _Maximum - _Minimum
        ' This is the inverse of ValueToPixel, so pixel 60 in the same control gives back 25.
        ' Clicks beyond either end of the track are clamped to Minimum or Maximum.
        Return Clamp(_Minimum + CInt(CDbl(pixel - ThumbSize) * Range / TrackLength()))
    End Function

    Private Function ThumbRect(value As Integer) As Rectangle
        Dim p As Integer = ValueToPixel(value)
        If _Orientation = Orientation.Horizontal Then
            Return New Rectangle(p - ThumbSize \ 2, 2, ThumbSize, ClientSize.Height - 4)
        Else
            Return New Rectangle(2, p - ThumbSize \ 2, ClientSize.Width - 4, ThumbSize)
        End If
    End Function

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        g.Clear(BackColor)
        Dim pl As Integer = ValueToPixel(_ValueLeft)
        Dim pr As Integer = ValueToPixel(_ValueRight)
        If _Orientation = Orientation.Horizontal Then
            Dim y As Integer = ClientSize.Height \ 2
            g.FillRectangle(Brushes.LightGray, ThumbSize, y - 2, TrackLength(), 4)
            ' The filled part runs from the left thumb to the right one and turns gray when the
            ' control is disabled.
            g.FillRectangle(If(Enabled, Brushes.SteelBlue, Brushes.Gray), pl, y - 2, pr - pl, 4)
        Else
            Dim x As Integer = ClientSize.Width \ 2
            g.FillRectangle(Brushes.LightGray, x - 2, ThumbSize, 4, TrackLength())
            g.FillRectangle(If(Enabled, Brushes.SteelBlue, Brushes.Gray), x - 2, pl, 4, pr - pl)
        End If
        ' The right thumb is drawn after the left, so it is the one on top when both sit at the
        ' same value.
        For Each r As Rectangle In {ThumbRect(_ValueLeft), ThumbRect(_ValueRight)}
            g.FillRectangle(SystemBrushes.Control, r)
            g.DrawRectangle(SystemPens.ControlDarkDark, r)
        Next
    End Sub

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        If e.Button <> MouseButtons.Left Then Return
        Focus()
        Dim pos As Integer = If(_Orientation = Orientation.Horizontal, e.X, e.Y)
        ' The nearer thumb is taken; on a tie the left one, unless the click is past it.
        Dim dl As Integer = Math.Abs(pos - ValueToPixel(_ValueLeft))
        Dim dr As Integer = Math.Abs(pos - ValueToPixel(_ValueRight))
        DragThumb = If(dl < dr Or (dl = dr And pos <= ValueToPixel(_ValueLeft)), 1, 2)
        ' A click therefore moves the chosen thumb to the pointer at once, before any drag begins.
        MoveThumb(pos)
    End Sub

    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If DragThumb <> 0 Then MoveThumb(If(_Orientation = Orientation.Horizontal, e.X, e.Y))
    End Sub

    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        DragThumb = 0
    End Sub

    ' A dragged thumb stops at the other thumb instead of pushing it.
    Private Sub MoveThumb(pos As Integer)
        Dim v As Integer = PixelToValue(pos)
        If DragThumb = 1 Then
            ValueLeft = Math.Min(v, _ValueRight)
        ElseIf DragThumb = 2 Then
            ValueRight = Math.Max(v, _ValueLeft)
        End If
    End Sub

    ' Arrow keys move the right thumb by SmallChange; with Shift they move the left thumb.
    Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
        Select Case keyData And Keys.KeyCode
            Case Keys.Left, Keys.Right, Keys.Up, Keys.Down
                ' Returning True keeps Windows Forms from using the arrow keys for focus
                ' navigation, so they reach OnKeyDown.
                Return True
        End Select
        Return MyBase.IsInputKey(keyData)
    End Function

    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        Dim Stp As Integer = 0
        Select Case e.KeyCode
            Case Keys.Right, Keys.Up
                Stp = _SmallChange
            Case Keys.Left, Keys.Down
                Stp = -_SmallChange
        End Select
        If Stp = 0 Then Return
        If e.Shift Then
            ' Example: with SmallChange 5 and the range at 20..60, Shift+Right moves the left
            ' thumb to 25, while Right alone moves the right thumb to 65.
            ValueLeft = Math.Min(_ValueLeft + Stp, _ValueRight)
        Else
            ValueRight = Math.Max(_ValueRight + Stp, _ValueLeft)
        End If
        e.Handled = True
    End Sub

End Class
