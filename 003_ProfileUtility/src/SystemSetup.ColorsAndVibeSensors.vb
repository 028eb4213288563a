Partial Public Class SystemSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every colour button in this file uses the one shared ColorDialog1. Its Color property
    ''' persists between openings, so the dialog opens on the last colour picked by any button, not
    ''' on this button's current colour.
    ''' </summary>
    Private Sub IOOnColorBtn_Click(sender As Object, e As EventArgs) Handles IOOnColorBtn.Click
        ' On Cancel both the button colour and the stored setting stay unchanged, and the empty
        ' Else does nothing. On OK the button and the Menus value are set from the same dialog
        ' colour, so the button shows the colour just stored.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            'is it the right box?
            IOOnColorBtn.BackColor = ColorDialog1.Color
            ' The setting holds the string form from ColorToString.Convert, not the Color value
            ' itself.
            Menus.PLCOnColor = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    ''' <summary>
    ''' IOOffColorBtn writes Menus.PLCOffColor, the off counterpart of the PLCOnColor set by
    ''' IOOnColorBtn. The button names and property names differ here, so a search by one name
    ''' misses the other.
    ''' </summary>
    Private Sub IOOffColorBtn_Click(sender As Object, e As EventArgs) Handles IOOffColorBtn.Click
        ' Cancel leaves both the button and PLCOffColor unchanged.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            ' BackColor takes the Color value directly, so the button shows the dialog colour as
            ' picked.
            IOOffColorBtn.BackColor = ColorDialog1.Color
            ' The stored value is the string from ColorToString.Convert, the same form used for
            ' the on colour.
            Menus.PLCOffColor = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    ''' <summary>
    ''' The method name does not match the button. Only the Handles clause binds it to
    ''' InOnColorBtn0, so renaming the method changes nothing.
    ''' </summary>
    Private Sub InOnColorBtn0_Click(sender As Object, e As EventArgs) Handles InOnColorBtn0.Click
        ' The input handlers run from index 0 to 11, which is twelve inputs with an on and an off
        ' colour each. The button number and the Menus property number match, so InOnColorBtn0
        ' writes InOnColor0.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            InOnColorBtn0.BackColor = ColorDialog1.Color
            Menus.InOnColor0 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    ''' <summary>
    ''' Input 1 follows the same steps: the button shows the picked colour at once, while
    ''' Menus.InOnColor1 holds its string form.
    ''' </summary>
    Private Sub InOnColorBtn1_Click(sender As Object, e As EventArgs) Handles InOnColorBtn1.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            InOnColorBtn1.BackColor = ColorDialog1.Color
            Menus.InOnColor1 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    ''' <summary>
    ''' A copied handler has three names to change together: the Handles clause, the BackColor
    ''' target and the Menus property. If one is left unchanged, the colour shows on one input and
    ''' is stored for another.
    ''' </summary>
    Private Sub InOnColorBtn2_Click(sender As Object, e As EventArgs) Handles InOnColorBtn2.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            InOnColorBtn2.BackColor = ColorDialog1.Color
            Menus.InOnColor2 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    Private Sub InOnColorBtn3_Click(sender As Object, e As EventArgs) Handles InOnColorBtn3.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            InOnColorBtn3.BackColor = ColorDialog1.Color
            Menus.InOnColor3 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    Private Sub InOnColorBtn4_Click(sender As Object, e As EventArgs) Handles InOnColorBtn4.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            InOnColorBtn4.BackColor = ColorDialog1.Color
            Menus.InOnColor4 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    Private Sub InOnColorBtn5_Click(sender As Object, e As EventArgs) Handles InOnColorBtn5.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            InOnColorBtn5.BackColor = ColorDialog1.Color
            Menus.InOnColor5 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    Private Sub InOnColorBtn6_Click(sender As Object, e As EventArgs) Handles InOnColorBtn6.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            InOnColorBtn6.BackColor = ColorDialog1.Color
            Menus.InOnColor6 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    Private Sub InOnColorBtn7_Click(sender As Object, e As EventArgs) Handles InOnColorBtn7.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            InOnColorBtn7.BackColor = ColorDialog1.Color
            Menus.InOnColor7 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    Private Sub InOnColorBtn8_Click(sender As Object, e As EventArgs) Handles InOnColorBtn8.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            InOnColorBtn8.BackColor = ColorDialog1.Color
            Menus.InOnColor8 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    Private Sub InOnColorBtn9_Click(sender As Object, e As EventArgs) Handles InOnColorBtn9.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            InOnColorBtn9.BackColor = ColorDialog1.Color
            Menus.InOnColor9 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    ''' <summary>
    ''' Two-digit indices follow the same naming, so InOnColorBtn10 pairs with Menus.InOnColor10.
    ''' </summary>
    Private Sub InOnColorBtn10_Click(sender As Object, e As EventArgs) Handles InOnColorBtn10.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            InOnColorBtn10.BackColor = ColorDialog1.Color
            Menus.InOnColor10 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    Private Sub InOnColorBtn11_Click(sender As Object, e As EventArgs) Handles InOnColorBtn11.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            InOnColorBtn11.BackColor = ColorDialog1.Color
            Menus.InOnColor11 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    ''' <summary>
    ''' Off colours for inputs 0 to 11 mirror the on handlers above. Each writes Menus.InOffColorN
    ''' for its own button number N.
    ''' </summary>
    Private Sub InOffColorBtn0_Click(sender As Object, e As EventArgs) Handles InOffColorBtn0.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            ' Only this button's BackColor changes, and the on button for input 0 keeps its own
            ' colour.
            InOffColorBtn0.BackColor = ColorDialog1.Color
            Menus.InOffColor0 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    Private Sub InOffColorBtn1_Click(sender As Object, e As EventArgs) Handles InOffColorBtn1.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            InOffColorBtn1.BackColor = ColorDialog1.Color
            Menus.InOffColor1 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    Private Sub InOffColorBtn2_Click(sender As Object, e As EventArgs) Handles InOffColorBtn2.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            InOffColorBtn2.BackColor = ColorDialog1.Color
            Menus.InOffColor2 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    Private Sub InOffColorBtn3_Click(sender As Object, e As EventArgs) Handles InOffColorBtn3.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            InOffColorBtn3.BackColor = ColorDialog1.Color
            Menus.InOffColor3 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    Private Sub InOffColorBtn4_Click(sender As Object, e As EventArgs) Handles InOffColorBtn4.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            InOffColorBtn4.BackColor = ColorDialog1.Color
            Menus.InOffColor4 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    Private Sub InOffColorBtn5_Click(sender As Object, e As EventArgs) Handles InOffColorBtn5.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            InOffColorBtn5.BackColor = ColorDialog1.Color
            Menus.InOffColor5 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    Private Sub InOffColorBtn6_Click(sender As Object, e As EventArgs) Handles InOffColorBtn6.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            InOffColorBtn6.BackColor = ColorDialog1.Color
            Menus.InOffColor6 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    Private Sub InOffColorBtn7_Click(sender As Object, e As EventArgs) Handles InOffColorBtn7.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            InOffColorBtn7.BackColor = ColorDialog1.Color
            Menus.InOffColor7 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    Private Sub InOffColorBtn8_Click(sender As Object, e As EventArgs) Handles InOffColorBtn8.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            InOffColorBtn8.BackColor = ColorDialog1.Color
            Menus.InOffColor8 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    Private Sub InOffColorBtn9_Click(sender As Object, e As EventArgs) Handles InOffColorBtn9.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            InOffColorBtn9.BackColor = ColorDialog1.Color
            Menus.InOffColor9 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    ''' <summary>
    ''' Input 10's off colour goes to InOffColor10. The off setting is independent of the on setting
    ''' for the same input, so both may hold the same colour.
    ''' </summary>
    Private Sub InOffColorBtn10_Click(sender As Object, e As EventArgs) Handles InOffColorBtn10.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            InOffColorBtn10.BackColor = ColorDialog1.Color
            Menus.InOffColor10 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    Private Sub InOffColorBtn11_Click(sender As Object, e As EventArgs) Handles InOffColorBtn11.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            InOffColorBtn11.BackColor = ColorDialog1.Color
            Menus.InOffColor11 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    ''' <summary>
    ''' The output on handlers here cover outputs 1 to 7. The on and off handlers for output 0 come
    ''' after output 7, which makes eight outputs in all.
    ''' </summary>
    Private Sub OutOnColorBtn1_Click(sender As Object, e As EventArgs) Handles OutOnColorBtn1.Click
        ' ShowDialog is modal, so the handler waits here until the dialog closes, and only OK goes
        ' on to change anything.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            OutOnColorBtn1.BackColor = ColorDialog1.Color
            Menus.OutOnColor1 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    Private Sub OutOnColorBtn2_Click(sender As Object, e As EventArgs) Handles OutOnColorBtn2.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            OutOnColorBtn2.BackColor = ColorDialog1.Color
            Menus.OutOnColor2 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    Private Sub OutOnColorBtn3_Click(sender As Object, e As EventArgs) Handles OutOnColorBtn3.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            OutOnColorBtn3.BackColor = ColorDialog1.Color
            Menus.OutOnColor3 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    Private Sub OutOnColorBtn4_Click(sender As Object, e As EventArgs) Handles OutOnColorBtn4.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            OutOnColorBtn4.BackColor = ColorDialog1.Color
            Menus.OutOnColor4 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    ''' <summary>
    ''' The Menus property receives a new string on every OK, even when the same colour is picked
    ''' again.
    ''' </summary>
    Private Sub OutOnColorBtn5_Click(sender As Object, e As EventArgs) Handles OutOnColorBtn5.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            OutOnColorBtn5.BackColor = ColorDialog1.Color
            Menus.OutOnColor5 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    Private Sub OutOnColorBtn6_Click(sender As Object, e As EventArgs) Handles OutOnColorBtn6.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            OutOnColorBtn6.BackColor = ColorDialog1.Color
            Menus.OutOnColor6 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    Private Sub OutOnColorBtn7_Click(sender As Object, e As EventArgs) Handles OutOnColorBtn7.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            OutOnColorBtn7.BackColor = ColorDialog1.Color
            Menus.OutOnColor7 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    ''' <summary>
    ''' Output off colours for outputs 1 to 7 each write Menus.OutOffColorN for the button's number
    ''' N.
    ''' </summary>
    Private Sub OutOffColorBtn1_Click(sender As Object, e As EventArgs) Handles OutOffColorBtn1.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            OutOffColorBtn1.BackColor = ColorDialog1.Color
            Menus.OutOffColor1 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    Private Sub OutOffColorBtn2_Click(sender As Object, e As EventArgs) Handles OutOffColorBtn2.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            OutOffColorBtn2.BackColor = ColorDialog1.Color
            Menus.OutOffColor2 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    Private Sub OutOffColorBtn3_Click(sender As Object, e As EventArgs) Handles OutOffColorBtn3.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            OutOffColorBtn3.BackColor = ColorDialog1.Color
            Menus.OutOffColor3 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    Private Sub OutOffColorBtn4_Click(sender As Object, e As EventArgs) Handles OutOffColorBtn4.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            OutOffColorBtn4.BackColor = ColorDialog1.Color
            Menus.OutOffColor4 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    Private Sub OutOffColorBtn5_Click(sender As Object, e As EventArgs) Handles OutOffColorBtn5.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            OutOffColorBtn5.BackColor = ColorDialog1.Color
            Menus.OutOffColor5 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    Private Sub OutOffColorBtn6_Click(sender As Object, e As EventArgs) Handles OutOffColorBtn6.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            OutOffColorBtn6.BackColor = ColorDialog1.Color
            Menus.OutOffColor6 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    ''' <summary>
    ''' This is the last of the output off buttons numbered 1 to 7.
    ''' </summary>
    Private Sub OutOffColorBtn7_Click(sender As Object, e As EventArgs) Handles OutOffColorBtn7.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            OutOffColorBtn7.BackColor = ColorDialog1.Color
            Menus.OutOffColor7 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub
    ''' <summary>
    ''' The output 0 handlers come after output 7. Their place in the file does not matter, because
    ''' each is bound by its Handles clause.
    ''' </summary>
    Private Sub OutOnColorBtn0_Click(sender As Object, e As EventArgs) Handles OutOnColorBtn0.Click
        ' Output 0's on colour takes the same steps as the others and writes Menus.OutOnColor0.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            OutOnColorBtn0.BackColor = ColorDialog1.Color
            Menus.OutOnColor0 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    ''' <summary>
    ''' Output 0's off colour writes Menus.OutOffColor0. With this handler, each of outputs 0 to 7
    ''' has an on and an off button.
    ''' </summary>
    Private Sub OutOffColorBtn0_Click(sender As Object, e As EventArgs) Handles OutOffColorBtn0.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            OutOffColorBtn0.BackColor = ColorDialog1.Color
            Menus.OutOffColor0 = ColorToString.Convert(ColorDialog1.Color)
        Else
        End If
    End Sub

    ''' <summary>
    ''' This runs on both check and uncheck, so the address box is refreshed either way and is never
    ''' cleared here.
    ''' </summary>
    Private Sub VibeCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles VibeCkBx.CheckedChanged
        ' VB compares strings with Nothing treated as "", so an unset address counts as empty here
        ' and does not throw. And does not short-circuit, so both tests always run. When the
        ' stored value is empty or the literal XXXXXX, the box keeps whatever text it already had.
        If Menus.VibeMACAddr <> "" And Menus.VibeMACAddr <> "XXXXXX" Then
            ' Whenever a real address is stored, this replaces anything typed in MacAddrTxBx on
            ' every toggle, on check and on uncheck alike.
            MacAddrTxBx.Text = Menus.VibeMACAddr
        End If
        ' Together with SettingsCkBx_CheckedChanged this keeps the rule that SettingsCkBx is
        ' checked only while VibeCkBx is. CheckedChanged fires only when the value actually
        ' changes, so the two handlers set each other at most once and cannot loop.
        If VibeCkBx.Checked = False Then
            ' Unchecking VibeCkBx sets SettingsCkBx to False, which raises
            ' SettingsCkBx_CheckedChanged. That handler acts only on True, so the chain stops
            ' there. If SettingsCkBx was already False, no event fires at all.
            SettingsCkBx.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Sensors 2 to 4 only refresh their own address box. Only the first sensor's check box is tied
    ''' to SettingsCkBx.
    ''' </summary>
    Private Sub VibeCkBx2_CheckedChanged(sender As Object, e As EventArgs) Handles VibeCkBx2.CheckedChanged
        ' This is the same test as for the first sensor, against VibeMACAddr2. An empty, unset or
        ' XXXXXX value leaves MacAddrTxBx2 as typed.
        If Menus.VibeMACAddr2 <> "" And Menus.VibeMACAddr2 <> "XXXXXX" Then
            ' Toggling VibeCkBx2 either way replaces the box text with the stored value.
            MacAddrTxBx2.Text = Menus.VibeMACAddr2
        End If
    End Sub

    Private Sub VibeCkBx3_CheckedChanged(sender As Object, e As EventArgs) Handles VibeCkBx3.CheckedChanged
        ' Sensor 3 reads VibeMACAddr3 and fills MacAddrTxBx3 under the same rule.
        If Menus.VibeMACAddr3 <> "" And Menus.VibeMACAddr3 <> "XXXXXX" Then
            MacAddrTxBx3.Text = Menus.VibeMACAddr3
        End If
    End Sub

    Private Sub VibeCkBx4_CheckedChanged(sender As Object, e As EventArgs) Handles VibeCkBx4.CheckedChanged
        ' Sensor 4 reads VibeMACAddr4 and fills MacAddrTxBx4 under the same rule. None of sensors
        ' 2 to 4 changes SettingsCkBx.
        If Menus.VibeMACAddr4 <> "" And Menus.VibeMACAddr4 <> "XXXXXX" Then
            MacAddrTxBx4.Text = Menus.VibeMACAddr4
        End If
    End Sub

    Private Sub SettingsCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles SettingsCkBx.CheckedChanged
        ' Checking SettingsCkBx forces VibeCkBx on, which also runs VibeCkBx_CheckedChanged and
        ' refreshes MacAddrTxBx. Unchecking it leaves VibeCkBx as it is.
        If SettingsCkBx.Checked = True Then
            ' If VibeCkBx is already checked, assigning True raises no CheckedChanged, so
            ' MacAddrTxBx is not refreshed in that case.
            VibeCkBx.Checked = True
        End If
    End Sub
End Class
