Imports System.Runtime.ConstrainedExecution
Imports System.Security.Permissions
Imports Profile.Utility.AddText
Imports Profile.Utility.DataLogSetupTemp
Imports Profile.Utility.DataLogSettings
Imports Profile.Utility.SetupInfoTemp
Imports Profile.Utility.ReportSettingsTemp

Partial Public Class Analog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load handler for the analog window. It restores the saved window size and position, then
    ''' places, sizes and colours the labels of each enabled slot. Slots are numbered by row and
    ''' column, six rows of four, 11 through 64. Each slot has three labels: a name label (AInLbl),
    ''' a value label (AinValueLbl) and a unit label (UnitLbl). Most steps sit inside one outer Try
    ''' with an empty Catch. If any step throws, every later layout step is skipped, but the context
    ''' menu wiring after the Try still runs.
    ''' </summary>
    Private Sub Analog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' isLoaded and isInitialLoad are True only while this handler runs. They are cleared again
        ' at the end, once the context menu has been wired.
        isLoaded = True
        ' Edit mode is cleared on every load, whatever an earlier use of this form instance left
        ' in the flag, so the window opens in its normal display state. The EditMenu context item,
        ' which the end of this handler wires to EditModeBtn_Click, is attached even when the
        ' layout steps inside the Try fail.
        isEditMode = False
        isInitialLoad = True

        Try
            ' DisableLabelInteraction is the first step inside the Try, ahead of hiding, scaling
            ' and placement. If it throws, every label keeps the text, size and position the
            ' designer gave it, and the caption is not changed. Control then passes straight to
            ' the empty Catch and on to the menu wiring.
            DisableLabelInteraction()
            ' Text is read here, before the caption is rebuilt from the controller name further
            ' down, so SelectForm.Used receives the caption as it stands when loading starts.
            ' SetupInfoTemp is one of its arguments. Every setting the layout below reads is read
            ' after this call returns, and the font-size fallbacks below write back into that same
            ' SetupInfoTemp.
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, UnitAnalog, Database, ReportSettingsTemp, Tolerance, PidSets)

            ' Labels are hidden while every control is scaled and shown again afterwards. Their
            ' final visibility is set further down, per slot.
            HideAllLabelsTemporarily()
            rs.FindAllControls(Me)
            ' This local is a Size named ClientRectangle, not the form's ClientRectangle property.
            ' It holds the scaled outer size. For example, a width of 800 with a widthScale of
            ' 1.25 becomes 1000.
            Dim ClientRectangle = New Size(Size.Width * MainStartup.widthScale, Height * MainStartup.heightScale)
            ' This call must come before Size is assigned on the next line. Width and Height are
            ' read here as the unscaled values that the controls are scaled from.
            rs.ResizeAllControls(Me, Width, Height, ClientRectangle)
            ' From this line on, Width and Height read back the scaled size. If saved geometry is
            ' found just below, the stored size replaces it, so the scale factors only decide the
            ' window size on a load with no saved top value. For example, an 800 by 600 form with
            ' both scales at 1.25 opens at 1000 by 750 when nothing is saved.
            Size = ClientRectangle
            ' ShowAllLabelsAfterResize runs before the per-slot hiding below, so any slot label it
            ' shows is hidden again unless its slot is enabled. The controller name label is in
            ' none of the hide lists, and no later line of this handler sets its visibility, so it
            ' keeps whatever visibility it has after this call.
            ShowAllLabelsAfterResize()
            ' TopMost keeps this window above every window that is not itself topmost, including
            ' the program's other ordinary forms.
            TopMost = True
            ' With AutoScroll on, a visible label that lies beyond the client area gives the form
            ' scroll bars instead of being cut off. The scroll reset near the end of the Try only
            ' has an effect when such scroll bars exist; it moves them back to the top-left
            ' corner.
            AutoScroll = True

            ' Fallback minimum. It is replaced below whenever saved geometry or the label layout
            ' calls for a larger one.
            MinimumSize = New Size(100, 100)

            ' Saved geometry is applied only when a top value is stored and is not zero. A window
            ' saved exactly at Top = 0 is treated as having no saved geometry and keeps its scaled
            ' size.
            If SetupInfoTemp.AnalogFormTop IsNot Nothing And SetupInfoTemp.AnalogFormTop <> 0 Then
                ' The stored width and height are copied into locals, so the 200 by 150 floor
                ' below changes only the size applied now and never the stored settings. The font
                ' sizes further down work differently: they are written back into SetupInfoTemp
                ' when they are 0.
                Dim newWidth As Integer = SetupInfoTemp.AnalogFormW
                Dim newHeight As Integer = SetupInfoTemp.AnalogFormH
                ' The saved size is floored at 200 by 150. For example, a saved 180 by 400 becomes
                ' 200 by 400.
                If newWidth < 200 Then newWidth = 200
                If newHeight < 150 Then newHeight = 150
                ' The minimum size is set to the saved size, so the user cannot shrink the window
                ' below the size it was saved at.
                cachedMinimumSize = New System.Drawing.Size(newWidth, newHeight)
                ' Raising MinimumSize above the current size already grows the form to at least
                ' this size. The Width and Height lines that follow then set it exactly, so the
                ' form is never left between the old minimum and the saved size.
                MinimumSize = cachedMinimumSize
                ' The saved size is applied as stored and is not multiplied by widthScale or
                ' heightScale, so the scaled size set earlier is simply overwritten. For example,
                ' a window saved at 900 by 500 reopens at 900 by 500, whatever the scale factors
                ' are.
                Width = newWidth
                Height = newHeight
                ' Left and Top come straight from the settings. Only Top was tested in the
                ' condition above, so Left is applied as stored, even if it is 0 or negative. Top
                ' is set last, and on this path it is never 0.
                Left = SetupInfoTemp.AnalogFormLeft
                Top = SetupInfoTemp.AnalogFormTop
            End If

            ' The controller name label gets its text here, but its font, position and colour are
            ' set only after all 24 slots. A failure in any slot block therefore leaves this text
            ' shown in the label's earlier font and at its earlier position.
            F4TNameLbl.Text = SetupInfoTemp.F4tName
            Text = SetupInfoTemp.F4tName & " Analog Inputs"
            ' MouseLabel is pointed at slot 11's name label before anything is known about which
            ' slots are enabled. It holds that label even when slot 11 is disabled and hidden
            ' further down.
            MouseLabel = AInLbl11

            ' Unit and name texts are copied for all 24 slots, whether enabled or not. Only
            ' visibility, set below, decides what is shown.
            UnitLbl11.Text = SetupInfoTemp.Units11
            UnitLbl12.Text = SetupInfoTemp.Units12
            UnitLbl13.Text = SetupInfoTemp.Units13
            UnitLbl14.Text = SetupInfoTemp.Units14
            UnitLbl21.Text = SetupInfoTemp.Units21
            UnitLbl22.Text = SetupInfoTemp.Units22
            UnitLbl23.Text = SetupInfoTemp.Units23
            UnitLbl24.Text = SetupInfoTemp.Units24
            UnitLbl31.Text = SetupInfoTemp.Units31
            UnitLbl32.Text = SetupInfoTemp.Units32
            UnitLbl33.Text = SetupInfoTemp.Units33
            UnitLbl34.Text = SetupInfoTemp.Units34
            UnitLbl41.Text = SetupInfoTemp.Units41
            UnitLbl42.Text = SetupInfoTemp.Units42
            UnitLbl43.Text = SetupInfoTemp.Units43
            UnitLbl44.Text = SetupInfoTemp.Units44
            UnitLbl51.Text = SetupInfoTemp.Units51
            UnitLbl52.Text = SetupInfoTemp.Units52
            UnitLbl53.Text = SetupInfoTemp.Units53
            UnitLbl54.Text = SetupInfoTemp.Units54
            UnitLbl61.Text = SetupInfoTemp.Units61
            UnitLbl62.Text = SetupInfoTemp.Units62
            UnitLbl63.Text = SetupInfoTemp.Units63
            UnitLbl64.Text = SetupInfoTemp.Units64

            ' The name labels are filled from the SlotTxBx settings with the matching suffix. The
            ' value labels get no Text anywhere in this handler. They keep whatever text they
            ' already hold, and only their font, position, colour and visibility are set below.
            AInLbl11.Text = SetupInfoTemp.SlotTxBx11
            AInLbl12.Text = SetupInfoTemp.SlotTxBx12
            AInLbl13.Text = SetupInfoTemp.SlotTxBx13
            AInLbl14.Text = SetupInfoTemp.SlotTxBx14
            AInLbl21.Text = SetupInfoTemp.SlotTxBx21
            AInLbl22.Text = SetupInfoTemp.SlotTxBx22
            AInLbl23.Text = SetupInfoTemp.SlotTxBx23
            AInLbl24.Text = SetupInfoTemp.SlotTxBx24
            AInLbl31.Text = SetupInfoTemp.SlotTxBx31
            AInLbl32.Text = SetupInfoTemp.SlotTxBx32
            AInLbl33.Text = SetupInfoTemp.SlotTxBx33
            AInLbl34.Text = SetupInfoTemp.SlotTxBx34
            AInLbl41.Text = SetupInfoTemp.SlotTxBx41
            AInLbl42.Text = SetupInfoTemp.SlotTxBx42
            AInLbl43.Text = SetupInfoTemp.SlotTxBx43
            AInLbl44.Text = SetupInfoTemp.SlotTxBx44
            AInLbl51.Text = SetupInfoTemp.SlotTxBx51
            AInLbl52.Text = SetupInfoTemp.SlotTxBx52
            AInLbl53.Text = SetupInfoTemp.SlotTxBx53
            AInLbl54.Text = SetupInfoTemp.SlotTxBx54
            AInLbl61.Text = SetupInfoTemp.SlotTxBx61
            AInLbl62.Text = SetupInfoTemp.SlotTxBx62
            AInLbl63.Text = SetupInfoTemp.SlotTxBx63
            AInLbl64.Text = SetupInfoTemp.SlotTxBx64

            ' Every slot label starts hidden, and only slots whose SlotCkBx is True are made
            ' visible again. The minimum-size scan below counts only visible labels, so disabled
            ' slots never enlarge the window.
            AInLbl11.Visible = False
            AInLbl12.Visible = False
            AInLbl13.Visible = False
            AInLbl14.Visible = False
            AInLbl21.Visible = False
            AInLbl22.Visible = False
            AInLbl23.Visible = False
            AInLbl24.Visible = False
            AInLbl31.Visible = False
            AInLbl32.Visible = False
            AInLbl33.Visible = False
            AInLbl34.Visible = False
            AInLbl41.Visible = False
            AInLbl42.Visible = False
            AInLbl43.Visible = False
            AInLbl44.Visible = False
            AInLbl51.Visible = False
            AInLbl52.Visible = False
            AInLbl53.Visible = False
            AInLbl54.Visible = False
            AInLbl61.Visible = False
            AInLbl62.Visible = False
            AInLbl63.Visible = False
            AInLbl64.Visible = False
            UnitLbl11.Visible = False
            UnitLbl12.Visible = False
            UnitLbl13.Visible = False
            UnitLbl14.Visible = False
            UnitLbl21.Visible = False
            UnitLbl22.Visible = False
            UnitLbl23.Visible = False
            UnitLbl24.Visible = False
            UnitLbl31.Visible = False
            UnitLbl32.Visible = False
            UnitLbl33.Visible = False
            UnitLbl34.Visible = False
            UnitLbl41.Visible = False
            UnitLbl42.Visible = False
            UnitLbl43.Visible = False
            UnitLbl44.Visible = False
            UnitLbl51.Visible = False
            UnitLbl52.Visible = False
            UnitLbl53.Visible = False
            UnitLbl54.Visible = False
            UnitLbl61.Visible = False
            UnitLbl62.Visible = False
            UnitLbl63.Visible = False
            UnitLbl64.Visible = False
            AinValueLbl11.Visible = False
            AinValueLbl12.Visible = False
            AinValueLbl13.Visible = False
            AinValueLbl14.Visible = False
            AinValueLbl21.Visible = False
            AinValueLbl22.Visible = False
            AinValueLbl23.Visible = False
            AinValueLbl24.Visible = False
            AinValueLbl31.Visible = False
            AinValueLbl32.Visible = False
            AinValueLbl33.Visible = False
            AinValueLbl34.Visible = False
            AinValueLbl41.Visible = False
            AinValueLbl42.Visible = False
            AinValueLbl43.Visible = False
            AinValueLbl44.Visible = False
            AinValueLbl51.Visible = False
            AinValueLbl52.Visible = False
            AinValueLbl53.Visible = False
            AinValueLbl54.Visible = False
            AinValueLbl61.Visible = False
            AinValueLbl62.Visible = False
            AinValueLbl63.Visible = False
            AinValueLbl64.Visible = False

            ' Default positions are laid down first. Enabled slots then overwrite them with their
            ' saved positions, and disabled slots keep the defaults.
            SetDefaultLabelPositions()

            ' Slot 11. Every other slot block repeats these steps with its own row and column
            ' suffix.
            If SetupInfoTemp.SlotCkBx11 = True Then
                ' The saved positions of all three labels in the slot are checked, by control
                ' name, before they are applied below.
                ValidateSavedPosition(SetupInfoTemp.AInLeftPos11, SetupInfoTemp.AInTopPos11, "AInLbl11")
                ValidateSavedPosition(SetupInfoTemp.AinValueLeftPos11, SetupInfoTemp.AinValueTopPos11, "AinValueLbl11")
                ValidateSavedPosition(SetupInfoTemp.AinUnitLeftPos11, SetupInfoTemp.AinUnitTopPos11, "UnitLbl11")
                ' A stored font size of 0 means no size was saved. The label's current size is
                ' used instead and written back into SetupInfoTemp, so the setting itself now
                ' holds a real size.
                If SetupInfoTemp.AInFontSize11 = 0 Then SetupInfoTemp.AInFontSize11 = AInLbl11.Font.Size
                ' The size is rounded to a whole number with CInt, which rounds halves to even:
                ' 8.25 gives 8, 8.5 gives 8 and 9.5 gives 10. A size that rounds to 0 or below
                ' makes the Font constructor throw, and the outer Catch then skips every later
                ' layout step. The family is always Microsoft Sans Serif and the style is regular.
                AInLbl11.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AInFontSize11))
                ' The saved Left and Top overwrite both the default position from
                ' SetDefaultLabelPositions and whatever position the earlier resize step produced.
                ' They are used without widthScale or heightScale, unlike the form size computed
                ' at the start.
                AInLbl11.Left = SetupInfoTemp.AInLeftPos11
                AInLbl11.Top = SetupInfoTemp.AInTopPos11
                ' All three labels of a slot take their colour from the same AInColor setting.
                ' There is no separate colour for the value or unit label.
                AInLbl11.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor11)
                ' Once Visible is True, this label counts in the minimum-size loop below. If a
                ' later step of the same slot throws, the name label stays shown while the slot's
                ' value and unit labels stay hidden, because they are made visible only further
                ' down the block.
                AInLbl11.Visible = True

                ' The value label falls back to its own current font size, independent of the name
                ' label's size.
                If SetupInfoTemp.AinValueFontSize11 = 0 Then SetupInfoTemp.AinValueFontSize11 = AinValueLbl11.Font.Size
                AinValueLbl11.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinValueFontSize11))
                ' Each label has its own Left and Top settings. Moving the name label in the saved
                ' layout therefore does not carry the value or unit label with it, and the three
                ' can end up far apart or overlapping.
                AinValueLbl11.Left = SetupInfoTemp.AinValueLeftPos11
                AinValueLbl11.Top = SetupInfoTemp.AinValueTopPos11
                ' Same colour source as the name label, AInColor11.
                AinValueLbl11.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor11)
                AinValueLbl11.Visible = True


                ' The unit label also falls back to its own current font size.
                If SetupInfoTemp.AinUnitFontSize11 = 0 Then SetupInfoTemp.AinUnitFontSize11 = UnitLbl11.Font.Size
                UnitLbl11.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinUnitFontSize11))
                UnitLbl11.Left = SetupInfoTemp.AinUnitLeftPos11
                UnitLbl11.Top = SetupInfoTemp.AinUnitTopPos11
                ' Same colour source as the name label, AInColor11.
                UnitLbl11.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor11)
                UnitLbl11.Visible = True
            End If
            ' Slot 12, same steps as slot 11.
            If SetupInfoTemp.SlotCkBx12 = True Then
                ' Slots do not depend on one another. Slot 12 can be enabled while slot 11 is off,
                ' and then only slot 12's labels are shown, at their saved positions, with slot
                ' 11's labels hidden and left at their defaults.
                ValidateSavedPosition(SetupInfoTemp.AInLeftPos12, SetupInfoTemp.AInTopPos12, "AInLbl12")
                ValidateSavedPosition(SetupInfoTemp.AinValueLeftPos12, SetupInfoTemp.AinValueTopPos12, "AinValueLbl12")
                ValidateSavedPosition(SetupInfoTemp.AinUnitLeftPos12, SetupInfoTemp.AinUnitTopPos12, "UnitLbl12")
                ' Worked case of the fallback: with AInFontSize12 at 0 and a current label font of
                ' 8.25, the setting becomes 8.25 and the next line builds the font at CInt(8.25),
                ' which is 8. The stored size and the shown size can therefore differ by up to
                ' half a point.
                If SetupInfoTemp.AInFontSize12 = 0 Then SetupInfoTemp.AInFontSize12 = AInLbl12.Font.Size
                AInLbl12.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AInFontSize12))
                AInLbl12.Left = SetupInfoTemp.AInLeftPos12
                AInLbl12.Top = SetupInfoTemp.AInTopPos12
                AInLbl12.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor12)
                AInLbl12.Visible = True


                If SetupInfoTemp.AinValueFontSize12 = 0 Then SetupInfoTemp.AinValueFontSize12 = AinValueLbl12.Font.Size
                AinValueLbl12.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinValueFontSize12))
                AinValueLbl12.Left = SetupInfoTemp.AinValueLeftPos12
                AinValueLbl12.Top = SetupInfoTemp.AinValueTopPos12
                AinValueLbl12.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor12)
                AinValueLbl12.Visible = True


                If SetupInfoTemp.AinUnitFontSize12 = 0 Then SetupInfoTemp.AinUnitFontSize12 = UnitLbl12.Font.Size
                UnitLbl12.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinUnitFontSize12))
                UnitLbl12.Left = SetupInfoTemp.AinUnitLeftPos12
                UnitLbl12.Top = SetupInfoTemp.AinUnitTopPos12
                UnitLbl12.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor12)
                UnitLbl12.Visible = True
            End If
            ' Slot 13, same steps as slot 11.
            If SetupInfoTemp.SlotCkBx13 = True Then
                ' All three position checks run before the first label of slot 13 is changed. If
                ' one of them throws, none of the slot's labels is moved or shown, and every later
                ' slot is skipped as well.
                ValidateSavedPosition(SetupInfoTemp.AInLeftPos13, SetupInfoTemp.AInTopPos13, "AInLbl13")
                ValidateSavedPosition(SetupInfoTemp.AinValueLeftPos13, SetupInfoTemp.AinValueTopPos13, "AinValueLbl13")
                ValidateSavedPosition(SetupInfoTemp.AinUnitLeftPos13, SetupInfoTemp.AinUnitTopPos13, "UnitLbl13")
                ' The fallback must read the label's font before the next line replaces it. If the
                ' two lines were swapped, a stored 0 would reach the Font constructor and end the
                ' layout through the outer Catch.
                If SetupInfoTemp.AInFontSize13 = 0 Then SetupInfoTemp.AInFontSize13 = AInLbl13.Font.Size
                AInLbl13.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AInFontSize13))
                AInLbl13.Left = SetupInfoTemp.AInLeftPos13
                AInLbl13.Top = SetupInfoTemp.AInTopPos13
                AInLbl13.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor13)
                AInLbl13.Visible = True


                If SetupInfoTemp.AinValueFontSize13 = 0 Then SetupInfoTemp.AinValueFontSize13 = AinValueLbl13.Font.Size
                AinValueLbl13.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinValueFontSize13))
                AinValueLbl13.Left = SetupInfoTemp.AinValueLeftPos13
                AinValueLbl13.Top = SetupInfoTemp.AinValueTopPos13
                AinValueLbl13.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor13)
                AinValueLbl13.Visible = True


                If SetupInfoTemp.AinUnitFontSize13 = 0 Then SetupInfoTemp.AinUnitFontSize13 = UnitLbl13.Font.Size
                UnitLbl13.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinUnitFontSize13))
                UnitLbl13.Left = SetupInfoTemp.AinUnitLeftPos13
                UnitLbl13.Top = SetupInfoTemp.AinUnitTopPos13
                UnitLbl13.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor13)
                UnitLbl13.Visible = True
            End If
            ' Slot 14, the last column of row 1.
            If SetupInfoTemp.SlotCkBx14 = True Then
                ' Slot 14 ends row 1. The next block is slot 21, not 15, because each slot number
                ' is the row times ten plus the column, both counted from 1.
                ValidateSavedPosition(SetupInfoTemp.AInLeftPos14, SetupInfoTemp.AInTopPos14, "AInLbl14")
                ValidateSavedPosition(SetupInfoTemp.AinValueLeftPos14, SetupInfoTemp.AinValueTopPos14, "AinValueLbl14")
                ValidateSavedPosition(SetupInfoTemp.AinUnitLeftPos14, SetupInfoTemp.AinUnitTopPos14, "UnitLbl14")
                If SetupInfoTemp.AInFontSize14 = 0 Then SetupInfoTemp.AInFontSize14 = AInLbl14.Font.Size
                AInLbl14.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AInFontSize14))
                AInLbl14.Left = SetupInfoTemp.AInLeftPos14
                AInLbl14.Top = SetupInfoTemp.AInTopPos14
                AInLbl14.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor14)
                AInLbl14.Visible = True


                If SetupInfoTemp.AinValueFontSize14 = 0 Then SetupInfoTemp.AinValueFontSize14 = AinValueLbl14.Font.Size
                AinValueLbl14.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinValueFontSize14))
                AinValueLbl14.Left = SetupInfoTemp.AinValueLeftPos14
                AinValueLbl14.Top = SetupInfoTemp.AinValueTopPos14
                AinValueLbl14.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor14)
                AinValueLbl14.Visible = True


                If SetupInfoTemp.AinUnitFontSize14 = 0 Then SetupInfoTemp.AinUnitFontSize14 = UnitLbl14.Font.Size
                UnitLbl14.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinUnitFontSize14))
                UnitLbl14.Left = SetupInfoTemp.AinUnitLeftPos14
                UnitLbl14.Top = SetupInfoTemp.AinUnitTopPos14
                UnitLbl14.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor14)
                UnitLbl14.Visible = True
            End If

            'Row 2
            If SetupInfoTemp.SlotCkBx21 = True Then
                ' Row 2, slots 21 to 24, follow the slot 11 pattern with their own settings.
                ValidateSavedPosition(SetupInfoTemp.AInLeftPos21, SetupInfoTemp.AInTopPos21, "AInLbl21")
                ValidateSavedPosition(SetupInfoTemp.AinValueLeftPos21, SetupInfoTemp.AinValueTopPos21, "AinValueLbl21")
                ValidateSavedPosition(SetupInfoTemp.AinUnitLeftPos21, SetupInfoTemp.AinUnitTopPos21, "UnitLbl21")
                ' Any non-zero stored size wins over the label's current font, whether it is
                ' larger or smaller. The label's own size is consulted only when the setting is
                ' exactly 0.
                If SetupInfoTemp.AInFontSize21 = 0 Then SetupInfoTemp.AInFontSize21 = AInLbl21.Font.Size
                AInLbl21.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AInFontSize21))
                ' Positions have no zero test in this block, unlike font sizes. A stored Left and
                ' Top of 0 and 0 put the label at the top-left corner of its container once
                ' ValidateSavedPosition has been called for them.
                AInLbl21.Left = SetupInfoTemp.AInLeftPos21
                AInLbl21.Top = SetupInfoTemp.AInTopPos21
                AInLbl21.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor21)
                AInLbl21.Visible = True


                If SetupInfoTemp.AinValueFontSize21 = 0 Then SetupInfoTemp.AinValueFontSize21 = AinValueLbl21.Font.Size
                AinValueLbl21.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinValueFontSize21))
                AinValueLbl21.Left = SetupInfoTemp.AinValueLeftPos21
                AinValueLbl21.Top = SetupInfoTemp.AinValueTopPos21
                AinValueLbl21.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor21)
                AinValueLbl21.Visible = True


                If SetupInfoTemp.AinUnitFontSize21 = 0 Then SetupInfoTemp.AinUnitFontSize21 = UnitLbl21.Font.Size
                UnitLbl21.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinUnitFontSize21))
                UnitLbl21.Left = SetupInfoTemp.AinUnitLeftPos21
                UnitLbl21.Top = SetupInfoTemp.AinUnitTopPos21
                UnitLbl21.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor21)
                UnitLbl21.Visible = True
            End If
            ' When SlotCkBx22 is False, slot 22's labels keep the font and colour they had before
            ' this handler, stay at their default positions and remain hidden.
            If SetupInfoTemp.SlotCkBx22 = True Then
                ValidateSavedPosition(SetupInfoTemp.AInLeftPos22, SetupInfoTemp.AInTopPos22, "AInLbl22")
                ValidateSavedPosition(SetupInfoTemp.AinValueLeftPos22, SetupInfoTemp.AinValueTopPos22, "AinValueLbl22")
                ValidateSavedPosition(SetupInfoTemp.AinUnitLeftPos22, SetupInfoTemp.AinUnitTopPos22, "UnitLbl22")
                If SetupInfoTemp.AInFontSize22 = 0 Then SetupInfoTemp.AInFontSize22 = AInLbl22.Font.Size
                AInLbl22.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AInFontSize22))
                AInLbl22.Left = SetupInfoTemp.AInLeftPos22
                AInLbl22.Top = SetupInfoTemp.AInTopPos22
                AInLbl22.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor22)
                AInLbl22.Visible = True


                If SetupInfoTemp.AinValueFontSize22 = 0 Then SetupInfoTemp.AinValueFontSize22 = AinValueLbl22.Font.Size
                AinValueLbl22.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinValueFontSize22))
                AinValueLbl22.Left = SetupInfoTemp.AinValueLeftPos22
                AinValueLbl22.Top = SetupInfoTemp.AinValueTopPos22
                AinValueLbl22.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor22)
                AinValueLbl22.Visible = True

                If SetupInfoTemp.AinUnitFontSize22 = 0 Then SetupInfoTemp.AinUnitFontSize22 = UnitLbl22.Font.Size
                UnitLbl22.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinUnitFontSize22))
                UnitLbl22.Left = SetupInfoTemp.AinUnitLeftPos22
                UnitLbl22.Top = SetupInfoTemp.AinUnitTopPos22
                UnitLbl22.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor22)
                UnitLbl22.Visible = True
            End If
            ' If any step in slot 23 throws, the outer Try ends there. Slots 24 to 64, the
            ' controller name label, the minimum-size loop, the second sizing pass,
            ' SetInitialMinimumSize, the scroll reset and FinalizeFormLayout are then all skipped.
            If SetupInfoTemp.SlotCkBx23 = True Then
                ValidateSavedPosition(SetupInfoTemp.AInLeftPos23, SetupInfoTemp.AInTopPos23, "AInLbl23")
                ValidateSavedPosition(SetupInfoTemp.AinValueLeftPos23, SetupInfoTemp.AinValueTopPos23, "AinValueLbl23")
                ValidateSavedPosition(SetupInfoTemp.AinUnitLeftPos23, SetupInfoTemp.AinUnitTopPos23, "UnitLbl23")
                If SetupInfoTemp.AInFontSize23 = 0 Then SetupInfoTemp.AInFontSize23 = AInLbl23.Font.Size
                AInLbl23.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AInFontSize23))
                AInLbl23.Left = SetupInfoTemp.AInLeftPos23
                AInLbl23.Top = SetupInfoTemp.AInTopPos23
                AInLbl23.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor23)
                AInLbl23.Visible = True


                If SetupInfoTemp.AinValueFontSize23 = 0 Then SetupInfoTemp.AinValueFontSize23 = AinValueLbl23.Font.Size
                AinValueLbl23.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinValueFontSize23))
                AinValueLbl23.Left = SetupInfoTemp.AinValueLeftPos23
                AinValueLbl23.Top = SetupInfoTemp.AinValueTopPos23
                AinValueLbl23.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor23)
                AinValueLbl23.Visible = True


                If SetupInfoTemp.AinUnitFontSize23 = 0 Then SetupInfoTemp.AinUnitFontSize23 = UnitLbl23.Font.Size
                UnitLbl23.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinUnitFontSize23))
                UnitLbl23.Left = SetupInfoTemp.AinUnitLeftPos23
                UnitLbl23.Top = SetupInfoTemp.AinUnitTopPos23
                UnitLbl23.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor23)
                UnitLbl23.Visible = True
            End If
            ' An enabled slot whose SlotTxBx24 text is empty still shows its name label. That
            ' label still counts in the minimum-size loop at whatever Width it has.
            If SetupInfoTemp.SlotCkBx24 = True Then
                ValidateSavedPosition(SetupInfoTemp.AInLeftPos24, SetupInfoTemp.AInTopPos24, "AInLbl24")
                ValidateSavedPosition(SetupInfoTemp.AinValueLeftPos24, SetupInfoTemp.AinValueTopPos24, "AinValueLbl24")
                ValidateSavedPosition(SetupInfoTemp.AinUnitLeftPos24, SetupInfoTemp.AinUnitTopPos24, "UnitLbl24")
                If SetupInfoTemp.AInFontSize24 = 0 Then SetupInfoTemp.AInFontSize24 = AInLbl24.Font.Size
                AInLbl24.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AInFontSize24))
                AInLbl24.Left = SetupInfoTemp.AInLeftPos24
                AInLbl24.Top = SetupInfoTemp.AInTopPos24
                AInLbl24.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor24)
                AInLbl24.Visible = True


                If SetupInfoTemp.AinValueFontSize24 = 0 Then SetupInfoTemp.AinValueFontSize24 = AinValueLbl24.Font.Size
                AinValueLbl24.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinValueFontSize24))
                AinValueLbl24.Left = SetupInfoTemp.AinValueLeftPos24
                AinValueLbl24.Top = SetupInfoTemp.AinValueTopPos24
                AinValueLbl24.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor24)
                AinValueLbl24.Visible = True


                If SetupInfoTemp.AinUnitFontSize24 = 0 Then SetupInfoTemp.AinUnitFontSize24 = UnitLbl24.Font.Size
                UnitLbl24.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinUnitFontSize24))
                UnitLbl24.Left = SetupInfoTemp.AinUnitLeftPos24
                UnitLbl24.Top = SetupInfoTemp.AinUnitTopPos24
                UnitLbl24.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor24)
                UnitLbl24.Visible = True
            End If

            'Row 3
            If SetupInfoTemp.SlotCkBx31 = True Then
                ' Row 3, slots 31 to 34, follow the slot 11 pattern.
                ValidateSavedPosition(SetupInfoTemp.AInLeftPos31, SetupInfoTemp.AInTopPos31, "AInLbl31")
                ValidateSavedPosition(SetupInfoTemp.AinValueLeftPos31, SetupInfoTemp.AinValueTopPos31, "AinValueLbl31")
                ValidateSavedPosition(SetupInfoTemp.AinUnitLeftPos31, SetupInfoTemp.AinUnitTopPos31, "UnitLbl31")
                If SetupInfoTemp.AInFontSize31 = 0 Then SetupInfoTemp.AInFontSize31 = AInLbl31.Font.Size
                AInLbl31.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AInFontSize31))
                AInLbl31.Left = SetupInfoTemp.AInLeftPos31
                AInLbl31.Top = SetupInfoTemp.AInTopPos31
                AInLbl31.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor31)
                AInLbl31.Visible = True


                If SetupInfoTemp.AinValueFontSize31 = 0 Then SetupInfoTemp.AinValueFontSize31 = AinValueLbl31.Font.Size
                AinValueLbl31.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinValueFontSize31))
                AinValueLbl31.Left = SetupInfoTemp.AinValueLeftPos31
                AinValueLbl31.Top = SetupInfoTemp.AinValueTopPos31
                AinValueLbl31.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor31)
                AinValueLbl31.Visible = True


                If SetupInfoTemp.AinUnitFontSize31 = 0 Then SetupInfoTemp.AinUnitFontSize31 = UnitLbl31.Font.Size
                UnitLbl31.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinUnitFontSize31))
                UnitLbl31.Left = SetupInfoTemp.AinUnitLeftPos31
                UnitLbl31.Top = SetupInfoTemp.AinUnitTopPos31
                UnitLbl31.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor31)
                UnitLbl31.Visible = True
            End If
            ' Rebuilding the font from a family name and a size alone drops any bold, italic or
            ' underline style the label had from the designer. Disabled slots keep their earlier
            ' fonts, so a label's style depends on whether its slot was enabled on this load.
            If SetupInfoTemp.SlotCkBx32 = True Then
                ValidateSavedPosition(SetupInfoTemp.AInLeftPos32, SetupInfoTemp.AInTopPos32, "AInLbl32")
                ValidateSavedPosition(SetupInfoTemp.AinValueLeftPos32, SetupInfoTemp.AinValueTopPos32, "AinValueLbl32")
                ValidateSavedPosition(SetupInfoTemp.AinUnitLeftPos32, SetupInfoTemp.AinUnitTopPos32, "UnitLbl32")
                If SetupInfoTemp.AInFontSize32 = 0 Then SetupInfoTemp.AInFontSize32 = AInLbl32.Font.Size
                AInLbl32.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AInFontSize32))
                AInLbl32.Left = SetupInfoTemp.AInLeftPos32
                AInLbl32.Top = SetupInfoTemp.AInTopPos32
                AInLbl32.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor32)
                AInLbl32.Visible = True


                If SetupInfoTemp.AinValueFontSize32 = 0 Then SetupInfoTemp.AinValueFontSize32 = AinValueLbl32.Font.Size
                AinValueLbl32.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinValueFontSize32))
                AinValueLbl32.Left = SetupInfoTemp.AinValueLeftPos32
                AinValueLbl32.Top = SetupInfoTemp.AinValueTopPos32
                AinValueLbl32.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor32)
                AinValueLbl32.Visible = True

                If SetupInfoTemp.AinUnitFontSize32 = 0 Then SetupInfoTemp.AinUnitFontSize32 = UnitLbl32.Font.Size
                UnitLbl32.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinUnitFontSize32))
                UnitLbl32.Left = SetupInfoTemp.AinUnitLeftPos32
                UnitLbl32.Top = SetupInfoTemp.AinUnitTopPos32
                UnitLbl32.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor32)
                UnitLbl32.Visible = True
            End If
            ' The font-size settings are written only when they are 0. An enabled slot whose three
            ' sizes are already stored leaves SetupInfoTemp unchanged, and a disabled slot never
            ' writes to it.
            If SetupInfoTemp.SlotCkBx33 = True Then
                ValidateSavedPosition(SetupInfoTemp.AInLeftPos33, SetupInfoTemp.AInTopPos33, "AInLbl33")
                ValidateSavedPosition(SetupInfoTemp.AinValueLeftPos33, SetupInfoTemp.AinValueTopPos33, "AinValueLbl33")
                ValidateSavedPosition(SetupInfoTemp.AinUnitLeftPos33, SetupInfoTemp.AinUnitTopPos33, "UnitLbl33")
                If SetupInfoTemp.AInFontSize33 = 0 Then SetupInfoTemp.AInFontSize33 = AInLbl33.Font.Size
                AInLbl33.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AInFontSize33))
                AInLbl33.Left = SetupInfoTemp.AInLeftPos33
                AInLbl33.Top = SetupInfoTemp.AInTopPos33
                AInLbl33.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor33)
                AInLbl33.Visible = True


                If SetupInfoTemp.AinValueFontSize33 = 0 Then SetupInfoTemp.AinValueFontSize33 = AinValueLbl33.Font.Size
                AinValueLbl33.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinValueFontSize33))
                AinValueLbl33.Left = SetupInfoTemp.AinValueLeftPos33
                AinValueLbl33.Top = SetupInfoTemp.AinValueTopPos33
                AinValueLbl33.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor33)
                AinValueLbl33.Visible = True


                If SetupInfoTemp.AinUnitFontSize33 = 0 Then SetupInfoTemp.AinUnitFontSize33 = UnitLbl33.Font.Size
                UnitLbl33.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinUnitFontSize33))
                UnitLbl33.Left = SetupInfoTemp.AinUnitLeftPos33
                UnitLbl33.Top = SetupInfoTemp.AinUnitTopPos33
                UnitLbl33.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor33)
                UnitLbl33.Visible = True
            End If
            ' Slot 34 ends row 3. If all 24 slots are disabled, no slot label is visible, and only
            ' F4TNameLbl can raise the minimum width and height in the loop below.
            If SetupInfoTemp.SlotCkBx34 = True Then
                ValidateSavedPosition(SetupInfoTemp.AInLeftPos34, SetupInfoTemp.AInTopPos34, "AInLbl34")
                ValidateSavedPosition(SetupInfoTemp.AinValueLeftPos34, SetupInfoTemp.AinValueTopPos34, "AinValueLbl34")
                ValidateSavedPosition(SetupInfoTemp.AinUnitLeftPos34, SetupInfoTemp.AinUnitTopPos34, "UnitLbl34")
                If SetupInfoTemp.AInFontSize34 = 0 Then SetupInfoTemp.AInFontSize34 = AInLbl34.Font.Size
                AInLbl34.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AInFontSize34))
                AInLbl34.Left = SetupInfoTemp.AInLeftPos34
                AInLbl34.Top = SetupInfoTemp.AInTopPos34
                AInLbl34.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor34)
                AInLbl34.Visible = True


                If SetupInfoTemp.AinValueFontSize34 = 0 Then SetupInfoTemp.AinValueFontSize34 = AinValueLbl34.Font.Size
                AinValueLbl34.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinValueFontSize34))
                AinValueLbl34.Left = SetupInfoTemp.AinValueLeftPos34
                AinValueLbl34.Top = SetupInfoTemp.AinValueTopPos34
                AinValueLbl34.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor34)
                AinValueLbl34.Visible = True


                If SetupInfoTemp.AinUnitFontSize34 = 0 Then SetupInfoTemp.AinUnitFontSize34 = UnitLbl34.Font.Size
                UnitLbl34.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinUnitFontSize34))
                UnitLbl34.Left = SetupInfoTemp.AinUnitLeftPos34
                UnitLbl34.Top = SetupInfoTemp.AinUnitTopPos34
                UnitLbl34.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor34)
                UnitLbl34.Visible = True
            End If

            'Row 4
            If SetupInfoTemp.SlotCkBx41 = True Then
                ' Row 4, slots 41 to 44, follow the slot 11 pattern.
                ValidateSavedPosition(SetupInfoTemp.AInLeftPos41, SetupInfoTemp.AInTopPos41, "AInLbl41")
                ValidateSavedPosition(SetupInfoTemp.AinValueLeftPos41, SetupInfoTemp.AinValueTopPos41, "AinValueLbl41")
                ValidateSavedPosition(SetupInfoTemp.AinUnitLeftPos41, SetupInfoTemp.AinUnitTopPos41, "UnitLbl41")
                If SetupInfoTemp.AInFontSize41 = 0 Then SetupInfoTemp.AInFontSize41 = AInLbl41.Font.Size
                AInLbl41.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AInFontSize41))
                AInLbl41.Left = SetupInfoTemp.AInLeftPos41
                AInLbl41.Top = SetupInfoTemp.AInTopPos41
                AInLbl41.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor41)
                AInLbl41.Visible = True


                If SetupInfoTemp.AinValueFontSize41 = 0 Then SetupInfoTemp.AinValueFontSize41 = AinValueLbl41.Font.Size
                AinValueLbl41.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinValueFontSize41))
                AinValueLbl41.Left = SetupInfoTemp.AinValueLeftPos41
                AinValueLbl41.Top = SetupInfoTemp.AinValueTopPos41
                AinValueLbl41.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor41)
                AinValueLbl41.Visible = True


                If SetupInfoTemp.AinUnitFontSize41 = 0 Then SetupInfoTemp.AinUnitFontSize41 = UnitLbl41.Font.Size
                UnitLbl41.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinUnitFontSize41))
                UnitLbl41.Left = SetupInfoTemp.AinUnitLeftPos41
                UnitLbl41.Top = SetupInfoTemp.AinUnitTopPos41
                UnitLbl41.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor41)
                UnitLbl41.Visible = True
            End If
            If SetupInfoTemp.SlotCkBx42 = True Then
                ValidateSavedPosition(SetupInfoTemp.AInLeftPos42, SetupInfoTemp.AInTopPos42, "AInLbl42")
                ValidateSavedPosition(SetupInfoTemp.AinValueLeftPos42, SetupInfoTemp.AinValueTopPos42, "AinValueLbl42")
                ValidateSavedPosition(SetupInfoTemp.AinUnitLeftPos42, SetupInfoTemp.AinUnitTopPos42, "UnitLbl42")
                If SetupInfoTemp.AInFontSize42 = 0 Then SetupInfoTemp.AInFontSize42 = AInLbl42.Font.Size
                AInLbl42.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AInFontSize42))
                AInLbl42.Left = SetupInfoTemp.AInLeftPos42
                AInLbl42.Top = SetupInfoTemp.AInTopPos42
                AInLbl42.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor42)
                AInLbl42.Visible = True


                If SetupInfoTemp.AinValueFontSize42 = 0 Then SetupInfoTemp.AinValueFontSize42 = AinValueLbl42.Font.Size
                AinValueLbl42.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinValueFontSize42))
                AinValueLbl42.Left = SetupInfoTemp.AinValueLeftPos42
                AinValueLbl42.Top = SetupInfoTemp.AinValueTopPos42
                AinValueLbl42.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor42)
                AinValueLbl42.Visible = True

                If SetupInfoTemp.AinUnitFontSize42 = 0 Then SetupInfoTemp.AinUnitFontSize42 = UnitLbl42.Font.Size
                UnitLbl42.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinUnitFontSize42))
                UnitLbl42.Left = SetupInfoTemp.AinUnitLeftPos42
                UnitLbl42.Top = SetupInfoTemp.AinUnitTopPos42
                UnitLbl42.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor42)
                UnitLbl42.Visible = True
            End If
            ' A slot label whose saved position lies beyond the client area is still made visible
            ' here. It is reached through the scroll bars that AutoScroll adds, and its far edges
            ' raise minWidth and minHeight in the loop below.
            If SetupInfoTemp.SlotCkBx43 = True Then
                ValidateSavedPosition(SetupInfoTemp.AInLeftPos43, SetupInfoTemp.AInTopPos43, "AInLbl43")
                ValidateSavedPosition(SetupInfoTemp.AinValueLeftPos43, SetupInfoTemp.AinValueTopPos43, "AinValueLbl43")
                ValidateSavedPosition(SetupInfoTemp.AinUnitLeftPos43, SetupInfoTemp.AinUnitTopPos43, "UnitLbl43")
                If SetupInfoTemp.AInFontSize43 = 0 Then SetupInfoTemp.AInFontSize43 = AInLbl43.Font.Size
                AInLbl43.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AInFontSize43))
                AInLbl43.Left = SetupInfoTemp.AInLeftPos43
                AInLbl43.Top = SetupInfoTemp.AInTopPos43
                AInLbl43.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor43)
                AInLbl43.Visible = True


                If SetupInfoTemp.AinValueFontSize43 = 0 Then SetupInfoTemp.AinValueFontSize43 = AinValueLbl43.Font.Size
                AinValueLbl43.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinValueFontSize43))
                AinValueLbl43.Left = SetupInfoTemp.AinValueLeftPos43
                AinValueLbl43.Top = SetupInfoTemp.AinValueTopPos43
                AinValueLbl43.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor43)
                AinValueLbl43.Visible = True


                If SetupInfoTemp.AinUnitFontSize43 = 0 Then SetupInfoTemp.AinUnitFontSize43 = UnitLbl43.Font.Size
                UnitLbl43.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinUnitFontSize43))
                UnitLbl43.Left = SetupInfoTemp.AinUnitLeftPos43
                UnitLbl43.Top = SetupInfoTemp.AinUnitTopPos43
                UnitLbl43.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor43)
                UnitLbl43.Visible = True
            End If
            If SetupInfoTemp.SlotCkBx44 = True Then
                ValidateSavedPosition(SetupInfoTemp.AInLeftPos44, SetupInfoTemp.AInTopPos44, "AInLbl44")
                ValidateSavedPosition(SetupInfoTemp.AinValueLeftPos44, SetupInfoTemp.AinValueTopPos44, "AinValueLbl44")
                ValidateSavedPosition(SetupInfoTemp.AinUnitLeftPos44, SetupInfoTemp.AinUnitTopPos44, "UnitLbl44")
                If SetupInfoTemp.AInFontSize44 = 0 Then SetupInfoTemp.AInFontSize44 = AInLbl44.Font.Size
                AInLbl44.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AInFontSize44))
                AInLbl44.Left = SetupInfoTemp.AInLeftPos44
                AInLbl44.Top = SetupInfoTemp.AInTopPos44
                AInLbl44.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor44)
                AInLbl44.Visible = True

                If SetupInfoTemp.AinValueFontSize44 = 0 Then SetupInfoTemp.AinValueFontSize44 = AinValueLbl44.Font.Size
                AinValueLbl44.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinValueFontSize44))
                AinValueLbl44.Left = SetupInfoTemp.AinValueLeftPos44
                AinValueLbl44.Top = SetupInfoTemp.AinValueTopPos44
                AinValueLbl44.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor44)
                AinValueLbl44.Visible = True

                If SetupInfoTemp.AinUnitFontSize44 = 0 Then SetupInfoTemp.AinUnitFontSize44 = UnitLbl44.Font.Size
                UnitLbl44.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinUnitFontSize44))
                UnitLbl44.Left = SetupInfoTemp.AinUnitLeftPos44
                UnitLbl44.Top = SetupInfoTemp.AinUnitTopPos44
                UnitLbl44.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor44)
                UnitLbl44.Visible = True
            End If

            'Row 5
            If SetupInfoTemp.SlotCkBx51 = True Then
                ' Row 5, slots 51 to 54, follow the slot 11 pattern.
                ValidateSavedPosition(SetupInfoTemp.AInLeftPos51, SetupInfoTemp.AInTopPos51, "AInLbl51")
                ValidateSavedPosition(SetupInfoTemp.AinValueLeftPos51, SetupInfoTemp.AinValueTopPos51, "AinValueLbl51")
                ValidateSavedPosition(SetupInfoTemp.AinUnitLeftPos51, SetupInfoTemp.AinUnitTopPos51, "UnitLbl51")
                If SetupInfoTemp.AInFontSize51 = 0 Then SetupInfoTemp.AInFontSize51 = AInLbl51.Font.Size
                AInLbl51.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AInFontSize51))
                AInLbl51.Left = SetupInfoTemp.AInLeftPos51
                AInLbl51.Top = SetupInfoTemp.AInTopPos51
                AInLbl51.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor51)
                AInLbl51.Visible = True


                If SetupInfoTemp.AinValueFontSize51 = 0 Then SetupInfoTemp.AinValueFontSize51 = AinValueLbl51.Font.Size
                AinValueLbl51.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinValueFontSize51))
                AinValueLbl51.Left = SetupInfoTemp.AinValueLeftPos51
                AinValueLbl51.Top = SetupInfoTemp.AinValueTopPos51
                AinValueLbl51.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor51)
                AinValueLbl51.Visible = True


                If SetupInfoTemp.AinUnitFontSize51 = 0 Then SetupInfoTemp.AinUnitFontSize51 = UnitLbl51.Font.Size
                UnitLbl51.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinUnitFontSize51))
                UnitLbl51.Left = SetupInfoTemp.AinUnitLeftPos51
                UnitLbl51.Top = SetupInfoTemp.AinUnitTopPos51
                UnitLbl51.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor51)
                UnitLbl51.Visible = True
            End If
            ' The literal names passed to ValidateSavedPosition match the label fields of the same
            ' slot, here the ones ending in 52. Keep them in step with the label names if a label
            ' is renamed.
            If SetupInfoTemp.SlotCkBx52 = True Then
                ValidateSavedPosition(SetupInfoTemp.AInLeftPos52, SetupInfoTemp.AInTopPos52, "AInLbl52")
                ValidateSavedPosition(SetupInfoTemp.AinValueLeftPos52, SetupInfoTemp.AinValueTopPos52, "AinValueLbl52")
                ValidateSavedPosition(SetupInfoTemp.AinUnitLeftPos52, SetupInfoTemp.AinUnitTopPos52, "UnitLbl52")
                If SetupInfoTemp.AInFontSize52 = 0 Then SetupInfoTemp.AInFontSize52 = AInLbl52.Font.Size
                AInLbl52.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AInFontSize52))
                AInLbl52.Left = SetupInfoTemp.AInLeftPos52
                AInLbl52.Top = SetupInfoTemp.AInTopPos52
                AInLbl52.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor52)
                AInLbl52.Visible = True


                If SetupInfoTemp.AinValueFontSize52 = 0 Then SetupInfoTemp.AinValueFontSize52 = AinValueLbl52.Font.Size
                AinValueLbl52.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinValueFontSize52))
                AinValueLbl52.Left = SetupInfoTemp.AinValueLeftPos52
                AinValueLbl52.Top = SetupInfoTemp.AinValueTopPos52
                AinValueLbl52.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor52)
                AinValueLbl52.Visible = True


                If SetupInfoTemp.AinUnitFontSize52 = 0 Then SetupInfoTemp.AinUnitFontSize52 = UnitLbl52.Font.Size
                UnitLbl52.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinUnitFontSize52))
                UnitLbl52.Left = SetupInfoTemp.AinUnitLeftPos52
                UnitLbl52.Top = SetupInfoTemp.AinUnitTopPos52
                UnitLbl52.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor52)
                UnitLbl52.Visible = True
            End If
            If SetupInfoTemp.SlotCkBx53 = True Then
                ValidateSavedPosition(SetupInfoTemp.AInLeftPos53, SetupInfoTemp.AInTopPos53, "AInLbl53")
                ValidateSavedPosition(SetupInfoTemp.AinValueLeftPos53, SetupInfoTemp.AinValueTopPos53, "AinValueLbl53")
                ValidateSavedPosition(SetupInfoTemp.AinUnitLeftPos53, SetupInfoTemp.AinUnitTopPos53, "UnitLbl53")
                If SetupInfoTemp.AInFontSize53 = 0 Then SetupInfoTemp.AInFontSize53 = AInLbl53.Font.Size
                AInLbl53.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AInFontSize53))
                AInLbl53.Left = SetupInfoTemp.AInLeftPos53
                AInLbl53.Top = SetupInfoTemp.AInTopPos53
                AInLbl53.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor53)
                AInLbl53.Visible = True


                If SetupInfoTemp.AinValueFontSize53 = 0 Then SetupInfoTemp.AinValueFontSize53 = AinValueLbl53.Font.Size
                AinValueLbl53.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinValueFontSize53))
                AinValueLbl53.Left = SetupInfoTemp.AinValueLeftPos53
                AinValueLbl53.Top = SetupInfoTemp.AinValueTopPos53
                AinValueLbl53.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor53)
                AinValueLbl53.Visible = True


                If SetupInfoTemp.AinUnitFontSize53 = 0 Then SetupInfoTemp.AinUnitFontSize53 = UnitLbl53.Font.Size
                UnitLbl53.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinUnitFontSize53))
                UnitLbl53.Left = SetupInfoTemp.AinUnitLeftPos53
                UnitLbl53.Top = SetupInfoTemp.AinUnitTopPos53
                UnitLbl53.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor53)
                UnitLbl53.Visible = True
            End If
            If SetupInfoTemp.SlotCkBx54 = True Then
                ValidateSavedPosition(SetupInfoTemp.AInLeftPos54, SetupInfoTemp.AInTopPos54, "AInLbl54")
                ValidateSavedPosition(SetupInfoTemp.AinValueLeftPos54, SetupInfoTemp.AinValueTopPos54, "AinValueLbl54")
                ValidateSavedPosition(SetupInfoTemp.AinUnitLeftPos54, SetupInfoTemp.AinUnitTopPos54, "UnitLbl54")
                If SetupInfoTemp.AInFontSize54 = 0 Then SetupInfoTemp.AInFontSize54 = AInLbl54.Font.Size
                AInLbl54.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AInFontSize54))
                AInLbl54.Left = SetupInfoTemp.AInLeftPos54
                AInLbl54.Top = SetupInfoTemp.AInTopPos54
                AInLbl54.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor54)
                AInLbl54.Visible = True


                If SetupInfoTemp.AinValueFontSize54 = 0 Then SetupInfoTemp.AinValueFontSize54 = AinValueLbl54.Font.Size
                AinValueLbl54.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinValueFontSize54))
                AinValueLbl54.Left = SetupInfoTemp.AinValueLeftPos54
                AinValueLbl54.Top = SetupInfoTemp.AinValueTopPos54
                AinValueLbl54.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor54)
                AinValueLbl54.Visible = True

                If SetupInfoTemp.AinUnitFontSize54 = 0 Then SetupInfoTemp.AinUnitFontSize54 = UnitLbl54.Font.Size
                UnitLbl54.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinUnitFontSize54))
                UnitLbl54.Left = SetupInfoTemp.AinUnitLeftPos54
                UnitLbl54.Top = SetupInfoTemp.AinUnitTopPos54
                UnitLbl54.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor54)
                UnitLbl54.Visible = True
            End If

            'Row 6

            If SetupInfoTemp.SlotCkBx61 = True Then
                ' Row 6, slots 61 to 64, follow the slot 11 pattern.
                ValidateSavedPosition(SetupInfoTemp.AInLeftPos61, SetupInfoTemp.AInTopPos61, "AInLbl61")
                ValidateSavedPosition(SetupInfoTemp.AinValueLeftPos61, SetupInfoTemp.AinValueTopPos61, "AinValueLbl61")
                ValidateSavedPosition(SetupInfoTemp.AinUnitLeftPos61, SetupInfoTemp.AinUnitTopPos61, "UnitLbl61")
                If SetupInfoTemp.AInFontSize61 = 0 Then SetupInfoTemp.AInFontSize61 = AInLbl61.Font.Size
                AInLbl61.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AInFontSize61))
                AInLbl61.Left = SetupInfoTemp.AInLeftPos61
                AInLbl61.Top = SetupInfoTemp.AInTopPos61
                AInLbl61.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor61)
                AInLbl61.Visible = True


                If SetupInfoTemp.AinValueFontSize61 = 0 Then SetupInfoTemp.AinValueFontSize61 = AinValueLbl61.Font.Size
                AinValueLbl61.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinValueFontSize61))
                AinValueLbl61.Left = SetupInfoTemp.AinValueLeftPos61
                AinValueLbl61.Top = SetupInfoTemp.AinValueTopPos61
                AinValueLbl61.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor61)
                AinValueLbl61.Visible = True


                If SetupInfoTemp.AinUnitFontSize61 = 0 Then SetupInfoTemp.AinUnitFontSize61 = UnitLbl61.Font.Size
                UnitLbl61.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinUnitFontSize61))
                UnitLbl61.Left = SetupInfoTemp.AinUnitLeftPos61
                UnitLbl61.Top = SetupInfoTemp.AinUnitTopPos61
                UnitLbl61.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor61)
                UnitLbl61.Visible = True
            End If
            ' On success, each slot block reads only its own settings and changes only its own
            ' three labels. The order of the blocks matters only when one of them fails, because
            ' the failing block ends the layout for every block after it.
            If SetupInfoTemp.SlotCkBx62 = True Then
                ValidateSavedPosition(SetupInfoTemp.AInLeftPos62, SetupInfoTemp.AInTopPos62, "AInLbl62")
                ValidateSavedPosition(SetupInfoTemp.AinValueLeftPos62, SetupInfoTemp.AinValueTopPos62, "AinValueLbl62")
                ValidateSavedPosition(SetupInfoTemp.AinUnitLeftPos62, SetupInfoTemp.AinUnitTopPos62, "UnitLbl62")
                If SetupInfoTemp.AInFontSize62 = 0 Then SetupInfoTemp.AInFontSize62 = AInLbl62.Font.Size
                AInLbl62.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AInFontSize62))
                AInLbl62.Left = SetupInfoTemp.AInLeftPos62
                AInLbl62.Top = SetupInfoTemp.AInTopPos62
                AInLbl62.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor62)
                AInLbl62.Visible = True


                If SetupInfoTemp.AinValueFontSize62 = 0 Then SetupInfoTemp.AinValueFontSize62 = AinValueLbl62.Font.Size
                AinValueLbl62.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinValueFontSize62))
                AinValueLbl62.Left = SetupInfoTemp.AinValueLeftPos62
                AinValueLbl62.Top = SetupInfoTemp.AinValueTopPos62
                AinValueLbl62.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor62)
                AinValueLbl62.Visible = True


                If SetupInfoTemp.AinUnitFontSize62 = 0 Then SetupInfoTemp.AinUnitFontSize62 = UnitLbl62.Font.Size
                UnitLbl62.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinUnitFontSize62))
                UnitLbl62.Left = SetupInfoTemp.AinUnitLeftPos62
                UnitLbl62.Top = SetupInfoTemp.AinUnitTopPos62
                UnitLbl62.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor62)
                UnitLbl62.Visible = True
            End If
            If SetupInfoTemp.SlotCkBx63 = True Then
                ValidateSavedPosition(SetupInfoTemp.AInLeftPos63, SetupInfoTemp.AInTopPos63, "AInLbl63")
                ValidateSavedPosition(SetupInfoTemp.AinValueLeftPos63, SetupInfoTemp.AinValueTopPos63, "AinValueLbl63")
                ValidateSavedPosition(SetupInfoTemp.AinUnitLeftPos63, SetupInfoTemp.AinUnitTopPos63, "UnitLbl63")
                If SetupInfoTemp.AInFontSize63 = 0 Then SetupInfoTemp.AInFontSize63 = AInLbl63.Font.Size
                AInLbl63.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AInFontSize63))
                AInLbl63.Left = SetupInfoTemp.AInLeftPos63
                AInLbl63.Top = SetupInfoTemp.AInTopPos63
                AInLbl63.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor63)
                AInLbl63.Visible = True


                If SetupInfoTemp.AinValueFontSize63 = 0 Then SetupInfoTemp.AinValueFontSize63 = AinValueLbl63.Font.Size
                AinValueLbl63.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinValueFontSize63))
                AinValueLbl63.Left = SetupInfoTemp.AinValueLeftPos63
                AinValueLbl63.Top = SetupInfoTemp.AinValueTopPos63
                AinValueLbl63.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor63)
                AinValueLbl63.Visible = True


                If SetupInfoTemp.AinUnitFontSize63 = 0 Then SetupInfoTemp.AinUnitFontSize63 = UnitLbl63.Font.Size
                UnitLbl63.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinUnitFontSize63))
                UnitLbl63.Left = SetupInfoTemp.AinUnitLeftPos63
                UnitLbl63.Top = SetupInfoTemp.AinUnitTopPos63
                UnitLbl63.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor63)
                UnitLbl63.Visible = True
            End If
            ' Slot 64 is the last of the 24 slots. After it, only the controller name label is
            ' placed before the visible labels are measured.
            If SetupInfoTemp.SlotCkBx64 = True Then
                ValidateSavedPosition(SetupInfoTemp.AInLeftPos64, SetupInfoTemp.AInTopPos64, "AInLbl64")
                ValidateSavedPosition(SetupInfoTemp.AinValueLeftPos64, SetupInfoTemp.AinValueTopPos64, "AinValueLbl64")
                ValidateSavedPosition(SetupInfoTemp.AinUnitLeftPos64, SetupInfoTemp.AinUnitTopPos64, "UnitLbl64")
                If SetupInfoTemp.AInFontSize64 = 0 Then SetupInfoTemp.AInFontSize64 = AInLbl64.Font.Size
                AInLbl64.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AInFontSize64))
                AInLbl64.Left = SetupInfoTemp.AInLeftPos64
                AInLbl64.Top = SetupInfoTemp.AInTopPos64
                AInLbl64.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor64)
                AInLbl64.Visible = True


                If SetupInfoTemp.AinValueFontSize64 = 0 Then SetupInfoTemp.AinValueFontSize64 = AinValueLbl64.Font.Size
                AinValueLbl64.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinValueFontSize64))
                AinValueLbl64.Left = SetupInfoTemp.AinValueLeftPos64
                AinValueLbl64.Top = SetupInfoTemp.AinValueTopPos64
                AinValueLbl64.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor64)
                AinValueLbl64.Visible = True


                If SetupInfoTemp.AinUnitFontSize64 = 0 Then SetupInfoTemp.AinUnitFontSize64 = UnitLbl64.Font.Size
                UnitLbl64.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.AinUnitFontSize64))
                UnitLbl64.Left = SetupInfoTemp.AinUnitLeftPos64
                UnitLbl64.Top = SetupInfoTemp.AinUnitTopPos64
                UnitLbl64.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.AInColor64)
                UnitLbl64.Visible = True
            End If

            ' The controller name label gets the same zero-means-unset fallback as the slot
            ' labels, but it is always bold. It is placed without ValidateSavedPosition, whether
            ' or not any slot is enabled.
            If SetupInfoTemp.F4TNameFontSize = 0 Then SetupInfoTemp.F4TNameFontSize = F4TNameLbl.Font.Size
            F4TNameLbl.Font = New Font("Microsoft Sans Serif", CInt(SetupInfoTemp.F4TNameFontSize), Drawing.FontStyle.Bold)
            ' The name label's Left and Top come straight from the settings, with no zero test and
            ' no ValidateSavedPosition call. An unset position of 0 and 0 therefore places it at
            ' the top-left corner of its container.
            F4TNameLbl.Left = SetupInfoTemp.F4TNameLeftPos
            F4TNameLbl.Top = SetupInfoTemp.F4TNameTopPos
            ' Unlike the slot colours, an empty or missing name colour is not converted. The label
            ' keeps its current colour.
            If Not String.IsNullOrEmpty(SetupInfoTemp.F4tNameColor) Then
                F4TNameLbl.ForeColor = ConvertStringToColor.Convert(SetupInfoTemp.F4tNameColor)
            End If

            ' All 72 slot labels plus the name label. The loop below measures only the visible
            ' ones.
            Dim allLabels As Label() = {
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

            ' minWidth and minHeight are only ever raised here, never lowered. Whatever they held
            ' before this loop is kept as a lower bound.
            For Each lbl As Label In allLabels
                If lbl.Visible Then
                    ' A 50 pixel margin is added past each label's right and bottom edge. For
                    ' example, a label at Left 400 with Width 120 needs a width of at least 570.
                    Dim rightEdge As Integer = lbl.Left + lbl.Width + 50
                    ' minWidth and minHeight are not declared in this handler, so the values
                    ' raised here are still held after it returns. RecalculateAndUpdateMinimumSize
                    ' and SetInitialMinimumSize run later in this same load.
                    If rightEdge > minWidth Then minWidth = rightEdge

                    ' Worked case for height: a label at Top 300 with Height 20 raises minHeight
                    ' to at least 370. Width and height are tracked separately, so the
                    ' widest-reaching label and the lowest-reaching label can be different labels.
                    Dim bottomEdge As Integer = lbl.Top + lbl.Height + 50
                    If bottomEdge > minHeight Then minHeight = bottomEdge
                End If
            Next

            ' Any failure in this sizing step is swallowed, leaving the geometry set by the
            ' earlier steps, and loading continues.
            Try
                ' Second pass over the saved geometry, now that the labels are in their final
                ' places. The saved size is raised to at least what the placed labels need. For
                ' example, a saved 300 by 200 with a calculated 450 by 320 becomes 450 by 320. The
                ' 200 by 150 floor from the first pass is not reapplied; only the calculated size
                ' bounds the saved one here.
                If SetupInfoTemp.AnalogFormTop IsNot Nothing And SetupInfoTemp.AnalogFormTop <> 0 Then
                    ' CalculateMinimumFormSizeFromCurrentPositions is called here, after every
                    ' enabled label has its final font and position. Its result therefore reflects
                    ' this load's layout rather than the designer layout.
                    Dim calculatedSize As System.Drawing.Size = CalculateMinimumFormSizeFromCurrentPositions()
                    ' The stored values are read again here rather than reusing the floored
                    ' first-pass locals. For example, a stored 180 by 400 with a calculated 120 by
                    ' 300 is applied as 200 by 400 in the first pass and as 180 by 400 here, since
                    ' the minimum is set to 180 before Width is assigned.
                    Dim savedWidth As Integer = SetupInfoTemp.AnalogFormW
                    Dim savedHeight As Integer = SetupInfoTemp.AnalogFormH

                    ' Each dimension is raised on its own. For example, a saved 600 by 200 against
                    ' a calculated 450 by 320 becomes 600 by 320.
                    If savedWidth < calculatedSize.Width Then savedWidth = calculatedSize.Width
                    If savedHeight < calculatedSize.Height Then savedHeight = calculatedSize.Height

                    ' As in the first pass, the minimum equals the applied size, so the window
                    ' cannot be dragged smaller than this.
                    cachedMinimumSize = New System.Drawing.Size(savedWidth, savedHeight)
                    MinimumSize = cachedMinimumSize
                    ' Width, Height, Left and Top are set again with the raised size and the
                    ' stored position. The position is the same as in the first pass, so only the
                    ' size can change between the two passes.
                    Width = savedWidth
                    Height = savedHeight
                    Left = SetupInfoTemp.AnalogFormLeft
                    Top = SetupInfoTemp.AnalogFormTop
                Else
                    ' With no saved geometry, the minimum size comes from the label layout alone.
                    RecalculateAndUpdateMinimumSize()
                End If
            Catch ex As Exception
            End Try

            ' This runs whether or not saved geometry was found.
            SetInitialMinimumSize()

            ' The scroll reset has its own Try, so a failure here cannot skip FinalizeFormLayout.
            ' With AutoScroll on, the window opens scrolled to its top-left corner.
            Try
                ' Both scroll bars are moved to zero first, and then AutoScrollPosition is set
                ' too. It is set with positive numbers even though it reads back negative once
                ' scrolled, so 0 and 0 means the top-left corner either way.
                HorizontalScroll.Value = 0
                VerticalScroll.Value = 0
                AutoScrollPosition = New Drawing.Point(0, 0)
                ' PerformLayout makes the form lay out its children now, with the scroll position
                ' already reset. Refresh then invalidates the form and its children and repaints
                ' them at once, before FinalizeFormLayout runs.
                PerformLayout()
                Refresh()
            Catch ex As Exception
            End Try

            ' Runs last in the layout sequence, after the scroll position has been reset.
            FinalizeFormLayout()

        Catch ex As Exception

        End Try

        ' This wiring sits outside the outer Try, so the menu is attached even if the layout steps
        ' above failed.
        ContextMenuStrip = ContextMenuStrip1

        ' Menu items are looked up by their Name. If a name is missing, the lookup returns Nothing
        ' and AddHandler throws here. That exception is not caught, and the flags at the end stay
        ' True.
        AddHandler ContextMenuStrip1.Items("EditMenu").Click, AddressOf EditModeBtn_Click
        ' The key is each menu item's Name, not its shown text. The names and handlers do not
        ' share wording: SaveMenu goes to Button1_Click_1, FontMenu to IncreaseBtn_Click and
        ' StartupMenu to Startup_Click_1. Renaming an item or a handler must be matched here.
        AddHandler ContextMenuStrip1.Items("SaveMenu").Click, AddressOf Button1_Click_1
        AddHandler ContextMenuStrip1.Items("FontMenu").Click, AddressOf IncreaseBtn_Click
        AddHandler ContextMenuStrip1.Items("StartupMenu").Click, AddressOf Startup_Click_1

        ' Both flags are cleared only after the menu wiring succeeds.
        isInitialLoad = False
        isLoaded = False

    End Sub

End Class
