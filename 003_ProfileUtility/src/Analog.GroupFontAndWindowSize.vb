' Controls the look and placement of the Analog form's label cells. Each cell is named by a
' two-digit position code from 11 to 64 and has an AInLbl, an AinValueLbl and a UnitLbl;
' F4TNameLbl is handled alongside them. ApplyFontToLabelGroup restyles one cell, while
' ConstrainAllLabelsToPositiveCoordinates and ValidateLabelBounds clamp positions inside the
' client area with a 50 px margin on the right and bottom. WndProc links the rest together. On
' minimize it caches visible label positions in labelPositionsBeforeMinimize and sets
' wasMinimized. On restore or maximize it starts a 100 ms one-shot timer that writes those
' positions back. On WM_GETMINMAXINFO it computes a minimum window size from label extents and
' stores it in cachedMinimumSize, which FinalizeFormLayout and RefreshLabelCache then apply.
Imports System.Data.OleDb
Imports MBAXPLib
Imports System.Threading
Imports System.Runtime.InteropServices

Partial Public Class Analog
    Inherits System.Windows.Forms.Form

    ' ===================== FORM LAYOUT ENFORCEMENT =====================
    Private Sub ApplyFontToLabelGroup(position As String, labelFont As System.Drawing.Font, labelColor As System.Drawing.Color)
        ' Any exception from a label assignment is swallowed here. A failure partway through
        ' leaves the labels already processed with the new font and color, and the rest with their
        ' old ones.
        Try
            ' position must match one of the codes exactly as a string: first digit 1 to 6, second
            ' digit 1 to 4. Any other value matches no case, and the method returns without
            ' changing anything.
            Select Case position
                ' Each case touches the three labels ending in that code. A hidden label is
                ' skipped, so it keeps its earlier font and color and does not pick up this style
                ' when shown later; the method has to be called again after visibility changes.
                Case "11"
                    If AInLbl11.Visible Then
                        AInLbl11.Font = labelFont
                        AInLbl11.ForeColor = labelColor
                    End If
                    If AinValueLbl11.Visible Then
                        AinValueLbl11.Font = labelFont
                        AinValueLbl11.ForeColor = labelColor
                    End If
                    If UnitLbl11.Visible Then
                        UnitLbl11.Font = labelFont
                        UnitLbl11.ForeColor = labelColor
                    End If
                Case "12"
                    If AInLbl12.Visible Then
                        AInLbl12.Font = labelFont
                        AInLbl12.ForeColor = labelColor
                    End If
                    If AinValueLbl12.Visible Then
                        AinValueLbl12.Font = labelFont
                        AinValueLbl12.ForeColor = labelColor
                    End If
                    If UnitLbl12.Visible Then
                        UnitLbl12.Font = labelFont
                        UnitLbl12.ForeColor = labelColor
                    End If
                Case "13"
                    If AInLbl13.Visible Then
                        AInLbl13.Font = labelFont
                        AInLbl13.ForeColor = labelColor
                    End If
                    If AinValueLbl13.Visible Then
                        AinValueLbl13.Font = labelFont
                        AinValueLbl13.ForeColor = labelColor
                    End If
                    If UnitLbl13.Visible Then
                        UnitLbl13.Font = labelFont
                        UnitLbl13.ForeColor = labelColor
                    End If
                Case "14"
                    If AInLbl14.Visible Then
                        AInLbl14.Font = labelFont
                        AInLbl14.ForeColor = labelColor
                    End If
                    If AinValueLbl14.Visible Then
                        AinValueLbl14.Font = labelFont
                        AinValueLbl14.ForeColor = labelColor
                    End If
                    If UnitLbl14.Visible Then
                        UnitLbl14.Font = labelFont
                        UnitLbl14.ForeColor = labelColor
                    End If
                Case "21"
                    If AInLbl21.Visible Then
                        AInLbl21.Font = labelFont
                        AInLbl21.ForeColor = labelColor
                    End If
                    If AinValueLbl21.Visible Then
                        AinValueLbl21.Font = labelFont
                        AinValueLbl21.ForeColor = labelColor
                    End If
                    If UnitLbl21.Visible Then
                        UnitLbl21.Font = labelFont
                        UnitLbl21.ForeColor = labelColor
                    End If
                Case "22"
                    If AInLbl22.Visible Then
                        AInLbl22.Font = labelFont
                        AInLbl22.ForeColor = labelColor
                    End If
                    If AinValueLbl22.Visible Then
                        AinValueLbl22.Font = labelFont
                        AinValueLbl22.ForeColor = labelColor
                    End If
                    If UnitLbl22.Visible Then
                        UnitLbl22.Font = labelFont
                        UnitLbl22.ForeColor = labelColor
                    End If
                Case "23"
                    If AInLbl23.Visible Then
                        AInLbl23.Font = labelFont
                        AInLbl23.ForeColor = labelColor
                    End If
                    If AinValueLbl23.Visible Then
                        AinValueLbl23.Font = labelFont
                        AinValueLbl23.ForeColor = labelColor
                    End If
                    If UnitLbl23.Visible Then
                        UnitLbl23.Font = labelFont
                        UnitLbl23.ForeColor = labelColor
                    End If
                Case "24"
                    If AInLbl24.Visible Then
                        AInLbl24.Font = labelFont
                        AInLbl24.ForeColor = labelColor
                    End If
                    If AinValueLbl24.Visible Then
                        AinValueLbl24.Font = labelFont
                        AinValueLbl24.ForeColor = labelColor
                    End If
                    If UnitLbl24.Visible Then
                        UnitLbl24.Font = labelFont
                        UnitLbl24.ForeColor = labelColor
                    End If

                ' The cases from "31" onward repeat the same pattern. Adding a position means
                ' adding a case here and adding its three labels to every label array below,
                ' because each of those arrays is written out separately.
                Case "31"
                    If AInLbl31.Visible Then
                        AInLbl31.Font = labelFont
                        AInLbl31.ForeColor = labelColor
                    End If
                    If AinValueLbl31.Visible Then
                        AinValueLbl31.Font = labelFont
                        AinValueLbl31.ForeColor = labelColor
                    End If
                    If UnitLbl31.Visible Then
                        UnitLbl31.Font = labelFont
                        UnitLbl31.ForeColor = labelColor
                    End If
                Case "32"
                    If AInLbl32.Visible Then
                        AInLbl32.Font = labelFont
                        AInLbl32.ForeColor = labelColor
                    End If
                    If AinValueLbl32.Visible Then
                        AinValueLbl32.Font = labelFont
                        AinValueLbl32.ForeColor = labelColor
                    End If
                    If UnitLbl32.Visible Then
                        UnitLbl32.Font = labelFont
                        UnitLbl32.ForeColor = labelColor
                    End If
                Case "33"
                    If AInLbl33.Visible Then
                        AInLbl33.Font = labelFont
                        AInLbl33.ForeColor = labelColor
                    End If
                    If AinValueLbl33.Visible Then
                        AinValueLbl33.Font = labelFont
                        AinValueLbl33.ForeColor = labelColor
                    End If
                    If UnitLbl33.Visible Then
                        UnitLbl33.Font = labelFont
                        UnitLbl33.ForeColor = labelColor
                    End If
                Case "34"
                    If AInLbl34.Visible Then
                        AInLbl34.Font = labelFont
                        AInLbl34.ForeColor = labelColor
                    End If
                    If AinValueLbl34.Visible Then
                        AinValueLbl34.Font = labelFont
                        AinValueLbl34.ForeColor = labelColor
                    End If
                    If UnitLbl34.Visible Then
                        UnitLbl34.Font = labelFont
                        UnitLbl34.ForeColor = labelColor
                    End If
                Case "41"
                    If AInLbl41.Visible Then
                        AInLbl41.Font = labelFont
                        AInLbl41.ForeColor = labelColor
                    End If
                    If AinValueLbl41.Visible Then
                        AinValueLbl41.Font = labelFont
                        AinValueLbl41.ForeColor = labelColor
                    End If
                    If UnitLbl41.Visible Then
                        UnitLbl41.Font = labelFont
                        UnitLbl41.ForeColor = labelColor
                    End If
                Case "42"
                    If AInLbl42.Visible Then
                        AInLbl42.Font = labelFont
                        AInLbl42.ForeColor = labelColor
                    End If
                    If AinValueLbl42.Visible Then
                        AinValueLbl42.Font = labelFont
                        AinValueLbl42.ForeColor = labelColor
                    End If
                    If UnitLbl42.Visible Then
                        UnitLbl42.Font = labelFont
                        UnitLbl42.ForeColor = labelColor
                    End If
                Case "43"
                    If AInLbl43.Visible Then
                        AInLbl43.Font = labelFont
                        AInLbl43.ForeColor = labelColor
                    End If
                    If AinValueLbl43.Visible Then
                        AinValueLbl43.Font = labelFont
                        AinValueLbl43.ForeColor = labelColor
                    End If
                    If UnitLbl43.Visible Then
                        UnitLbl43.Font = labelFont
                        UnitLbl43.ForeColor = labelColor
                    End If
                Case "44"
                    If AInLbl44.Visible Then
                        AInLbl44.Font = labelFont
                        AInLbl44.ForeColor = labelColor
                    End If
                    If AinValueLbl44.Visible Then
                        AinValueLbl44.Font = labelFont
                        AinValueLbl44.ForeColor = labelColor
                    End If
                    If UnitLbl44.Visible Then
                        UnitLbl44.Font = labelFont
                        UnitLbl44.ForeColor = labelColor
                    End If
                Case "51"
                    If AInLbl51.Visible Then
                        AInLbl51.Font = labelFont
                        AInLbl51.ForeColor = labelColor
                    End If
                    If AinValueLbl51.Visible Then
                        AinValueLbl51.Font = labelFont
                        AinValueLbl51.ForeColor = labelColor
                    End If
                    If UnitLbl51.Visible Then
                        UnitLbl51.Font = labelFont
                        UnitLbl51.ForeColor = labelColor
                    End If
                Case "52"
                    If AInLbl52.Visible Then
                        AInLbl52.Font = labelFont
                        AInLbl52.ForeColor = labelColor
                    End If
                    If AinValueLbl52.Visible Then
                        AinValueLbl52.Font = labelFont
                        AinValueLbl52.ForeColor = labelColor
                    End If
                    If UnitLbl52.Visible Then
                        UnitLbl52.Font = labelFont
                        UnitLbl52.ForeColor = labelColor
                    End If
                Case "53"
                    If AInLbl53.Visible Then
                        AInLbl53.Font = labelFont
                        AInLbl53.ForeColor = labelColor
                    End If
                    If AinValueLbl53.Visible Then
                        AinValueLbl53.Font = labelFont
                        AinValueLbl53.ForeColor = labelColor
                    End If
                    If UnitLbl53.Visible Then
                        UnitLbl53.Font = labelFont
                        UnitLbl53.ForeColor = labelColor
                    End If
                Case "54"
                    If AInLbl54.Visible Then
                        AInLbl54.Font = labelFont
                        AInLbl54.ForeColor = labelColor
                    End If
                    If AinValueLbl54.Visible Then
                        AinValueLbl54.Font = labelFont
                        AinValueLbl54.ForeColor = labelColor
                    End If
                    If UnitLbl54.Visible Then
                        UnitLbl54.Font = labelFont
                        UnitLbl54.ForeColor = labelColor
                    End If
                Case "61"
                    If AInLbl61.Visible Then
                        AInLbl61.Font = labelFont
                        AInLbl61.ForeColor = labelColor
                    End If
                    If AinValueLbl61.Visible Then
                        AinValueLbl61.Font = labelFont
                        AinValueLbl61.ForeColor = labelColor
                    End If
                    If UnitLbl61.Visible Then
                        UnitLbl61.Font = labelFont
                        UnitLbl61.ForeColor = labelColor
                    End If
                Case "62"
                    If AInLbl62.Visible Then
                        AInLbl62.Font = labelFont
                        AInLbl62.ForeColor = labelColor
                    End If
                    If AinValueLbl62.Visible Then
                        AinValueLbl62.Font = labelFont
                        AinValueLbl62.ForeColor = labelColor
                    End If
                    If UnitLbl62.Visible Then
                        UnitLbl62.Font = labelFont
                        UnitLbl62.ForeColor = labelColor
                    End If
                Case "63"
                    If AInLbl63.Visible Then
                        AInLbl63.Font = labelFont
                        AInLbl63.ForeColor = labelColor
                    End If
                    If AinValueLbl63.Visible Then
                        AinValueLbl63.Font = labelFont
                        AinValueLbl63.ForeColor = labelColor
                    End If
                    If UnitLbl63.Visible Then
                        UnitLbl63.Font = labelFont
                        UnitLbl63.ForeColor = labelColor
                    End If
                Case "64"
                    If AInLbl64.Visible Then
                        AInLbl64.Font = labelFont
                        AInLbl64.ForeColor = labelColor
                    End If
                    If AinValueLbl64.Visible Then
                        AinValueLbl64.Font = labelFont
                        AinValueLbl64.ForeColor = labelColor
                    End If
                    If UnitLbl64.Visible Then
                        UnitLbl64.Font = labelFont
                        UnitLbl64.ForeColor = labelColor
                    End If
            End Select
        Catch ex As Exception
            ' Silently ignore font application errors
        End Try
    End Sub
    ' FORM LAYOUT ENFORCEMENT ONLY. This function ONLY prevents labels from being moved outside 
    ' the form boundary (left < 0, top < 0, right > formWidth, bottom > formHeight). 
    ' It does NOT adjust text size, wrapping, or any other properties.
    Private Sub Form_Resize(sender As Object, e As EventArgs)
        ' FORM LAYOUT ENFORCEMENT ONLY
        ConstrainAllLabelsToPositiveCoordinates()
    End Sub
    ' FORM LAYOUT ENFORCEMENT ONLY. This function ONLY prevents labels from being moved outside 
    ' the form boundary (left < 0, top < 0, right > formWidth, bottom > formHeight). 
    ' It does NOT adjust text size, wrapping, or any other properties.
    Private Sub ConstrainAllLabelsToPositiveCoordinates()
        ' The array is rebuilt on every call from the current field references. Besides the
        ' position labels it includes F4TNameLbl, so that label is clamped too.
        Dim allLabels() As Label = {
            AInLbl11, AInLbl12, AInLbl11, AInLbl12, AInLbl13, AInLbl14,
            AInLbl21, AInLbl22, AInLbl23, AInLbl24,
            AInLbl31, AInLbl32, AInLbl33, AInLbl34,
            AInLbl41, AInLbl42, AInLbl43, AInLbl44,
            AInLbl51, AInLbl52, AInLbl53, AInLbl54,
            AInLbl61, AInLbl62, AInLbl63, AInLbl64,
            AinValueLbl11, AinValueLbl12, AinValueLbl13, AinValueLbl14,
            AinValueLbl21, AinValueLbl22, AinValueLbl23, AinValueLbl24,
            AinValueLbl31, AinValueLbl32, AinValueLbl33, AinValueLbl34,
            AinValueLbl41, AinValueLbl42, AinValueLbl43, AinValueLbl44,
            AinValueLbl51, AinValueLbl52, AinValueLbl53, AinValueLbl54,
            AinValueLbl61, AinValueLbl62, AinValueLbl63, AinValueLbl64,
            UnitLbl11, UnitLbl12, UnitLbl13, UnitLbl14,
            UnitLbl21, UnitLbl22, UnitLbl23, UnitLbl24,
            UnitLbl31, UnitLbl32, UnitLbl33, UnitLbl34,
            UnitLbl41, UnitLbl42, UnitLbl43, UnitLbl44,
            UnitLbl51, UnitLbl52, UnitLbl53, UnitLbl54,
            UnitLbl61, UnitLbl62, UnitLbl63, UnitLbl64,
            F4TNameLbl
        }

        ' Clamping only moves labels; size, text and font are left alone. Hidden labels are
        ' skipped entirely, so they can remain outside the client area until they are made
        ' visible.
        For Each lbl As Label In allLabels
            If lbl.Visible Then
                ' Label should not have negative coordinates
                If lbl.Left < 0 Then
                    ' A negative offset snaps to HTLEFT, the same floor that ValidateLabelBounds
                    ' applies to proposed positions.
                    lbl.Left = HTLEFT
                End If

                If lbl.Top < 0 Then
                    lbl.Top = HTLEFT
                End If

                ' Keep the label at least 50px from the right edge
                Dim maxRight As Integer = Me.ClientSize.Width - 50
                ' Only the left edge is compared, so this limits where a label starts, not where
                ' it ends. Example: ClientSize.Width 400 gives maxRight 350, and a label at Left
                ' 380 moves to 350. With a client area narrower than 50 px, maxRight is negative,
                ' and because this step runs after the floor check it sets Left below zero.
                If lbl.Left > maxRight Then
                    lbl.Left = maxRight
                End If

                ' Keep the label at least 50px from the bottom edge
                Dim maxBottom As Integer = Me.ClientSize.Height - 50
                ' Same rule vertically. Example: ClientSize.Height 300 gives maxBottom 250, so a
                ' label at Top 270 moves to 250.
                If lbl.Top > maxBottom Then
                    lbl.Top = maxBottom
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Clamps a proposed position before it is assigned to a control. Both coordinates are ByRef,
    ''' so the caller's variables are rewritten in place. It uses the same floor and 50 px margins
    ''' as ConstrainAllLabelsToPositiveCoordinates.
    ''' </summary>
    Private Sub ValidateLabelBounds(ByRef leftPos As Integer, ByRef topPos As Integer, Optional labelHeight As Integer = 20)
        ' FORM LAYOUT ENFORCEMENT ONLY.
        
        ' Validate left position (prevent negative coordinates)
        If leftPos < HTLEFT Then leftPos = HTLEFT
        
        ' Validate top position (prevent negative coordinates)
        If topPos < HTLEFT Then topPos = HTLEFT
        
        ' Keep the position at least 50px from the right edge
        Dim maxRight As Integer = Me.ClientSize.Width - 50
        ' Example: a 300 px wide client area gives maxRight 250, so a requested leftPos of 280
        ' comes back as 250.
        If leftPos > maxRight Then leftPos = maxRight

        ' Keep the position at least 50px from the bottom edge
        Dim maxBottom As Integer = Me.ClientSize.Height - 50
        If topPos > maxBottom Then topPos = maxBottom

        ' Handle cases where form is extremely small
        If Me.ClientSize.Width < 100 Then leftPos = HTLEFT
        ' Together with the width check above, these run last so they override the margin clamps.
        ' Example: ClientSize.Width 40 gives maxRight -10, so leftPos first becomes -10 and is
        ' then reset to HTLEFT here.
        If Me.ClientSize.Height < 100 Then topPos = HTLEFT
    End Sub


    ''' <summary>
    ''' Override WndProc to handle minimize and restore events.
    ''' WM_GETMINMAXINFO (0x0024) is used to set minimum size.
    ''' The actual minimize/restore (WM_SYSCOMMAND) is handled in WndProc to cache/restore positions.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The message constants are local to this method. WM_NCHITTEST has its own case but is
        ' only forwarded to the base handler, so hit-testing behaves exactly as it would under
        ' Case Else.
        Const WM_NCHITTEST As Integer = &H84
        Const WM_GETMINMAXINFO As Integer = &H24
        Const SC_MINIMIZE As Integer = &HF020
        Const SC_RESTORE As Integer = &HF120
        Const SC_MAXIMIZE As Integer = &HF030
        
        ' Every branch forwards the message to MyBase.WndProc except WM_GETMINMAXINFO, and that
        ' one is forwarded only when its own handling throws.
        Select Case m.Msg
            Case WM_NCHITTEST
                MyBase.WndProc(m)

            ' Windows uses the low four bits of a WM_SYSCOMMAND wParam internally. The command is
            ' therefore masked with &HFFF0 before it is compared with the SC_ codes.
            Case WM_SYSCOMMAND
                ' Handle minimize and restore/maximize events
                Select Case (m.WParam.ToInt32() And &HFFF0)
                    ' The cache is taken before the base call at the end of this case lets the
                    ' window minimize, so it records the layout as it was when minimize was
                    ' chosen.
                    Case SC_MINIMIZE
                        ' Cache positions before minimizing
                        CacheLabelPositionsBeforeMinimize()
                        ' wasMinimized is what the restore and maximize branch checks before it
                        ' schedules the write-back.
                        wasMinimized = True
                        ' ResizeTimer is stopped while the window is minimized; nothing in this
                        ' handler starts it again.
                        ResizeTimer.Stop()
                    ' Maximize is grouped with restore because a minimized window can come back
                    ' directly maximized. Either way the cached positions are written back.
                    Case SC_RESTORE, SC_MAXIMIZE
                        ' Restore positions after restoring - wait until form is fully visible
                        If wasMinimized Then
                            ' Use a timer to ensure form is fully restored before moving labels
                            Dim restoreTimer As New System.Windows.Forms.Timer()
                            ' The base handler performs the actual restore only after this code
                            ' returns, so the write-back is deferred. A Windows Forms timer ticks
                            ' on the UI thread, so RestoreLabelPositionsAfterRestore runs on the
                            ' thread that owns the labels, about 100 ms after the restore.
                            restoreTimer.Interval = 100 ' Wait 100ms to ensure form is fully restored
                            restoreTimer.Enabled = True
                            ' Attaching the handler after enabling the timer still catches the
                            ' first tick. Ticks arrive through the message loop, which cannot
                            ' deliver one until this WndProc call has returned.
                            AddHandler restoreTimer.Tick, Sub(s, args)
                                ' Disabling the timer first makes it fire once. Disposing it
                                ' inside its own handler releases it before the labels are moved.
                                restoreTimer.Enabled = False
                                restoreTimer.Dispose()
                                RestoreLabelPositionsAfterRestore()
                            End Sub
                        End If
                End Select
                ' Every system command is forwarded after the custom handling, so minimize,
                ' restore, move, close and the rest still take effect.
                MyBase.WndProc(m)
            
            ' Windows sends WM_GETMINMAXINFO when the window's size or position is about to
            ' change. Because of that, the minimum is recomputed from the labels' current
            ' positions each time rather than fixed once.
            Case WM_GETMINMAXINFO
                ' Set minimum size when window queries min/max info
                Try
                    ' Example: if the furthest visible label reaches 500 across and 503 down after
                    ' padding, the minimum becomes 500 by 503. If every label is hidden, the
                    ' calculator returns 200 by 100, and the height floor on the next lines raises
                    ' that to 150.
                    Dim calculatedSize As Size = CalculateMinimumFormSizeFromCurrentPositions()
                    Dim minWidth As Integer = Math.Max(calculatedSize.Width, 200) ' Reasonable minimum width
                    Dim minHeight As Integer = Math.Max(calculatedSize.Height, 150) ' Reasonable minimum height
                    
                    ' Update cached value
                    cachedMinimumSize = New Size(minWidth, minHeight)
                    
                    ' Update MinimumSize property
                    Me.MinimumSize = cachedMinimumSize
                    
                    ' Update the message structure with minimum size
                    Dim minMaxInfoData As MINMAXINFO = CType(Marshal.PtrToStructure(m.LParam, GetType(MINMAXINFO)), MINMAXINFO)
                    minMaxInfoData.ptMinTrackSize.X = minWidth
                    minMaxInfoData.ptMinTrackSize.Y = minHeight
                    ' The edited MINMAXINFO is copied back into the buffer Windows supplied.
                    ' ptMinTrackSize is the smallest size the user can drag the window to.
                    Marshal.StructureToPtr(minMaxInfoData, m.LParam, True)
                    ' Returning zero without calling the base handler tells Windows the message
                    ' was processed, so the values written above are used as they stand.
                    m.Result = IntPtr.Zero
                Catch ex As Exception
                    ' Fallback to default handling
                    MyBase.WndProc(m)
                End Try
            Case Else
                MyBase.WndProc(m)
        End Select
    End Sub

    ''' <summary>
    ''' Cache label positions before minimize
    ''' </summary>
    Private Sub CacheLabelPositionsBeforeMinimize()
        ' Exceptions are swallowed, which leaves whatever was cached before the failure in the
        ' dictionary.
        Try
            ' Clearing first means a label that has been hidden since the previous minimize has no
            ' stale entry left to restore.
            labelPositionsBeforeMinimize.Clear()
            
            ' Cache all labels
            Dim allLabels() As Label = {
                AInLbl11, AInLbl12, AInLbl13, AInLbl14,
                AInLbl21, AInLbl22, AInLbl23, AInLbl24,
                AInLbl31, AInLbl32, AInLbl33, AInLbl34,
                AInLbl41, AInLbl42, AInLbl43, AInLbl44,
                AInLbl51, AInLbl52, AInLbl53, AInLbl54,
                AInLbl61, AInLbl62, AInLbl63, AInLbl64,
                AinValueLbl11, AinValueLbl12, AinValueLbl13, AinValueLbl14,
                AinValueLbl21, AinValueLbl22, AinValueLbl23, AinValueLbl24,
                AinValueLbl31, AinValueLbl32, AinValueLbl33, AinValueLbl34,
                AinValueLbl41, AinValueLbl42, AinValueLbl43, AinValueLbl44,
                AinValueLbl51, AinValueLbl52, AinValueLbl53, AinValueLbl54,
                AinValueLbl61, AinValueLbl62, AinValueLbl63, AinValueLbl64,
                UnitLbl11, UnitLbl12, UnitLbl13, UnitLbl14,
                UnitLbl21, UnitLbl22, UnitLbl23, UnitLbl24,
                UnitLbl31, UnitLbl32, UnitLbl33, UnitLbl34,
                UnitLbl41, UnitLbl42, UnitLbl43, UnitLbl44,
                UnitLbl51, UnitLbl52, UnitLbl53, UnitLbl54,
                UnitLbl61, UnitLbl62, UnitLbl63, UnitLbl64,
                F4TNameLbl
            }
            
            For Each lbl As Label In allLabels
                If lbl.Visible Then
                    ' Each entry is keyed by the label's Name and holds only its Left and Top;
                    ' size is not recorded. A hidden label gets no entry and is therefore not
                    ' moved on restore.
                    labelPositionsBeforeMinimize(lbl.Name) = New Point(lbl.Left, lbl.Top)
                End If
            Next
        Catch ex As Exception
            ' Error caching positions - silently ignore
        End Try
    End Sub

    ''' <summary>
    ''' Restore label positions after restoring from minimize
    ''' </summary>
    Private Sub RestoreLabelPositionsAfterRestore()
        ' Called from the one-shot timer that WndProc starts after a restore or maximize that
        ' follows a minimize.
        Try
            ' Skip if we don't have cached positions
            If labelPositionsBeforeMinimize.Count = 0 Then
                ' An empty cache means there is nothing to move. This also covers a second restore
                ' after the dictionary has been cleared below, such as a maximize that follows a
                ' restore.
                Return
            End If

            ' Restore all labels to their cached positions
            Dim allLabels() As Label = {
                AInLbl11, AInLbl12, AInLbl13, AInLbl14,
                AInLbl21, AInLbl22, AInLbl23, AInLbl24,
                AInLbl31, AInLbl32, AInLbl33, AInLbl34,
                AInLbl41, AInLbl42, AInLbl43, AInLbl44,
                AInLbl51, AInLbl52, AInLbl53, AInLbl54,
                AInLbl61, AInLbl62, AInLbl63, AInLbl64,
                AinValueLbl11, AinValueLbl12, AinValueLbl13, AinValueLbl14,
                AinValueLbl21, AinValueLbl22, AinValueLbl23, AinValueLbl24,
                AinValueLbl31, AinValueLbl32, AinValueLbl33, AinValueLbl34,
                AinValueLbl41, AinValueLbl42, AinValueLbl43, AinValueLbl44,
                AinValueLbl51, AinValueLbl52, AinValueLbl53, AinValueLbl54,
                AinValueLbl61, AinValueLbl62, AinValueLbl63, AinValueLbl64,
                UnitLbl11, UnitLbl12, UnitLbl13, UnitLbl14,
                UnitLbl21, UnitLbl22, UnitLbl23, UnitLbl24,
                UnitLbl31, UnitLbl32, UnitLbl33, UnitLbl34,
                UnitLbl41, UnitLbl42, UnitLbl43, UnitLbl44,
                UnitLbl51, UnitLbl52, UnitLbl53, UnitLbl54,
                UnitLbl61, UnitLbl62, UnitLbl63, UnitLbl64,
                F4TNameLbl
            }
            
            For Each lbl As Label In allLabels
                ' A label is moved only if it is visible now and also has a cached entry. One that
                ' was hidden at minimize time, or is hidden at restore time, stays where it is.
                If lbl.Visible AndAlso labelPositionsBeforeMinimize.ContainsKey(lbl.Name) Then
                    Dim cachedPos As Point = labelPositionsBeforeMinimize(lbl.Name)
                    lbl.Left = cachedPos.X
                    ' Positions are written back exactly as cached, without clamping, even if the
                    ' restored client area is smaller than it was before minimizing.
                    lbl.Top = cachedPos.Y
                End If
            Next

            ' Clear cached positions
            labelPositionsBeforeMinimize.Clear()

            ' Force layout and refresh
            Me.PerformLayout()
            ' PerformLayout lays out the child controls at their new positions, and Refresh then
            ' invalidates the form and repaints it immediately. The cache was cleared just above,
            ' so a later restore without a new minimize returns early.
            Me.Refresh()
        Catch ex As Exception
            ' Error restoring positions - silently ignore
        End Try
    End Sub


    ''' <summary>
    ''' Calculates minimum form size based on current label positions (before minimize).
    ''' </summary>
    Private Function CalculateMinimumFormSizeFromCurrentPositions() As Size
        ' These values are floors, and the result can only grow from them. WndProc additionally
        ' raises the height floor to 150.
        Dim minWidth As Integer = 200 ' Reasonable minimum width
        Dim minHeight As Integer = 100 ' Reasonable minimum height
        
        ' If an exception occurs partway through the loop, the function returns the extents found
        ' so far, never less than the floors.
        Try
            ' Calculate minimum form size to ensure ALL labels fit
            ' Find the maximum right edge and bottom edge to ensure all labels are visible
            Dim allLabels() As Label = {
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

            For Each lbl As Label In allLabels
                If lbl.Visible Then
                    ' Worked example: Left 300 plus Width 120 plus 80 px padding gives 500, which
                    ' replaces minWidth if it is larger. Top 400 plus Height 23 plus 80 gives 503.
                    ' Only visible labels count, so hiding labels lets the window shrink further.
                    Dim rightEdge As Integer = lbl.Left + lbl.Width + 80 ' Add 80px padding
                    If rightEdge > minWidth Then minWidth = rightEdge
                    Dim bottomEdge As Integer = lbl.Top + lbl.Height + 80 ' Add 80px padding
                    If bottomEdge > minHeight Then minHeight = bottomEdge
                End If
            Next
        Catch ex As Exception
            ' If calculation fails, use defaults
        End Try
        
        ' Label coordinates are relative to the client area, but WndProc applies the result as a
        ' whole-window size that includes borders and caption. The 80 px padding is the only
        ' allowance between the two.
        Return New Size(minWidth, minHeight)
    End Function

    ''' <summary>
    ''' Updates the form's MinimumSize property to prevent shrinking below 
    ''' the original label bounds.
    ''' </summary>
    Private Sub UpdateMinimumFormSize()
        ' If calculating or assigning fails, MinimumSize and the current size stay as they were at
        ' that point.
        Try
            ' Calculate and set minimum size
            Dim calculatedSize As Size = CalculateMinimumFormSize()
            ' This uses CalculateMinimumFormSize rather than the FromCurrentPositions variant that
            ' WndProc calls. The value set here is overwritten the next time Windows sends
            ' WM_GETMINMAXINFO and that branch assigns MinimumSize.
            Me.MinimumSize = calculatedSize
            
            ' Also ensure current form size respects the new minimum
            If Me.Width < calculatedSize.Width Then
                ' Width and height are grown independently, so a form that is too narrow but tall
                ' enough only gets wider.
                Me.Width = calculatedSize.Width
            End If
            If Me.Height < calculatedSize.Height Then
                Me.Height = calculatedSize.Height
            End If
        Catch ex As Exception
            ' Silently ignore if calculation fails
        End Try
    End Sub

    ''' <summary>
    ''' Finalizes form layout after resize.
    ''' </summary>
    Private Sub FinalizeFormLayout()
        ' Only arrange labels if this is not the initial load
        ' On initial load, we want to preserve manually set positions
        If Not isInitialLoad Then
            ' On initial load the labels keep the positions set up beforehand; only later calls
            ' rearrange them.
            ArrangeLabelsWithoutOverlap()
        End If
        
        ' This runs after any arrangement, so the cached positions are the final ones.
        CacheOriginalLabelPositions()
        
        ' Set minimum size based on cached value
        Me.MinimumSize = cachedMinimumSize
        
        ' Ensure form is at least minimum size
        If Me.Width < cachedMinimumSize.Width Then
            ' cachedMinimumSize holds whatever was last stored, for example by the
            ' WM_GETMINMAXINFO branch of WndProc. The explicit Width and Height checks grow the
            ' form at once rather than waiting for the next resize.
            Me.Width = cachedMinimumSize.Width
        End If
        If Me.Height < cachedMinimumSize.Height Then
            Me.Height = cachedMinimumSize.Height
        End If
    End Sub
    
    ''' <summary>
    ''' Manually refreshes the label dimension cache and updates minimum form size.
    ''' This is useful when you've made layout changes outside the initialization cycle
    ''' or want to ensure the cache is up to date.
    ''' </summary>
    Public Sub RefreshLabelCache()
        ' A public entry point. Unlike FinalizeFormLayout it does not rearrange labels or grow the
        ' current Width and Height; it only refreshes the cache and reapplies cachedMinimumSize as
        ' the MinimumSize.
        CacheOriginalLabelPositions()
        ' Update minimum size after refreshing cache
        Me.MinimumSize = cachedMinimumSize
    End Sub

End Class
