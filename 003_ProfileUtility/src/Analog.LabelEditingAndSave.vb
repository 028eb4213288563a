' Lets the user rearrange the form's 73 labels with the mouse and then save their layout. Clicks
' on a label drive a three-state machine in CurrentEditState (None, Moving, FontEditing).
' Label_MouseDown stores the label in SelectedLabel and MouseLabel and raises MouseToggle.
' Analog_MouseMove drags MouseLabel, snapping to a grid when EditMode is on, and Analog_MouseUp or
' a click on the form ends the drag and calls UpdateMinimumSizeAfterLabelMove. isEditMode gates
' all label interaction, while EditMode gates only the grid and snapping. The save button copies
' the form bounds and each label's font size and position into SetupInfoTemp and writes it as XML,
' and the resize handler calls ConstrainLabelsToFormBounds and restarts ResizeTimer.
Partial Class Analog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scrolls the form so the visible labels' top-left region comes into view with a 50-pixel
    ''' margin. Bounds are measured in content coordinates: AutoScrollPosition reads back as zero or
    ''' negative, so subtracting it adds back the scrolled-off amount. For example, a label at Left
    ''' 40 with AutoScrollPosition (-200, 0) sits at content x 240. Any exception falls back to the
    ''' origin.
    ''' </summary>
    Private Sub SetOptimalScrollPosition()
        Try
            ' Find the leftmost point to determine if horizontal scrolling is needed
            Dim minX As Integer = Integer.MaxValue
            Dim minY As Integer = Integer.MaxValue
            Dim maxX As Integer = Integer.MinValue
            Dim maxY As Integer = Integer.MinValue
            
            Dim hasVisibleControls As Boolean = False
            
            ' Find the bounds of all visible controls
            Dim allLabels() As Label = {AInLbl11, AInLbl12, AInLbl13, AInLbl14, AInLbl21, AInLbl22, AInLbl23, AInLbl24,
                                       AInLbl31, AInLbl32, AInLbl33, AInLbl34, AInLbl41, AInLbl42, AInLbl43, AInLbl44,
                                       AInLbl51, AInLbl52, AInLbl53, AInLbl54, AInLbl61, AInLbl62, AInLbl63, AInLbl64,
                                       AinValueLbl11, AinValueLbl12, AinValueLbl13, AinValueLbl14, AinValueLbl21, AinValueLbl22, AinValueLbl23, AinValueLbl24,
                                       AinValueLbl31, AinValueLbl32, AinValueLbl33, AinValueLbl34, AinValueLbl41, AinValueLbl42, AinValueLbl43, AinValueLbl44,
                                       AinValueLbl51, AinValueLbl52, AinValueLbl53, AinValueLbl54, AinValueLbl61, AinValueLbl62, AinValueLbl63, AinValueLbl64,
                                       UnitLbl11, UnitLbl12, UnitLbl13, UnitLbl14, UnitLbl21, UnitLbl22, UnitLbl23, UnitLbl24,
                                       UnitLbl31, UnitLbl32, UnitLbl33, UnitLbl34, UnitLbl41, UnitLbl42, UnitLbl43, UnitLbl44,
                                       UnitLbl51, UnitLbl52, UnitLbl53, UnitLbl54, UnitLbl61, UnitLbl62, UnitLbl63, UnitLbl64,
                                       F4TNameLbl}
            
            ' ConstrainAllVisibleLabels runs before the loop, so the bounds are measured on label
            ' positions after whatever it changes.
            ConstrainAllVisibleLabels()
            
            For Each lbl As Label In allLabels
                ' Hidden labels are skipped, so they neither widen the bounds nor set
                ' hasVisibleControls.
                If lbl.Visible Then
                    hasVisibleControls = True
                    minX = Math.Min(minX, lbl.Left - Me.AutoScrollPosition.X)
                    minY = Math.Min(minY, lbl.Top - Me.AutoScrollPosition.Y)
                    maxX = Math.Max(maxX, lbl.Left - Me.AutoScrollPosition.X + lbl.Width)
                    maxY = Math.Max(maxY, lbl.Top - Me.AutoScrollPosition.Y + lbl.Height)
                End If
            Next
            
            ' With no visible label, minX and minY would still be Integer.MaxValue, so this branch
            ' keeps those sentinels out of the scroll target.
            If hasVisibleControls Then
                Dim buffer As Integer = 50
                ' The target is the leftmost and topmost content coordinate minus the margin,
                ' clamped at 0. For example, minX 300 and minY 80 give (250, 30).
                Dim scrollX As Integer = Math.Max(0, minX - buffer)
                Dim scrollY As Integer = Math.Max(0, minY - buffer)
                
                ' If content is very close to origin, just go to origin
                If minX < 100 And minY < 100 Then
                    scrollX = 0
                    scrollY = 0
                End If
                
                ' AutoScrollPosition is assigned positive offsets even though it reads back
                ' negative.
                Me.AutoScrollPosition = New Point(scrollX, scrollY)
            Else
                Me.AutoScrollPosition = New Point(0, 0)
            End If
            
            ' PerformLayout and Refresh apply the new offset and repaint at once, including the
            ' grid in edit mode.
            Me.PerformLayout()
            Me.Refresh()
        Catch ex As Exception
            ' If the normal assignment throws, a second attempt resets to the origin. If that also
            ' throws, the scrollbar values are written directly.
            Try
                ' Fallback - go to top-left
                Me.AutoScrollPosition = New Point(0, 0)
                Me.PerformLayout()
            Catch
                Me.HorizontalScroll.Value = 0
                Me.VerticalScroll.Value = 0
            End Try
        End Try
    End Sub
    
    ''' <summary>
    ''' Draws the alignment grid only while EditMode is True, and otherwise leaves the form's normal
    ''' painting alone. GridSize must be greater than zero, since it serves as both a Mod divisor
    ''' and a loop step.
    ''' </summary>
    Private Sub Analog_Paint(sender As Object, e As PaintEventArgs)
        ' Only draw grid if EditMode is True
        If EditMode Then
            e.Graphics.Clear(Me.BackColor)
    
            ' Get the current scroll position
            Dim scrollX As Integer = Me.HorizontalScroll.Value
            Dim scrollY As Integer = Me.VerticalScroll.Value
    
            ' Use a light gray pen
            Using pen As New Pen(Color.LightGray, 1)
                ' The first line is shifted by the scroll amount so the lines stay fixed to
                ' content coordinates. Mod in Visual Basic keeps the dividend's sign, so the start
                ' lies between -(GridSize-1) and 0. With GridSize 20 and scrollX 45, the start is
                ' -5 and lines fall at -5, 15, 35 and 55, which are content x 40, 60, 80 and 100.
                Dim gridStartX As Integer = (-scrollX) Mod GridSize
                For x As Integer = gridStartX To Me.ClientSize.Width Step GridSize
                    e.Graphics.DrawLine(pen, x, 0, x, Me.ClientSize.Height)
                Next
    
                ' Adjust starting point for grid lines based on scroll position
                Dim gridStartY As Integer = (-scrollY) Mod GridSize
                ' Rows use the same offset rule with the vertical scroll value, so a line lands on
                ' client y 0 whenever the scroll is a multiple of GridSize.
                For y As Integer = gridStartY To Me.ClientSize.Height Step GridSize
                    e.Graphics.DrawLine(pen, 0, y, Me.ClientSize.Width, y)
                Next
            End Using
    
        End If
    End Sub

    ''' <summary>
    ''' Ends a drag begun in SetMoveMode by lowering MouseToggle, but leaves SelectedLabel and
    ''' CurrentEditState as they are. The label therefore stays highlighted, and clicking it again
    ''' moves it to font editing. UpdateMinimumSizeAfterLabelMove is called only when a drag was
    ''' actually in progress.
    ''' </summary>
    Private Sub Analog_MouseUp(sender As Object, e As MouseEventArgs)
        If isEditMode AndAlso MouseToggle Then
            MouseToggle = False
            ' Update minimum size after moving a label
            UpdateMinimumSizeAfterLabelMove()
        End If
    End Sub

    ''' <summary>
    ''' Moves MouseLabel only while interaction is on, MouseToggle is raised and the state is
    ''' Moving. SetFontEditMode lowers MouseToggle, so a label in font editing does not follow the
    ''' mouse. The label's top-left corner is placed at the pointer, not offset by where the label
    ''' was grabbed.
    ''' </summary>
    Private Sub Analog_MouseMove(sender As Object, e As MouseEventArgs)
        If isEditMode AndAlso MouseToggle AndAlso CurrentEditState = EditState.Moving Then
            Dim posX As Integer, posY As Integer

            If EditMode Then
                ' Snaps in content coordinates: it adds the scroll value, rounds to the nearest
                ' multiple of GridSize, then subtracts the scroll to get a client position. With
                ' GridSize 20, scroll 45 and e.X 57, (57+45)/20 = 5.1 rounds to 5, giving 100 - 45
                ' = 55, which is a line Analog_Paint draws. CInt rounds halves to even, so 4.5
                ' becomes 4 and 5.5 becomes 6.
                posX = CInt((e.X + Me.HorizontalScroll.Value) / CDbl(GridSize)) * GridSize - Me.HorizontalScroll.Value
                posY = CInt((e.Y + Me.VerticalScroll.Value) / CDbl(GridSize)) * GridSize - Me.VerticalScroll.Value
            Else
                ' Without the grid, the label follows the raw pointer position.
                posX = e.X
                posY = e.Y
            End If

            MouseLabel.Left = posX
            MouseLabel.Top = posY
            ConstrainLabelPosition(MouseLabel)
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all 73 labels, and sender identifies which one was clicked. From None, a
    ''' click goes to Moving. From Moving, a click on the selected label goes to FontEditing, and a
    ''' click on another label reselects that label for moving. From FontEditing, a click always
    ''' returns to Moving, even on the same label, so repeated clicks on one label alternate between
    ''' the two states.
    ''' </summary>
    Private Sub Label_MouseDown(sender As Object, e As MouseEventArgs) Handles AInLbl11.MouseDown, AInLbl12.MouseDown, AInLbl13.MouseDown, AInLbl14.MouseDown,
        AInLbl21.MouseDown, AInLbl22.MouseDown, AInLbl23.MouseDown, AInLbl24.MouseDown, AInLbl31.MouseDown, AInLbl32.MouseDown, AInLbl33.MouseDown, AInLbl34.MouseDown,
        AInLbl41.MouseDown, AInLbl42.MouseDown, AInLbl43.MouseDown, AInLbl44.MouseDown, AInLbl51.MouseDown, AInLbl52.MouseDown, AInLbl53.MouseDown, AInLbl54.MouseDown,
        AInLbl61.MouseDown, AInLbl62.MouseDown, AInLbl63.MouseDown, AInLbl64.MouseDown, AinValueLbl11.MouseDown, AinValueLbl12.MouseDown, AinValueLbl13.MouseDown,
        AinValueLbl14.MouseDown, AinValueLbl21.MouseDown, AinValueLbl22.MouseDown, AinValueLbl23.MouseDown, AinValueLbl24.MouseDown,
        AinValueLbl31.MouseDown, AinValueLbl32.MouseDown, AinValueLbl33.MouseDown, AinValueLbl34.MouseDown, AinValueLbl41.MouseDown, AinValueLbl42.MouseDown, AinValueLbl43.MouseDown, AinValueLbl44.MouseDown,
        AinValueLbl51.MouseDown, AinValueLbl52.MouseDown, AinValueLbl53.MouseDown, AinValueLbl54.MouseDown,
        AinValueLbl61.MouseDown, AinValueLbl62.MouseDown, AinValueLbl63.MouseDown, AinValueLbl64.MouseDown, UnitLbl11.MouseDown, UnitLbl12.MouseDown, UnitLbl13.MouseDown,
        UnitLbl14.MouseDown, UnitLbl21.MouseDown, UnitLbl22.MouseDown, UnitLbl23.MouseDown, UnitLbl24.MouseDown, UnitLbl31.MouseDown, UnitLbl32.MouseDown, UnitLbl33.MouseDown, UnitLbl34.MouseDown,
        UnitLbl41.MouseDown, UnitLbl42.MouseDown, UnitLbl43.MouseDown, UnitLbl44.MouseDown, UnitLbl51.MouseDown, UnitLbl52.MouseDown, UnitLbl53.MouseDown, UnitLbl54.MouseDown,
        UnitLbl61.MouseDown, UnitLbl62.MouseDown, UnitLbl63.MouseDown, UnitLbl64.MouseDown, F4TNameLbl.MouseDown
    
        ' While isEditMode is False, as it is after saving, clicks on labels do nothing.
        If isEditMode Then
            Dim clickedLabel As Label = CType(sender, Label)

            Select Case CurrentEditState
                Case EditState.None
                    SetMoveMode(clickedLabel)
                Case EditState.Moving
                    If clickedLabel Is SelectedLabel Then
                        SetFontEditMode(clickedLabel)
                    Else
                        SetMoveMode(clickedLabel)
                    End If
                Case EditState.FontEditing
                    SetMoveMode(clickedLabel)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' ClearSelection runs first to restore the previous label's look and reset MouseLabel. The new
    ''' label then becomes both SelectedLabel, used for highlighting and the same-label check, and
    ''' MouseLabel, used for dragging. Setting MouseToggle to True starts the drag that
    ''' Analog_MouseMove follows until Analog_MouseUp.
    ''' </summary>
    Private Sub SetMoveMode(lbl As Label)
        ClearSelection()
        SelectedLabel = lbl
        MouseLabel = lbl
        MouseToggle = True
        CurrentEditState = EditState.Moving
        lbl.BackColor = Color.LightBlue
        lbl.BorderStyle = BorderStyle.FixedSingle
    End Sub

    ''' <summary>
    ''' Keeps SelectedLabel and MouseLabel but lowers MouseToggle so the label stops following the
    ''' mouse. The yellow fill and 3D border set this state apart from the blue moving highlight.
    ''' The normal look returns only through SetMoveMode or ClearSelection.
    ''' </summary>
    Private Sub SetFontEditMode(lbl As Label)
        CurrentEditState = EditState.FontEditing
        MouseToggle = False
        lbl.BackColor = Color.LightYellow
        lbl.BorderStyle = BorderStyle.Fixed3D
    End Sub

    ''' <summary>
    ''' isEditMode is set True on every press and is not reset here, so label interaction stays on
    ''' and only EditMode toggles. HideFlag is kept as the inverse of EditMode.
    ''' </summary>
    Private Sub EditModeBtn_Click(sender As Object, e As EventArgs)
        ' Set edit mode to always be on
        isEditMode = True
        EnableLabelInteraction()
        
        EditMode = Not EditMode
        HideFlag = Not EditMode

        ' Both branches invalidate, so Analog_Paint either draws the grid or lets the form repaint
        ' without it. Leaving EditMode also drops the selection so no label stays highlighted.
        If EditMode Then
            Me.Invalidate()
        Else
            ClearSelection()
            Me.Invalidate()
        End If
    End Sub
   
    ''' <summary>
    ''' The grid's start offset depends on the scroll values, so the whole client area is redrawn
    ''' after each scroll.
    ''' </summary>
    Private Sub Analog_Scroll(sender As Object, e As ScrollEventArgs)
        If EditMode Then
            Me.Invalidate() ' Force the form to repaint when scrolling in EditMode
        End If
    End Sub

    Private Sub Analog_Click(sender As Object, e As EventArgs)
        ' MouseToggle must be read before ClearSelection, because ClearSelection sets it False and
        ' the test below would then never pass.
        Dim wasDragging As Boolean = MouseToggle
        ClearSelection()
        ' Only update minimum size if we were actually dragging something
        If wasDragging AndAlso isEditMode Then
            UpdateMinimumSizeAfterLabelMove()
        End If
    End Sub

    ''' <summary>
    ''' Restores the selected label's transparent, borderless look and returns every edit field to
    ''' idle. It resets the state even when nothing is selected.
    ''' </summary>
    Private Sub ClearSelection()
        If SelectedLabel IsNot Nothing Then
            SelectedLabel.BackColor = Color.Transparent
            SelectedLabel.BorderStyle = BorderStyle.None
            SelectedLabel = Nothing
        End If
        CurrentEditState = EditState.None
        MouseToggle = False
        MouseLabel = Nothing
    End Sub

    ''' <summary>
    ''' Flips SetupInfoTemp.AnalogLoad and writes the whole SetupInfoTemp object, not just that
    ''' flag, so any layout values already held in it are written too. A False return from
    ''' XmlFileHelper.SaveXML shows a message, and success is silent.
    ''' </summary>
    Private Sub Startup_Click_1(sender As Object, e As EventArgs)
        If SetupInfoTemp.AnalogLoad = False Then
            SetupInfoTemp.AnalogLoad = True
        Else
            SetupInfoTemp.AnalogLoad = False
        End If

        ' CommonApplicationData is the machine-wide data folder shared by all users; the settings
        ' file sits in ProcessView\Settings under it.
        Dim SettingsPath As String = System.IO.Path.Combine(
        Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
        Dim fullPath As String = System.IO.Path.Combine(SettingsPath, FileName)

        'Make Sure the directory exists or create it
        If Not System.IO.Directory.Exists(SettingsPath) Then
            ' CreateDirectory also creates any missing parent folders, so ProcessView and Settings
            ' appear in one call.
            System.IO.Directory.CreateDirectory(SettingsPath)
        End If

        If Not (XmlFileHelper.SaveXML(fullPath, SetupInfoTemp, GetType(SetupInfo))) Then
            MessageBox.Show("Save Error!")
        End If

    End Sub
    ''' <summary>
    ''' Ends label interaction, captures the layout into SetupInfoTemp and writes it to the same
    ''' file Startup_Click_1 uses. Any exception skips the remaining steps and is shown with its
    ''' message.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs)
        Try
            ' Save font sizes and locations
            isEditMode = False
            DisableLabelInteraction()

            ' Recalculate minimum size after user's positioning changes
            RecalculateAndUpdateMinimumSize()
            ' The form size is read after RecalculateAndUpdateMinimumSize, because raising
            ' MinimumSize above the current size enlarges the form. The stored height and width
            ' therefore already honor the new minimum.
            SetupInfoTemp.AnalogFormH = Me.Height
            SetupInfoTemp.AnalogFormW = Me.Width
            SetupInfoTemp.AnalogFormLeft = Me.Left
            SetupInfoTemp.AnalogFormTop = Me.Top
            ' For each label, the font size, Left and Top go into fields named by its row and
            ' column digits. Left and Top are read without the AutoScrollPosition adjustment that
            ' SetOptimalScrollPosition applies, so they are relative to the visible area at save
            ' time.
            SetupInfoTemp.AInFontSize11 = AInLbl11.Font.Size
            SetupInfoTemp.AInLeftPos11 = AInLbl11.Left
            SetupInfoTemp.AInTopPos11 = AInLbl11.Top
            SetupInfoTemp.AInFontSize12 = AInLbl12.Font.Size
            SetupInfoTemp.AInLeftPos12 = AInLbl12.Left
            SetupInfoTemp.AInTopPos12 = AInLbl12.Top
            SetupInfoTemp.AInFontSize13 = AInLbl13.Font.Size
            SetupInfoTemp.AInLeftPos13 = AInLbl13.Left
            SetupInfoTemp.AInTopPos13 = AInLbl13.Top
            SetupInfoTemp.AInFontSize14 = AInLbl14.Font.Size
            SetupInfoTemp.AInLeftPos14 = AInLbl14.Left
            SetupInfoTemp.AInTopPos14 = AInLbl14.Top
            SetupInfoTemp.AInFontSize21 = AInLbl21.Font.Size
            SetupInfoTemp.AInLeftPos21 = AInLbl21.Left
            SetupInfoTemp.AInTopPos21 = AInLbl21.Top
            SetupInfoTemp.AInFontSize22 = AInLbl22.Font.Size
            SetupInfoTemp.AInLeftPos22 = AInLbl22.Left
            SetupInfoTemp.AInTopPos22 = AInLbl22.Top
            SetupInfoTemp.AInFontSize23 = AInLbl23.Font.Size
            SetupInfoTemp.AInLeftPos23 = AInLbl23.Left
            SetupInfoTemp.AInTopPos23 = AInLbl23.Top
            SetupInfoTemp.AInFontSize24 = AInLbl24.Font.Size
            SetupInfoTemp.AInLeftPos24 = AInLbl24.Left
            SetupInfoTemp.AInTopPos24 = AInLbl24.Top
            SetupInfoTemp.AInFontSize31 = AInLbl31.Font.Size
            SetupInfoTemp.AInLeftPos31 = AInLbl31.Left
            SetupInfoTemp.AInTopPos31 = AInLbl31.Top
            SetupInfoTemp.AInFontSize32 = AInLbl32.Font.Size
            SetupInfoTemp.AInLeftPos32 = AInLbl32.Left
            SetupInfoTemp.AInTopPos32 = AInLbl32.Top
            SetupInfoTemp.AInFontSize33 = AInLbl33.Font.Size
            SetupInfoTemp.AInLeftPos33 = AInLbl33.Left
            SetupInfoTemp.AInTopPos33 = AInLbl33.Top
            SetupInfoTemp.AInFontSize34 = AInLbl34.Font.Size
            SetupInfoTemp.AInLeftPos34 = AInLbl34.Left
            SetupInfoTemp.AInTopPos34 = AInLbl34.Top
            SetupInfoTemp.AInFontSize41 = AInLbl41.Font.Size
            SetupInfoTemp.AInLeftPos41 = AInLbl41.Left
            SetupInfoTemp.AInTopPos41 = AInLbl41.Top
            SetupInfoTemp.AInFontSize42 = AInLbl42.Font.Size
            SetupInfoTemp.AInLeftPos42 = AInLbl42.Left
            SetupInfoTemp.AInTopPos42 = AInLbl42.Top
            SetupInfoTemp.AInFontSize43 = AInLbl43.Font.Size
            SetupInfoTemp.AInLeftPos43 = AInLbl43.Left
            SetupInfoTemp.AInTopPos43 = AInLbl43.Top
            SetupInfoTemp.AInFontSize44 = AInLbl44.Font.Size
            SetupInfoTemp.AInLeftPos44 = AInLbl44.Left
            SetupInfoTemp.AInTopPos44 = AInLbl44.Top
            SetupInfoTemp.AInFontSize51 = AInLbl51.Font.Size
            SetupInfoTemp.AInLeftPos51 = AInLbl51.Left
            SetupInfoTemp.AInTopPos51 = AInLbl51.Top
            SetupInfoTemp.AInFontSize52 = AInLbl52.Font.Size
            SetupInfoTemp.AInLeftPos52 = AInLbl52.Left
            SetupInfoTemp.AInTopPos52 = AInLbl52.Top
            SetupInfoTemp.AInFontSize53 = AInLbl53.Font.Size
            SetupInfoTemp.AInLeftPos53 = AInLbl53.Left
            SetupInfoTemp.AInTopPos53 = AInLbl53.Top
            SetupInfoTemp.AInFontSize54 = AInLbl54.Font.Size
            SetupInfoTemp.AInLeftPos54 = AInLbl54.Left
            SetupInfoTemp.AInTopPos54 = AInLbl54.Top
            SetupInfoTemp.AInFontSize61 = AInLbl61.Font.Size
            SetupInfoTemp.AInLeftPos61 = AInLbl61.Left
            SetupInfoTemp.AInTopPos61 = AInLbl61.Top
            SetupInfoTemp.AInFontSize62 = AInLbl62.Font.Size
            SetupInfoTemp.AInLeftPos62 = AInLbl62.Left
            SetupInfoTemp.AInTopPos62 = AInLbl62.Top
            SetupInfoTemp.AInFontSize63 = AInLbl63.Font.Size
            SetupInfoTemp.AInLeftPos63 = AInLbl63.Left
            SetupInfoTemp.AInTopPos63 = AInLbl63.Top
            SetupInfoTemp.AInFontSize64 = AInLbl64.Font.Size
            SetupInfoTemp.AInLeftPos64 = AInLbl64.Left
            SetupInfoTemp.AInTopPos64 = AInLbl64.Top

            ' The value labels follow the same pattern into the AinValue fields.
            SetupInfoTemp.AinValueFontSize11 = AinValueLbl11.Font.Size
            SetupInfoTemp.AinValueLeftPos11 = AinValueLbl11.Left
            SetupInfoTemp.AinValueTopPos11 = AinValueLbl11.Top
            SetupInfoTemp.AinValueFontSize12 = AinValueLbl12.Font.Size
            SetupInfoTemp.AinValueLeftPos12 = AinValueLbl12.Left
            SetupInfoTemp.AinValueTopPos12 = AinValueLbl12.Top
            SetupInfoTemp.AinValueFontSize13 = AinValueLbl13.Font.Size
            SetupInfoTemp.AinValueLeftPos13 = AinValueLbl13.Left
            SetupInfoTemp.AinValueTopPos13 = AinValueLbl13.Top
            SetupInfoTemp.AinValueFontSize14 = AinValueLbl14.Font.Size
            SetupInfoTemp.AinValueLeftPos14 = AinValueLbl14.Left
            SetupInfoTemp.AinValueTopPos14 = AinValueLbl14.Top
            SetupInfoTemp.AinValueFontSize21 = AinValueLbl21.Font.Size
            SetupInfoTemp.AinValueLeftPos21 = AinValueLbl21.Left
            SetupInfoTemp.AinValueTopPos21 = AinValueLbl21.Top
            SetupInfoTemp.AinValueFontSize22 = AinValueLbl22.Font.Size
            SetupInfoTemp.AinValueLeftPos22 = AinValueLbl22.Left
            SetupInfoTemp.AinValueTopPos22 = AinValueLbl22.Top
            SetupInfoTemp.AinValueFontSize23 = AinValueLbl23.Font.Size
            SetupInfoTemp.AinValueLeftPos23 = AinValueLbl23.Left
            SetupInfoTemp.AinValueTopPos23 = AinValueLbl23.Top
            SetupInfoTemp.AinValueFontSize24 = AinValueLbl24.Font.Size
            SetupInfoTemp.AinValueLeftPos24 = AinValueLbl24.Left
            SetupInfoTemp.AinValueTopPos24 = AinValueLbl24.Top
            SetupInfoTemp.AinValueFontSize31 = AinValueLbl31.Font.Size
            SetupInfoTemp.AinValueLeftPos31 = AinValueLbl31.Left
            SetupInfoTemp.AinValueTopPos31 = AinValueLbl31.Top
            SetupInfoTemp.AinValueFontSize32 = AinValueLbl32.Font.Size
            SetupInfoTemp.AinValueLeftPos32 = AinValueLbl32.Left
            SetupInfoTemp.AinValueTopPos32 = AinValueLbl32.Top
            SetupInfoTemp.AinValueFontSize33 = AinValueLbl33.Font.Size
            SetupInfoTemp.AinValueLeftPos33 = AinValueLbl33.Left
            SetupInfoTemp.AinValueTopPos33 = AinValueLbl33.Top
            SetupInfoTemp.AinValueFontSize34 = AinValueLbl34.Font.Size
            SetupInfoTemp.AinValueLeftPos34 = AinValueLbl34.Left
            SetupInfoTemp.AinValueTopPos34 = AinValueLbl34.Top
            SetupInfoTemp.AinValueFontSize41 = AinValueLbl41.Font.Size
            SetupInfoTemp.AinValueLeftPos41 = AinValueLbl41.Left
            SetupInfoTemp.AinValueTopPos41 = AinValueLbl41.Top
            SetupInfoTemp.AinValueFontSize42 = AinValueLbl42.Font.Size
            SetupInfoTemp.AinValueLeftPos42 = AinValueLbl42.Left
            SetupInfoTemp.AinValueTopPos42 = AinValueLbl42.Top
            SetupInfoTemp.AinValueFontSize43 = AinValueLbl43.Font.Size
            SetupInfoTemp.AinValueLeftPos43 = AinValueLbl43.Left
            SetupInfoTemp.AinValueTopPos43 = AinValueLbl43.Top
            SetupInfoTemp.AinValueFontSize44 = AinValueLbl44.Font.Size
            SetupInfoTemp.AinValueLeftPos44 = AinValueLbl44.Left
            SetupInfoTemp.AinValueTopPos44 = AinValueLbl44.Top

            SetupInfoTemp.AinValueFontSize51 = AinValueLbl51.Font.Size
            SetupInfoTemp.AinValueLeftPos51 = AinValueLbl51.Left
            SetupInfoTemp.AinValueTopPos51 = AinValueLbl51.Top
            SetupInfoTemp.AinValueFontSize52 = AinValueLbl52.Font.Size
            SetupInfoTemp.AinValueLeftPos52 = AinValueLbl52.Left
            SetupInfoTemp.AinValueTopPos52 = AinValueLbl52.Top
            SetupInfoTemp.AinValueFontSize53 = AinValueLbl53.Font.Size
            SetupInfoTemp.AinValueLeftPos53 = AinValueLbl53.Left
            SetupInfoTemp.AinValueTopPos53 = AinValueLbl53.Top
            SetupInfoTemp.AinValueFontSize54 = AinValueLbl54.Font.Size
            SetupInfoTemp.AinValueLeftPos54 = AinValueLbl54.Left
            SetupInfoTemp.AinValueTopPos54 = AinValueLbl54.Top
            SetupInfoTemp.AinValueFontSize61 = AinValueLbl61.Font.Size
            SetupInfoTemp.AinValueLeftPos61 = AinValueLbl61.Left
            SetupInfoTemp.AinValueTopPos61 = AinValueLbl61.Top
            SetupInfoTemp.AinValueFontSize62 = AinValueLbl62.Font.Size
            SetupInfoTemp.AinValueLeftPos62 = AinValueLbl62.Left
            SetupInfoTemp.AinValueTopPos62 = AinValueLbl62.Top
            SetupInfoTemp.AinValueFontSize63 = AinValueLbl63.Font.Size
            SetupInfoTemp.AinValueLeftPos63 = AinValueLbl63.Left
            SetupInfoTemp.AinValueTopPos63 = AinValueLbl63.Top
            SetupInfoTemp.AinValueFontSize64 = AinValueLbl64.Font.Size
            SetupInfoTemp.AinValueLeftPos64 = AinValueLbl64.Left
            SetupInfoTemp.AinValueTopPos64 = AinValueLbl64.Top

            ' The unit labels go into fields prefixed AinUnit, not UnitLbl.
            SetupInfoTemp.AinUnitFontSize11 = UnitLbl11.Font.Size
            SetupInfoTemp.AinUnitLeftPos11 = UnitLbl11.Left
            SetupInfoTemp.AinUnitTopPos11 = UnitLbl11.Top
            SetupInfoTemp.AinUnitFontSize12 = UnitLbl12.Font.Size
            SetupInfoTemp.AinUnitLeftPos12 = UnitLbl12.Left
            SetupInfoTemp.AinUnitTopPos12 = UnitLbl12.Top
            SetupInfoTemp.AinUnitFontSize13 = UnitLbl13.Font.Size
            SetupInfoTemp.AinUnitLeftPos13 = UnitLbl13.Left
            SetupInfoTemp.AinUnitTopPos13 = UnitLbl13.Top
            SetupInfoTemp.AinUnitFontSize14 = UnitLbl14.Font.Size
            SetupInfoTemp.AinUnitLeftPos14 = UnitLbl14.Left
            SetupInfoTemp.AinUnitTopPos14 = UnitLbl14.Top
            SetupInfoTemp.AinUnitFontSize21 = UnitLbl21.Font.Size
            SetupInfoTemp.AinUnitLeftPos21 = UnitLbl21.Left
            SetupInfoTemp.AinUnitTopPos21 = UnitLbl21.Top
            SetupInfoTemp.AinUnitFontSize22 = UnitLbl22.Font.Size
            SetupInfoTemp.AinUnitLeftPos22 = UnitLbl22.Left
            SetupInfoTemp.AinUnitTopPos22 = UnitLbl22.Top
            SetupInfoTemp.AinUnitFontSize23 = UnitLbl23.Font.Size
            SetupInfoTemp.AinUnitLeftPos23 = UnitLbl23.Left
            SetupInfoTemp.AinUnitTopPos23 = UnitLbl23.Top
            SetupInfoTemp.AinUnitFontSize24 = UnitLbl24.Font.Size
            SetupInfoTemp.AinUnitLeftPos24 = UnitLbl24.Left
            SetupInfoTemp.AinUnitTopPos24 = UnitLbl24.Top
            SetupInfoTemp.AinUnitFontSize31 = UnitLbl31.Font.Size
            SetupInfoTemp.AinUnitLeftPos31 = UnitLbl31.Left
            SetupInfoTemp.AinUnitTopPos31 = UnitLbl31.Top
            SetupInfoTemp.AinUnitFontSize32 = UnitLbl32.Font.Size
            SetupInfoTemp.AinUnitLeftPos32 = UnitLbl32.Left
            SetupInfoTemp.AinUnitTopPos32 = UnitLbl32.Top
            SetupInfoTemp.AinUnitFontSize33 = UnitLbl33.Font.Size
            SetupInfoTemp.AinUnitLeftPos33 = UnitLbl33.Left
            SetupInfoTemp.AinUnitTopPos33 = UnitLbl33.Top
            SetupInfoTemp.AinUnitFontSize34 = UnitLbl34.Font.Size
            SetupInfoTemp.AinUnitLeftPos34 = UnitLbl34.Left
            SetupInfoTemp.AinUnitTopPos34 = UnitLbl34.Top
            SetupInfoTemp.AinUnitFontSize41 = UnitLbl41.Font.Size
            SetupInfoTemp.AinUnitLeftPos41 = UnitLbl41.Left
            SetupInfoTemp.AinUnitTopPos41 = UnitLbl41.Top
            SetupInfoTemp.AinUnitFontSize42 = UnitLbl42.Font.Size
            SetupInfoTemp.AinUnitLeftPos42 = UnitLbl42.Left
            SetupInfoTemp.AinUnitTopPos42 = UnitLbl42.Top
            SetupInfoTemp.AinUnitFontSize43 = UnitLbl43.Font.Size
            SetupInfoTemp.AinUnitLeftPos43 = UnitLbl43.Left
            SetupInfoTemp.AinUnitTopPos43 = UnitLbl43.Top
            SetupInfoTemp.AinUnitFontSize44 = UnitLbl44.Font.Size
            SetupInfoTemp.AinUnitLeftPos44 = UnitLbl44.Left
            SetupInfoTemp.AinUnitTopPos44 = UnitLbl44.Top

            SetupInfoTemp.AinUnitFontSize51 = UnitLbl51.Font.Size
            SetupInfoTemp.AinUnitLeftPos51 = UnitLbl51.Left
            SetupInfoTemp.AinUnitTopPos51 = UnitLbl51.Top
            SetupInfoTemp.AinUnitFontSize52 = UnitLbl52.Font.Size
            SetupInfoTemp.AinUnitLeftPos52 = UnitLbl52.Left
            SetupInfoTemp.AinUnitTopPos52 = UnitLbl52.Top
            SetupInfoTemp.AinUnitFontSize53 = UnitLbl53.Font.Size
            SetupInfoTemp.AinUnitLeftPos53 = UnitLbl53.Left
            SetupInfoTemp.AinUnitTopPos53 = UnitLbl53.Top
            SetupInfoTemp.AinUnitFontSize54 = UnitLbl54.Font.Size
            SetupInfoTemp.AinUnitLeftPos54 = UnitLbl54.Left
            SetupInfoTemp.AinUnitTopPos54 = UnitLbl54.Top
            SetupInfoTemp.AinUnitFontSize61 = UnitLbl61.Font.Size
            SetupInfoTemp.AinUnitLeftPos61 = UnitLbl61.Left
            SetupInfoTemp.AinUnitTopPos61 = UnitLbl61.Top
            SetupInfoTemp.AinUnitFontSize62 = UnitLbl62.Font.Size
            SetupInfoTemp.AinUnitLeftPos62 = UnitLbl62.Left
            SetupInfoTemp.AinUnitTopPos62 = UnitLbl62.Top
            SetupInfoTemp.AinUnitFontSize63 = UnitLbl63.Font.Size
            SetupInfoTemp.AinUnitLeftPos63 = UnitLbl63.Left
            SetupInfoTemp.AinUnitTopPos63 = UnitLbl63.Top
            SetupInfoTemp.AinUnitFontSize64 = UnitLbl64.Font.Size
            SetupInfoTemp.AinUnitLeftPos64 = UnitLbl64.Left
            SetupInfoTemp.AinUnitTopPos64 = UnitLbl64.Top

            ' Besides its font and position, F4TNameLbl's ForeColor is stored through
            ' ColorToString.Convert; it is the only color saved here.
            SetupInfoTemp.F4TNameFontSize = F4TNameLbl.Font.Size
            SetupInfoTemp.F4TNameLeftPos = F4TNameLbl.Left
            SetupInfoTemp.F4TNameTopPos = F4TNameLbl.Top
            SetupInfoTemp.F4tNameColor = ColorToString.Convert(F4TNameLbl.ForeColor)

            ' Both this handler and Startup_Click_1 build the path from the same folder and
            ' FileName, so they overwrite one settings file.
            Dim SettingsPath As String = System.IO.Path.Combine(
                    Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")

            Dim fullPath As String = System.IO.Path.Combine(SettingsPath, FileName)

            'Make Sure the directory exists or create it
            If Not System.IO.Directory.Exists(SettingsPath) Then
                System.IO.Directory.CreateDirectory(SettingsPath)
            End If

            ' SaveXML reports failure by returning False, shown as a plain message, while thrown
            ' exceptions reach the Catch below.
            If (XmlFileHelper.SaveXML(fullPath, SetupInfoTemp, GetType(SetupInfo))) Then
                MessageBox.Show("Fonts and Locations Saved!")
            Else
                MessageBox.Show("Save Error!")
            End If
        Catch ex As Exception
            MessageBox.Show("Save Error!" + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Derives the form's MinimumSize from where the labels now sit, with floors of 200 by 150. For
    ''' example, a calculated 180 by 400 becomes 200 by 400. The result is also kept in
    ''' cachedMinimumSize.
    ''' </summary>
    Private Sub RecalculateAndUpdateMinimumSize()
        ' Recalculate minimum size based on the user's current positioning
        Try
            ' Calculate the minimum size needed to show all labels at their current positions
            Dim calculatedSize As Size = CalculateMinimumFormSizeFromCurrentPositions()
            
            ' Apply reasonable minimum constraints
            Dim newMinWidth As Integer = Math.Max(calculatedSize.Width, 200)
            Dim newMinHeight As Integer = Math.Max(calculatedSize.Height, 150)
            
            ' Update the cached minimum size and form's MinimumSize
            cachedMinimumSize = New Size(newMinWidth, newMinHeight)
            
            
            ' Setting MinimumSize larger than the current size makes the form grow to it.
            Me.MinimumSize = cachedMinimumSize
            
            
        Catch ex As Exception
            ' If we have an error, don't change the existing minimum size
        End Try
    End Sub

    ''' <summary>
    ''' The body is empty, so the call in Analog_MouseMove leaves the snapped position as is. A
    ''' dragged label can therefore end at negative coordinates or past the client edge.
    ''' </summary>
    Private Sub ConstrainLabelPosition(lbl As Label)
        ' Allow users to position labels freely for manual optimization in edit mode
    End Sub

    ''' <summary>
    ''' Acts only on a visible, non-minimized form with positive size and wasMinimized False. It
    ''' calls LogCurrentLabelPositions before and after ConstrainLabelsToFormBounds, repaints the
    ''' grid, restarts ResizeTimer and records the size last.
    ''' </summary>
    Private Sub Analog_Resize(sender As Object, e As EventArgs)
        ' Skip resize handling while the form is minimized
        If Me.WindowState = FormWindowState.Minimized Then
            ' Returning here leaves previousFormSize at the last size handled.
            Return
        End If
        
        ' Only process resize if window is in a valid state
        If (Me.Width > 0 And Me.Height > 0) AndAlso Me.Visible AndAlso Not wasMinimized Then
            ' Calculate resize deltas
            If Not previousFormSize.IsEmpty Then
                Dim deltaWidth As Integer = Me.Width - previousFormSize.Width
                Dim deltaHeight As Integer = Me.Height - previousFormSize.Height
                
            End If
            
            ' Log label positions before any adjustments
            LogCurrentLabelPositions("BEFORE resize adjustments")
            
            ' Only apply constraints when the client area is large enough
            If Me.ClientSize.Width > 100 And Me.ClientSize.Height > 100 Then
                ' This is skipped when either client dimension is 100 pixels or less, so shrinking
                ' the form that far leaves the labels where they are.
                ConstrainLabelsToFormBounds()
            End If
            
            ' Log label positions after adjustments
            LogCurrentLabelPositions("AFTER ConstrainLabelsToFormBounds")
            
            
            ' The grid's extent follows ClientSize, so it is redrawn after each size change.
            If EditMode Then
                Me.Invalidate()
            End If
            
            ' Use a timer to delay the scroll position check after resizing
            ResizeTimer.Stop()
            ResizeTimer.Start()
            
            ' Update our stored form size after handling the resize
            previousFormSize = New Size(Me.Width, Me.Height)
        End If
    End Sub

End Class
