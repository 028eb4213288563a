' Mirrors the Setup form's slot check boxes, slot text boxes and units boxes into matching fields
' of SetupInfoTemp, with one handler per control, so SetupInfoTemp always holds the latest edits
' without a separate save step. Check boxes copy on every CheckedChanged. Text and units boxes
' copy only when focus leaves them, and units text of exactly F or C first gets a degree sign. The
' loop 1 check box handler is the only one with real logic: it gives a cascade loop the first of
' setpoints SP1 to SP4 that the SPLbl2 to SPLbl4 texts do not already claim, records the choice in
' ControlMain and writes the result into SPLbl1. Those label texts act as shared state, so their
' exact wording must keep matching the Contains tests that search them.
Partial Public Class Setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Assigning Checked straight across would have the same effect as this If/Else. CheckedChanged
    ''' is also raised when code sets Checked, so filling these boxes from stored settings writes
    ''' the same values back into SetupInfoTemp. Every slot check box handler below follows this
    ''' pattern.
    ''' </summary>
    Private Sub SlotCkBx21_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotCkBx21.CheckedChanged
        If SlotCkBx21.Checked = True Then
            SetupInfoTemp.SlotCkBx21 = True
        Else
            SetupInfoTemp.SlotCkBx21 = False
        End If
    End Sub
    Private Sub SlotCkBx22_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotCkBx22.CheckedChanged
        If SlotCkBx22.Checked = True Then
            SetupInfoTemp.SlotCkBx22 = True
        Else
            SetupInfoTemp.SlotCkBx22 = False
        End If
    End Sub
    Private Sub SlotCkBx23_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotCkBx23.CheckedChanged
        If SlotCkBx23.Checked = True Then
            SetupInfoTemp.SlotCkBx23 = True
        Else
            SetupInfoTemp.SlotCkBx23 = False
        End If
    End Sub
    Private Sub SlotCkBx24_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotCkBx24.CheckedChanged
        If SlotCkBx24.Checked = True Then
            SetupInfoTemp.SlotCkBx24 = True
        Else
            SetupInfoTemp.SlotCkBx24 = False
        End If
    End Sub
    Private Sub SlotCkBx31_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotCkBx31.CheckedChanged
        If SlotCkBx31.Checked = True Then
            SetupInfoTemp.SlotCkBx31 = True
        Else
            SetupInfoTemp.SlotCkBx31 = False
        End If
    End Sub
    Private Sub SlotCkBx32_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotCkBx32.CheckedChanged
        If SlotCkBx32.Checked = True Then
            SetupInfoTemp.SlotCkBx32 = True
        Else
            SetupInfoTemp.SlotCkBx32 = False
        End If
    End Sub
    Private Sub SlotCkBx33_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotCkBx33.CheckedChanged
        If SlotCkBx33.Checked = True Then
            SetupInfoTemp.SlotCkBx33 = True
        Else
            SetupInfoTemp.SlotCkBx33 = False
        End If
    End Sub
    Private Sub SlotCkBx34_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotCkBx34.CheckedChanged
        If SlotCkBx34.Checked = True Then
            SetupInfoTemp.SlotCkBx34 = True
        Else
            SetupInfoTemp.SlotCkBx34 = False
        End If
    End Sub
    Private Sub SlotCkBx41_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotCkBx41.CheckedChanged
        If SlotCkBx41.Checked = True Then
            SetupInfoTemp.SlotCkBx41 = True
        Else
            SetupInfoTemp.SlotCkBx41 = False
        End If
    End Sub
    Private Sub SlotCkBx42_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotCkBx42.CheckedChanged
        If SlotCkBx42.Checked = True Then
            SetupInfoTemp.SlotCkBx42 = True
        Else
            SetupInfoTemp.SlotCkBx42 = False
        End If
    End Sub
    Private Sub SlotCkBx43_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotCkBx43.CheckedChanged
        If SlotCkBx43.Checked = True Then
            SetupInfoTemp.SlotCkBx43 = True
        Else
            SetupInfoTemp.SlotCkBx43 = False
        End If
    End Sub
    Private Sub SlotCkBx44_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotCkBx44.CheckedChanged
        If SlotCkBx44.Checked = True Then
            SetupInfoTemp.SlotCkBx44 = True
        Else
            SetupInfoTemp.SlotCkBx44 = False
        End If
    End Sub
    Private Sub SlotCkBx51_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotCkBx51.CheckedChanged
        If SlotCkBx51.Checked = True Then
            SetupInfoTemp.SlotCkBx51 = True
        Else
            SetupInfoTemp.SlotCkBx51 = False
        End If
    End Sub
    Private Sub SlotCkBx52_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotCkBx52.CheckedChanged
        If SlotCkBx52.Checked = True Then
            SetupInfoTemp.SlotCkBx52 = True
        Else
            SetupInfoTemp.SlotCkBx52 = False
        End If
    End Sub
    Private Sub SlotCkBx53_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotCkBx53.CheckedChanged
        If SlotCkBx53.Checked = True Then
            SetupInfoTemp.SlotCkBx53 = True
        Else
            SetupInfoTemp.SlotCkBx53 = False
        End If
    End Sub
    Private Sub SlotCkBx54_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotCkBx54.CheckedChanged
        If SlotCkBx54.Checked = True Then
            SetupInfoTemp.SlotCkBx54 = True
        Else
            SetupInfoTemp.SlotCkBx54 = False
        End If
    End Sub
    Private Sub SlotCkBx61_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotCkBx61.CheckedChanged
        If SlotCkBx61.Checked = True Then
            SetupInfoTemp.SlotCkBx61 = True
        Else
            SetupInfoTemp.SlotCkBx61 = False
        End If
    End Sub
    Private Sub SlotCkBx62_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotCkBx62.CheckedChanged
        If SlotCkBx62.Checked = True Then
            SetupInfoTemp.SlotCkBx62 = True
        Else
            SetupInfoTemp.SlotCkBx62 = False
        End If
    End Sub
    Private Sub SlotCkBx63_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotCkBx63.CheckedChanged
        If SlotCkBx63.Checked = True Then
            SetupInfoTemp.SlotCkBx63 = True
        Else
            SetupInfoTemp.SlotCkBx63 = False
        End If
    End Sub
    Private Sub SlotCkBx64_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotCkBx64.CheckedChanged
        If SlotCkBx64.Checked = True Then
            SetupInfoTemp.SlotCkBx64 = True
        Else
            SetupInfoTemp.SlotCkBx64 = False
        End If
    End Sub
    ''' <summary>
    ''' Text reaches SetupInfoTemp only when the box loses focus. Text that is still being typed is
    ''' not there yet, so code that reads SetupInfoTemp before a Leave sees the earlier value. No
    ''' trimming or validation is done, and an empty box stores an empty string. Every slot text box
    ''' below copies its text the same way.
    ''' </summary>
    Private Sub SlotTxBx11_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotTxBx11.Leave
        SetupInfoTemp.SlotTxBx11 = SlotTxBx11.Text
    End Sub
    Private Sub SlotTxBx12_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotTxBx12.Leave
        SetupInfoTemp.SlotTxBx12 = SlotTxBx12.Text
    End Sub
    Private Sub SlotTxBx13_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotTxBx13.Leave
        SetupInfoTemp.SlotTxBx13 = SlotTxBx13.Text
    End Sub
    Private Sub SlotTxBx14_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotTxBx14.Leave
        SetupInfoTemp.SlotTxBx14 = SlotTxBx14.Text
    End Sub
    Private Sub SlotTxBx21_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotTxBx21.Leave
        SetupInfoTemp.SlotTxBx21 = SlotTxBx21.Text
    End Sub
    Private Sub SlotTxBx22_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotTxBx22.Leave
        SetupInfoTemp.SlotTxBx22 = SlotTxBx22.Text
    End Sub
    Private Sub SlotTxBx23_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotTxBx23.Leave
        SetupInfoTemp.SlotTxBx23 = SlotTxBx23.Text
    End Sub
    Private Sub SlotTxBx24_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotTxBx24.Leave
        SetupInfoTemp.SlotTxBx24 = SlotTxBx24.Text
    End Sub
    Private Sub SlotTxBx31_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotTxBx31.Leave
        SetupInfoTemp.SlotTxBx31 = SlotTxBx31.Text
    End Sub
    Private Sub SlotTxBx32_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotTxBx32.Leave
        SetupInfoTemp.SlotTxBx32 = SlotTxBx32.Text
    End Sub
    Private Sub SlotTxBx33_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotTxBx33.Leave
        SetupInfoTemp.SlotTxBx33 = SlotTxBx33.Text
    End Sub
    Private Sub SlotTxBx34_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotTxBx34.Leave
        SetupInfoTemp.SlotTxBx34 = SlotTxBx34.Text
    End Sub
    Private Sub SlotTxBx41_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotTxBx41.Leave
        SetupInfoTemp.SlotTxBx41 = SlotTxBx41.Text
    End Sub
    Private Sub SlotTxBx42_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotTxBx42.Leave
        SetupInfoTemp.SlotTxBx42 = SlotTxBx42.Text
    End Sub
    Private Sub SlotTxBx43_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotTxBx43.Leave
        SetupInfoTemp.SlotTxBx43 = SlotTxBx43.Text
    End Sub
    Private Sub SlotTxBx44_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotTxBx44.Leave
        SetupInfoTemp.SlotTxBx44 = SlotTxBx44.Text
    End Sub
    Private Sub SlotTxBx51_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotTxBx51.Leave
        SetupInfoTemp.SlotTxBx51 = SlotTxBx51.Text
    End Sub
    Private Sub SlotTxBx52_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotTxBx52.Leave
        SetupInfoTemp.SlotTxBx52 = SlotTxBx52.Text
    End Sub
    Private Sub SlotTxBx53_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotTxBx53.Leave
        SetupInfoTemp.SlotTxBx53 = SlotTxBx53.Text
    End Sub
    Private Sub SlotTxBx54_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotTxBx54.Leave
        SetupInfoTemp.SlotTxBx54 = SlotTxBx54.Text
    End Sub
    Private Sub SlotTxBx61_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotTxBx61.Leave
        SetupInfoTemp.SlotTxBx61 = SlotTxBx61.Text
    End Sub
    Private Sub SlotTxBx62_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotTxBx62.Leave
        SetupInfoTemp.SlotTxBx62 = SlotTxBx62.Text
    End Sub
    Private Sub SlotTxBx63_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotTxBx63.Leave
        SetupInfoTemp.SlotTxBx63 = SlotTxBx63.Text
    End Sub
    Private Sub SlotTxBx64_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlotTxBx64.Leave
        SetupInfoTemp.SlotTxBx64 = SlotTxBx64.Text
    End Sub
    ''' <summary>
    ''' Adds a degree sign to the on-screen text for the temperature units F and C, then
    ''' stores the unit into SetupInfoTemp.
    ''' </summary>
    Private Sub Units11_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Units11.Leave
        ' The store happens after the degree sign is added, so a first entry of "F" and a
        ' later Leave both save the degree form.
        ' Matching is exact and case-sensitive. "f", " F" or "F " stay as typed.
        If Units11.Text = "F" Then
            ' Chr takes characters above 127 from the system ANSI code page, so the glyph shown
            ' for 176 follows that code page.
            Units11.Text = Chr(176) & "F"
        End If
        ' This test sees the text that the F test may have just rewritten. "°F" never equals "C",
        ' so at most one of the two rewrites happens per Leave.
        If Units11.Text = "C" Then
            Units11.Text = Chr(176) & "C"
        End If
        ' Any other text, such as "K", "%" or an empty box, is stored as it is, so
        ' SetupInfoTemp.Units11 can hold free text as well as the two degree forms.
        SetupInfoTemp.Units11 = Units11.Text
    End Sub
    ''' <summary>
    ''' Same format-then-store rule as Units11. This applies to every units box below.
    ''' </summary>
    Private Sub Units12_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Units12.Leave
        If Units12.Text = "F" Then
            Units12.Text = Chr(176) & "F"
        End If
        If Units12.Text = "C" Then
            Units12.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units12 = Units12.Text
    End Sub
    Private Sub Units13_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Units13.Leave
        If Units13.Text = "F" Then
            Units13.Text = Chr(176) & "F"
        End If
        If Units13.Text = "C" Then
            Units13.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units13 = Units13.Text
    End Sub
    Private Sub Units14_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Units14.Leave
        If Units14.Text = "F" Then
            Units14.Text = Chr(176) & "F"
        End If
        If Units14.Text = "C" Then
            Units14.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units14 = Units14.Text
    End Sub
    Private Sub Units21_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Units21.Leave
        If Units21.Text = "F" Then
            Units21.Text = Chr(176) & "F"
        End If
        If Units21.Text = "C" Then
            Units21.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units21 = Units21.Text
    End Sub
    Private Sub Units22_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Units22.Leave
        If Units22.Text = "F" Then
            Units22.Text = Chr(176) & "F"
        End If
        If Units22.Text = "C" Then
            Units22.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units22 = Units22.Text
    End Sub
    Private Sub Units23_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Units23.Leave
        If Units23.Text = "F" Then
            Units23.Text = Chr(176) & "F"
        End If
        If Units23.Text = "C" Then
            Units23.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units23 = Units23.Text
    End Sub
    Private Sub Units24_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Units24.Leave
        If Units24.Text = "F" Then
            Units24.Text = Chr(176) & "F"
        End If
        If Units24.Text = "C" Then
            Units24.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units24 = Units24.Text
    End Sub
    Private Sub Units31_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Units31.Leave
        If Units31.Text = "F" Then
            Units31.Text = Chr(176) & "F"
        End If
        If Units31.Text = "C" Then
            Units31.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units31 = Units31.Text
    End Sub
    Private Sub Units32_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Units32.Leave
        If Units32.Text = "F" Then
            Units32.Text = Chr(176) & "F"
        End If
        If Units32.Text = "C" Then
            Units32.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units32 = Units32.Text
    End Sub
    Private Sub Units33_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Units33.Leave
        If Units33.Text = "F" Then
            Units33.Text = Chr(176) & "F"
        End If
        If Units33.Text = "C" Then
            Units33.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units33 = Units33.Text
    End Sub
    Private Sub Units34_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Units34.Leave
        If Units34.Text = "F" Then
            Units34.Text = Chr(176) & "F"
        End If
        If Units34.Text = "C" Then
            Units34.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units34 = Units34.Text
    End Sub
    Private Sub Units41_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Units41.Leave
        If Units41.Text = "F" Then
            Units41.Text = Chr(176) & "F"
        End If
        If Units41.Text = "C" Then
            Units41.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units41 = Units41.Text
    End Sub
    Private Sub Units42_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Units42.Leave
        If Units42.Text = "F" Then
            Units42.Text = Chr(176) & "F"
        End If
        If Units42.Text = "C" Then
            Units42.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units42 = Units42.Text
    End Sub
    Private Sub Units43_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Units43.Leave
        If Units43.Text = "F" Then
            Units43.Text = Chr(176) & "F"
        End If
        If Units43.Text = "C" Then
            Units43.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units43 = Units43.Text
    End Sub
    Private Sub Units44_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Units44.Leave
        If Units44.Text = "F" Then
            Units44.Text = Chr(176) & "F"
        End If
        If Units44.Text = "C" Then
            Units44.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units44 = Units44.Text
    End Sub
    Private Sub Units51_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Units51.Leave
        If Units51.Text = "F" Then
            Units51.Text = Chr(176) & "F"
        End If
        If Units51.Text = "C" Then
            Units51.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units51 = Units51.Text
    End Sub
    Private Sub Units52_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Units52.Leave
        If Units52.Text = "F" Then
            Units52.Text = Chr(176) & "F"
        End If
        If Units52.Text = "C" Then
            Units52.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units52 = Units52.Text
    End Sub
    Private Sub Units53_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Units53.Leave
        If Units53.Text = "F" Then
            Units53.Text = Chr(176) & "F"
        End If
        If Units53.Text = "C" Then
            Units53.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units53 = Units53.Text
    End Sub
    Private Sub Units54_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Units54.Leave
        If Units54.Text = "F" Then
            Units54.Text = Chr(176) & "F"
        End If
        If Units54.Text = "C" Then
            Units54.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units54 = Units54.Text
    End Sub
    Private Sub Units61_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Units61.Leave
        If Units61.Text = "F" Then
            Units61.Text = Chr(176) & "F"
        End If
        If Units61.Text = "C" Then
            Units61.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units61 = Units61.Text
    End Sub
    Private Sub Units62_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Units62.Leave
        If Units62.Text = "F" Then
            Units62.Text = Chr(176) & "F"
        End If
        If Units62.Text = "C" Then
            Units62.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units62 = Units62.Text
    End Sub
    Private Sub Units63_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Units63.Leave
        If Units63.Text = "F" Then
            Units63.Text = Chr(176) & "F"
        End If
        If Units63.Text = "C" Then
            Units63.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units63 = Units63.Text
    End Sub
    Private Sub Units64_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Units64.Leave
        If Units64.Text = "F" Then
            Units64.Text = Chr(176) & "F"
        End If
        If Units64.Text = "C" Then
            Units64.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units64 = Units64.Text
    End Sub
    ''' <summary>
    ''' Links loop 1 to a profile block setpoint when loop 1 is a cascade loop, and shows the link
    ''' in SPLbl1. The outer test needs three things: the box is checked, LoopLbl1 names a cascade
    ''' loop and IsLoaded is True. If any of them is false, including a check made while the form is
    ''' loading, control falls to the reset in the Else branch. Setpoints are tried from SP1 to SP4,
    ''' and only the first free one is considered. If that setpoint fails the YES and PV input test,
    ''' the box is cleared and the next setpoint is not tried.
    ''' </summary>
    Private Sub LP1CkBx_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LP1CkBx.CheckedChanged
        ' AcceptedSP becomes True once a setpoint is taken. It then makes every later setpoint
        ' block skip, so at most one setpoint is claimed per call.
        Dim AcceptedSP As Boolean = False
        If (LP1CkBx.Checked) And (LoopLbl1.Text.Contains("Cascade")) And (IsLoaded = True) Then
            ' SP1 counts as free when no other label claims it. SPLbl2 is matched without
            ' "Control", so loop 2 holding SP1 as a cascade loop also claims it.
            ' This block has no AcceptedSP test because AcceptedSP is always False at this
            ' point.
            If ((SPLbl2.Text.Contains("Loop is connected" & vbCrLf & "to SP1") = False) Or _
            (SPLbl2.Text.Contains("Cascade Loop is not connected"))) And _
            (SPLbl3.Text.Contains("Control Loop is connected" & vbCrLf & "to SP1") = False) And _
            (SPLbl4.Text.Contains("Control Loop is connected" & vbCrLf & "to SP1") = False) Then
                ' LPBtn1 must read exactly "YES", and the PVInputLbl with the same number as the
                ' setpoint must not read exactly "None". Both comparisons are case-sensitive.
                If (LPBtn1.Text = "YES") And (PVInputLbl1.Text <> "None") Then
                    ' Each setpoint writes its own ControlMain title field, PV1Title to PV4Title,
                    ' but the chosen setpoint number always goes to PV1Number. So the title field
                    ' depends on the setpoint, while the number field belongs to loop 1 and holds
                    ' 1 to 4.
                    ControlMain.PV1Title = CntrlTxBx1.Text
                    AcceptedSP = True
                    ' This text contains "Loop is connected" & vbCrLf & "to SP1", the same
                    ' substring that the SPLbl2 test above looks for. Changing the wording here or
                    ' in those tests stops them from matching each other.
                    SPLbl1.Text = "Cascade Loop is connected" & vbCrLf & "to SP1 of Profile Block"
                    ControlMain.PV1Number = 1
                Else
                    ' Clearing the box raises CheckedChanged again. That inner call goes to
                    ' the Else branch and may reset SPLbl1, and this call then ends.
                    LP1CkBx.Checked = False
                    Exit Sub
                End If
            End If
            ' Example: SPLbl3 holds "Control Loop is connected" & vbCrLf & "to SP1", so the SP1
            ' block was skipped and AcceptedSP is still False. If no label claims SP2, LPBtn1
            ' reads "YES" and PVInputLbl2 is not "None", then PV2Title takes CntrlTxBx1.Text,
            ' SPLbl1 names SP2 and PV1Number becomes 2.
            If ((SPLbl2.Text.Contains("Loop is connected" & vbCrLf & "to SP2") = False) Or _
            (SPLbl2.Text.Contains("Cascade Loop is not connected"))) And _
            (SPLbl3.Text.Contains("Control Loop is connected" & vbCrLf & "to SP2") = False) And _
            (SPLbl4.Text.Contains("Control Loop is connected" & vbCrLf & "to SP2") = False) And _
            (AcceptedSP = False) Then
                ' Control reaches this test only when another label claimed SP1. An accepted SP1
                ' sets AcceptedSP, and a rejected SP1 exits the handler.
                If (LPBtn1.Text = "YES") And (PVInputLbl2.Text <> "None") Then
                    ControlMain.PV2Title = CntrlTxBx1.Text
                    AcceptedSP = True
                    SPLbl1.Text = "Cascade Loop is connected" & vbCrLf & "to SP2 of Profile Block"
                    ControlMain.PV1Number = 2
                Else
                    ' Clearing the box here ends the search. SP3 and SP4 are not tried even if
                    ' they are free.
                    LP1CkBx.Checked = False
                    Exit Sub
                End If
            End If
            If ((SPLbl2.Text.Contains("Loop is connected" & vbCrLf & "to SP3") = False) Or _
            (SPLbl2.Text.Contains("Cascade Loop is not connected"))) And _
            (SPLbl3.Text.Contains("Control Loop is connected" & vbCrLf & "to SP3") = False) And _
            (SPLbl4.Text.Contains("Control Loop is connected" & vbCrLf & "to SP3") = False) And _
            (AcceptedSP = False) Then
                ' Reached only when other labels hold both SP1 and SP2 and none holds SP3.
                If (LPBtn1.Text = "YES") And (PVInputLbl3.Text <> "None") Then
                    ControlMain.PV3Title = CntrlTxBx1.Text
                    AcceptedSP = True
                    SPLbl1.Text = "Cascade Loop is connected" & vbCrLf & "to SP3 of Profile Block"
                    ControlMain.PV1Number = 3
                Else
                    LP1CkBx.Checked = False
                    Exit Sub
                End If
            End If
            ' If other labels claim all four setpoints, no block runs. The box stays checked,
            ' AcceptedSP stays False, and SPLbl1 and ControlMain are left as they were.
            If ((SPLbl2.Text.Contains("Loop is connected" & vbCrLf & "to SP4") = False) Or _
            (SPLbl2.Text.Contains("Cascade Loop is not connected"))) And _
            (SPLbl3.Text.Contains("Control Loop is connected" & vbCrLf & "to SP4") = False) And _
            (SPLbl4.Text.Contains("Control Loop is connected" & vbCrLf & "to SP4") = False) And _
            (AcceptedSP = False) Then
                If (LPBtn1.Text = "YES") And (PVInputLbl4.Text <> "None") Then
                    ControlMain.PV4Title = CntrlTxBx1.Text
                    AcceptedSP = True
                    SPLbl1.Text = "Cascade Loop is connected" & vbCrLf & "to SP4 of Profile Block"
                    ControlMain.PV1Number = 4
                Else
                    ' This is the last setpoint, so the handler ends here without an Exit Sub.
                    ' Clearing the box first runs the re-entrant call, which takes the Else
                    ' branch.
                    LP1CkBx.Checked = False
                End If
            End If
        Else
            ' A label that mentions "Control" is kept, so the reset replaces only cascade text or
            ' other text without that word. This branch changes SPLbl1 only. The ControlMain
            ' titles and PV1Number written earlier are not touched by this handler.
            If Not SPLbl1.Text.Contains("Control") Then
                SPLbl1.Text = "Cascade Loop is not connected" & vbCrLf & "to Profile Block"
            End If
        End If
    End Sub
End Class
