' Keeps a fixed set of 73 labels inside the form's client area and derives the form's minimum size
' from where those labels sit. Each method rebuilds the same label array and acts only on labels
' whose Visible is True, so hidden labels are never moved, cached or measured.
' CacheOriginalLabelPositions snapshots positions by control name into originalLabelPositions and
' derives cachedMinimumSize from that snapshot, and RestoreLabelsToSafePositions writes the
' snapshot back. ConstrainLabelsToFormBounds shifts and clamps labels, and
' ArrangeLabelsWithoutOverlap pushes vertically stacked labels apart unless isInitialLoad is set.
' Most methods end in an empty Catch, so a failure part-way leaves whatever positions were already
' written.
Imports System.Xml.Serialization

Partial Public Class Analog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read and cleared in Label_MouseUp; a MouseUp triggers a minimum-size recalculation only
    ''' while this is True and edit mode is on.
    ''' </summary>
    Dim MouseToggle As Boolean
    
    '========== EDIT MODE VARIABLES ==========
    ' Boolean flag to track if we're in edit mode
    Dim isEditMode As Boolean
    
    ' Win32 API constant for WM_NCHITTEST hit testing
    Private Const HTLEFT As Integer = 10
    
    ''' <summary>
    ''' Maps a label's Name to its Left/Top at the moment CacheOriginalLabelPositions last ran. It
    ''' must hold a dictionary instance before that method runs, because Clear on Nothing throws and
    ''' the empty Catch then skips the whole cache step.
    ''' </summary>
    Dim originalLabelPositions As Dictionary(Of String, Point)
    ''' <summary>
    ''' Written by CacheOriginalLabelPositions (floor 200 by 100) and by SetInitialMinimumSize
    ''' (floor 200 by 150), so its floor depends on which of them ran last.
    ''' </summary>
    Dim cachedMinimumSize As Size
    ''' <summary>
    ''' While True, ArrangeLabelsWithoutOverlap returns at once and leaves every label where it is.
    ''' </summary>
    Dim isInitialLoad As Boolean

    Private Sub ConstrainLabelsToFormBounds()

        Try
            ' The same 73-label array is repeated in every method here and in the Handles clause
            ' of Label_MouseUp, so adding or removing a label means editing every copy.
            Dim allLabels() As Label = {AInLbl11, AInLbl12, AInLbl13, AInLbl14, AInLbl21, AInLbl22, AInLbl23, AInLbl24, AInLbl31, AInLbl32, AInLbl33, AInLbl34, AInLbl41, AInLbl42, AInLbl43, AInLbl44, AInLbl51, AInLbl52, AInLbl53, AInLbl54, AInLbl61, AInLbl62, AInLbl63, AInLbl64, AinValueLbl11, AinValueLbl12, AinValueLbl13, AinValueLbl14, AinValueLbl21, AinValueLbl22, AinValueLbl23, AinValueLbl24, AinValueLbl31, AinValueLbl32, AinValueLbl33, AinValueLbl34, AinValueLbl41, AinValueLbl42, AinValueLbl43, AinValueLbl44, AinValueLbl51, AinValueLbl52, AinValueLbl53, AinValueLbl54, AinValueLbl61, AinValueLbl62, AinValueLbl63, AinValueLbl64, UnitLbl11, UnitLbl12, UnitLbl13, UnitLbl14, UnitLbl21, UnitLbl22, UnitLbl23, UnitLbl24, UnitLbl31, UnitLbl32, UnitLbl33, UnitLbl34, UnitLbl41, UnitLbl42, UnitLbl43, UnitLbl44, UnitLbl51, UnitLbl52, UnitLbl53, UnitLbl54, UnitLbl61, UnitLbl62, UnitLbl63, UnitLbl64, F4TNameLbl}
            Dim allVisibleLabels As New List(Of Label)

            ' Starting at Integer.MaxValue lets the first visible label set both minimums; with no
            ' visible labels they stay at MaxValue and no shift is computed.
            Dim minX As Integer = Integer.MaxValue
            Dim minY As Integer = Integer.MaxValue
            For Each label As Label In allLabels
                If label.Visible Then
                    allVisibleLabels.Add(label)
                    If label.Top < minY Then minY = label.Top
                    If label.Left < minX Then minX = label.Left
                End If
            Next

            Dim offsetY As Integer = 0
            Dim offsetX As Integer = 0

            ' HTLEFT serves here as a 10-pixel margin: if the topmost label sits at Top -4,
            ' offsetY becomes 14 and that label lands exactly at 10.
            If minY < HTLEFT Then
                offsetY = HTLEFT - minY
            End If
            If minX < HTLEFT Then
                offsetX = HTLEFT - minX
            End If

            Dim movedLabels As Integer = 0
            ' The same offset is added to every visible label, so their positions relative to each
            ' other are kept while the group moves away from the left or top edge.
            If offsetY > 0 Or offsetX > 0 Then
                For Each label As Label In allVisibleLabels
                    Dim originalX As Integer = label.Left
                    Dim originalY As Integer = label.Top

                    If offsetX > 0 Then label.Left += offsetX
                    If offsetY > 0 Then label.Top += offsetY
                    movedLabels += 1

                Next
            End If

            Dim constrainedLabels As Integer = 0
            ' The clamp runs after the shift, so a label the shift pushed past the right or bottom
            ' edge is pulled back here.
            For Each label As Label In allVisibleLabels
                Dim originalX As Integer = label.Left
                Dim originalY As Integer = label.Top

                Dim wasConstrained As Boolean = False

                ' Each label is clamped on its own to 50 pixels short of the edge: with a
                ' ClientSize of 400 by 300, a label at Left 380 moves to 350 and one at Top 290
                ' moves to 250. Several labels can end up on the same line this way.
                If label.Left > Me.ClientSize.Width - 50 Then
                    label.Left = Me.ClientSize.Width - 50
                    wasConstrained = True
                End If

                If label.Top > Me.ClientSize.Height - 50 Then
                    label.Top = Me.ClientSize.Height - 50
                    wasConstrained = True
                End If

                If wasConstrained Then
                    constrainedLabels += 1
                End If

            Next

            ' CheckForLabelOverlaps only reads positions, so this call moves nothing.
            CheckForLabelOverlaps()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub ArrangeLabelsWithoutOverlap()

        ' Layout during initial load is left as it stands.
        If isInitialLoad Then
            Return
        End If

        Try
            Dim allLabels() As Label = {AInLbl11, AInLbl12, AInLbl13, AInLbl14, AInLbl21, AInLbl22, AInLbl23, AInLbl24, AInLbl31, AInLbl32, AInLbl33, AInLbl34, AInLbl41, AInLbl42, AInLbl43, AInLbl44, AInLbl51, AInLbl52, AInLbl53, AInLbl54, AInLbl61, AInLbl62, AInLbl63, AInLbl64, AinValueLbl11, AinValueLbl12, AinValueLbl13, AinValueLbl14, AinValueLbl21, AinValueLbl22, AinValueLbl23, AinValueLbl24, AinValueLbl31, AinValueLbl32, AinValueLbl33, AinValueLbl34, AinValueLbl41, AinValueLbl42, AinValueLbl43, AinValueLbl44, AinValueLbl51, AinValueLbl52, AinValueLbl53, AinValueLbl54, AinValueLbl61, AinValueLbl62, AinValueLbl63, AinValueLbl64, UnitLbl11, UnitLbl12, UnitLbl13, UnitLbl14, UnitLbl21, UnitLbl22, UnitLbl23, UnitLbl24, UnitLbl31, UnitLbl32, UnitLbl33, UnitLbl34, UnitLbl41, UnitLbl42, UnitLbl43, UnitLbl44, UnitLbl51, UnitLbl52, UnitLbl53, UnitLbl54, UnitLbl61, UnitLbl62, UnitLbl63, UnitLbl64, F4TNameLbl}

            Dim visibleLabels As New List(Of Label)
            For Each label As Label In allLabels
                If label.Visible Then
                    visibleLabels.Add(label)
                End If
            Next

            ' Sorting by Top lets each label be compared with the one just above it. List.Sort
            ' does not keep the order of labels with equal Top.
            visibleLabels.Sort(Function(x, y) x.Top.CompareTo(y.Top))

            For i As Integer = 0 To visibleLabels.Count - 1
            Next

            Dim movedCount As Integer = 0

            For i As Integer = 0 To visibleLabels.Count - 1
                Dim currentLabel As Label = visibleLabels(i)
                Dim originalX As Integer = currentLabel.Left
                Dim originalY As Integer = currentLabel.Top
                Dim newX As Integer = currentLabel.Left
                Dim newY As Integer = currentLabel.Top

                ' newX and newY start as the label's current position; whatever values they hold
                ' after this call are what the overlap test uses and what gets written back.
                ValidateLabelBounds(newX, newY, currentLabel.Height)

                If i > 0 Then
                    Dim previousLabel As Label = visibleLabels(i - 1)
                    ' Only the label just before this one in sort order is compared. Example:
                    ' previous Top 20 and Height 15 give requiredY 40, so a current label at Top
                    ' 30 that shares any horizontal span with it moves down to 40.
                    Dim requiredY As Integer = previousLabel.Top + previousLabel.Height + 5

                    ' The two horizontal spans must truly intersect; labels whose edges only
                    ' touch, with newX equal to the previous label's right edge, are not moved.
                    Dim overlapsHorizontally As Boolean = newX < previousLabel.Left + previousLabel.Width AndAlso previousLabel.Left < newX + currentLabel.Width

                    If overlapsHorizontally AndAlso newY < requiredY Then
                        newY = requiredY
                        movedCount += 1
                    End If
                End If

                ' Positions are written back inside the loop, so the next iteration's
                ' previousLabel already reflects any push, and a stack of overlapping labels moves
                ' down one after another.
                currentLabel.Left = newX
                currentLabel.Top = newY

                If originalX <> newX Or originalY <> newY Then
                End If
            Next

        Catch ex As Exception

        End Try

    End Sub

    Private Function CalculateMinimumFormSize() As Size
        ' Returns CalculateMinimumFormSizeFromCurrentPositions unchanged, so it reflects live
        ' positions and not the cached snapshot.
        Return CalculateMinimumFormSizeFromCurrentPositions()
    End Function
    
    Private Sub CacheOriginalLabelPositions()
        Try
            ' The old snapshot is dropped first, so labels hidden now lose any earlier entry and
            ' RestoreLabelsToSafePositions will not move them.
            originalLabelPositions.Clear()

            Dim allLabels() As Label = {AInLbl11, AInLbl12, AInLbl13, AInLbl14, AInLbl21, AInLbl22, AInLbl23, AInLbl24, AInLbl31, AInLbl32, AInLbl33, AInLbl34, AInLbl41, AInLbl42, AInLbl43, AInLbl44, AInLbl51, AInLbl52, AInLbl53, AInLbl54, AInLbl61, AInLbl62, AInLbl63, AInLbl64, AinValueLbl11, AinValueLbl12, AinValueLbl13, AinValueLbl14, AinValueLbl21, AinValueLbl22, AinValueLbl23, AinValueLbl24, AinValueLbl31, AinValueLbl32, AinValueLbl33, AinValueLbl34, AinValueLbl41, AinValueLbl42, AinValueLbl43, AinValueLbl44, AinValueLbl51, AinValueLbl52, AinValueLbl53, AinValueLbl54, AinValueLbl61, AinValueLbl62, AinValueLbl63, AinValueLbl64, UnitLbl11, UnitLbl12, UnitLbl13, UnitLbl14, UnitLbl21, UnitLbl22, UnitLbl23, UnitLbl24, UnitLbl31, UnitLbl32, UnitLbl33, UnitLbl34, UnitLbl41, UnitLbl42, UnitLbl43, UnitLbl44, UnitLbl51, UnitLbl52, UnitLbl53, UnitLbl54, UnitLbl61, UnitLbl62, UnitLbl63, UnitLbl64, F4TNameLbl}

            Dim cachedCount As Integer = 0
            For Each label As Label In allLabels
                If label.Visible Then
                    ' The key is the control's Name; two labels sharing a name would leave only
                    ' the later position.
                    originalLabelPositions(label.Name) = New Point(label.Left, label.Top)
                    cachedCount += 1
                End If
            Next
            
            ' This must follow the fill loop above, because the size is computed from the entries
            ' just stored.
            cachedMinimumSize = CalculateMinimumSizeFromCachedPositions()

        Catch ex As Exception

        End Try
    End Sub
    
    Private Function CalculateMinimumSizeFromCachedPositions() As Size
        ' These floors are returned unchanged when no visible label has a cached entry.
        Dim minWidth As Integer = 200
        Dim minHeight As Integer = 100

        Try
            Dim allLabels() As Label = {AInLbl11, AInLbl12, AInLbl13, AInLbl14, AInLbl21, AInLbl22, AInLbl23, AInLbl24, AInLbl31, AInLbl32, AInLbl33, AInLbl34, AInLbl41, AInLbl42, AInLbl43, AInLbl44, AInLbl51, AInLbl52, AInLbl53, AInLbl54, AInLbl61, AInLbl62, AInLbl63, AInLbl64, AinValueLbl11, AinValueLbl12, AinValueLbl13, AinValueLbl14, AinValueLbl21, AinValueLbl22, AinValueLbl23, AinValueLbl24, AinValueLbl31, AinValueLbl32, AinValueLbl33, AinValueLbl34, AinValueLbl41, AinValueLbl42, AinValueLbl43, AinValueLbl44, AinValueLbl51, AinValueLbl52, AinValueLbl53, AinValueLbl54, AinValueLbl61, AinValueLbl62, AinValueLbl63, AinValueLbl64, UnitLbl11, UnitLbl12, UnitLbl13, UnitLbl14, UnitLbl21, UnitLbl22, UnitLbl23, UnitLbl24, UnitLbl31, UnitLbl32, UnitLbl33, UnitLbl34, UnitLbl41, UnitLbl42, UnitLbl43, UnitLbl44, UnitLbl51, UnitLbl52, UnitLbl53, UnitLbl54, UnitLbl61, UnitLbl62, UnitLbl63, UnitLbl64, F4TNameLbl}

            For Each label As Label In allLabels
                If label.Visible AndAlso originalLabelPositions.ContainsKey(label.Name) Then
                    Dim cachedPos As Point = originalLabelPositions(label.Name)

                    ' Cached position plus the label's current size plus a 50-pixel margin: a
                    ' label cached at (300, 80) that is now 60 wide and 20 high needs 410 by 150.
                    Dim requiredRight As Integer = cachedPos.X + label.Width + 50
                    Dim requiredBottom As Integer = cachedPos.Y + label.Height + 50

                    If requiredRight > minWidth Then
                        minWidth = requiredRight
                    End If
                    If requiredBottom > minHeight Then
                        minHeight = requiredBottom
                    End If
                End If
            Next

        Catch ex As Exception

        End Try

        ' If an exception stops the loop early, the largest values reached so far are returned.
        Return New Size(minWidth, minHeight)
    End Function
    
    Private Function CheckForLabelOverlaps() As Boolean
        Dim allLabels() As Label = {AInLbl11, AInLbl12, AInLbl13, AInLbl14, AInLbl21, AInLbl22, AInLbl23, AInLbl24, AInLbl31, AInLbl32, AInLbl33, AInLbl34, AInLbl41, AInLbl42, AInLbl43, AInLbl44, AInLbl51, AInLbl52, AInLbl53, AInLbl54, AInLbl61, AInLbl62, AInLbl63, AInLbl64, AinValueLbl11, AinValueLbl12, AinValueLbl13, AinValueLbl14, AinValueLbl21, AinValueLbl22, AinValueLbl23, AinValueLbl24, AinValueLbl31, AinValueLbl32, AinValueLbl33, AinValueLbl34, AinValueLbl41, AinValueLbl42, AinValueLbl43, AinValueLbl44, AinValueLbl51, AinValueLbl52, AinValueLbl53, AinValueLbl54, AinValueLbl61, AinValueLbl62, AinValueLbl63, AinValueLbl64, UnitLbl11, UnitLbl12, UnitLbl13, UnitLbl14, UnitLbl21, UnitLbl22, UnitLbl23, UnitLbl24, UnitLbl31, UnitLbl32, UnitLbl33, UnitLbl34, UnitLbl41, UnitLbl42, UnitLbl43, UnitLbl44, UnitLbl51, UnitLbl52, UnitLbl53, UnitLbl54, UnitLbl61, UnitLbl62, UnitLbl63, UnitLbl64, F4TNameLbl}
        Dim visibleLabels As New List(Of Label)
        For Each label As Label In allLabels
            If label.Visible Then
                visibleLabels.Add(label)
            End If
        Next

        Dim hasOverlaps As Boolean = False

        ' Every pair of visible labels is tested, up to 2628 pairs for 73 labels, and the loop
        ' does not stop at the first hit.
        For i As Integer = 0 To visibleLabels.Count - 1
            For j As Integer = i + 1 To visibleLabels.Count - 1
                Dim label1 As Label = visibleLabels(i)
                Dim label2 As Label = visibleLabels(j)

                Dim rect1 As New Rectangle(label1.Left, label1.Top, label1.Width, label1.Height)
                Dim rect2 As New Rectangle(label2.Left, label2.Top, label2.Width, label2.Height)

                ' Rectangle.IntersectsWith needs a real overlap; rectangles that only share an
                ' edge do not count.
                If rect1.IntersectsWith(rect2) Then
                    hasOverlaps = True
                End If
            Next
        Next

        Return hasOverlaps
    End Function
    
    Private Sub LogCurrentLabelPositions(phase As String)
        Dim allLabels() As Label = {AInLbl11, AInLbl12, AInLbl13, AInLbl14, AInLbl21, AInLbl22, AInLbl23, AInLbl24, AInLbl31, AInLbl32, AInLbl33, AInLbl34, AInLbl41, AInLbl42, AInLbl43, AInLbl44, AInLbl51, AInLbl52, AInLbl53, AInLbl54, AInLbl61, AInLbl62, AInLbl63, AInLbl64, AinValueLbl11, AinValueLbl12, AinValueLbl13, AinValueLbl14, AinValueLbl21, AinValueLbl22, AinValueLbl23, AinValueLbl24, AinValueLbl31, AinValueLbl32, AinValueLbl33, AinValueLbl34, AinValueLbl41, AinValueLbl42, AinValueLbl43, AinValueLbl44, AinValueLbl51, AinValueLbl52, AinValueLbl53, AinValueLbl54, AinValueLbl61, AinValueLbl62, AinValueLbl63, AinValueLbl64, UnitLbl11, UnitLbl12, UnitLbl13, UnitLbl14, UnitLbl21, UnitLbl22, UnitLbl23, UnitLbl24, UnitLbl31, UnitLbl32, UnitLbl33, UnitLbl34, UnitLbl41, UnitLbl42, UnitLbl43, UnitLbl44, UnitLbl51, UnitLbl52, UnitLbl53, UnitLbl54, UnitLbl61, UnitLbl62, UnitLbl63, UnitLbl64, F4TNameLbl}

        ' Tallies the visible labels in the fixed set.
        Dim visibleLabels As Integer = 0
        For Each label As Label In allLabels
            If label.Visible Then
                visibleLabels += 1
            End If
        Next

    End Sub
    
    Private Sub AnalyzeStackingScenarios()
        Dim positionGroups As New Dictionary(Of String, List(Of String))

        Dim allLabels() As Label = {AInLbl11, AInLbl12, AInLbl13, AInLbl14, AInLbl21, AInLbl22, AInLbl23, AInLbl24, AInLbl31, AInLbl32, AInLbl33, AInLbl34, AInLbl41, AInLbl42, AInLbl43, AInLbl44, AInLbl51, AInLbl52, AInLbl53, AInLbl54, AInLbl61, AInLbl62, AInLbl63, AInLbl64, AinValueLbl11, AinValueLbl12, AinValueLbl13, AinValueLbl14, AinValueLbl21, AinValueLbl22, AinValueLbl23, AinValueLbl24, AinValueLbl31, AinValueLbl32, AinValueLbl33, AinValueLbl34, AinValueLbl41, AinValueLbl42, AinValueLbl43, AinValueLbl44, AinValueLbl51, AinValueLbl52, AinValueLbl53, AinValueLbl54, AinValueLbl61, AinValueLbl62, AinValueLbl63, AinValueLbl64, UnitLbl11, UnitLbl12, UnitLbl13, UnitLbl14, UnitLbl21, UnitLbl22, UnitLbl23, UnitLbl24, UnitLbl31, UnitLbl32, UnitLbl33, UnitLbl34, UnitLbl41, UnitLbl42, UnitLbl43, UnitLbl44, UnitLbl51, UnitLbl52, UnitLbl53, UnitLbl54, UnitLbl61, UnitLbl62, UnitLbl63, UnitLbl64, F4TNameLbl}
        For Each label As Label In allLabels
            If label.Visible Then
                ' Labels land in the same group only when Left and Top match exactly, so labels
                ' stacked on one point share a key.
                Dim positionKey As String = $"{label.Left},{label.Top}"
                If Not positionGroups.ContainsKey(positionKey) Then
                    positionGroups(positionKey) = New List(Of String)
                End If
                positionGroups(positionKey).Add(label.Name)
            End If
        Next

        For Each group In positionGroups
            If group.Value.Count > 1 Then
            End If
        Next

        Dim wouldFitLabels As Integer = 0
        For Each label As Label In allLabels
            If label.Visible Then
                Dim wouldFit As Boolean = True

                ' Every bound here is inclusive, unlike ConstrainLabelsToFormBounds: a label
                ' shifted to exactly 10, or clamped to exactly Width - 50, counts as not fitting.
                If label.Left <= HTLEFT Or label.Top <= HTLEFT Or label.Left >= Me.ClientSize.Width - 50 Or label.Top >= Me.ClientSize.Height - 50 Then
                    wouldFit = False
                End If

                If wouldFit Then
                Else
                    ' Despite its name, this counter grows in the Else branch, so it counts labels
                    ' that fail the test above.
                    wouldFitLabels += 1
                End If
            End If
        Next

    End Sub
    
    Private Sub RestoreLabelsToSafePositions()

        Try
            ' Without a snapshot there is nothing to restore, and labels stay where they are.
            If originalLabelPositions.Count = 0 Then
                Return
            End If

            Dim allLabels() As Label = {AInLbl11, AInLbl12, AInLbl13, AInLbl14, AInLbl21, AInLbl22, AInLbl23, AInLbl24, AInLbl31, AInLbl32, AInLbl33, AInLbl34, AInLbl41, AInLbl42, AInLbl43, AInLbl44, AInLbl51, AInLbl52, AInLbl53, AInLbl54, AInLbl61, AInLbl62, AInLbl63, AInLbl64, AinValueLbl11, AinValueLbl12, AinValueLbl13, AinValueLbl14, AinValueLbl21, AinValueLbl22, AinValueLbl23, AinValueLbl24, AinValueLbl31, AinValueLbl32, AinValueLbl33, AinValueLbl34, AinValueLbl41, AinValueLbl42, AinValueLbl43, AinValueLbl44, AinValueLbl51, AinValueLbl52, AinValueLbl53, AinValueLbl54, AinValueLbl61, AinValueLbl62, AinValueLbl63, AinValueLbl64, UnitLbl11, UnitLbl12, UnitLbl13, UnitLbl14, UnitLbl21, UnitLbl22, UnitLbl23, UnitLbl24, UnitLbl31, UnitLbl32, UnitLbl33, UnitLbl34, UnitLbl41, UnitLbl42, UnitLbl43, UnitLbl44, UnitLbl51, UnitLbl52, UnitLbl53, UnitLbl54, UnitLbl61, UnitLbl62, UnitLbl63, UnitLbl64, F4TNameLbl}
            Dim restoredCount As Integer = 0

            For Each label As Label In allLabels
                ' Only labels that are visible now and were visible at cache time are moved back;
                ' sizes are not restored, only Left and Top.
                If label.Visible AndAlso originalLabelPositions.ContainsKey(label.Name) Then
                    Dim originalPos As Point = originalLabelPositions(label.Name)

                    label.Left = originalPos.X
                    label.Top = originalPos.Y
                    restoredCount += 1
                End If
            Next

        Catch ex As Exception

        End Try
    End Sub
    
    Public Sub ValidateCurrentLayout()
        Dim requiredSize As Size = CalculateMinimumFormSizeFromCurrentPositions()

        ' Compares against Me.Width and Me.Height, the outer size including borders, not
        ' ClientSize as the clamping code uses.
        Dim isCurrentSizeAdequate As Boolean = (Me.Width >= requiredSize.Width And Me.Height >= requiredSize.Height)

    End Sub
    
    Private Sub UpdateMinimumSizeAfterLabelMove()
        RecalculateAndUpdateMinimumSize()
    End Sub
    
    Private Sub Label_MouseUp(sender As Object, e As MouseEventArgs) Handles AInLbl11.MouseUp, AinValueLbl11.MouseUp, UnitLbl11.MouseUp, UnitLbl12.MouseUp, AinValueLbl12.MouseUp, AInLbl12.MouseUp, UnitLbl14.MouseUp, AinValueLbl14.MouseUp, AInLbl14.MouseUp, UnitLbl13.MouseUp, AinValueLbl13.MouseUp, AInLbl13.MouseUp, UnitLbl24.MouseUp, AinValueLbl24.MouseUp, AInLbl24.MouseUp, UnitLbl23.MouseUp, AinValueLbl23.MouseUp, AInLbl23.MouseUp, UnitLbl22.MouseUp, AinValueLbl22.MouseUp, AInLbl22.MouseUp, UnitLbl21.MouseUp, AinValueLbl21.MouseUp, AInLbl21.MouseUp, UnitLbl34.MouseUp, AinValueLbl34.MouseUp, AInLbl34.MouseUp, UnitLbl33.MouseUp, AinValueLbl33.MouseUp, AInLbl33.MouseUp, UnitLbl32.MouseUp, AinValueLbl32.MouseUp, AInLbl32.MouseUp, UnitLbl31.MouseUp, AinValueLbl31.MouseUp, AInLbl31.MouseUp, UnitLbl44.MouseUp, AinValueLbl44.MouseUp, AInLbl44.MouseUp, UnitLbl43.MouseUp, AinValueLbl43.MouseUp, AInLbl43.MouseUp, UnitLbl42.MouseUp, AinValueLbl42.MouseUp, AInLbl42.MouseUp, UnitLbl41.MouseUp, AinValueLbl41.MouseUp, AInLbl41.MouseUp, UnitLbl54.MouseUp, AinValueLbl54.MouseUp, AInLbl54.MouseUp, UnitLbl53.MouseUp, AinValueLbl53.MouseUp, AInLbl53.MouseUp, UnitLbl52.MouseUp, AinValueLbl52.MouseUp, AInLbl52.MouseUp, UnitLbl51.MouseUp, AinValueLbl51.MouseUp, AInLbl51.MouseUp, UnitLbl64.MouseUp, AinValueLbl64.MouseUp, AInLbl64.MouseUp, UnitLbl63.MouseUp, AinValueLbl63.MouseUp, AInLbl63.MouseUp, UnitLbl62.MouseUp, AinValueLbl62.MouseUp, AInLbl62.MouseUp, UnitLbl61.MouseUp, AinValueLbl61.MouseUp, AInLbl61.MouseUp, F4TNameLbl.MouseUp
        ' MouseToggle is cleared before recalculating, so further MouseUp events do nothing until
        ' the flag is set True again.
        If isEditMode AndAlso MouseToggle Then
            MouseToggle = False
            UpdateMinimumSizeAfterLabelMove()
        End If
    End Sub

    Private Sub SetInitialMinimumSize()
        Try
            Dim calculatedSize As Size = CalculateMinimumFormSizeFromCurrentPositions()

            ' Floors of 200 by 150: a computed 180 by 400 becomes 200 by 400.
            Dim minWidth As Integer = Math.Max(calculatedSize.Width, 200)
            Dim minHeight As Integer = Math.Max(calculatedSize.Height, 150)

            cachedMinimumSize = New Size(minWidth, minHeight)
            ' WinForms enlarges the form when its current size is below the new MinimumSize, so
            ' this can resize the form.
            Me.MinimumSize = cachedMinimumSize

        Catch ex As Exception
        End Try
    End Sub

    Private Sub ValidateSavedPosition(ByRef left As Integer, ByRef top As Integer, labelName As String)
        Dim originalLeft As Integer = left
        Dim originalTop As Integer = top

        ' Only negative values are replaced, with 10 rather than 0: left -5 becomes 10, top 0
        ' stays 0, and there is no upper bound.
        If left < 0 Then
            left = HTLEFT
        End If

        If top < 0 Then
            top = HTLEFT
        End If

        Dim wasAdjusted As Boolean = (originalLeft <> left Or originalTop <> top)
        If wasAdjusted Then
        End If
    End Sub

End Class
