' Keeps the HMI's input, output and vibration displays in step with the PLC each time the
' communication control reports a refreshed block, identified by an event handle. GetValues is the
' single entry point. It fills in default text colors, then branches on the handle: 223 repaints
' twelve input boxes from that block's coils, 224 repaints eight output boxes, and 225 writes two
' scaled register values into text boxes. Labels and colors come from string settings on
' MainStartup.Menus, and every target is a control on MainStartup, so those settings must be
' loaded before a refresh can change anything on screen. Colors are stored as strings and
' converted back on every repaint, so an edited setting shows on the next refresh without a
' restart.
Imports AxMBAXPLib
Imports System.Drawing.Color
''' <summary>
''' Holds one shared method and no state of its own, so callers invoke UpdatePLC.GetValues directly
''' without creating an instance.
''' </summary>
Public Class UpdatePLC
    ''' <summary>
    ''' ComPort supplies the coil and register values, and EventHandle selects which group of
    ''' controls to repaint. Because this sets properties on MainStartup's controls directly,
    ''' callers need to be on the thread that owns that form, as Windows Forms requires.
    ''' </summary>
    Public Shared Sub GetValues(ComPort As AxMbaxp, EventHandle As Short, SetupInfoTemp As SetupInfo)
        'This routine keeps the buttons and inputs of the HMI updated to the live status of the PLC
        'Each time the PLCs values are refreshed, this routine is called.

        'If Inoffcolor0 is not blank then set the rest of the colors. This lets this section run because the main menu
        'is sometimes called manually by the program and it was blocking this routine from running because it said that the colors hadn't been read in yet.

        If MainStartup.Menus.OnTextcolor Is Nothing Then 'Need to add this in because when playing
            ' Only a Nothing value is replaced. An empty string is left alone, and a color already
            ' loaded from settings is kept. The default is stored as a string so it goes through
            ' the same ConvertStringToColor path as every configured color.
            MainStartup.Menus.OnTextcolor = ColorToString.Convert(Color.White)  'without a screen, colors aren't being initialized.
        End If
        If MainStartup.Menus.OffTextcolor Is Nothing Then
            ' Same rule as the on color. Once both text colors are set, these two checks do
            ' nothing on later calls.
            MainStartup.Menus.OffTextcolor = ColorToString.Convert(Color.Black)
        End If

        ' In Visual Basic a Nothing string compares equal to "", so an unset InOffColor0 skips the
        ' whole update, just as a handle of 0 does. In both cases no control is touched and the
        ' previous display stays. Only InOffColor0 is tested; the other color strings are
        ' converted below with no check of their own.
        If MainStartup.Menus.InOffColor0 <> "" AndAlso EventHandle <> 0 Then
            ' Each case reads Coil or Register with the same number it matched on, so the values
            ' come from the block named by the handle.
            Select Case EventHandle
                Case 223 'Read in inputs 1 to 12
                    'This routine houses all inputs to be read in.
                    If MainStartup.Menus.PLCINOffName1 <> "Not Used" Then
                        ' Visibility depends on the off name alone. If PLCINOffName1 is "Not
                        ' Used", the box is hidden whatever PLCINName1 holds. Otherwise it is made
                        ' visible again on every refresh, so changing that setting away from "Not
                        ' Used" takes effect on the next update of block 223.
                        MainStartup.InputTxBx1.Visible = True
                        ' Coil offsets are zero-based while the names count from one, so input 1
                        ' reads offset 0. A value of 0 is treated as off, and any other value
                        ' counts as on.
                        If ComPort.Coil(223, 0) = 0 Then
                            ' Text is rewritten on each refresh, so anything typed into this box
                            ' is overwritten the next time block 223 updates.
                            MainStartup.InputTxBx1.Text = MainStartup.Menus.PLCINOffName1
                            MainStartup.InputTxBx1.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.InOffColor0)
                            MainStartup.InputTxBx1.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OffTextcolor)
                        Else
                            ' The on label comes from PLCINName1, a separate setting from the off
                            ' label tested above. An on name of "Not Used" is therefore shown
                            ' literally rather than hiding the box.
                            MainStartup.InputTxBx1.Text = MainStartup.Menus.PLCINName1
                            MainStartup.InputTxBx1.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.InOnColor0)
                            MainStartup.InputTxBx1.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OnTextcolor)
                        End If
                    Else
                        MainStartup.InputTxBx1.Visible = False
                    End If

                    If MainStartup.Menus.PLCINOffName2 <> "Not Used" Then
                        MainStartup.InputTxBx2.Visible = True
                        ' Input 2 reads offset 1 and uses InOffColor1 and InOnColor1, one below
                        ' its name number. Keeping this offset pattern is what ties each box to
                        ' its own coil when blocks are added or moved.
                        If ComPort.Coil(223, 1) = 0 Then
                            MainStartup.InputTxBx2.Text = MainStartup.Menus.PLCINOffName2
                            MainStartup.InputTxBx2.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.InOffColor1)
                            MainStartup.InputTxBx2.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OffTextcolor)
                        Else
                            MainStartup.InputTxBx2.Text = MainStartup.Menus.PLCINName2
                            MainStartup.InputTxBx2.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.InOnColor1)
                            MainStartup.InputTxBx2.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OnTextcolor)
                        End If
                    Else
                        MainStartup.InputTxBx2.Visible = False
                    End If
                    '3
                    If MainStartup.Menus.PLCINOffName3 <> "Not Used" Then
                        MainStartup.InputTxBx3.Visible = True
                        ' Offset 2 for input 3. A mismatched offset here would show one input's
                        ' state under another input's label, and no error would be raised.
                        If ComPort.Coil(223, 2) = 0 Then
                            MainStartup.InputTxBx3.Text = MainStartup.Menus.PLCINOffName3
                            MainStartup.InputTxBx3.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.InOffColor2)
                            MainStartup.InputTxBx3.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OffTextcolor)
                        Else
                            MainStartup.InputTxBx3.Text = MainStartup.Menus.PLCINName3
                            MainStartup.InputTxBx3.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.InOnColor2)
                            MainStartup.InputTxBx3.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OnTextcolor)
                        End If
                    Else
                        MainStartup.InputTxBx3.Visible = False
                    End If
                    '4
                    If MainStartup.Menus.PLCINOffName4 <> "Not Used" Then
                        MainStartup.InputTxBx4.Visible = True
                        If ComPort.Coil(223, 3) = 0 Then
                            MainStartup.InputTxBx4.Text = MainStartup.Menus.PLCINOffName4
                            MainStartup.InputTxBx4.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.InOffColor3)
                            MainStartup.InputTxBx4.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OffTextcolor)
                        Else
                            MainStartup.InputTxBx4.Text = MainStartup.Menus.PLCINName4
                            MainStartup.InputTxBx4.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.InOnColor3)
                            MainStartup.InputTxBx4.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OnTextcolor)
                        End If
                    Else
                        MainStartup.InputTxBx4.Visible = False
                    End If
                    '5
                    If MainStartup.Menus.PLCINOffName5 <> "Not Used" Then
                        MainStartup.InputTxBx5.Visible = True
                        ' Traced for input 5: offset 4, labels PLCINOffName5 or PLCINName5, and
                        ' colors InOffColor4 or InOnColor4. If coil 4 reads 1, the box shows
                        ' PLCINName5 on InOnColor4 in OnTextcolor. If it reads 0, it shows
                        ' PLCINOffName5 on InOffColor4 in OffTextcolor.
                        If ComPort.Coil(223, 4) = 0 Then
                            MainStartup.InputTxBx5.Text = MainStartup.Menus.PLCINOffName5
                            MainStartup.InputTxBx5.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.InOffColor4)
                            MainStartup.InputTxBx5.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OffTextcolor)
                        Else
                            MainStartup.InputTxBx5.Text = MainStartup.Menus.PLCINName5
                            MainStartup.InputTxBx5.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.InOnColor4)
                            MainStartup.InputTxBx5.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OnTextcolor)
                        End If
                    Else
                        MainStartup.InputTxBx5.Visible = False
                    End If
                    '6
                    If MainStartup.Menus.PLCINOffName6 <> "Not Used" Then
                        MainStartup.InputTxBx6.Visible = True
                        If ComPort.Coil(223, 5) = 0 Then
                            MainStartup.InputTxBx6.Text = MainStartup.Menus.PLCINOffName6
                            MainStartup.InputTxBx6.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.InOffColor5)
                            MainStartup.InputTxBx6.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OffTextcolor)
                        Else
                            MainStartup.InputTxBx6.Text = MainStartup.Menus.PLCINName6
                            MainStartup.InputTxBx6.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.InOnColor5)
                            MainStartup.InputTxBx6.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OnTextcolor)
                        End If
                    Else
                        MainStartup.InputTxBx6.Visible = False
                    End If
                    '7
                    If MainStartup.Menus.PLCINOffName7 <> "Not Used" Then
                        MainStartup.InputTxBx7.Visible = True
                        If ComPort.Coil(223, 6) = 0 Then
                            MainStartup.InputTxBx7.Text = MainStartup.Menus.PLCINOffName7
                            MainStartup.InputTxBx7.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.InOffColor6)
                            MainStartup.InputTxBx7.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OffTextcolor)
                        Else
                            MainStartup.InputTxBx7.Text = MainStartup.Menus.PLCINName7
                            MainStartup.InputTxBx7.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.InOnColor6)
                            MainStartup.InputTxBx7.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OnTextcolor)
                        End If
                    Else
                        MainStartup.InputTxBx7.Visible = False
                    End If
                    '8
                    If MainStartup.Menus.PLCINOffName8 <> "Not Used" Then
                        MainStartup.InputTxBx8.Visible = True
                        If ComPort.Coil(223, 7) = 0 Then
                            MainStartup.InputTxBx8.Text = MainStartup.Menus.PLCINOffName8
                            MainStartup.InputTxBx8.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.InOffColor7)
                            MainStartup.InputTxBx8.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OffTextcolor)
                        Else
                            MainStartup.InputTxBx8.Text = MainStartup.Menus.PLCINName8
                            MainStartup.InputTxBx8.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.InOnColor7)
                            MainStartup.InputTxBx8.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OnTextcolor)
                        End If
                    Else
                        MainStartup.InputTxBx8.Visible = False
                    End If
                    '9
                    If MainStartup.Menus.PLCINOffName9 <> "Not Used" Then
                        MainStartup.InputTxBx9.Visible = True
                        ' Input 9 reads offset 8. Each input is tested independently, so a hidden
                        ' box earlier in the list does not shift the offsets of the later ones.
                        If ComPort.Coil(223, 8) = 0 Then
                            MainStartup.InputTxBx9.Text = MainStartup.Menus.PLCINOffName9
                            MainStartup.InputTxBx9.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.InOffColor8)
                            MainStartup.InputTxBx9.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OffTextcolor)
                        Else
                            MainStartup.InputTxBx9.Text = MainStartup.Menus.PLCINName9
                            MainStartup.InputTxBx9.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.InOnColor8)
                            MainStartup.InputTxBx9.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OnTextcolor)
                        End If
                    Else
                        MainStartup.InputTxBx9.Visible = False
                    End If
                    '10
                    If MainStartup.Menus.PLCINOffName10 <> "Not Used" Then
                        MainStartup.InputTxBx10.Visible = True
                        If ComPort.Coil(223, 9) = 0 Then
                            MainStartup.InputTxBx10.Text = MainStartup.Menus.PLCINOffName10
                            MainStartup.InputTxBx10.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.InOffColor9)
                            MainStartup.InputTxBx10.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OffTextcolor)
                        Else
                            MainStartup.InputTxBx10.Text = MainStartup.Menus.PLCINName10
                            MainStartup.InputTxBx10.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.InOnColor9)
                            MainStartup.InputTxBx10.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OnTextcolor)
                        End If
                    Else
                        MainStartup.InputTxBx10.Visible = False
                    End If
                    '11
                    If MainStartup.Menus.PLCINOffName11 <> "Not Used" Then
                        MainStartup.InputTxBx11.Visible = True
                        ' Input 11 pairs offset 10 with InOffColor10 and InOnColor10.
                        If ComPort.Coil(223, 10) = 0 Then
                            MainStartup.InputTxBx11.Text = MainStartup.Menus.PLCINOffName11
                            MainStartup.InputTxBx11.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.InOffColor10)
                            MainStartup.InputTxBx11.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OffTextcolor)
                        Else
                            MainStartup.InputTxBx11.Text = MainStartup.Menus.PLCINName11
                            MainStartup.InputTxBx11.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.InOnColor10)
                            MainStartup.InputTxBx11.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OnTextcolor)
                        End If
                    Else
                        MainStartup.InputTxBx11.Visible = False
                    End If
                    '12
                    If MainStartup.Menus.PLCINOffName12 <> "Not Used" Then
                        MainStartup.InputTxBx12.Visible = True
                        ' Input 12 is the last one read, at offset 11 with colors ending in 11. No
                        ' coil beyond offset 11 in this block is shown by this method.
                        If ComPort.Coil(223, 11) = 0 Then
                            MainStartup.InputTxBx12.Text = MainStartup.Menus.PLCINOffName12
                            MainStartup.InputTxBx12.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.InOffColor11)
                            MainStartup.InputTxBx12.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OffTextcolor)
                        Else
                            MainStartup.InputTxBx12.Text = MainStartup.Menus.PLCINName12
                            MainStartup.InputTxBx12.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.InOnColor11)
                            MainStartup.InputTxBx12.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OnTextcolor)
                        End If
                    Else
                        ' A hidden box keeps its old text and colors. They are replaced in the
                        ' same pass that makes it visible again, so no stale label appears when an
                        ' input comes back into use.
                        MainStartup.InputTxBx12.Visible = False
                    End If

                Case 224 'Read in outputs 1 to 8
                    'Check for "NOT USED", if it is NOT used, then don't update output settings.
                    If MainStartup.Menus.PLCOUTOffName1 <> "Not Used" Then
                        'If they are Not Used, just set to invisible.
                        MainStartup.OutputTxBx1.Visible = True
                        ' Outputs follow the same off-name test and zero-based offsets as the
                        ' inputs, but use the OutOff and OutOn color sets. Input and output boxes
                        ' can therefore be colored independently while sharing OnTextcolor and
                        ' OffTextcolor. Output 1 reads offset 0 of block 224.
                        If ComPort.Coil(224, 0) = 0 Then
                            MainStartup.OutputTxBx1.Text = MainStartup.Menus.PLCOUTOffName1
                            MainStartup.OutputTxBx1.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.OutOffColor0)
                            MainStartup.OutputTxBx1.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OffTextcolor)
                        Else
                            ' As with the inputs, the on label is a separate setting, PLCOUTName1,
                            ' and is never checked for "Not Used".
                            MainStartup.OutputTxBx1.Text = MainStartup.Menus.PLCOUTName1
                            MainStartup.OutputTxBx1.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.OutOnColor0)
                            MainStartup.OutputTxBx1.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OnTextcolor)
                        End If
                    Else
                        ' Hiding leaves the previous text and colors in place until the box is
                        ' shown again.
                        MainStartup.OutputTxBx1.Visible = False
                    End If

                    If MainStartup.Menus.PLCOUTOffName2 <> "Not Used" Then
                        MainStartup.OutputTxBx2.Visible = True
                        ' Output 2 reads offset 1 of block 224 with OutOffColor1 and OutOnColor1,
                        ' mirroring the input numbering.
                        If ComPort.Coil(224, 1) = 0 Then
                            MainStartup.OutputTxBx2.Text = MainStartup.Menus.PLCOUTOffName2
                            MainStartup.OutputTxBx2.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.OutOffColor1)
                            MainStartup.OutputTxBx2.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OffTextcolor)
                        Else
                            MainStartup.OutputTxBx2.Text = MainStartup.Menus.PLCOUTName2
                            MainStartup.OutputTxBx2.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.OutOnColor1)
                            MainStartup.OutputTxBx2.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OnTextcolor)
                        End If
                    Else
                        MainStartup.OutputTxBx2.Visible = False
                    End If

                    If MainStartup.Menus.PLCOUTOffName3 <> "Not Used" Then
                        MainStartup.OutputTxBx3.Visible = True
                        If ComPort.Coil(224, 2) = 0 Then
                            MainStartup.OutputTxBx3.Text = MainStartup.Menus.PLCOUTOffName3
                            MainStartup.OutputTxBx3.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.OutOffColor2)
                            MainStartup.OutputTxBx3.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OffTextcolor)
                        Else
                            MainStartup.OutputTxBx3.Text = MainStartup.Menus.PLCOUTName3
                            MainStartup.OutputTxBx3.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.OutOnColor2)
                            MainStartup.OutputTxBx3.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OnTextcolor)
                        End If
                    Else
                        MainStartup.OutputTxBx3.Visible = False
                    End If

                    If MainStartup.Menus.PLCOUTOffName4 <> "Not Used" Then
                        MainStartup.OutputTxBx4.Visible = True
                        If ComPort.Coil(224, 3) = 0 Then
                            MainStartup.OutputTxBx4.Text = MainStartup.Menus.PLCOUTOffName4
                            MainStartup.OutputTxBx4.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.OutOffColor3)
                            MainStartup.OutputTxBx4.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OffTextcolor)
                        Else
                            MainStartup.OutputTxBx4.Text = MainStartup.Menus.PLCOUTName4
                            MainStartup.OutputTxBx4.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.OutOnColor3)
                            MainStartup.OutputTxBx4.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OnTextcolor)
                        End If
                    Else
                        MainStartup.OutputTxBx4.Visible = False
                    End If

                    If MainStartup.Menus.PLCOUTOffName5 <> "Not Used" Then
                        MainStartup.OutputTxBx5.Visible = True
                        ' Traced for output 5: a coil value of 0 at offset 4 shows PLCOUTOffName5
                        ' on OutOffColor4 in the off text color. Any nonzero value shows
                        ' PLCOUTName5 on OutOnColor4 in the on text color.
                        If ComPort.Coil(224, 4) = 0 Then
                            MainStartup.OutputTxBx5.Text = MainStartup.Menus.PLCOUTOffName5
                            MainStartup.OutputTxBx5.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.OutOffColor4)
                            MainStartup.OutputTxBx5.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OffTextcolor)
                        Else
                            MainStartup.OutputTxBx5.Text = MainStartup.Menus.PLCOUTName5
                            MainStartup.OutputTxBx5.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.OutOnColor4)
                            MainStartup.OutputTxBx5.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OnTextcolor)
                        End If
                    Else
                        MainStartup.OutputTxBx5.Visible = False
                    End If

                    If MainStartup.Menus.PLCOUTOffName6 <> "Not Used" Then
                        MainStartup.OutputTxBx6.Visible = True
                        If ComPort.Coil(224, 5) = 0 Then
                            MainStartup.OutputTxBx6.Text = MainStartup.Menus.PLCOUTOffName6
                            MainStartup.OutputTxBx6.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.OutOffColor5)
                            MainStartup.OutputTxBx6.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OffTextcolor)
                        Else
                            MainStartup.OutputTxBx6.Text = MainStartup.Menus.PLCOUTName6
                            MainStartup.OutputTxBx6.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.OutOnColor5)
                            MainStartup.OutputTxBx6.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OnTextcolor)
                        End If
                    Else
                        MainStartup.OutputTxBx6.Visible = False
                    End If

                    If MainStartup.Menus.PLCOUTOffName7 <> "Not Used" Then
                        MainStartup.OutputTxBx7.Visible = True
                        If ComPort.Coil(224, 6) = 0 Then
                            MainStartup.OutputTxBx7.Text = MainStartup.Menus.PLCOUTOffName7
                            MainStartup.OutputTxBx7.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.OutOffColor6)
                            MainStartup.OutputTxBx7.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OffTextcolor)
                        Else
                            MainStartup.OutputTxBx7.Text = MainStartup.Menus.PLCOUTName7
                            MainStartup.OutputTxBx7.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.OutOnColor6)
                            MainStartup.OutputTxBx7.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OnTextcolor)
                        End If
                    Else
                        MainStartup.OutputTxBx7.Visible = False
                    End If

                    If MainStartup.Menus.PLCOUTOffName8 <> "Not Used" Then
                        MainStartup.OutputTxBx8.Visible = True
                        ' Output 8, at offset 7, is the last. The output section stops at eight
                        ' boxes while the input section runs to twelve, so box counts differ
                        ' between the two cases.
                        If ComPort.Coil(224, 7) = 0 Then
                            MainStartup.OutputTxBx8.Text = MainStartup.Menus.PLCOUTOffName8
                            MainStartup.OutputTxBx8.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.OutOffColor7)
                            MainStartup.OutputTxBx8.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OffTextcolor)
                        Else
                            MainStartup.OutputTxBx8.Text = MainStartup.Menus.PLCOUTName8
                            MainStartup.OutputTxBx8.BackColor = ConvertStringToColor.Convert(MainStartup.Menus.OutOnColor7)
                            MainStartup.OutputTxBx8.ForeColor = ConvertStringToColor.Convert(MainStartup.Menus.OnTextcolor)
                        End If
                    Else
                        MainStartup.OutputTxBx8.Visible = False
                    End If

                Case 225 ' Update VibeLevel and VibeFocusPressure.
                    'Set to one decimal.
                    MainStartup.VibeLevelTxBx.Text = String.Format("{0:0.0}", ComPort.Register(225, 0) / 10)
                    ' Pressure comes from offset 3 of the same block, not offset 1; offsets 1 and
                    ' 2 are not read here. The same tenths scaling applies, so a raw 47 shows as
                    ' 4.7.
                    MainStartup.VibePressureTxBx.Text = String.Format("{0:0.0}", ComPort.Register(225, 3) / 10)

                ' Any other nonzero handle lands here and leaves every control as it was, so
                ' blocks this screen does not display cost nothing beyond the default-color checks
                ' above.
                Case Else

            End Select
        End If
    End Sub
End Class
