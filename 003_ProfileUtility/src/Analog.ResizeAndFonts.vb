' Handles the layout and font styling of 73 labels: three families of 24 (AInLbl, AinValueLbl,
' UnitLbl), each keyed by a two-digit position code, plus F4TNameLbl. During a drag resize,
' ResizeBegin raises isResizing, ResizeTimer_Tick runs the overlap check only while that flag is
' up and the client area is over 100 pixels each way, and ResizeEnd lowers the flag.
' ConstrainAllVisibleLabels separately keeps visible labels in bounds and stacked at least 5
' pixels apart. Font changes flow from IncreaseBtn_Click through a font dialog to
' SaveFontSettings. That method restyles the chosen label's position group and records sizes and
' colour names in SetupInfoTemp.
Imports System.Drawing.Text
Imports System.Runtime.InteropServices
Imports System.Windows

Partial Public Class Analog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Settings holder that SaveFontSettings and SaveGroupFontSettings write font sizes and colour
    ''' names into, and that RestoreAllLabelPositions reads saved positions from.
    ''' </summary>
    Private SetupInfoTemp As SetupInfo
    ''' <summary>
    ''' The label the font dialog acts on. IncreaseBtn_Click refuses to open the dialog while this
    ''' is Nothing, and its Name decides which position group gets restyled.
    ''' </summary>
    Private MouseLabel As Label
    ''' <summary>
    ''' ResizeEnd repaints the form only while this is True.
    ''' </summary>
    Private EditMode As Boolean 'Value set by "Edit Mode" button
    ''' <summary>
    ''' True from ResizeBegin until ResizeEnd. ResizeTimer_Tick checks it so that overlap checks run
    ''' only mid-drag, and a tick arriving after the drag has ended does nothing.
    ''' </summary>
    Private isResizing As Boolean
    Private components As System.ComponentModel.IContainer
    Dim ComPort As New AxMBAXPLib.AxMbaxp, ControlMain As Main1, Control As Control1, Alarm11 As Alarm1, Alarm22 As Alarm2, FileName As String = ""
    Dim Tune As Tune, DataLogSetup As DataLogSetup, Limit As Limit, ViewData As ViewData, Profile1 As Profile1, SetupEdit As SetupEdit, F4SetupEdit As F4SetupEdit
    Dim SoftAlarms As SoftAlarms, ProfileEditor As ProfileEditor, SetupGraph As SetupGraph, PMSetupEdit As PMSetupEdit, Variables As Variables, UnitAnalog As Analog
    Dim DataLogSettingsTemp As DataLogSettings, Database As Database, ReportSettingsTemp As ReportMgr, Tolerance As Tolerance, PidSets As PidSets, rs As New Resize
    Dim isLoaded As Boolean, HideFlag As Boolean, wasMinimized As Boolean, previousFormSize As System.Drawing.Size, minWidth As Integer, minHeight As Integer
    Private Const GridSize As Integer = 20
    ''' <summary>
    ''' Windows message id for system-menu commands such as minimise, maximise and restore.
    ''' </summary>
    Private Const WM_SYSCOMMAND As Integer = &H112
    Private CurrentEditState As EditState = EditState.None
    Private SelectedLabel As Label
    Private labelPositionsBeforeMinimize As New Dictionary(Of String, System.Drawing.Point)

    ''' <summary>
    ''' Moves visible labels so that none starts less than 5 pixels below the bottom of the label
    ''' above it. Each label is first passed to ValidateLabelBounds with its current position and
    ''' height, and is then moved down if needed. Left is never compared, so labels that sit side by
    ''' side in different columns are still stacked one below another.
    ''' </summary>
    Private Sub ConstrainAllVisibleLabels()
        ' An exception stops the pass part-way through, and labels already moved keep their new
        ' positions.
        Try
            Dim visibleLabels As New List(Of Label)()
            Dim labelsToCheck As Label() = {
                AInLbl11, AInLbl12, AInLbl13, AInLbl14, AInLbl21, AInLbl22, AInLbl23, AInLbl24,
                AInLbl31, AInLbl32, AInLbl33, AInLbl34, AInLbl41, AInLbl42, AInLbl43, AInLbl44,
                AInLbl51, AInLbl52, AInLbl53, AInLbl54, AInLbl61, AInLbl62, AInLbl63, AInLbl64,
                AinValueLbl11, AinValueLbl12, AinValueLbl13, AinValueLbl14, AinValueLbl21, AinValueLbl22, AinValueLbl23, AinValueLbl24,
                AinValueLbl31, AinValueLbl32, AinValueLbl33, AinValueLbl34, AinValueLbl41, AinValueLbl42, AinValueLbl43, AinValueLbl44,
                AinValueLbl51, AinValueLbl52, AinValueLbl53, AinValueLbl54, AinValueLbl61, AinValueLbl62, AinValueLbl63, AinValueLbl64,
                UnitLbl11, UnitLbl12, UnitLbl13, UnitLbl14, UnitLbl21, UnitLbl22, UnitLbl23, UnitLbl24,
                UnitLbl31, UnitLbl32, UnitLbl33, UnitLbl34, UnitLbl41, UnitLbl42, UnitLbl43, UnitLbl44,
                UnitLbl51, UnitLbl52, UnitLbl53, UnitLbl54, UnitLbl61, UnitLbl62, UnitLbl63, UnitLbl64,
                F4TNameLbl
            }
            ' Only labels that are currently visible take part; hidden ones are neither checked
            ' nor moved.
            For Each lbl In labelsToCheck
                If lbl.Visible Then
                    visibleLabels.Add(lbl)
                End If
            Next
            ' Sorting by Top lets each label be compared only with its predecessor. The
            ' predecessor's Top has already been rewritten in the previous pass, so a push
            ' cascades. With height 20 and Tops of 100, 110 and 120, the second label moves to 125
            ' and the third to 150.
            visibleLabels.Sort(Function(x, y) x.Top.CompareTo(y.Top))
            For i = 0 To visibleLabels.Count - 1
                Dim lbl = visibleLabels(i)
                Dim testLeft = lbl.Left
                Dim testTop = lbl.Top
                'ALWAYS validate against canvas bounds first
                ValidateLabelBounds(testLeft, testTop, lbl.Height)
                ' The first label has no predecessor and gets only the bounds check. The spacing
                ' push comes after the bounds check, and bounds are not checked again afterwards.
                If i > 0 Then
                    Dim prevLabel = visibleLabels(i - 1)
                    Dim requiredTop = prevLabel.Top + prevLabel.Height + 5
                    If testTop < requiredTop Then
                        testTop = requiredTop
                    End If
                End If
                ' Writing back inside the loop is what lets the next pass read this label's final
                ' Top.
                lbl.Left = testLeft
                lbl.Top = testTop
            Next
        Catch ex As Exception
            'Ignore errors during forced constraint
        End Try
    End Sub

    ''' <summary>
    ''' Marks the start of a user drag-resize so that ResizeTimer_Tick knows it may run its overlap
    ''' check.
    ''' </summary>
    Private Sub Analog_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs)
        isResizing = True
        ' Don't hide labels during resize - we'll keep them visible for constraint checking
    End Sub

    ''' <summary>
    ''' Clears the flag first, so any timer tick still pending after the drag skips the overlap
    ''' check. The repaint is limited to edit mode.
    ''' </summary>
    Private Sub Analog_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs)
        isResizing = False

        ' Only refresh if in edit mode
        If EditMode = True Then
            Me.Invalidate() ' Refresh to ensure everything draws correctly
        End If
    End Sub

    Private Sub ResizeTimer_Tick(sender As Object, e As EventArgs) Handles ResizeTimer.Tick
        ' Stopping on entry turns the timer into a one-shot, so each Start yields a single check.
        ResizeTimer.Stop()

        ' Skip if form is minimized or invisible
        If Me.WindowState = FormWindowState.Minimized OrElse Me.Width <= 0 Or Me.Height <= 0 OrElse Not Me.Visible Then
            ' Nothing is logged or checked while the form is minimised, has zero width or height,
            ' or is hidden.
            Exit Sub
        End If

        ' Only check labels during active resizing, not after
        If isResizing = True And Me.ClientSize.Width > 100 And Me.ClientSize.Height > 100 Then
            ' Logging comes first so that the record shows the layout before CheckForLabelOverlaps
            ' runs.
            LogCurrentLabelPositions("BEFORE ResizeTimer actions")
            CheckForLabelOverlaps()
        End If
    End Sub

    Private Sub RestoreAllLabelPositions()
        AInLbl11.Left = SetupInfoTemp.AInLeftPos11
        AInLbl11.Top = SetupInfoTemp.AInTopPos11
    End Sub

    ''' <summary>
    ''' Hides all 73 layout labels, F4TNameLbl included. Earlier visibility is not recorded, so
    ''' ShowAllLabelsAfterResize cannot tell which labels were already hidden.
    ''' </summary>
    Private Sub HideAllLabelsTemporarily()
        Dim labels As Label() = {AInLbl11, AInLbl12, AInLbl13, AInLbl14, AInLbl21, AInLbl22, AInLbl23, AInLbl24,
                        AInLbl31, AInLbl32, AInLbl33, AInLbl34, AInLbl41, AInLbl42, AInLbl43, AInLbl44,
                        AInLbl51, AInLbl52, AInLbl53, AInLbl54, AInLbl61, AInLbl62, AInLbl63, AInLbl64,
                        AinValueLbl11, AinValueLbl12, AinValueLbl13, AinValueLbl14, AinValueLbl21, AinValueLbl22, AinValueLbl23, AinValueLbl24,
                        AinValueLbl31, AinValueLbl32, AinValueLbl33, AinValueLbl34, AinValueLbl41, AinValueLbl42, AinValueLbl43, AinValueLbl44,
                        AinValueLbl51, AinValueLbl52, AinValueLbl53, AinValueLbl54, AinValueLbl61, AinValueLbl62, AinValueLbl63, AinValueLbl64,
                        UnitLbl11, UnitLbl12, UnitLbl13, UnitLbl14, UnitLbl21, UnitLbl22, UnitLbl23, UnitLbl24,
                        UnitLbl31, UnitLbl32, UnitLbl33, UnitLbl34, UnitLbl41, UnitLbl42, UnitLbl43, UnitLbl44,
                        UnitLbl51, UnitLbl52, UnitLbl53, UnitLbl54, UnitLbl61, UnitLbl62, UnitLbl63, UnitLbl64,
                        F4TNameLbl}

        For Each label In labels
            label.Visible = False
        Next

    End Sub
    ''' <summary>
    ''' Makes every one of the 73 labels visible, whatever its state before the hide. A label that
    ''' should stay hidden has to be hidden again after this call.
    ''' </summary>
    Private Sub ShowAllLabelsAfterResize()
        Dim labels As Label() = {AInLbl11, AInLbl12, AInLbl13, AInLbl14, AInLbl21, AInLbl22, AInLbl23, AInLbl24,
                        AInLbl31, AInLbl32, AInLbl33, AInLbl34, AInLbl41, AInLbl42, AInLbl43, AInLbl44,
                        AInLbl51, AInLbl52, AInLbl53, AInLbl54, AInLbl61, AInLbl62, AInLbl63, AInLbl64,
                        AinValueLbl11, AinValueLbl12, AinValueLbl13, AinValueLbl14, AinValueLbl21, AinValueLbl22, AinValueLbl23, AinValueLbl24,
                        AinValueLbl31, AinValueLbl32, AinValueLbl33, AinValueLbl34, AinValueLbl41, AinValueLbl42, AinValueLbl43, AinValueLbl44,
                        AinValueLbl51, AinValueLbl52, AinValueLbl53, AinValueLbl54, AinValueLbl61, AinValueLbl62, AinValueLbl63, AinValueLbl64,
                         UnitLbl11, UnitLbl12, UnitLbl13, UnitLbl14, UnitLbl21, UnitLbl22, UnitLbl23, UnitLbl24,
                        UnitLbl31, UnitLbl32, UnitLbl33, UnitLbl34, UnitLbl41, UnitLbl42, UnitLbl43, UnitLbl44,
                        UnitLbl51, UnitLbl52, UnitLbl53, UnitLbl54, UnitLbl61, UnitLbl62, UnitLbl63, UnitLbl64,
                        F4TNameLbl}

        For Each label In labels
            label.Visible = True
        Next
    End Sub
    ''' <summary>
    ''' Sets the plain arrow cursor on the 72 name, value and unit labels. F4TNameLbl is not in this
    ''' list and keeps whatever cursor it had. Only the cursor changes here; no handlers are
    ''' attached or removed.
    ''' </summary>
    Private Sub DisableLabelInteraction()
        Dim labels As Label() = {AInLbl11, AInLbl12, AInLbl13, AInLbl14, AInLbl21, AInLbl22, AInLbl23, AInLbl24,
                        AInLbl31, AInLbl32, AInLbl33, AInLbl34, AInLbl41, AInLbl42, AInLbl43, AInLbl44,
                        AInLbl51, AInLbl52, AInLbl53, AInLbl54, AInLbl61, AInLbl62, AInLbl63, AInLbl64,
                         AinValueLbl11, AinValueLbl12, AinValueLbl13, AinValueLbl14, AinValueLbl21, AinValueLbl22, AinValueLbl23, AinValueLbl24,
                        AinValueLbl31, AinValueLbl32, AinValueLbl33, AinValueLbl34, AinValueLbl41, AinValueLbl42, AinValueLbl43, AinValueLbl44,
                        AinValueLbl51, AinValueLbl52, AinValueLbl53, AinValueLbl54, AinValueLbl61, AinValueLbl62, AinValueLbl63, AinValueLbl64,
                      UnitLbl11, UnitLbl12, UnitLbl13, UnitLbl14, UnitLbl21, UnitLbl22, UnitLbl23, UnitLbl24,
                        UnitLbl31, UnitLbl32, UnitLbl33, UnitLbl34, UnitLbl41, UnitLbl42, UnitLbl43, UnitLbl44,
                        UnitLbl51, UnitLbl52, UnitLbl53, UnitLbl54, UnitLbl61, UnitLbl62, UnitLbl63, UnitLbl64}

        For Each label In labels
            label.Cursor = Cursors.Default
        Next
    End Sub
    ''' <summary>
    ''' Counterpart of DisableLabelInteraction: it shows the four-way move cursor over the same 72
    ''' labels and leaves F4TNameLbl alone.
    ''' </summary>
    Private Sub EnableLabelInteraction()
        Dim labels As Label() = {AInLbl11, AInLbl12, AInLbl13, AInLbl14, AInLbl21, AInLbl22, AInLbl23, AInLbl24,
                        AInLbl31, AInLbl32, AInLbl33, AInLbl34, AInLbl41, AInLbl42, AInLbl43, AInLbl44,
                        AInLbl51, AInLbl52, AInLbl53, AInLbl54, AInLbl61, AInLbl62, AInLbl63, AInLbl64,
                        AinValueLbl11, AinValueLbl12, AinValueLbl13, AinValueLbl14, AinValueLbl21, AinValueLbl22, AinValueLbl23, AinValueLbl24,
                        AinValueLbl31, AinValueLbl32, AinValueLbl33, AinValueLbl34, AinValueLbl41, AinValueLbl42, AinValueLbl43, AinValueLbl44,
                        AinValueLbl51, AinValueLbl52, AinValueLbl53, AinValueLbl54, AinValueLbl61, AinValueLbl62, AinValueLbl63, AinValueLbl64,
                        UnitLbl11, UnitLbl12, UnitLbl13, UnitLbl14, UnitLbl21, UnitLbl22, UnitLbl23, UnitLbl24,
                        UnitLbl31, UnitLbl32, UnitLbl33, UnitLbl34, UnitLbl41, UnitLbl42, UnitLbl43, UnitLbl44,
                        UnitLbl51, UnitLbl52, UnitLbl53, UnitLbl54, UnitLbl61, UnitLbl62, UnitLbl63, UnitLbl64}

        For Each label In labels
            label.Cursor = Cursors.SizeAll
        Next
    End Sub

    ''' <summary>
    ''' Restyles the label picked by an earlier click in edit mode, together with its position
    ''' group. UpdateMinimumSizeAfterLabelMove runs only after a confirmed change.
    ''' </summary>
    Private Sub IncreaseBtn_Click(sender As Object, e As EventArgs)
        ' Updates minimum size after font changes
        If MouseLabel Is Nothing Then
            MessageBox.Show("Please select a label first by clicking on it in Edit Mode.")
            Return
        End If

        ' Determine position from label name
        Dim labelName As String = MouseLabel.Name
        Dim position As String = ""

        ' Extract position code from label name
        If labelName <> "F4TNameLbl" Then
            position = labelName.Substring(labelName.Length - 2) ' Get last two characters
        End If

        Using fontDialog As New FontDialog()
            ' The dialog opens with the label's current font and colour, so pressing OK without
            ' changes reapplies the same style to the whole group.
            fontDialog.Font = MouseLabel.Font
            ' Without ShowColor the dialog offers no colour choice, and Color would just return
            ' the seeded value.
            fontDialog.ShowColor = True
            fontDialog.Color = MouseLabel.ForeColor

            ' Cancel leaves the labels, SetupInfoTemp and the minimum size untouched.
            If fontDialog.ShowDialog() = DialogResult.OK Then
                ' Apply changes to the selected label
                SaveFontSettings(MouseLabel, fontDialog.Font, fontDialog.Color)

                ' Update minimum size after font change
                UpdateMinimumSizeAfterLabelMove()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Routes a chosen font by the label's Name. F4TNameLbl is styled on its own, and only its font
    ''' size is stored; its colour is applied but not written to SetupInfoTemp. Any other label
    ''' passes the last two characters of its name to the group methods. For example, AinValueLbl23
    ''' hands "23" to both ApplyFontToLabelGroup and SaveGroupFontSettings.
    ''' </summary>
    Private Sub SaveFontSettings(ByVal label As Label, ByVal font As Font, ByVal color As Color)
        Select Case label.Name
            Case "F4TNameLbl"
                F4TNameLbl.Font = font
                F4TNameLbl.ForeColor = color
                ' The size is stored as the font reports it, in the font's own Unit; family and
                ' style are not kept.
                SetupInfoTemp.F4TNameFontSize = font.Size
            ' The label must have a name at least two characters long, or Substring throws. A name
            ' that does not end in one of the 24 position codes gets no stored settings.
            Case Else
                ' Extract position from label name (e.g., "AInLbl11" -> "11")
                Dim position As String = label.Name.Substring(label.Name.Length - 2)

                ' Apply font to all labels in this group
                ApplyFontToLabelGroup(position, font, color)

                ' Then save all settings for this group
                SaveGroupFontSettings(position, font, color)

        End Select
    End Sub

    ''' <summary>
    ''' Gets the label object by name using reflection
    ''' </summary>
    Private Function GetLabelByName(ByVal labelName As String) As Label
        ' Looks up a field, not a property, with exactly this name on the form's runtime type,
        ' public or not. A missing field gives Nothing. A field holding something other than a
        ' Label also ends as Nothing, because CType throws and the Catch swallows the exception.
        Try
            ' Get the field info for the named label
            Dim fieldInfo = [GetType]().GetField(labelName, System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic)

            If fieldInfo IsNot Nothing Then
                ' Get the value of the field from this instance
                Return CType(fieldInfo.GetValue(Me), Label)
            End If
        Catch ex As Exception
            ' Ignore errors - label might not exist or accessible
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Saves all label properties to SetupInfoTemp for a specific position group
    ''' </summary>
    Private Sub SaveGroupFontSettings(ByVal position As String, ByVal font As Font, ByVal color As Color)
        ' Save settings for each label type in this group
        Dim colorName As String = ColorToString.Convert(color)
        ' The position must be one of the 24 codes from 11–14 through 61–64, with a first digit of
        ' 1–6 and a second of 1–4. Any other string matches no Case and nothing is stored. Each
        ' group stores one size for all three label families, but a colour only for the AIn label.
        Select Case position
            Case "11"
                ' For example, choosing a 12-point font for position 11 sets AInFontSize11,
                ' AinValueFontSize11 and AinUnitFontSize11 to 12, and sets AInColor11 to the
                ' converted colour name.
                SetupInfoTemp.AInFontSize11 = font.Size
                SetupInfoTemp.AInColor11 = colorName
                SetupInfoTemp.AinValueFontSize11 = font.Size
                SetupInfoTemp.AinUnitFontSize11 = font.Size
            Case "12"
                SetupInfoTemp.AInFontSize12 = font.Size
                SetupInfoTemp.AInColor12 = colorName
                SetupInfoTemp.AinValueFontSize12 = font.Size
                SetupInfoTemp.AinUnitFontSize12 = font.Size
            Case "13"
                SetupInfoTemp.AInFontSize13 = font.Size
                SetupInfoTemp.AInColor13 = colorName
                SetupInfoTemp.AinValueFontSize13 = font.Size
                SetupInfoTemp.AinUnitFontSize13 = font.Size
            Case "14"
                SetupInfoTemp.AInFontSize14 = font.Size
                SetupInfoTemp.AInColor14 = colorName
                SetupInfoTemp.AinValueFontSize14 = font.Size
                SetupInfoTemp.AinUnitFontSize14 = font.Size
            Case "21"
                SetupInfoTemp.AInFontSize21 = font.Size
                SetupInfoTemp.AInColor21 = colorName
                SetupInfoTemp.AinValueFontSize21 = font.Size
                SetupInfoTemp.AinUnitFontSize21 = font.Size
            Case "22"
                SetupInfoTemp.AInFontSize22 = font.Size
                SetupInfoTemp.AInColor22 = colorName
                SetupInfoTemp.AinValueFontSize22 = font.Size
                SetupInfoTemp.AinUnitFontSize22 = font.Size
            Case "23"
                SetupInfoTemp.AInFontSize23 = font.Size
                SetupInfoTemp.AInColor23 = colorName
                SetupInfoTemp.AinValueFontSize23 = font.Size
                SetupInfoTemp.AinUnitFontSize23 = font.Size
            Case "24"
                SetupInfoTemp.AInFontSize24 = font.Size
                SetupInfoTemp.AInColor24 = colorName
                SetupInfoTemp.AinValueFontSize24 = font.Size
                SetupInfoTemp.AinUnitFontSize24 = font.Size
            Case "31"
                SetupInfoTemp.AInFontSize31 = font.Size
                SetupInfoTemp.AInColor31 = colorName
                SetupInfoTemp.AinValueFontSize31 = font.Size
                SetupInfoTemp.AinUnitFontSize31 = font.Size
            Case "32"
                SetupInfoTemp.AInFontSize32 = font.Size
                SetupInfoTemp.AInColor32 = colorName
                SetupInfoTemp.AinValueFontSize32 = font.Size
                SetupInfoTemp.AinUnitFontSize32 = font.Size
            Case "33"
                SetupInfoTemp.AInFontSize33 = font.Size
                SetupInfoTemp.AInColor33 = colorName
                SetupInfoTemp.AinValueFontSize33 = font.Size
                SetupInfoTemp.AinUnitFontSize33 = font.Size
            Case "34"
                SetupInfoTemp.AInFontSize34 = font.Size
                SetupInfoTemp.AInColor34 = colorName
                SetupInfoTemp.AinValueFontSize34 = font.Size
                SetupInfoTemp.AinUnitFontSize34 = font.Size
            Case "41"
                SetupInfoTemp.AInFontSize41 = font.Size
                SetupInfoTemp.AInColor41 = colorName
                SetupInfoTemp.AinValueFontSize41 = font.Size
                SetupInfoTemp.AinUnitFontSize41 = font.Size
            Case "42"
                SetupInfoTemp.AInFontSize42 = font.Size
                SetupInfoTemp.AInColor42 = colorName
                SetupInfoTemp.AinValueFontSize42 = font.Size
                SetupInfoTemp.AinUnitFontSize42 = font.Size
            Case "43"
                SetupInfoTemp.AInFontSize43 = font.Size
                SetupInfoTemp.AInColor43 = colorName
                SetupInfoTemp.AinValueFontSize43 = font.Size
                SetupInfoTemp.AinUnitFontSize43 = font.Size
            Case "44"
                SetupInfoTemp.AInFontSize44 = font.Size
                SetupInfoTemp.AInColor44 = colorName
                SetupInfoTemp.AinValueFontSize44 = font.Size
                SetupInfoTemp.AinUnitFontSize44 = font.Size
            Case "51"
                SetupInfoTemp.AInFontSize51 = font.Size
                SetupInfoTemp.AInColor51 = colorName
                SetupInfoTemp.AinValueFontSize51 = font.Size
                SetupInfoTemp.AinUnitFontSize51 = font.Size
            Case "52"
                SetupInfoTemp.AInFontSize52 = font.Size
                SetupInfoTemp.AInColor52 = colorName
                SetupInfoTemp.AinValueFontSize52 = font.Size
                SetupInfoTemp.AinUnitFontSize52 = font.Size
            Case "53"
                SetupInfoTemp.AInFontSize53 = font.Size
                SetupInfoTemp.AInColor53 = colorName
                SetupInfoTemp.AinValueFontSize53 = font.Size
                SetupInfoTemp.AinUnitFontSize53 = font.Size
            Case "54"
                SetupInfoTemp.AInFontSize54 = font.Size
                SetupInfoTemp.AInColor54 = colorName
                SetupInfoTemp.AinValueFontSize54 = font.Size
                SetupInfoTemp.AinUnitFontSize54 = font.Size
            Case "61"
                SetupInfoTemp.AInFontSize61 = font.Size
                SetupInfoTemp.AInColor61 = colorName
                SetupInfoTemp.AinValueFontSize61 = font.Size
                SetupInfoTemp.AinUnitFontSize61 = font.Size
            Case "62"
                SetupInfoTemp.AInFontSize62 = font.Size
                SetupInfoTemp.AInColor62 = colorName
                SetupInfoTemp.AinValueFontSize62 = font.Size
                SetupInfoTemp.AinUnitFontSize62 = font.Size
            Case "63"
                SetupInfoTemp.AInFontSize63 = font.Size
                SetupInfoTemp.AInColor63 = colorName
                SetupInfoTemp.AinValueFontSize63 = font.Size
                SetupInfoTemp.AinUnitFontSize63 = font.Size
            Case "64"
                ' This is the last code handled. A further row or column of labels needs its own
                ' Case here, plus matching SetupInfo fields.
                SetupInfoTemp.AInFontSize64 = font.Size
                SetupInfoTemp.AInColor64 = colorName
                SetupInfoTemp.AinValueFontSize64 = font.Size
                SetupInfoTemp.AinUnitFontSize64 = font.Size
        End Select
    End Sub
End Class
