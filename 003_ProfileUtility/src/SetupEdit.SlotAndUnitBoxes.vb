Partial Public Class SetupEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validated fires only after focus leaves the box and validation succeeds. The main form's
    ''' title therefore changes at that point, not while typing. Each CntrlTxBx is paired with the
    ''' SPLbl of the same number.
    ''' </summary>
    Private Sub CntrlTxBx1_Validated(sender As Object, e As EventArgs) Handles CntrlTxBx1.Validated
        ' Routing depends on the label containing "is connected", a CR+LF pair (vbNewLine) and "to
        ' SP1". A label with a bare line feed or other wording matches neither check, and the
        ' typed name is then kept nowhere. Both checks always run, so a label matching both writes
        ' the name to PV1 and PV2.
        If SPLbl1.Text.Contains("is connected" & vbNewLine & "to SP1") = True Then
            ' The typed name goes to two stores in the same step: SetupInfoTemp.PV1Name, which
            ' this form edits, and ControlMain.PV1Title on the main form. Both are written
            ' together, so they hold the same text after each Validated. If one assignment changes
            ' without the other, the two can drift apart.
            SetupInfoTemp.PV1Name = CntrlTxBx1.Text
            ControlMain.PV1Title = CntrlTxBx1.Text
        End If
        ' This branch mirrors the SP1 branch above, writing PV2Name and PV2Title instead. For
        ' example, a label reading "Control Loop is connected" + CR+LF + "to SP2" fails the SP1
        ' check and passes this one, so only the PV2 pair changes.
        If SPLbl1.Text.Contains("is connected" & vbNewLine & "to SP2") = True Then
            SetupInfoTemp.PV2Name = CntrlTxBx1.Text
            ControlMain.PV2Title = CntrlTxBx1.Text
        End If
    End Sub
    ''' <summary>
    ''' Box 2 uses the same routing as box 1, driven by SPLbl2. When Setup_Load finds SPLbl3 and
    ''' SPLbl4 connected to SP1 and SP2, it rewrites SPLbl1 and SPLbl2 to "Cascade Loop is not
    ''' connected" + CR+LF + "to Profile Block". That text does not contain "is connected" as
    ''' adjacent words, nor "to SP1" or "to SP2", so a name typed afterwards in box 1 or 2 is stored
    ''' nowhere.
    ''' </summary>
    Private Sub CntrlTxBx2_Validated(sender As Object, e As EventArgs) Handles CntrlTxBx2.Validated
        If SPLbl2.Text.Contains("is connected" & vbNewLine & "to SP1") = True Then
            SetupInfoTemp.PV1Name = CntrlTxBx2.Text
            ControlMain.PV1Title = CntrlTxBx2.Text
        End If
        ' When SPLbl2 matches the SP2 text, this write names the second process value. It replaces
        ' whatever name another box stored there earlier.
        If SPLbl2.Text.Contains("is connected" & vbNewLine & "to SP2") = True Then
            SetupInfoTemp.PV2Name = CntrlTxBx2.Text
            ControlMain.PV2Title = CntrlTxBx2.Text
        End If
    End Sub
    ''' <summary>
    ''' In the case Setup_Load tests, SPLbl3 holds "Control Loop is connected" + vbCrLf + "to SP1".
    ''' vbNewLine is the same CR+LF pair, so the SP1 check here matches and a name typed in box 3
    ''' becomes PV1Name and PV1Title.
    ''' </summary>
    Private Sub CntrlTxBx3_Validated(sender As Object, e As EventArgs) Handles CntrlTxBx3.Validated
        If SPLbl3.Text.Contains("is connected" & vbNewLine & "to SP1") = True Then
            SetupInfoTemp.PV1Name = CntrlTxBx3.Text
            ControlMain.PV1Title = CntrlTxBx3.Text
        End If
        If SPLbl3.Text.Contains("is connected" & vbNewLine & "to SP2") = True Then
            SetupInfoTemp.PV2Name = CntrlTxBx3.Text
            ControlMain.PV2Title = CntrlTxBx3.Text
        End If
    End Sub
    ''' <summary>
    ''' Every box whose label points to the same setpoint writes the same pair, so the box validated
    ''' last decides the name. For example, if SPLbl2 and SPLbl4 both end with "to SP2", leaving box
    ''' 2 and then box 4 keeps box 4's text in PV2Name.
    ''' </summary>
    Private Sub CntrlTxBx4_Validated(sender As Object, e As EventArgs) Handles CntrlTxBx4.Validated
        If SPLbl4.Text.Contains("is connected" & vbNewLine & "to SP1") = True Then
            SetupInfoTemp.PV1Name = CntrlTxBx4.Text
            ControlMain.PV1Title = CntrlTxBx4.Text
        End If
        ' These writes happen only in Validated. If validation of box 4 is cancelled in
        ' Validating, Validated does not fire, and neither PV2Name nor PV2Title changes.
        If SPLbl4.Text.Contains("is connected" & vbNewLine & "to SP2") = True Then
            SetupInfoTemp.PV2Name = CntrlTxBx4.Text
            ControlMain.PV2Title = CntrlTxBx4.Text
        End If
    End Sub

    ''' <summary>
    ''' This runs on mouse capture change and on Click rather than CheckedChanged.
    ''' Setting Checked from code therefore never writes back to SetupInfoTemp. Each SlotCkBx handler
    ''' copies into the SetupInfoTemp member of the same name.
    ''' </summary>
    Private Sub SlotCkBx11_MouseCaptureChanged(sender As Object, e As EventArgs) Handles SlotCkBx11.MouseCaptureChanged, SlotCkBx11.Click
        ' The If/Else stores exactly the current Checked value. Both MouseCaptureChanged and Click
        ' can run this handler for one mouse action. Each run reads Checked at that moment, so
        ' whichever runs later decides what SetupInfoTemp holds.
        If SlotCkBx11.Checked = True Then
            SetupInfoTemp.SlotCkBx11 = True
        Else
            SetupInfoTemp.SlotCkBx11 = False
        End If
    End Sub
    ''' <summary>
    ''' Each SlotCkBx handler reads and writes only its own box and member. Renaming a box therefore
    ''' means changing the Handles clause, the Checked read and both member assignments together.
    ''' </summary>
    Private Sub SlotCkBx12_MouseCaptureChanged(sender As Object, e As EventArgs) Handles SlotCkBx12.MouseCaptureChanged, SlotCkBx12.Click
        If SlotCkBx12.Checked = True Then
            SetupInfoTemp.SlotCkBx12 = True
        Else
            SetupInfoTemp.SlotCkBx12 = False
        End If
    End Sub
    Private Sub SlotCkBx13_MouseCaptureChanged(sender As Object, e As EventArgs) Handles SlotCkBx13.MouseCaptureChanged, SlotCkBx13.Click
        If SlotCkBx13.Checked = True Then
            SetupInfoTemp.SlotCkBx13 = True
        Else
            SetupInfoTemp.SlotCkBx13 = False
        End If
    End Sub
    Private Sub SlotCkBx14_MouseCaptureChanged(sender As Object, e As EventArgs) Handles SlotCkBx14.MouseCaptureChanged, SlotCkBx14.Click
        If SlotCkBx14.Checked = True Then
            SetupInfoTemp.SlotCkBx14 = True
        Else
            SetupInfoTemp.SlotCkBx14 = False
        End If
    End Sub
    ''' <summary>
    ''' SlotCkBx21 to SlotCkBx24 repeat the same copy for their own members. No handler reads or
    ''' writes another box's member, so clicking one box never changes another box's stored flag
    ''' here.
    ''' </summary>
    Private Sub SlotCkBx21_MouseCaptureChanged(sender As Object, e As EventArgs) Handles SlotCkBx21.MouseCaptureChanged, SlotCkBx21.Click
        If SlotCkBx21.Checked = True Then
            SetupInfoTemp.SlotCkBx21 = True
        Else
            SetupInfoTemp.SlotCkBx21 = False
        End If
    End Sub
    Private Sub SlotCkBx22_MouseCaptureChanged(sender As Object, e As EventArgs) Handles SlotCkBx22.MouseCaptureChanged, SlotCkBx22.Click
        If SlotCkBx22.Checked = True Then
            SetupInfoTemp.SlotCkBx22 = True
        Else
            SetupInfoTemp.SlotCkBx22 = False
        End If
    End Sub
    Private Sub SlotCkBx23_MouseCaptureChanged(sender As Object, e As EventArgs) Handles SlotCkBx23.MouseCaptureChanged, SlotCkBx23.Click
        If SlotCkBx23.Checked = True Then
            SetupInfoTemp.SlotCkBx23 = True
        Else
            SetupInfoTemp.SlotCkBx23 = False
        End If
    End Sub
    Private Sub SlotCkBx24_MouseCaptureChanged(sender As Object, e As EventArgs) Handles SlotCkBx24.MouseCaptureChanged, SlotCkBx24.Click
        If SlotCkBx24.Checked = True Then
            SetupInfoTemp.SlotCkBx24 = True
        Else
            SetupInfoTemp.SlotCkBx24 = False
        End If
    End Sub

    Private Sub SlotCkBx31_MouseCaptureChanged(sender As Object, e As EventArgs) Handles SlotCkBx31.MouseCaptureChanged, SlotCkBx31.Click
        If SlotCkBx31.Checked = True Then
            SetupInfoTemp.SlotCkBx31 = True
        Else
            SetupInfoTemp.SlotCkBx31 = False
        End If
    End Sub
    Private Sub SlotCkBx32_MouseCaptureChanged(sender As Object, e As EventArgs) Handles SlotCkBx32.MouseCaptureChanged, SlotCkBx32.Click
        If SlotCkBx32.Checked = True Then
            SetupInfoTemp.SlotCkBx32 = True
        Else
            SetupInfoTemp.SlotCkBx32 = False
        End If
    End Sub
    Private Sub SlotCkBx33_MouseCaptureChanged(sender As Object, e As EventArgs) Handles SlotCkBx33.MouseCaptureChanged, SlotCkBx33.Click
        If SlotCkBx33.Checked = True Then
            SetupInfoTemp.SlotCkBx33 = True
        Else
            SetupInfoTemp.SlotCkBx33 = False
        End If
    End Sub
    Private Sub SlotCkBx34_MouseCaptureChanged(sender As Object, e As EventArgs) Handles SlotCkBx34.MouseCaptureChanged, SlotCkBx34.Click
        If SlotCkBx34.Checked = True Then
            SetupInfoTemp.SlotCkBx34 = True
        Else
            SetupInfoTemp.SlotCkBx34 = False
        End If
    End Sub
    Private Sub SlotCkBx41_MouseCaptureChanged(sender As Object, e As EventArgs) Handles SlotCkBx41.MouseCaptureChanged, SlotCkBx41.Click
        If SlotCkBx41.Checked = True Then
            SetupInfoTemp.SlotCkBx41 = True
        Else
            SetupInfoTemp.SlotCkBx41 = False
        End If
    End Sub
    Private Sub SlotCkBx42_MouseCaptureChanged(sender As Object, e As EventArgs) Handles SlotCkBx42.MouseCaptureChanged, SlotCkBx42.Click
        If SlotCkBx42.Checked = True Then
            SetupInfoTemp.SlotCkBx42 = True
        Else
            SetupInfoTemp.SlotCkBx42 = False
        End If
    End Sub
    Private Sub SlotCkBx43_MouseCaptureChanged(sender As Object, e As EventArgs) Handles SlotCkBx43.MouseCaptureChanged, SlotCkBx43.Click
        If SlotCkBx43.Checked = True Then
            SetupInfoTemp.SlotCkBx43 = True
        Else
            SetupInfoTemp.SlotCkBx43 = False
        End If
    End Sub
    ''' <summary>
    ''' Clicking SlotCkBx44 twice quickly toggles Checked twice. Each Click run stores the value at
    ''' its own moment, so after the second click the member again matches the box.
    ''' </summary>
    Private Sub SlotCkBx44_MouseCaptureChanged(sender As Object, e As EventArgs) Handles SlotCkBx44.MouseCaptureChanged, SlotCkBx44.Click
        If SlotCkBx44.Checked = True Then
            SetupInfoTemp.SlotCkBx44 = True
        Else
            SetupInfoTemp.SlotCkBx44 = False
        End If
    End Sub

    Private Sub SlotCkBx51_MouseCaptureChanged(sender As Object, e As EventArgs) Handles SlotCkBx51.MouseCaptureChanged, SlotCkBx51.Click
        If SlotCkBx51.Checked = True Then
            SetupInfoTemp.SlotCkBx51 = True
        Else
            SetupInfoTemp.SlotCkBx51 = False
        End If
    End Sub
    Private Sub SlotCkBx52_MouseCaptureChanged(sender As Object, e As EventArgs) Handles SlotCkBx52.MouseCaptureChanged, SlotCkBx52.Click
        If SlotCkBx52.Checked = True Then
            SetupInfoTemp.SlotCkBx52 = True
        Else
            SetupInfoTemp.SlotCkBx52 = False
        End If
    End Sub
    Private Sub SlotCkBx53_MouseCaptureChanged(sender As Object, e As EventArgs) Handles SlotCkBx53.MouseCaptureChanged, SlotCkBx53.Click
        If SlotCkBx53.Checked = True Then
            SetupInfoTemp.SlotCkBx53 = True
        Else
            SetupInfoTemp.SlotCkBx53 = False
        End If
    End Sub
    Private Sub SlotCkBx54_MouseCaptureChanged(sender As Object, e As EventArgs) Handles SlotCkBx54.MouseCaptureChanged, SlotCkBx54.Click
        If SlotCkBx54.Checked = True Then
            SetupInfoTemp.SlotCkBx54 = True
        Else
            SetupInfoTemp.SlotCkBx54 = False
        End If
    End Sub

    ''' <summary>
    ''' SlotCkBx61 to SlotCkBx64 close the set of twenty-four slot handlers. Each handler writes its
    ''' flag only in response to a user action on its box.
    ''' </summary>
    Private Sub SlotCkBx61_MouseCaptureChanged(sender As Object, e As EventArgs) Handles SlotCkBx61.MouseCaptureChanged, SlotCkBx61.Click
        If SlotCkBx61.Checked = True Then
            SetupInfoTemp.SlotCkBx61 = True
        Else
            SetupInfoTemp.SlotCkBx61 = False
        End If
    End Sub
    Private Sub SlotCkBx62_MouseCaptureChanged(sender As Object, e As EventArgs) Handles SlotCkBx62.MouseCaptureChanged, SlotCkBx62.Click
        If SlotCkBx62.Checked = True Then
            SetupInfoTemp.SlotCkBx62 = True
        Else
            SetupInfoTemp.SlotCkBx62 = False
        End If
    End Sub
    Private Sub SlotCkBx63_MouseCaptureChanged(sender As Object, e As EventArgs) Handles SlotCkBx63.MouseCaptureChanged, SlotCkBx63.Click
        If SlotCkBx63.Checked = True Then
            SetupInfoTemp.SlotCkBx63 = True
        Else
            SetupInfoTemp.SlotCkBx63 = False
        End If
    End Sub
    Private Sub SlotCkBx64_MouseCaptureChanged(sender As Object, e As EventArgs) Handles SlotCkBx64.MouseCaptureChanged, SlotCkBx64.Click
        If SlotCkBx64.Checked = True Then
            SetupInfoTemp.SlotCkBx64 = True
        Else
            SetupInfoTemp.SlotCkBx64 = False
        End If
    End Sub

    ''' <summary>
    ''' SetupInit gets the same two arguments here as in Setup_Load. Unlike Setup_Load, no
    ''' Configure.F4TValues call follows it, so a tab switch refreshes only what SetupInit itself
    ''' sets.
    ''' </summary>
    Private Sub SetupTab_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SetupTab.SelectedIndexChanged
        ' SetupEditInit.SetupInit re-runs on every tab switch, with the same SetupInfoTemp and
        ' this form.
        SetupEditInit.SetupInit(SetupInfoTemp, Me)
    End Sub

    ''' <summary>
    ''' The degree sign is added before the text is stored, so SetupInfoTemp.Units11 gets "°F" as
    ''' the box shows, however many times the box was left. Every Units handler below follows
    ''' the same order.
    ''' </summary>
    Private Sub Units11_Leave(sender As Object, e As EventArgs) Handles Units11.Leave
        ' Only an exact, case-sensitive "F" or "C" gets the sign; "f", " F" or "°F" stay as typed.
        ' The two checks cannot both match. Chr maps 176 through the current ANSI code page, which
        ' gives the degree sign on code page 1252.
        If Units11.Text = "F" Then
            ' Assigning Text here does not raise Leave again, because focus has already moved
            ' away. Examples: "C" becomes "°C" and is stored; "°C" typed directly is stored
            ' unchanged; "c" or "C " is stored as typed, with no sign.
            Units11.Text = Chr(176) & "F"
        End If
        If Units11.Text = "C" Then
            Units11.Text = Chr(176) & "C"
        End If
        ' The store runs on each Leave, even when nothing was edited, so the member matches the
        ' box whenever focus has just left it. Text changed in the box is not copied until a later
        ' Leave.
        SetupInfoTemp.Units11 = Units11.Text
    End Sub

    ''' <summary>
    ''' None of the twenty-four Units handlers calls a shared routine. A change to the conversion,
    ''' for example accepting lower case, has to be made in each handler separately.
    ''' </summary>
    Private Sub Units12_Leave(sender As Object, e As EventArgs) Handles Units12.Leave
        If Units12.Text = "F" Then
            Units12.Text = Chr(176) & "F"
        End If
        If Units12.Text = "C" Then
            Units12.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units12 = Units12.Text
    End Sub
    Private Sub Units13_Leave(sender As Object, e As EventArgs) Handles Units13.Leave
        If Units13.Text = "F" Then
            Units13.Text = Chr(176) & "F"
        End If
        If Units13.Text = "C" Then
            Units13.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units13 = Units13.Text
    End Sub
    Private Sub Units14_Leave(sender As Object, e As EventArgs) Handles Units14.Leave
        If Units14.Text = "F" Then
            Units14.Text = Chr(176) & "F"
        End If
        If Units14.Text = "C" Then
            Units14.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units14 = Units14.Text
    End Sub

    ''' <summary>
    ''' Units21 to Units24 each store into the SetupInfoTemp member with their own number. When a
    ''' handler is copied, the box name must be updated in the Handles clause, both tests, both
    ''' assignments and the store. Otherwise one box's text lands in another box's member.
    ''' </summary>
    Private Sub Units21_Leave(sender As Object, e As EventArgs) Handles Units21.Leave
        If Units21.Text = "F" Then
            Units21.Text = Chr(176) & "F"
        End If
        If Units21.Text = "C" Then
            Units21.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units21 = Units21.Text
    End Sub
    Private Sub Units22_Leave(sender As Object, e As EventArgs) Handles Units22.Leave
        If Units22.Text = "F" Then
            Units22.Text = Chr(176) & "F"
        End If
        If Units22.Text = "C" Then
            Units22.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units22 = Units22.Text
    End Sub
    Private Sub Units23_Leave(sender As Object, e As EventArgs) Handles Units23.Leave
        If Units23.Text = "F" Then
            Units23.Text = Chr(176) & "F"
        End If
        If Units23.Text = "C" Then
            Units23.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units23 = Units23.Text
    End Sub
    Private Sub Units24_Leave(sender As Object, e As EventArgs) Handles Units24.Leave
        If Units24.Text = "F" Then
            Units24.Text = Chr(176) & "F"
        End If
        If Units24.Text = "C" Then
            Units24.Text = Chr(176) & "C"
        End If
        ' The store overwrites whatever SetupInfoTemp.Units24 held before, including any value
        ' placed there earlier during load.
        SetupInfoTemp.Units24 = Units24.Text
    End Sub

    Private Sub Units31_Leave(sender As Object, e As EventArgs) Handles Units31.Leave
        If Units31.Text = "F" Then
            Units31.Text = Chr(176) & "F"
        End If
        If Units31.Text = "C" Then
            Units31.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units31 = Units31.Text
    End Sub
    Private Sub Units32_Leave(sender As Object, e As EventArgs) Handles Units32.Leave
        If Units32.Text = "F" Then
            Units32.Text = Chr(176) & "F"
        End If
        If Units32.Text = "C" Then
            Units32.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units32 = Units32.Text
    End Sub
    Private Sub Units33_Leave(sender As Object, e As EventArgs) Handles Units33.Leave
        If Units33.Text = "F" Then
            Units33.Text = Chr(176) & "F"
        End If
        If Units33.Text = "C" Then
            Units33.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units33 = Units33.Text
    End Sub
    Private Sub Units34_Leave(sender As Object, e As EventArgs) Handles Units34.Leave
        If Units34.Text = "F" Then
            Units34.Text = Chr(176) & "F"
        End If
        If Units34.Text = "C" Then
            Units34.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units34 = Units34.Text
    End Sub

    Private Sub Units41_Leave(sender As Object, e As EventArgs) Handles Units41.Leave
        If Units41.Text = "F" Then
            Units41.Text = Chr(176) & "F"
        End If
        If Units41.Text = "C" Then
            Units41.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units41 = Units41.Text
    End Sub
    Private Sub Units42_Leave(sender As Object, e As EventArgs) Handles Units42.Leave
        If Units42.Text = "F" Then
            Units42.Text = Chr(176) & "F"
        End If
        If Units42.Text = "C" Then
            Units42.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units42 = Units42.Text
    End Sub
    Private Sub Units43_Leave(sender As Object, e As EventArgs) Handles Units43.Leave
        If Units43.Text = "F" Then
            Units43.Text = Chr(176) & "F"
        End If
        If Units43.Text = "C" Then
            Units43.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units43 = Units43.Text
    End Sub
    Private Sub Units44_Leave(sender As Object, e As EventArgs) Handles Units44.Leave
        If Units44.Text = "F" Then
            Units44.Text = Chr(176) & "F"
        End If
        If Units44.Text = "C" Then
            Units44.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units44 = Units44.Text
    End Sub

    Private Sub Units51_Leave(sender As Object, e As EventArgs) Handles Units51.Leave
        If Units51.Text = "F" Then
            Units51.Text = Chr(176) & "F"
        End If
        If Units51.Text = "C" Then
            Units51.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units51 = Units51.Text
    End Sub
    Private Sub Units52_Leave(sender As Object, e As EventArgs) Handles Units52.Leave
        If Units52.Text = "F" Then
            Units52.Text = Chr(176) & "F"
        End If
        If Units52.Text = "C" Then
            Units52.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units52 = Units52.Text
    End Sub
    Private Sub Units53_Leave(sender As Object, e As EventArgs) Handles Units53.Leave
        If Units53.Text = "F" Then
            Units53.Text = Chr(176) & "F"
        End If
        If Units53.Text = "C" Then
            Units53.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units53 = Units53.Text
    End Sub
    Private Sub Units54_Leave(sender As Object, e As EventArgs) Handles Units54.Leave
        If Units54.Text = "F" Then
            Units54.Text = Chr(176) & "F"
        End If
        If Units54.Text = "C" Then
            Units54.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units54 = Units54.Text
    End Sub

    Private Sub Units61_Leave(sender As Object, e As EventArgs) Handles Units61.Leave
        If Units61.Text = "F" Then
            Units61.Text = Chr(176) & "F"
        End If
        If Units61.Text = "C" Then
            Units61.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units61 = Units61.Text
    End Sub
    Private Sub Units62_Leave(sender As Object, e As EventArgs) Handles Units62.Leave
        If Units62.Text = "F" Then
            Units62.Text = Chr(176) & "F"
        End If
        If Units62.Text = "C" Then
            Units62.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units62 = Units62.Text
    End Sub
    Private Sub Units63_Leave(sender As Object, e As EventArgs) Handles Units63.Leave
        If Units63.Text = "F" Then
            Units63.Text = Chr(176) & "F"
        End If
        If Units63.Text = "C" Then
            Units63.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units63 = Units63.Text
    End Sub
    ''' <summary>
    ''' Units64 closes the set. Like every Units handler, it writes SetupInfoTemp only on Leave.
    ''' Code that reads SetupInfoTemp.Units64 while the box still has focus therefore sees the
    ''' previous value.
    ''' </summary>
    Private Sub Units64_Leave(sender As Object, e As EventArgs) Handles Units64.Leave
        If Units64.Text = "F" Then
            Units64.Text = Chr(176) & "F"
        End If
        If Units64.Text = "C" Then
            Units64.Text = Chr(176) & "C"
        End If
        SetupInfoTemp.Units64 = Units64.Text
    End Sub

    ''' <summary>
    ''' Setup_Load assigns AnalogScaleCmBx.SelectedIndex, which raises this handler whenever the
    ''' index changes. For example, with a stored AnalogScale of -1, Setup_Load selects index 0 and
    ''' this handler stores 0. The next load then restores index 0 instead of taking the -1
    ''' fallback.
    ''' </summary>
    Private Sub AnalogScaleCmBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles AnalogScaleCmBx.SelectedIndexChanged
        ' The raw index is stored, which is -1 when nothing is selected. No chart setting is
        ' changed here for this value.
        SetupInfoTemp.AnalogScale = AnalogScaleCmBx.SelectedIndex
    End Sub

    ''' <summary>
    ''' Setup_Load sets this box right after AnalogScaleCmBx, so the chart's Y-axis formats are set
    ''' during load as well as on user changes. This happens only when the assigned index differs
    ''' from the current one. If it is the same, no event fires and the chart keeps its format.
    ''' </summary>
    Private Sub InputScaleCmBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles InputScaleCmBx.SelectedIndexChanged
        SetupInfoTemp.InputScale = InputScaleCmBx.SelectedIndex
        ' The index sets the decimal places on both the primary and secondary Y axes of the first
        ' chart area, from 0 for none to 3 for three. For example, index 2 gives two decimals, so
        ' 12.3456 reads as 12.35.
        Select Case InputScaleCmBx.SelectedIndex
            Case 0
                ' Only ChartAreas(0) is changed; any other chart area keeps its own label format.
                ' Both axes get the same string, so primary and secondary Y labels show equal
                ' precision.
                ControlMain.Chart1.ChartAreas(0).AxisY.LabelStyle.Format = "{0}"
                ControlMain.Chart1.ChartAreas(0).AxisY2.LabelStyle.Format = "{0}"
            Case 1
                ' Case 1 gives one decimal, so 12.3456 reads as 12.3 and 7 reads as 7.0.
                ControlMain.Chart1.ChartAreas(0).AxisY.LabelStyle.Format = "{0.0}"
                ControlMain.Chart1.ChartAreas(0).AxisY2.LabelStyle.Format = "{0.0}"
            Case 2
                ControlMain.Chart1.ChartAreas(0).AxisY.LabelStyle.Format = "{0.00}"
                ControlMain.Chart1.ChartAreas(0).AxisY2.LabelStyle.Format = "{0.00}"
            ' Case 3 gives the finest format handled here; with it, 12.3456 reads as 12.346 on
            ' both axes.
            Case 3
                ControlMain.Chart1.ChartAreas(0).AxisY.LabelStyle.Format = "{0.000}"
                ControlMain.Chart1.ChartAreas(0).AxisY2.LabelStyle.Format = "{0.000}"
            ' Index -1 (no selection) or any item added past index 3 keeps the previous axis
            ' format, although the index is still stored above.
            Case Else
        End Select
    End Sub

End Class
