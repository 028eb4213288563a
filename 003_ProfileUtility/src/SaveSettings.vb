''' <summary>
''' Shared helpers that copy one setup screen into a SetupInfo record. In the same pass they reset
''' chart series colours, grid colours, axis titles and the alarm, band and axis-select defaults on
''' ControlMain.Chart1. Every method wraps its body in a Catch. Any exception stops the copy
''' at that line: earlier fields stay written and later fields keep their previous values. The
''' four non-edit methods pass the exception on to the caller; the edit methods do not tell it.
''' </summary>
Public Class SaveSettings

    Public Shared Sub SaveSetupValues(ByVal SetupInfoTemp As SetupInfo, ByVal ControlMain As Main1, ByVal MenuMgrTemp As MenuMgr)
        Try


            ' The record's name comes from the screen's name box. It and SaveFlag are written
            ' before anything that can throw, so even a save that stops early leaves the new name
            ' and the current GlobalVariables.Version in SetupInfoTemp.
            SetupInfoTemp.F4tName = Setup.NameTxtBx.Text
            SetupInfoTemp.SaveFlag = GlobalVariables.Version
            ' NetworkAddr is only provisional here. The Modbus branch further down replaces it
            ' with the parsed slave address, and the Ethernet branch writes 1 again. The value 1
            ' therefore survives only for an Ethernet record, or when the save stops before that
            ' branch is reached.
            SetupInfoTemp.NetworkAddr = 1 'Default network address is 1-comeback to this 7-11-08
            ' Only the first two unit boxes reach the record, and they are stored as raw text,
            ' which may be empty. All four boxes go to ControlMain on the next lines, and only
            ' ControlMain's copies are padded afterwards.
            SetupInfoTemp.ProfileUnits1 = Setup.PV1UnitsTxBx.Text
            SetupInfoTemp.ProfileUnits2 = Setup.PV2UnitsTxBx.Text
            ControlMain.ProfileUnits1 = Setup.PV1UnitsTxBx.Text
            ControlMain.ProfileUnits2 = Setup.PV2UnitsTxBx.Text
            ControlMain.ProfileUnits3 = Setup.PV3UnitsTxBx.Text
            ControlMain.ProfileUnits4 = Setup.PV4UnitsTxBx.Text
            ' An empty unit box becomes a single space on ControlMain, so ProfileUnits1 to
            ' ProfileUnits4 there are never empty after these four lines. For example, a blank PV3
            ' box leaves ControlMain.ProfileUnits3 as " ". The record's ProfileUnits1 and
            ' ProfileUnits2 were copied before the padding and can still be empty strings.
            If ControlMain.ProfileUnits1 = "" Then ControlMain.ProfileUnits1 = " "
            If ControlMain.ProfileUnits2 = "" Then ControlMain.ProfileUnits2 = " "
            If ControlMain.ProfileUnits3 = "" Then ControlMain.ProfileUnits3 = " "
            If ControlMain.ProfileUnits4 = "" Then ControlMain.ProfileUnits4 = " "
            ' ProfileUsed follows the profile checkbox directly, and nothing later in this method
            ' changes it.
            SetupInfoTemp.ProfileUsed = Setup.ProfileCkBx.Checked
            ' RuiOffset is reset to 0 on every save from this screen, whatever the record held
            ' before.
            SetupInfoTemp.RuiOffset = 0
            ' ComPortNumber is read from the record, not from the screen, so it must already hold
            ' the chosen port before this call. Values 1 to 50 pick the MainStartup.ComPortArray
            ' field with the same number; for example, 7 picks ComPortArray7. The values 0 and 51,
            ' and any negative number, match no Case, so ComPortArray keeps whatever the record
            ' held.
            Select Case SetupInfoTemp.ComPortNumber
                Case 1
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray1
                Case 2
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray2
                Case 3
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray3
                Case 4
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray4
                Case 5
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray5
                Case 6
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray6
                Case 7
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray7
                Case 8
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray8
                Case 9
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray9
                Case 10
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray10
                Case 11
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray11
                Case 12
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray12
                Case 13
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray13
                Case 14
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray14
                Case 15
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray15
                Case 16
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray16
                Case 17
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray17
                Case 18
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray18
                Case 19
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray19
                Case 20
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray20
                Case 21
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray21
                Case 22
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray22
                Case 23
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray23
                Case 24
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray24
                Case 25
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray25
                Case 26
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray26
                Case 27
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray27
                Case 28
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray28
                Case 29
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray29
                Case 30
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray30
                Case 31
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray31
                Case 32
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray32
                Case 33
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray33
                Case 34
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray34
                Case 35
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray35
                Case 36
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray36
                Case 37
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray37
                Case 38
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray38
                Case 39
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray39
                Case 40
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray40
                Case 41
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray41
                Case 42
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray42
                Case 43
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray43
                Case 44
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray44
                Case 45
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray45
                Case 46
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray46
                Case 47
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray47
                Case 48
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray48
                Case 49
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray49
                Case 50
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray50
            End Select
            ' IPAddress is set from the address label first. In the Modbus branch below it is
            ' overwritten with the slave label, so this text survives only in an Ethernet record.
            SetupInfoTemp.IPAddress = Setup.IPLabel.Text
            ' Event texts 1 to 8 are copied exactly as shown on the screen, with no trimming and
            ' no check for empty text.
            SetupInfoTemp.EventText1 = Setup.EventText1.Text
            SetupInfoTemp.EventText2 = Setup.EventText2.Text
            SetupInfoTemp.EventText3 = Setup.EventText3.Text
            SetupInfoTemp.EventText4 = Setup.EventText4.Text
            SetupInfoTemp.EventText5 = Setup.EventText5.Text
            SetupInfoTemp.EventText6 = Setup.EventText6.Text
            SetupInfoTemp.EventText7 = Setup.EventText7.Text
            SetupInfoTemp.EventText8 = Setup.EventText8.Text
            ' Output button captions 1 to 8 are stored as their displayed text, not as a state
            ' flag, so whatever caption the screen shows is what the record keeps.
            SetupInfoTemp.OutButton1 = Setup.OutButton1.Text
            SetupInfoTemp.OutButton2 = Setup.OutButton2.Text
            SetupInfoTemp.OutButton3 = Setup.OutButton3.Text
            SetupInfoTemp.OutButton4 = Setup.OutButton4.Text
            SetupInfoTemp.OutButton5 = Setup.OutButton5.Text
            SetupInfoTemp.OutButton6 = Setup.OutButton6.Text
            SetupInfoTemp.OutButton7 = Setup.OutButton7.Text
            SetupInfoTemp.OutButton8 = Setup.OutButton8.Text
            SetupInfoTemp.OutButton1 = Setup.OutButton1.Text
            SetupInfoTemp.OutButton2 = Setup.OutButton2.Text
            SetupInfoTemp.OutButton3 = Setup.OutButton3.Text
            SetupInfoTemp.OutButton4 = Setup.OutButton4.Text
            SetupInfoTemp.OutButton5 = Setup.OutButton5.Text
            SetupInfoTemp.OutButton6 = Setup.OutButton6.Text
            SetupInfoTemp.OutButton7 = Setup.OutButton7.Text
            SetupInfoTemp.OutButton8 = Setup.OutButton8.Text
            ' This screen numbers its variable slots 5 to 12. Each slot stores a type text, a
            ' display text, a read-only flag and a button caption, written in four runs of eight
            ' from here on.
            SetupInfoTemp.Var5Type = Setup.Var5Type.Text
            SetupInfoTemp.Var6Type = Setup.Var6Type.Text
            SetupInfoTemp.Var7Type = Setup.Var7Type.Text
            SetupInfoTemp.Var8Type = Setup.Var8Type.Text
            SetupInfoTemp.Var9Type = Setup.Var9Type.Text
            SetupInfoTemp.Var10Type = Setup.Var10Type.Text
            SetupInfoTemp.Var11Type = Setup.Var11Type.Text
            SetupInfoTemp.Var12Type = Setup.Var12Type.Text
            SetupInfoTemp.VarText5 = Setup.VarText5.Text
            SetupInfoTemp.VarText6 = Setup.VarText6.Text
            SetupInfoTemp.VarText7 = Setup.VarText7.Text
            SetupInfoTemp.VarText8 = Setup.VarText8.Text
            SetupInfoTemp.VarText9 = Setup.VarText9.Text
            SetupInfoTemp.VarText10 = Setup.VarText10.Text
            SetupInfoTemp.VarText11 = Setup.VarText11.Text
            SetupInfoTemp.VarText12 = Setup.VarText12.Text
            ' Both scales are stored as combo box indexes, not as the item text. Changing the
            ' order of the combo items therefore changes what a stored number refers to, and a
            ' combo with nothing selected stores -1.
            SetupInfoTemp.AnalogScale = Setup.AnalogScaleCmBx.SelectedIndex
            SetupInfoTemp.InputScale = Setup.InputScaleCmBx.SelectedIndex
            ' These eight read-only flags belong to variable slots 5 to 12. They are a different
            ' set from ReadOnly1 to ReadOnly8, which are copied near the end of the method.
            SetupInfoTemp.VarReadOnlyCkBx5 = Setup.ReadOnlyCkBx5.Checked
            SetupInfoTemp.VarReadOnlyCkBx6 = Setup.ReadOnlyCkBx6.Checked
            SetupInfoTemp.VarReadOnlyCkBx7 = Setup.ReadOnlyCkBx7.Checked
            SetupInfoTemp.VarReadOnlyCkBx8 = Setup.ReadOnlyCkBx8.Checked
            SetupInfoTemp.VarReadOnlyCkBx9 = Setup.ReadOnlyCkBx9.Checked
            SetupInfoTemp.VarReadOnlyCkBx10 = Setup.ReadOnlyCkBx10.Checked
            SetupInfoTemp.VarReadOnlyCkBx11 = Setup.ReadOnlyCkBx11.Checked
            SetupInfoTemp.VarReadOnlyCkBx12 = Setup.ReadOnlyCkBx12.Checked
            SetupInfoTemp.VarButton5 = Setup.VarButton5.Text
            SetupInfoTemp.VarButton6 = Setup.VarButton6.Text
            SetupInfoTemp.VarButton7 = Setup.VarButton7.Text
            SetupInfoTemp.VarButton8 = Setup.VarButton8.Text
            SetupInfoTemp.VarButton9 = Setup.VarButton9.Text
            SetupInfoTemp.VarButton10 = Setup.VarButton10.Text
            SetupInfoTemp.VarButton11 = Setup.VarButton11.Text
            SetupInfoTemp.VarButton12 = Setup.VarButton12.Text
            ' F4TConfig is copied from a member of the Setup screen itself rather than from a
            ' control on it.
            SetupInfoTemp.F4TConfig = Setup.F4TConfig
            ' Loop units come from the labels CntrlUnitLbl1 to CntrlUnitLbl4, so the save records
            ' whatever text those labels last displayed.
            SetupInfoTemp.LoopUnits1 = Setup.CntrlUnitLbl1.Text
            SetupInfoTemp.LoopUnits2 = Setup.CntrlUnitLbl2.Text
            SetupInfoTemp.LoopUnits3 = Setup.CntrlUnitLbl3.Text
            SetupInfoTemp.LoopUnits4 = Setup.CntrlUnitLbl4.Text
            ' Series are looked up by name. A name missing from Chart1.Series makes the indexer
            ' throw, and the Catch then ends the save here, leaving every later field
            ' unwritten. Each chart assignment is paired with the colour string stored in the
            ' record.
            ControlMain.Chart1.Series("Zone 1").Color = (Drawing.Color.Blue)
            ' Each record colour is the string that ColorToString.Convert returns for the same
            ' colour just applied to the chart series. The chart and the record therefore agree
            ' pair by pair after this block.
            SetupInfoTemp.Color1 = ColorToString.Convert(Drawing.Color.Blue)
            ControlMain.Chart1.Series("Zone 2").Color = (Drawing.Color.Red)
            SetupInfoTemp.Color2 = ColorToString.Convert(Drawing.Color.Red)
            ControlMain.Chart1.Series("Zone 3").Color = (Drawing.Color.DarkGreen)
            SetupInfoTemp.Color3 = ColorToString.Convert(Drawing.Color.DarkGreen)
            ControlMain.Chart1.Series("Zone 4").Color = (Drawing.Color.ForestGreen)
            SetupInfoTemp.Color4 = ColorToString.Convert(Drawing.Color.ForestGreen)
            ControlMain.Chart1.Series("Zone 5").Color = (Drawing.Color.DarkRed)
            SetupInfoTemp.Color5 = ColorToString.Convert(Drawing.Color.DarkRed)
            ControlMain.Chart1.Series("Zone 6").Color = (Drawing.Color.Purple)
            SetupInfoTemp.Color6 = ColorToString.Convert(Drawing.Color.Purple)
            ' Color7 and Color8 are written to the record only. No chart series is recoloured for
            ' them, so these two lines cannot stop the save on a missing series.
            SetupInfoTemp.Color7 = ColorToString.Convert(Drawing.Color.Salmon)
            SetupInfoTemp.Color8 = ColorToString.Convert(Drawing.Color.Violet)
            ' The PID power series run in heat and cool pairs for PID 1 to 4, filling Color9 to
            ' Color16. Each named series must exist on Chart1 for the save to go on.
            ControlMain.Chart1.Series("PID 1 Heat PWR").Color = (Drawing.Color.LimeGreen)
            SetupInfoTemp.Color9 = ColorToString.Convert(Drawing.Color.LimeGreen)
            ControlMain.Chart1.Series("PID 1 Cool PWR").Color = (Drawing.Color.Chocolate)
            SetupInfoTemp.Color10 = ColorToString.Convert(Drawing.Color.Chocolate)
            ControlMain.Chart1.Series("PID 2 Heat PWR").Color = (Drawing.Color.Green)
            SetupInfoTemp.Color11 = ColorToString.Convert(Drawing.Color.Green)
            ControlMain.Chart1.Series("PID 2 Cool PWR").Color = (Drawing.Color.Navy)
            SetupInfoTemp.Color12 = ColorToString.Convert(Drawing.Color.Navy)
            ControlMain.Chart1.Series("PID 3 Heat PWR").Color = (Drawing.Color.Orange)
            SetupInfoTemp.Color13 = ColorToString.Convert(Drawing.Color.Orange)
            ControlMain.Chart1.Series("PID 3 Cool PWR").Color = (Drawing.Color.Black)
            SetupInfoTemp.Color14 = ColorToString.Convert(Drawing.Color.Black)
            ControlMain.Chart1.Series("PID 4 Heat PWR").Color = (Drawing.Color.LightSalmon)
            SetupInfoTemp.Color15 = ColorToString.Convert(Drawing.Color.LightSalmon)
            ControlMain.Chart1.Series("PID 4 Cool PWR").Color = (Drawing.Color.DarkSalmon)
            SetupInfoTemp.Color16 = ColorToString.Convert(Drawing.Color.DarkSalmon)
            ' Here the "Current Setpoint" series and Color17 use Black. The F4 and PM methods use
            ' Gray for the same pair, so the screen that saved a record decides this default.
            ControlMain.Chart1.Series("Current Setpoint").Color = (Drawing.Color.Black)
            SetupInfoTemp.Color17 = ColorToString.Convert(Drawing.Color.Black)
            ControlMain.Chart1.Series("Limit 1").Color = (Drawing.Color.Brown)
            SetupInfoTemp.Color18 = ColorToString.Convert(Drawing.Color.Brown)
            ControlMain.Chart1.Series("Limit 2").Color = (Drawing.Color.DarkOliveGreen)
            SetupInfoTemp.Color19 = ColorToString.Convert(Drawing.Color.DarkOliveGreen)
            ' PID 2 and PID 3 setpoints both get DarkGreen in every method of this class, so after
            ' a save those two series draw in the same colour.
            ControlMain.Chart1.Series("PID 1 Setpoint").Color = (Drawing.Color.DarkMagenta)
            SetupInfoTemp.Color20 = ColorToString.Convert(Drawing.Color.DarkMagenta)
            ControlMain.Chart1.Series("PID 2 Setpoint").Color = (Drawing.Color.DarkGreen)
            SetupInfoTemp.Color21 = ColorToString.Convert(Drawing.Color.DarkGreen)
            ControlMain.Chart1.Series("PID 3 Setpoint").Color = (Drawing.Color.DarkGreen)
            SetupInfoTemp.Color22 = ColorToString.Convert(Drawing.Color.DarkGreen)
            ControlMain.Chart1.Series("PID 4 Setpoint").Color = (Drawing.Color.DarkOrchid)
            SetupInfoTemp.Color23 = ColorToString.Convert(Drawing.Color.DarkOrchid)
            ' "Current Setpoint 2" and Color24 are Black here and in the MCT4 methods, but
            ' DarkGray in the F4 and PM methods.
            ControlMain.Chart1.Series("Current Setpoint 2").Color = (Drawing.Color.Black)
            SetupInfoTemp.Color24 = ColorToString.Convert(Drawing.Color.Black)
            ControlMain.Chart1.Series("PID 1 Current SP").Color = (Drawing.Color.DarkGreen)
            SetupInfoTemp.Color25 = ColorToString.Convert(Drawing.Color.DarkGreen)
            ControlMain.Chart1.Series("PID 2 Current SP").Color = (Drawing.Color.DarkBlue)
            SetupInfoTemp.Color26 = ColorToString.Convert(Drawing.Color.DarkBlue)
            ControlMain.Chart1.Series("PID 3 Current SP").Color = (Drawing.Color.DarkRed)
            SetupInfoTemp.Color27 = ColorToString.Convert(Drawing.Color.DarkRed)
            ControlMain.Chart1.Series("PID 4 Current SP").Color = (Drawing.Color.DarkSeaGreen)
            SetupInfoTemp.Color28 = ColorToString.Convert(Drawing.Color.DarkSeaGreen)
            ' In the Analog block the record field is written before its chart series, the reverse
            ' of the order above. If a series such as "Analog 11" is missing, AInColor11 is
            ' already stored while the chart keeps its old colour, and the save stops at that
            ' line.
            SetupInfoTemp.AInColor11 = ColorToString.Convert(Drawing.Color.DarkGreen)
            ControlMain.Chart1.Series("Analog 11").Color = (Drawing.Color.DarkGreen)
            SetupInfoTemp.AInColor12 = ColorToString.Convert(Drawing.Color.DarkRed)
            ControlMain.Chart1.Series("Analog 12").Color = (Drawing.Color.DarkRed)
            SetupInfoTemp.AInColor13 = ColorToString.Convert(Drawing.Color.DarkBlue)
            ControlMain.Chart1.Series("Analog 13").Color = (Drawing.Color.DarkBlue)
            SetupInfoTemp.AInColor14 = ColorToString.Convert(Drawing.Color.DarkCyan)
            ControlMain.Chart1.Series("Analog 14").Color = (Drawing.Color.DarkCyan)
            SetupInfoTemp.AInColor21 = ColorToString.Convert(Drawing.Color.DarkGray)
            ControlMain.Chart1.Series("Analog 21").Color = (Drawing.Color.DarkGray)
            SetupInfoTemp.AInColor22 = ColorToString.Convert(Drawing.Color.DarkMagenta)
            ControlMain.Chart1.Series("Analog 22").Color = (Drawing.Color.DarkMagenta)
            SetupInfoTemp.AInColor23 = ColorToString.Convert(Drawing.Color.DarkOliveGreen)
            ControlMain.Chart1.Series("Analog 23").Color = (Drawing.Color.DarkOliveGreen)
            SetupInfoTemp.AInColor24 = ColorToString.Convert(Drawing.Color.DarkOrange)
            ControlMain.Chart1.Series("Analog 24").Color = (Drawing.Color.DarkOrange)
            SetupInfoTemp.AInColor31 = ColorToString.Convert(Drawing.Color.DarkGoldenrod)
            ControlMain.Chart1.Series("Analog 31").Color = (Drawing.Color.DarkGoldenrod)
            SetupInfoTemp.AInColor32 = ColorToString.Convert(Drawing.Color.DarkKhaki)
            ControlMain.Chart1.Series("Analog 32").Color = (Drawing.Color.DarkKhaki)
            SetupInfoTemp.AInColor33 = ColorToString.Convert(Drawing.Color.DarkSeaGreen)
            ControlMain.Chart1.Series("Analog 33").Color = (Drawing.Color.DarkSeaGreen)
            SetupInfoTemp.AInColor34 = ColorToString.Convert(Drawing.Color.DarkTurquoise)
            ControlMain.Chart1.Series("Analog 34").Color = (Drawing.Color.DarkTurquoise)
            ' The Analog series come in groups of four, 11 to 14 up to 61 to 64, which is 24
            ' series in all. They use the same numbering as the slot checkbox, text and units
            ' fields saved further down, and every one of the 24 must exist on Chart1.
            SetupInfoTemp.AInColor41 = ColorToString.Convert(Drawing.Color.Blue)
            ControlMain.Chart1.Series("Analog 41").Color = (Drawing.Color.Blue)
            SetupInfoTemp.AInColor42 = ColorToString.Convert(Drawing.Color.Cyan)
            ControlMain.Chart1.Series("Analog 42").Color = (Drawing.Color.Cyan)
            SetupInfoTemp.AInColor43 = ColorToString.Convert(Drawing.Color.Green)
            ControlMain.Chart1.Series("Analog 43").Color = (Drawing.Color.Green)
            SetupInfoTemp.AInColor44 = ColorToString.Convert(Drawing.Color.Violet)
            ControlMain.Chart1.Series("Analog 44").Color = (Drawing.Color.Violet)
            SetupInfoTemp.AInColor51 = ColorToString.Convert(Drawing.Color.Purple)
            ControlMain.Chart1.Series("Analog 51").Color = (Drawing.Color.Purple)
            SetupInfoTemp.AInColor52 = ColorToString.Convert(Drawing.Color.Crimson)
            ControlMain.Chart1.Series("Analog 52").Color = (Drawing.Color.Crimson)
            SetupInfoTemp.AInColor53 = ColorToString.Convert(Drawing.Color.Brown)
            ControlMain.Chart1.Series("Analog 53").Color = (Drawing.Color.Brown)
            SetupInfoTemp.AInColor54 = ColorToString.Convert(Drawing.Color.Chocolate)
            ControlMain.Chart1.Series("Analog 54").Color = (Drawing.Color.Chocolate)
            SetupInfoTemp.AInColor61 = ColorToString.Convert(Drawing.Color.DeepSkyBlue)
            ControlMain.Chart1.Series("Analog 61").Color = (Drawing.Color.DeepSkyBlue)
            SetupInfoTemp.AInColor62 = ColorToString.Convert(Drawing.Color.Red)
            ControlMain.Chart1.Series("Analog 62").Color = (Drawing.Color.Red)
            SetupInfoTemp.AInColor63 = ColorToString.Convert(Drawing.Color.Blue)
            ControlMain.Chart1.Series("Analog 63").Color = (Drawing.Color.Blue)
            SetupInfoTemp.AInColor64 = ColorToString.Convert(Drawing.Color.DarkGreen)
            ControlMain.Chart1.Series("Analog 64").Color = (Drawing.Color.DarkGreen)
            ' ChartAreas(0) is the first chart area. The background, grid lines and axis titles
            ' below all act on it, and a chart with no areas would throw at this line.
            ControlMain.Chart1.ChartAreas(0).BackColor = (Drawing.Color.White)    'backcolor is the graphing area color
            SetupInfoTemp.GraphBackColor = ColorToString.Convert(Drawing.Color.White)
            ' One GridLineColor string covers all five grid lines set next: the minor and major Y
            ' grids, the major X grid, and both Y2 grids.
            SetupInfoTemp.GridLineColor = ColorToString.Convert(Drawing.Color.LightGray)
            ControlMain.Chart1.ChartAreas(0).AxisY.MinorGrid.LineColor = (Drawing.Color.LightGray)
            ControlMain.Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = (Drawing.Color.LightGray)
            ControlMain.Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = (Drawing.Color.LightGray)
            ControlMain.Chart1.ChartAreas(0).AxisY2.MajorGrid.LineColor = (Drawing.Color.LightGray)
            ControlMain.Chart1.ChartAreas(0).AxisY2.MinorGrid.LineColor = (Drawing.Color.LightGray)
            ' FastColor1 to FastColor4 are reset here every time. F4SaveSetupEditValues, by
            ' contrast, fills them only when FastColor1 is still Nothing.
            SetupInfoTemp.FastColor1 = ColorToString.Convert(Drawing.Color.DarkBlue)
            SetupInfoTemp.FastColor2 = ColorToString.Convert(Drawing.Color.DarkGreen)
            SetupInfoTemp.FastColor3 = ColorToString.Convert(Drawing.Color.DarkRed)
            SetupInfoTemp.FastColor4 = ColorToString.Convert(Drawing.Color.DarkSeaGreen)
            ' Alarm limits are stored as strings. High limits 1 to 8 become "1000" and low limits
            ' "0", replacing any limits the record held.
            SetupInfoTemp.AlarmHigh1 = "1000"
            SetupInfoTemp.AlarmHigh2 = "1000"
            SetupInfoTemp.AlarmHigh3 = "1000"
            SetupInfoTemp.AlarmHigh4 = "1000"
            SetupInfoTemp.AlarmHigh5 = "1000"
            SetupInfoTemp.AlarmHigh6 = "1000"
            SetupInfoTemp.AlarmHigh7 = "1000"
            SetupInfoTemp.AlarmHigh8 = "1000"
            SetupInfoTemp.AlarmLow1 = "0"
            SetupInfoTemp.AlarmLow2 = "0"
            SetupInfoTemp.AlarmLow3 = "0"
            SetupInfoTemp.AlarmLow4 = "0"
            SetupInfoTemp.AlarmLow5 = "0"
            SetupInfoTemp.AlarmLow6 = "0"
            SetupInfoTemp.AlarmLow7 = "0"
            SetupInfoTemp.AlarmLow8 = "0"
            ' All 24 alarm flags end up False: the eight high enables, the eight low enables and
            ' the eight audible flags. None of them is read from the screen.
            SetupInfoTemp.AlarmHighCkBx1 = False
            SetupInfoTemp.AlarmHighCkBx2 = False
            SetupInfoTemp.AlarmHighCkBx3 = False
            SetupInfoTemp.AlarmHighCkBx4 = False
            SetupInfoTemp.AlarmHighCkBx5 = False
            SetupInfoTemp.AlarmHighCkBx6 = False
            SetupInfoTemp.AlarmHighCkBx7 = False
            SetupInfoTemp.AlarmHighCkBx8 = False
            SetupInfoTemp.AlarmLowCkBx1 = False
            SetupInfoTemp.AlarmLowCkBx2 = False
            SetupInfoTemp.AlarmLowCkBx3 = False
            SetupInfoTemp.AlarmLowCkBx4 = False
            SetupInfoTemp.AlarmLowCkBx5 = False
            SetupInfoTemp.AlarmLowCkBx6 = False
            SetupInfoTemp.AlarmLowCkBx7 = False
            SetupInfoTemp.AlarmLowCkBx8 = False
            SetupInfoTemp.AudibleCkBx1 = False
            SetupInfoTemp.AudibleCkBx2 = False
            SetupInfoTemp.AudibleCkBx3 = False
            SetupInfoTemp.AudibleCkBx4 = False
            SetupInfoTemp.AudibleCkBx5 = False
            SetupInfoTemp.AudibleCkBx6 = False
            SetupInfoTemp.AudibleCkBx7 = False
            SetupInfoTemp.AudibleCkBx8 = False
            ' The left title is extended only when it exists and contains neither
            ' ControlMain.Units nor the character with code 176. Units are appended with no space,
            ' so a title "Zone" with Units "C" gives "ZoneC". If Units is an empty string,
            ' Contains returns True and nothing is appended. If Units is Nothing, Contains throws
            ' and the save stops here.
            If ControlMain.Chart1.ChartAreas(0).AxisY.Title IsNot Nothing Then
                If Not (ControlMain.Chart1.ChartAreas(0).AxisY.Title.Contains(ControlMain.Units) Or ControlMain.Chart1.ChartAreas(0).AxisY.Title.Contains(Chr(176))) Then
                    SetupInfoTemp.AxisTitleL = ControlMain.Chart1.ChartAreas(0).AxisY.Title & ControlMain.Units
                End If
            End If
            ' The chart title is replaced by AxisTitleL in every case. If the title was Nothing or
            ' already carried the units, AxisTitleL still holds its previously stored value, and
            ' the chart now shows that value instead of the title it had before.
            ControlMain.Chart1.ChartAreas(0).AxisY.Title = SetupInfoTemp.AxisTitleL
            ' The right-axis title moves the other way, from the chart into the record, without
            ' any change.
            SetupInfoTemp.AxisTitleR = ControlMain.Chart1.ChartAreas(0).AxisY2.Title
            ' Left-axis limits are stored as the text "NaN", and the right axis is reset to "0" to
            ' "100". The MCT4 methods use "-105" to "105" for the right axis instead.
            SetupInfoTemp.YaxisMaxL = "NaN"
            SetupInfoTemp.YaxisMinL = "NaN"
            SetupInfoTemp.YaxisMaxR = "100"
            SetupInfoTemp.YaxisMinR = "0"
            ' Unit1 to Unit6 are filled from ControlMain.Units only while they are Nothing. An
            ' empty string is not Nothing, so a stored "" is kept, while Unit7 and Unit8 below are
            ' always overwritten.
            If SetupInfoTemp.Unit1 Is Nothing Then
                SetupInfoTemp.Unit1 = ControlMain.Units
            End If
            If SetupInfoTemp.Unit2 Is Nothing Then
                SetupInfoTemp.Unit2 = ControlMain.Units
            End If
            If SetupInfoTemp.Unit3 Is Nothing Then
                SetupInfoTemp.Unit3 = ControlMain.Units
            End If
            If SetupInfoTemp.Unit4 Is Nothing Then
                SetupInfoTemp.Unit4 = ControlMain.Units
            End If
            If SetupInfoTemp.Unit5 Is Nothing Then
                SetupInfoTemp.Unit5 = ControlMain.Units
            End If
            If SetupInfoTemp.Unit6 Is Nothing Then
                SetupInfoTemp.Unit6 = ControlMain.Units
            End If
            SetupInfoTemp.Unit7 = ControlMain.Units
            SetupInfoTemp.Unit8 = ControlMain.Units
            ' All ten axis selections go back to 0, whatever the user chose before.
            SetupInfoTemp.AxisSelect1 = 0
            SetupInfoTemp.AxisSelect2 = 0
            SetupInfoTemp.AxisSelect3 = 0
            SetupInfoTemp.AxisSelect4 = 0
            SetupInfoTemp.AxisSelect5 = 0
            SetupInfoTemp.AxisSelect6 = 0
            SetupInfoTemp.AxisSelect7 = 0
            SetupInfoTemp.AxisSelect8 = 0
            SetupInfoTemp.AxisSelect9 = 0
            SetupInfoTemp.AxisSelect10 = 0
            ' Both band pairs return to "5" and "-5" as text, with both enable flags off.
            SetupInfoTemp.BandHigh = "5"
            SetupInfoTemp.BandLow = "-5"
            SetupInfoTemp.BandHighCkBx = False
            SetupInfoTemp.BandLowCkBx = False
            SetupInfoTemp.BandHigh2 = "5"
            SetupInfoTemp.BandLow2 = "-5"
            SetupInfoTemp.BandHighCkBx2 = False
            SetupInfoTemp.BandLowCkBx2 = False
            ' F4ChannelNumber is written here for both Modbus and Ethernet records.
            ' F4SaveSetupValues writes it only on its Modbus path.
            SetupInfoTemp.F4ChannelNumber = ControlMain.F4Channels
            ' This checkbox decides ComType, NetworkAddr and the final IPAddress. Nothing after
            ' the If changes those fields again.
            If Setup.ModbusRTUCkBx.Checked = True Then
                ' BaudRate takes the selected combo item itself, not its index, so the record
                ' holds whatever that item contains. PMSaveSetupValues instead maps index 0 to
                ' 19200 and index 1 to 9600.
                SetupInfoTemp.BaudRate = Setup.BaudRateCmboBx.SelectedItem

                SetupInfoTemp.ComType = True
                ' If this parse throws, the Catch ends the save with ComType True and
                ' BaudRate already set. NetworkAddr stays at the provisional 1 and IPAddress keeps
                ' the IPLabel text. ManufacturerType, the read-only flags, the slot fields and the
                ' digital-input texts are not saved. Example: "12" stores 12, while "70000"
                ' overflows Int16 and stops the save.
                SetupInfoTemp.NetworkAddr = Convert.ToInt16(Setup.NetworkAddr.Text)
                ' The label is built from the raw box text, replacing the IPLabel text copied
                ' earlier; for example, "12" becomes "Slave #: 12". Because the raw text is used,
                ' a box containing " 12" parses to 12 but labels as "Slave #:  12".
                SetupInfoTemp.IPAddress = "Slave #: " & Setup.NetworkAddr.Text 'Changes IP Address to slave address in the setup
            Else
                ' For Ethernet, ComType is False and NetworkAddr is 1 again. IPAddress keeps the
                ' IPLabel text from earlier, and BaudRate is not touched, so any rate stored
                ' before stays in the record.
                SetupInfoTemp.ComType = False
                SetupInfoTemp.NetworkAddr = 1    'Used to track whether it is modbus or ethernet-used by A10PMComms 
            End If
            ' ManufacturerType is the list box index, so it is -1 when no entry is selected.
            SetupInfoTemp.ManufacturerType = Setup.ChamberLstBx.SelectedIndex
            ' ReadOnly1 to ReadOnly8 are read after the communication branch. A failed address
            ' parse above therefore leaves all eight at their stored values.
            SetupInfoTemp.ReadOnly1 = Setup.ReadOnly1.Checked
            SetupInfoTemp.ReadOnly2 = Setup.ReadOnly2.Checked
            SetupInfoTemp.ReadOnly3 = Setup.ReadOnly3.Checked
            SetupInfoTemp.ReadOnly4 = Setup.ReadOnly4.Checked
            SetupInfoTemp.ReadOnly5 = Setup.ReadOnly5.Checked
            SetupInfoTemp.ReadOnly6 = Setup.ReadOnly6.Checked
            SetupInfoTemp.ReadOnly7 = Setup.ReadOnly7.Checked
            SetupInfoTemp.ReadOnly8 = Setup.ReadOnly8.Checked
            ' Each slot key, from 11 to 14 up to 61 to 64, stores three values in order: checkbox
            ' state, text and units text. That makes 24 slots, matching the Analog series
            ' recoloured above.
            SetupInfoTemp.SlotCkBx11 = Setup.SlotCkBx11.Checked
            SetupInfoTemp.SlotTxBx11 = Setup.SlotTxBx11.Text
            SetupInfoTemp.Units11 = Setup.Units11.Text
            SetupInfoTemp.SlotCkBx12 = Setup.SlotCkBx12.Checked
            SetupInfoTemp.SlotTxBx12 = Setup.SlotTxBx12.Text
            SetupInfoTemp.Units12 = Setup.Units12.Text
            SetupInfoTemp.SlotCkBx13 = Setup.SlotCkBx13.Checked
            SetupInfoTemp.SlotTxBx13 = Setup.SlotTxBx13.Text
            SetupInfoTemp.Units13 = Setup.Units13.Text
            SetupInfoTemp.SlotCkBx14 = Setup.SlotCkBx14.Checked
            SetupInfoTemp.SlotTxBx14 = Setup.SlotTxBx14.Text
            SetupInfoTemp.Units14 = Setup.Units14.Text
            SetupInfoTemp.SlotCkBx21 = Setup.SlotCkBx21.Checked
            SetupInfoTemp.SlotTxBx21 = Setup.SlotTxBx21.Text
            SetupInfoTemp.Units21 = Setup.Units21.Text
            SetupInfoTemp.SlotCkBx22 = Setup.SlotCkBx22.Checked
            SetupInfoTemp.SlotTxBx22 = Setup.SlotTxBx22.Text
            SetupInfoTemp.Units22 = Setup.Units22.Text
            SetupInfoTemp.SlotCkBx23 = Setup.SlotCkBx23.Checked
            SetupInfoTemp.SlotTxBx23 = Setup.SlotTxBx23.Text
            SetupInfoTemp.Units23 = Setup.Units23.Text
            SetupInfoTemp.SlotCkBx24 = Setup.SlotCkBx24.Checked
            SetupInfoTemp.SlotTxBx24 = Setup.SlotTxBx24.Text
            SetupInfoTemp.Units24 = Setup.Units24.Text
            SetupInfoTemp.SlotCkBx31 = Setup.SlotCkBx31.Checked
            SetupInfoTemp.SlotTxBx31 = Setup.SlotTxBx31.Text
            SetupInfoTemp.Units31 = Setup.Units31.Text
            SetupInfoTemp.SlotCkBx32 = Setup.SlotCkBx32.Checked
            SetupInfoTemp.SlotTxBx32 = Setup.SlotTxBx32.Text
            SetupInfoTemp.Units32 = Setup.Units32.Text
            SetupInfoTemp.SlotCkBx33 = Setup.SlotCkBx33.Checked
            SetupInfoTemp.SlotTxBx33 = Setup.SlotTxBx33.Text
            SetupInfoTemp.Units33 = Setup.Units33.Text
            SetupInfoTemp.SlotCkBx34 = Setup.SlotCkBx34.Checked
            SetupInfoTemp.SlotTxBx34 = Setup.SlotTxBx34.Text
            SetupInfoTemp.Units34 = Setup.Units34.Text
            SetupInfoTemp.SlotCkBx41 = Setup.SlotCkBx41.Checked
            SetupInfoTemp.SlotTxBx41 = Setup.SlotTxBx41.Text
            SetupInfoTemp.Units41 = Setup.Units41.Text
            SetupInfoTemp.SlotCkBx42 = Setup.SlotCkBx42.Checked
            SetupInfoTemp.SlotTxBx42 = Setup.SlotTxBx42.Text
            SetupInfoTemp.Units42 = Setup.Units42.Text
            SetupInfoTemp.SlotCkBx43 = Setup.SlotCkBx43.Checked
            SetupInfoTemp.SlotTxBx43 = Setup.SlotTxBx43.Text
            SetupInfoTemp.Units43 = Setup.Units43.Text
            SetupInfoTemp.SlotCkBx44 = Setup.SlotCkBx44.Checked
            SetupInfoTemp.SlotTxBx44 = Setup.SlotTxBx44.Text
            SetupInfoTemp.Units44 = Setup.Units44.Text
            SetupInfoTemp.SlotCkBx51 = Setup.SlotCkBx51.Checked
            SetupInfoTemp.SlotTxBx51 = Setup.SlotTxBx51.Text
            SetupInfoTemp.Units51 = Setup.Units51.Text
            SetupInfoTemp.SlotCkBx52 = Setup.SlotCkBx52.Checked
            SetupInfoTemp.SlotTxBx52 = Setup.SlotTxBx52.Text
            SetupInfoTemp.Units52 = Setup.Units52.Text
            SetupInfoTemp.SlotCkBx53 = Setup.SlotCkBx53.Checked
            SetupInfoTemp.SlotTxBx53 = Setup.SlotTxBx53.Text
            SetupInfoTemp.Units53 = Setup.Units53.Text
            SetupInfoTemp.SlotCkBx54 = Setup.SlotCkBx54.Checked
            SetupInfoTemp.SlotTxBx54 = Setup.SlotTxBx54.Text
            SetupInfoTemp.Units54 = Setup.Units54.Text
            SetupInfoTemp.SlotCkBx61 = Setup.SlotCkBx61.Checked
            SetupInfoTemp.SlotTxBx61 = Setup.SlotTxBx61.Text
            SetupInfoTemp.Units61 = Setup.Units61.Text
            SetupInfoTemp.SlotCkBx62 = Setup.SlotCkBx62.Checked
            SetupInfoTemp.SlotTxBx62 = Setup.SlotTxBx62.Text
            SetupInfoTemp.Units62 = Setup.Units62.Text
            SetupInfoTemp.SlotCkBx63 = Setup.SlotCkBx63.Checked
            SetupInfoTemp.SlotTxBx63 = Setup.SlotTxBx63.Text
            SetupInfoTemp.Units63 = Setup.Units63.Text
            SetupInfoTemp.SlotCkBx64 = Setup.SlotCkBx64.Checked
            SetupInfoTemp.SlotTxBx64 = Setup.SlotTxBx64.Text
            SetupInfoTemp.Units64 = Setup.Units64.Text
            ' Only the four digital-input texts are saved here. DigitalInUsed1 to DigitalInUsed4
            ' are not written and keep their stored values, unlike the F4 methods, which derive
            ' them from button captions.
            SetupInfoTemp.DigitalInTxBx1 = Setup.DigitalInTxBx1.Text
            SetupInfoTemp.DigitalInTxBx2 = Setup.DigitalInTxBx2.Text
            SetupInfoTemp.DigitalInTxBx3 = Setup.DigitalInTxBx3.Text
            SetupInfoTemp.DigitalInTxBx4 = Setup.DigitalInTxBx4.Text
        Catch
            ' Throw without an operand rethrows the same exception with its original stack trace,
            ' so the caller sees the line inside this method where the copy stopped.
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Saves the F4Setup screen. The communication settings are written only for grid rows that are
    ''' not marked "Server". Loop1 to Loop3 are read from F4Setup, like the other zone fields.
    ''' </summary>
    Public Shared Sub F4SaveSetupValues(ByVal SetupInfoTemp As SetupInfo, ByVal ControlMain As Main1)
        Try
            SetupInfoTemp.F4tName = F4Setup.F4NameTxtBx.Text 'save F4Setup name from F4Setup form in setup 1
            SetupInfoTemp.SaveFlag = GlobalVariables.Version    'this is a debug flag to see if the save went through, holds current version
            ' ProfileUnits4 is forced to a single space on every F4 save. ProfileUnits1 to
            ' ProfileUnits3 are not touched by this method.
            SetupInfoTemp.ProfileUnits4 = " "
            Dim i As Integer
            ' The grid's current row decides the communication branch below. With no current row,
            ' CurrentRow is Nothing and reading Index throws, so the save stops after writing only
            ' F4tName, SaveFlag and ProfileUnits4.
            i = MainStartup.DataGridView1.CurrentRow.Index
            ' Contains is case-sensitive, so only an address cell that contains "Server" exactly,
            ' such as "Server 1", skips the communication block. In that case ComType, BaudRate,
            ' NetworkAddr, IPAddress and F4ChannelNumber keep their stored values. A cell Value of
            ' Nothing makes ToString throw and stops the save.
            If MainStartup.DataGridView1.Rows(i).Cells("NetworkAddress").Value.ToString.Contains("Server") = False Then
                ' On a non-Server row the F4Setup checkbox, not the grid, chooses between the
                ' Modbus and Ethernet assignments.
                If F4Setup.ModbusRTUCkBx.Checked = True Then
                    ' As in SaveSetupValues, BaudRate takes the selected item object rather than
                    ' its index.
                    SetupInfoTemp.BaudRate = F4Setup.BaudRateCmboBx.SelectedItem
                    ' NetworkAddr is assigned straight from the text, so the language's implicit
                    ' conversion applies here, while the Ethernet branch uses Convert.ToInt16 on
                    ' the same box. The label on the next line repeats the raw text; for example,
                    ' "3" gives "Slave #: 3".
                    SetupInfoTemp.NetworkAddr = F4Setup.NetworkAddr.Text
                    SetupInfoTemp.IPAddress = "Slave #: " & F4Setup.NetworkAddr.Text 'Changes IP Address to slave address in the setup
                    ' F4ChannelNumber is refreshed only on this Modbus path. An Ethernet or Server
                    ' row keeps the stored channel number.
                    SetupInfoTemp.F4ChannelNumber = ControlMain.F4Channels
                    SetupInfoTemp.ComType = True
                Else
                    ' In the Ethernet branch, ComType is False before the parse. An empty or
                    ' non-numeric address box then makes Convert.ToInt16 throw, and everything
                    ' from InputScale on is skipped; a box holding "5" stores 5.
                    SetupInfoTemp.ComType = False
                    ' Unlike the other methods, the Ethernet branch keeps the address box: a legacy
                    ' F4 behind an Ethernet gateway is reached by this ID (F4Setup stores it as
                    ' ".ID:" in IPAddress and parses the same box before calling this method).
                    SetupInfoTemp.NetworkAddr = Convert.ToInt16(F4Setup.NetworkAddr.Text)    'Used to track whether it is modbus or ethernet-used by A10PMComms 
                End If
            End If
            ' One combo feeds three targets: the record's InputScale and AnalogScale, and the
            ' shared MainStartup.Menus.InputScale. The menu object changes at once, so it keeps
            ' the new scale even if a later step in this save fails.
            SetupInfoTemp.InputScale = F4Setup.InputScaleCmBx.SelectedIndex
            MainStartup.Menus.InputScale = F4Setup.InputScaleCmBx.SelectedIndex
            SetupInfoTemp.AnalogScale = F4Setup.InputScaleCmBx.SelectedIndex
            ' RuiOffset returns to 0 on every F4 save.
            SetupInfoTemp.RuiOffset = 0
            ' Eight event texts are copied as displayed, followed by eight output button captions.
            SetupInfoTemp.EventText1 = F4Setup.EventText1.Text
            SetupInfoTemp.EventText2 = F4Setup.EventText2.Text
            SetupInfoTemp.EventText3 = F4Setup.EventText3.Text
            SetupInfoTemp.EventText4 = F4Setup.EventText4.Text
            SetupInfoTemp.EventText5 = F4Setup.EventText5.Text
            SetupInfoTemp.EventText6 = F4Setup.EventText6.Text
            SetupInfoTemp.EventText7 = F4Setup.EventText7.Text
            SetupInfoTemp.EventText8 = F4Setup.EventText8.Text
            SetupInfoTemp.OutButton1 = F4Setup.OutButton1.Text
            SetupInfoTemp.OutButton2 = F4Setup.OutButton2.Text
            SetupInfoTemp.OutButton3 = F4Setup.OutButton3.Text
            SetupInfoTemp.OutButton4 = F4Setup.OutButton4.Text
            SetupInfoTemp.OutButton5 = F4Setup.OutButton5.Text
            SetupInfoTemp.OutButton6 = F4Setup.OutButton6.Text
            SetupInfoTemp.OutButton7 = F4Setup.OutButton7.Text
            SetupInfoTemp.OutButton8 = F4Setup.OutButton8.Text
            ' Only two alarm texts and two alarm button captions exist on this screen. AlarmText3,
            ' AlarmText4 and their buttons keep their stored values.
            SetupInfoTemp.AlarmText1 = F4Setup.AlarmText1.Text
            SetupInfoTemp.AlarmText2 = F4Setup.AlarmText2.Text
            SetupInfoTemp.AlarmButton1 = F4Setup.AlarmButton1.Text
            SetupInfoTemp.AlarmButton2 = F4Setup.AlarmButton2.Text
            SetupInfoTemp.OutButton1 = F4Setup.OutButton1.Text
            SetupInfoTemp.OutButton2 = F4Setup.OutButton2.Text
            SetupInfoTemp.OutButton3 = F4Setup.OutButton3.Text
            SetupInfoTemp.OutButton4 = F4Setup.OutButton4.Text
            SetupInfoTemp.OutButton5 = F4Setup.OutButton5.Text
            SetupInfoTemp.OutButton6 = F4Setup.OutButton6.Text
            SetupInfoTemp.OutButton7 = F4Setup.OutButton7.Text
            SetupInfoTemp.OutButton8 = F4Setup.OutButton8.Text
            ' Zone names 1 to 3 only; fields for any higher zone keep their stored values.
            SetupInfoTemp.ZoneName1 = F4Setup.NameTxBx1.Text
            SetupInfoTemp.ZoneName2 = F4Setup.NameTxBx2.Text
            SetupInfoTemp.ZoneName3 = F4Setup.NameTxBx3.Text
            ' Each sensor button caption is stored twice, as ZoneButton and as Loop, so for zones
            ' 1 to 3 these two fields always match after this method.
            SetupInfoTemp.ZoneButton1 = F4Setup.SensorPresentBtn1.Text
            SetupInfoTemp.ZoneButton2 = F4Setup.SensorPresentBtn2.Text
            SetupInfoTemp.ZoneButton3 = F4Setup.SensorPresentBtn3.Text
            SetupInfoTemp.Loop1 = F4Setup.SensorPresentBtn1.Text
            SetupInfoTemp.Loop2 = F4Setup.SensorPresentBtn2.Text
            SetupInfoTemp.Loop3 = F4Setup.SensorPresentBtn3.Text
            ' The loop combos store SelectedIndex, which is -1 when no loop is chosen.
            SetupInfoTemp.ZoneLoopComboBox1 = F4Setup.LoopCmboBx1.SelectedIndex
            SetupInfoTemp.ZoneLoopComboBox2 = F4Setup.LoopCmboBx2.SelectedIndex
            SetupInfoTemp.ZoneLoopComboBox3 = F4Setup.LoopCmboBx3.SelectedIndex
            ' Colours here stop at Color25. No Analog series, background or grid colour is set, so
            ' Color26 to Color28, the AInColor fields, GraphBackColor and GridLineColor keep their
            ' stored values.
            ControlMain.Chart1.Series("Zone 1").Color = (Drawing.Color.Blue)
            SetupInfoTemp.Color1 = ColorToString.Convert(Drawing.Color.Blue)
            ControlMain.Chart1.Series("Zone 2").Color = (Drawing.Color.Red)
            SetupInfoTemp.Color2 = ColorToString.Convert(Drawing.Color.Red)
            ControlMain.Chart1.Series("Zone 3").Color = (Drawing.Color.DarkGreen)
            SetupInfoTemp.Color3 = ColorToString.Convert(Drawing.Color.DarkGreen)
            ControlMain.Chart1.Series("Zone 4").Color = (Drawing.Color.ForestGreen)
            SetupInfoTemp.Color4 = ColorToString.Convert(Drawing.Color.ForestGreen)
            ControlMain.Chart1.Series("Zone 5").Color = (Drawing.Color.DarkRed)
            SetupInfoTemp.Color5 = ColorToString.Convert(Drawing.Color.DarkRed)
            ControlMain.Chart1.Series("Zone 6").Color = (Drawing.Color.Purple)
            SetupInfoTemp.Color6 = ColorToString.Convert(Drawing.Color.Purple)
            SetupInfoTemp.Color7 = ColorToString.Convert(Drawing.Color.Salmon)
            SetupInfoTemp.Color8 = ColorToString.Convert(Drawing.Color.Violet)
            ControlMain.Chart1.Series("PID 1 Heat PWR").Color = (Drawing.Color.LimeGreen)
            SetupInfoTemp.Color9 = ColorToString.Convert(Drawing.Color.LimeGreen)
            ControlMain.Chart1.Series("PID 1 Cool PWR").Color = (Drawing.Color.Chocolate)
            SetupInfoTemp.Color10 = ColorToString.Convert(Drawing.Color.Chocolate)
            ControlMain.Chart1.Series("PID 2 Heat PWR").Color = (Drawing.Color.Green)
            SetupInfoTemp.Color11 = ColorToString.Convert(Drawing.Color.Green)
            ControlMain.Chart1.Series("PID 2 Cool PWR").Color = (Drawing.Color.Navy)
            SetupInfoTemp.Color12 = ColorToString.Convert(Drawing.Color.Navy)
            ControlMain.Chart1.Series("PID 3 Heat PWR").Color = (Drawing.Color.Orange)
            SetupInfoTemp.Color13 = ColorToString.Convert(Drawing.Color.Orange)
            ControlMain.Chart1.Series("PID 3 Cool PWR").Color = (Drawing.Color.Black)
            SetupInfoTemp.Color14 = ColorToString.Convert(Drawing.Color.Black)
            ControlMain.Chart1.Series("PID 4 Heat PWR").Color = (Drawing.Color.LightSalmon)
            SetupInfoTemp.Color15 = ColorToString.Convert(Drawing.Color.LightSalmon)
            ControlMain.Chart1.Series("PID 4 Cool PWR").Color = (Drawing.Color.DarkSalmon)
            SetupInfoTemp.Color16 = ColorToString.Convert(Drawing.Color.DarkSalmon)
            ' "Current Setpoint" gets Gray here but is set to DarkGray a few lines down. The
            ' series ends DarkGray while Color17 stores Gray, and Color25 stores DarkGray.
            ControlMain.Chart1.Series("Current Setpoint").Color = (Drawing.Color.Gray)
            SetupInfoTemp.Color17 = ColorToString.Convert(Drawing.Color.Gray)
            ControlMain.Chart1.Series("Limit 1").Color = (Drawing.Color.Brown)
            SetupInfoTemp.Color18 = ColorToString.Convert(Drawing.Color.Brown)
            ControlMain.Chart1.Series("Limit 2").Color = (Drawing.Color.DarkOliveGreen)
            SetupInfoTemp.Color19 = ColorToString.Convert(Drawing.Color.DarkOliveGreen)
            ControlMain.Chart1.Series("PID 1 Setpoint").Color = (Drawing.Color.DarkMagenta)
            SetupInfoTemp.Color20 = ColorToString.Convert(Drawing.Color.DarkMagenta)
            ControlMain.Chart1.Series("PID 2 Setpoint").Color = (Drawing.Color.DarkGreen)
            SetupInfoTemp.Color21 = ColorToString.Convert(Drawing.Color.DarkGreen)
            ControlMain.Chart1.Series("PID 3 Setpoint").Color = (Drawing.Color.DarkGreen)
            SetupInfoTemp.Color22 = ColorToString.Convert(Drawing.Color.DarkGreen)
            ControlMain.Chart1.Series("PID 4 Setpoint").Color = (Drawing.Color.DarkOrchid)
            SetupInfoTemp.Color23 = ColorToString.Convert(Drawing.Color.DarkOrchid)
            ' "Current Setpoint 2" and Color24 are DarkGray in this method.
            ControlMain.Chart1.Series("Current Setpoint 2").Color = (Drawing.Color.DarkGray)
            SetupInfoTemp.Color24 = ColorToString.Convert(Drawing.Color.DarkGray)
            ControlMain.Chart1.Series("Current Setpoint").Color = (Drawing.Color.DarkGray)     'Did this for current setpoint for charting profile up to end 12-10-09
            SetupInfoTemp.Color25 = ColorToString.Convert(Drawing.Color.DarkGray)
            'Fast Color 1-8 are used to define the 8 colors for Fast A10 control screen
            SetupInfoTemp.FastColor1 = ColorToString.Convert(Drawing.Color.DarkBlue)
            ' Only FastColor1 to FastColor4 are written in this block; no other FastColor field is
            ' set.
            SetupInfoTemp.FastColor2 = ColorToString.Convert(Drawing.Color.DarkGreen)
            SetupInfoTemp.FastColor3 = ColorToString.Convert(Drawing.Color.DarkRed)
            SetupInfoTemp.FastColor4 = ColorToString.Convert(Drawing.Color.DarkSeaGreen)
            ' VB treats a Nothing string as equal to "", so a Nothing title also takes the Else
            ' branch. A non-empty title gets a space and the units unless it already contains them
            ' or the code-176 character; "Zone" with Units "C" gives "Zone C". The chart's own
            ' title is not changed here, unlike in SaveSetupValues.
            If ControlMain.Chart1.ChartAreas(0).AxisY.Title <> "" Then
                If Not (ControlMain.Chart1.ChartAreas(0).AxisY.Title.Contains(ControlMain.Units) Or ControlMain.Chart1.ChartAreas(0).AxisY.Title.Contains(Chr(176))) Then
                    SetupInfoTemp.AxisTitleL = ControlMain.Chart1.ChartAreas(0).AxisY.Title & " " & ControlMain.Units
                End If
            Else
                ' An empty title produces a space followed by the units, for example " C", so
                ' AxisTitleL then starts with a blank.
                SetupInfoTemp.AxisTitleL = ControlMain.Chart1.ChartAreas(0).AxisY.Title & " " & ControlMain.Units 'changing unit
            End If
            ' AxisTitleR is copied from the chart unchanged. Left limits become "NaN" and the
            ' right axis "0" to "100", as in SaveSetupValues.
            SetupInfoTemp.AxisTitleR = ControlMain.Chart1.ChartAreas(0).AxisY2.Title
            SetupInfoTemp.YaxisMaxL = "NaN"
            SetupInfoTemp.YaxisMinL = "NaN"
            SetupInfoTemp.YaxisMaxR = "100"
            SetupInfoTemp.YaxisMinR = "0"
            ' All eight units, plus LoopUnits1 and LoopUnits2, are overwritten with
            ' ControlMain.Units whatever they held. SaveSetupValues fills Unit1 to Unit6 only when
            ' they are Nothing, and LoopUnits3 is not touched here.
            SetupInfoTemp.Unit1 = ControlMain.Units
            SetupInfoTemp.LoopUnits1 = ControlMain.Units
            SetupInfoTemp.Unit2 = ControlMain.Units
            SetupInfoTemp.LoopUnits2 = ControlMain.Units
            SetupInfoTemp.Unit3 = ControlMain.Units
            SetupInfoTemp.Unit4 = ControlMain.Units
            SetupInfoTemp.Unit5 = ControlMain.Units
            SetupInfoTemp.Unit6 = ControlMain.Units
            SetupInfoTemp.Unit7 = ControlMain.Units
            SetupInfoTemp.Unit8 = ControlMain.Units
            ' The four node flags are switched on for every F4 save, with no screen input
            ' involved.
            SetupInfoTemp.PidSetsNode = True
            SetupInfoTemp.SaveGraphNode = True
            SetupInfoTemp.ViewProfileNode = True
            SetupInfoTemp.EditProfileNode = True
            ' The ten axis selections are reset to 0, as in every non-edit method.
            SetupInfoTemp.AxisSelect1 = 0
            SetupInfoTemp.AxisSelect2 = 0
            SetupInfoTemp.AxisSelect3 = 0
            SetupInfoTemp.AxisSelect4 = 0
            SetupInfoTemp.AxisSelect5 = 0
            SetupInfoTemp.AxisSelect6 = 0
            SetupInfoTemp.AxisSelect7 = 0
            SetupInfoTemp.AxisSelect8 = 0
            SetupInfoTemp.AxisSelect9 = 0
            SetupInfoTemp.AxisSelect10 = 0
            ' Alarm limits are reset to "1000" and "0", but the alarm enable and audible flags are
            ' not written here. Those flags keep their stored values.
            SetupInfoTemp.AlarmHigh1 = "1000"
            SetupInfoTemp.AlarmHigh2 = "1000"
            SetupInfoTemp.AlarmHigh3 = "1000"
            SetupInfoTemp.AlarmHigh4 = "1000"
            SetupInfoTemp.AlarmHigh5 = "1000"
            SetupInfoTemp.AlarmHigh6 = "1000"
            SetupInfoTemp.AlarmHigh7 = "1000"
            SetupInfoTemp.AlarmHigh8 = "1000"
            SetupInfoTemp.AlarmLow1 = "0"
            SetupInfoTemp.AlarmLow2 = "0"
            SetupInfoTemp.AlarmLow3 = "0"
            SetupInfoTemp.AlarmLow4 = "0"
            SetupInfoTemp.AlarmLow5 = "0"
            SetupInfoTemp.AlarmLow6 = "0"
            SetupInfoTemp.AlarmLow7 = "0"
            SetupInfoTemp.AlarmLow8 = "0"
            ' Band defaults match the other methods: "5" and "-5" for both pairs, with all four
            ' enable flags off.
            SetupInfoTemp.BandHigh = "5"
            SetupInfoTemp.BandLow = "-5"
            SetupInfoTemp.BandHighCkBx = False
            SetupInfoTemp.BandLowCkBx = False
            SetupInfoTemp.BandHigh2 = "5"
            SetupInfoTemp.BandLow2 = "-5"
            SetupInfoTemp.BandHighCkBx2 = False
            SetupInfoTemp.BandLowCkBx2 = False
            ' ReadOnly1 to ReadOnly8 come from the F4Setup checkboxes.
            SetupInfoTemp.ReadOnly1 = F4Setup.ReadOnly1.Checked
            SetupInfoTemp.ReadOnly2 = F4Setup.ReadOnly2.Checked
            SetupInfoTemp.ReadOnly3 = F4Setup.ReadOnly3.Checked
            SetupInfoTemp.ReadOnly4 = F4Setup.ReadOnly4.Checked
            SetupInfoTemp.ReadOnly5 = F4Setup.ReadOnly5.Checked
            SetupInfoTemp.ReadOnly6 = F4Setup.ReadOnly6.Checked
            SetupInfoTemp.ReadOnly7 = F4Setup.ReadOnly7.Checked
            SetupInfoTemp.ReadOnly8 = F4Setup.ReadOnly8.Checked

            SetupInfoTemp.DigitalInTxBx1 = F4Setup.DigitalInTxBx1.Text
            SetupInfoTemp.DigitalInTxBx2 = F4Setup.DigitalInTxBx2.Text
            SetupInfoTemp.DigitalInTxBx3 = F4Setup.DigitalInTxBx3.Text
            SetupInfoTemp.DigitalInTxBx4 = F4Setup.DigitalInTxBx4.Text
            ' DigitalInUsed1 is True only when the button caption equals "Used" exactly. "Not
            ' Used", an empty caption or any other text stores False, and the same test repeats
            ' for inputs 2 to 4.
            If F4Setup.DigitalInBtn1.Text = "Used" Then
                SetupInfoTemp.DigitalInUsed1 = True
            Else
                SetupInfoTemp.DigitalInUsed1 = False
            End If
            If F4Setup.DigitalInBtn2.Text = "Used" Then
                SetupInfoTemp.DigitalInUsed2 = True
            Else
                SetupInfoTemp.DigitalInUsed2 = False
            End If
            If F4Setup.DigitalInBtn3.Text = "Used" Then
                SetupInfoTemp.DigitalInUsed3 = True
            Else
                SetupInfoTemp.DigitalInUsed3 = False
            End If
            If F4Setup.DigitalInBtn4.Text = "Used" Then
                SetupInfoTemp.DigitalInUsed4 = True
            Else
                SetupInfoTemp.DigitalInUsed4 = False
            End If
        Catch
            ' The rethrow reaches the caller with every field before the failing line already
            ' changed in SetupInfoTemp.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Saves the F4SetupEdit screen. The parameter has the same name as its type, so inside this
    ''' method F4SetupEdit refers to the passed form. This path writes no chart colours, alarm
    ''' limits, bands, axis ranges or axis selections, so those keep their stored values.
    ''' </summary>
    Public Shared Sub F4SaveSetupEditValues(ByVal SetupInfoTemp As SetupInfo, ByVal ControlMain As Main1, ByVal F4SetupEdit As F4SetupEdit)
        Try
            SetupInfoTemp.F4tName = F4SetupEdit.F4NameTxtBx.Text 'save F4Setup name from F4Setup form in setup 1
            SetupInfoTemp.SaveFlag = GlobalVariables.Version    'this is a debug flag to see if the save went through, holds current version
            Dim i As Integer
            ' As in F4SaveSetupValues, a grid with no current row throws here. This method's Catch
            ' is empty, so it returns normally with only F4tName and SaveFlag updated.
            i = MainStartup.DataGridView1.CurrentRow.Index
            ' ProfileUnits4 is forced to a single space here as well.
            SetupInfoTemp.ProfileUnits4 = " "
            ' The grid row alone sets ComType. "Server" gives False; any other address gives True
            ' and refreshes F4ChannelNumber, with no checkbox read. NetworkAddr, BaudRate and
            ' IPAddress are never written on this path.
            If MainStartup.DataGridView1.Rows(i).Cells("NetworkAddress").Value.ToString.Contains("Server") = True Then
                SetupInfoTemp.ComType = False
            Else
                SetupInfoTemp.F4ChannelNumber = ControlMain.F4Channels
                SetupInfoTemp.ComType = True
            End If
            'Changed variable names to be compatible with A10 JS here
            SetupInfoTemp.EventText1 = F4SetupEdit.EventText1.Text
            ' Every text here comes from the passed form, so the caller must pass the instance the
            ' user actually edited.
            SetupInfoTemp.EventText2 = F4SetupEdit.EventText2.Text
            SetupInfoTemp.EventText3 = F4SetupEdit.EventText3.Text
            SetupInfoTemp.EventText4 = F4SetupEdit.EventText4.Text
            SetupInfoTemp.EventText5 = F4SetupEdit.EventText5.Text
            SetupInfoTemp.EventText6 = F4SetupEdit.EventText6.Text
            SetupInfoTemp.EventText7 = F4SetupEdit.EventText7.Text
            SetupInfoTemp.EventText8 = F4SetupEdit.EventText8.Text
            SetupInfoTemp.OutButton1 = F4SetupEdit.OutButton1.Text
            SetupInfoTemp.OutButton2 = F4SetupEdit.OutButton2.Text
            SetupInfoTemp.OutButton3 = F4SetupEdit.OutButton3.Text
            SetupInfoTemp.OutButton4 = F4SetupEdit.OutButton4.Text
            SetupInfoTemp.OutButton5 = F4SetupEdit.OutButton5.Text
            SetupInfoTemp.OutButton6 = F4SetupEdit.OutButton6.Text
            SetupInfoTemp.OutButton7 = F4SetupEdit.OutButton7.Text
            SetupInfoTemp.OutButton8 = F4SetupEdit.OutButton8.Text
            ' Two alarm texts and two alarm button captions are copied from the edit form.
            SetupInfoTemp.AlarmText1 = F4SetupEdit.AlarmText1.Text
            SetupInfoTemp.AlarmText2 = F4SetupEdit.AlarmText2.Text
            SetupInfoTemp.AlarmButton1 = F4SetupEdit.AlarmButton1.Text
            SetupInfoTemp.AlarmButton2 = F4SetupEdit.AlarmButton2.Text
            SetupInfoTemp.OutButton1 = F4SetupEdit.OutButton1.Text
            SetupInfoTemp.OutButton2 = F4SetupEdit.OutButton2.Text
            SetupInfoTemp.OutButton3 = F4SetupEdit.OutButton3.Text
            SetupInfoTemp.OutButton4 = F4SetupEdit.OutButton4.Text
            SetupInfoTemp.OutButton5 = F4SetupEdit.OutButton5.Text
            SetupInfoTemp.OutButton6 = F4SetupEdit.OutButton6.Text
            SetupInfoTemp.OutButton7 = F4SetupEdit.OutButton7.Text
            SetupInfoTemp.OutButton8 = F4SetupEdit.OutButton8.Text
            ' Zone names 1 to 3 come from the edit form's name boxes.
            SetupInfoTemp.ZoneName1 = F4SetupEdit.NameTxBx1.Text
            SetupInfoTemp.ZoneName2 = F4SetupEdit.NameTxBx2.Text
            SetupInfoTemp.ZoneName3 = F4SetupEdit.NameTxBx3.Text
            ' Each sensor caption fills both ZoneButton and Loop for its zone, so the two fields
            ' match after this method.
            SetupInfoTemp.ZoneButton1 = F4SetupEdit.SensorPresentBtn1.Text
            SetupInfoTemp.ZoneButton2 = F4SetupEdit.SensorPresentBtn2.Text
            SetupInfoTemp.ZoneButton3 = F4SetupEdit.SensorPresentBtn3.Text
            SetupInfoTemp.Loop1 = F4SetupEdit.SensorPresentBtn1.Text
            SetupInfoTemp.Loop2 = F4SetupEdit.SensorPresentBtn2.Text
            SetupInfoTemp.Loop3 = F4SetupEdit.SensorPresentBtn3.Text

            ' The loop combo indexes are stored as they are, -1 when no loop is selected.
            SetupInfoTemp.ZoneLoopComboBox1 = F4SetupEdit.LoopCmboBx1.SelectedIndex
            SetupInfoTemp.ZoneLoopComboBox2 = F4SetupEdit.LoopCmboBx2.SelectedIndex
            SetupInfoTemp.ZoneLoopComboBox3 = F4SetupEdit.LoopCmboBx3.SelectedIndex
            SetupInfoTemp.ZoneButton1 = F4SetupEdit.SensorPresentBtn1.Text
            SetupInfoTemp.ZoneButton2 = F4SetupEdit.SensorPresentBtn2.Text
            SetupInfoTemp.ZoneButton3 = F4SetupEdit.SensorPresentBtn3.Text
            ' Units are read from the edit form's unit boxes. Unit1 to Unit3 are set, and
            ' LoopUnits1 and LoopUnits2 mirror the first two; Unit4 to Unit8 and LoopUnits3 keep
            ' their stored values.
            SetupInfoTemp.Unit1 = F4SetupEdit.UnitsTxBx1.Text
            SetupInfoTemp.LoopUnits1 = F4SetupEdit.UnitsTxBx1.Text
            SetupInfoTemp.Unit2 = F4SetupEdit.UnitsTxBx2.Text
            SetupInfoTemp.LoopUnits2 = F4SetupEdit.UnitsTxBx2.Text
            SetupInfoTemp.Unit3 = F4SetupEdit.UnitsTxBx3.Text
            ' ReadOnly1 to ReadOnly8 come from the edit form.
            SetupInfoTemp.ReadOnly1 = F4SetupEdit.ReadOnly1.Checked
            SetupInfoTemp.ReadOnly2 = F4SetupEdit.ReadOnly2.Checked
            SetupInfoTemp.ReadOnly3 = F4SetupEdit.ReadOnly3.Checked
            SetupInfoTemp.ReadOnly4 = F4SetupEdit.ReadOnly4.Checked
            SetupInfoTemp.ReadOnly5 = F4SetupEdit.ReadOnly5.Checked
            SetupInfoTemp.ReadOnly6 = F4SetupEdit.ReadOnly6.Checked
            SetupInfoTemp.ReadOnly7 = F4SetupEdit.ReadOnly7.Checked
            SetupInfoTemp.ReadOnly8 = F4SetupEdit.ReadOnly8.Checked
            ' The four digital-input texts are copied before the scale and used-flag steps.
            SetupInfoTemp.DigitalInTxBx1 = F4SetupEdit.DigitalInTxBx1.Text
            SetupInfoTemp.DigitalInTxBx2 = F4SetupEdit.DigitalInTxBx2.Text
            SetupInfoTemp.DigitalInTxBx3 = F4SetupEdit.DigitalInTxBx3.Text
            SetupInfoTemp.DigitalInTxBx4 = F4SetupEdit.DigitalInTxBx4.Text
            ' One combo again feeds InputScale, MainStartup.Menus.InputScale and AnalogScale, so
            ' the shared menu setting changes as soon as this line runs.
            SetupInfoTemp.InputScale = F4SetupEdit.InputScaleCmBx.SelectedIndex
            MainStartup.Menus.InputScale = F4SetupEdit.InputScaleCmBx.SelectedIndex
            SetupInfoTemp.AnalogScale = F4SetupEdit.InputScaleCmBx.SelectedIndex
            ' A caption equal to "Used" gives True for each input, and any other caption gives
            ' False.
            If F4SetupEdit.DigitalInBtn1.Text = "Used" Then
                SetupInfoTemp.DigitalInUsed1 = True
            Else
                SetupInfoTemp.DigitalInUsed1 = False
            End If
            If F4SetupEdit.DigitalInBtn2.Text = "Used" Then
                SetupInfoTemp.DigitalInUsed2 = True
            Else
                SetupInfoTemp.DigitalInUsed2 = False
            End If
            If F4SetupEdit.DigitalInBtn3.Text = "Used" Then
                SetupInfoTemp.DigitalInUsed3 = True
            Else
                SetupInfoTemp.DigitalInUsed3 = False
            End If
            If F4SetupEdit.DigitalInBtn4.Text = "Used" Then
                SetupInfoTemp.DigitalInUsed4 = True
            Else
                SetupInfoTemp.DigitalInUsed4 = False
            End If
            'fast settings
            If SetupInfoTemp.FastColor1 Is Nothing Then 'so not overridden
                ' Only FastColor1 is tested. When it is Nothing, all four are set to the defaults;
                ' when it holds any value, none is touched, even if FastColor2 to FastColor4 are
                ' still Nothing.
                SetupInfoTemp.FastColor1 = ColorToString.Convert(Drawing.Color.DarkBlue)
                SetupInfoTemp.FastColor2 = ColorToString.Convert(Drawing.Color.DarkGreen)
                SetupInfoTemp.FastColor3 = ColorToString.Convert(Drawing.Color.DarkRed)
                SetupInfoTemp.FastColor4 = ColorToString.Convert(Drawing.Color.DarkSeaGreen)
            End If
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Copies a PM setup screen, passed in as Setup, into the record. Because the parameter has
    ''' this name, every Setup reference here means the passed PM_Setup form. The method picks the
    ''' com port array and settles the baud rate from the combo or the menu setting. It then builds
    ''' IPAddress from the Modbus, Ethernet and RUI choices, copies the two-zone fields, recolours
    ''' the chart and resets the axis, alarm and band defaults.
    ''' </summary>
    Public Shared Sub PMSaveSetupValues(ByVal SetupInfoTemp As SetupInfo, ByVal ControlMain As Main1, ByVal Setup As PM_Setup)
        Try


            ' The name comes from the PM_Setup name box, and SaveFlag follows on the next line
            ' before anything that can fail.
            SetupInfoTemp.F4tName = Setup.NameTxtBx.Text
            SetupInfoTemp.SaveFlag = GlobalVariables.Version    'this is a debug flag to see if the save went through, holds current version
            ' ProfileUsed and RuiUsed1 come straight from checkboxes. RuiUsed1 is read again below
            ' to choose the Modbus label prefix.
            SetupInfoTemp.ProfileUsed = Setup.ProfileCkBx.Checked
            SetupInfoTemp.RuiUsed1 = Setup.RuiCkBx.Checked
            ' The port mapping follows the same rules as in SaveSetupValues: 1 to 50 pick the
            ' matching array, and any other ComPortNumber leaves ComPortArray as stored.
            Select Case SetupInfoTemp.ComPortNumber
                Case 1
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray1
                Case 2
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray2
                Case 3
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray3
                Case 4
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray4
                Case 5
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray5
                Case 6
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray6
                Case 7
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray7
                Case 8
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray8
                Case 9
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray9
                Case 10
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray10
                Case 11
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray11
                Case 12
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray12
                Case 13
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray13
                Case 14
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray14
                Case 15
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray15
                Case 16
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray16
                Case 17
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray17
                Case 18
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray18
                Case 19
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray19
                Case 20
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray20
                Case 21
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray21
                Case 22
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray22
                Case 23
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray23
                Case 24
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray24
                Case 25
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray25
                Case 26
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray26
                Case 27
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray27
                Case 28
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray28
                Case 29
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray29
                Case 30
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray30
                Case 31
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray31
                Case 32
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray32
                Case 33
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray33
                Case 34
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray34
                Case 35
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray35
                Case 36
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray36
                Case 37
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray37
                Case 38
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray38
                Case 39
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray39
                Case 40
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray40
                Case 41
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray41
                Case 42
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray42
                Case 43
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray43
                Case 44
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray44
                Case 45
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray45
                Case 46
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray46
                Case 47
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray47
                Case 48
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray48
                Case 49
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray49
                Case 50
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray50
            End Select
            ' The two blocks run in sequence, and the visible combo always wins. When the combo is
            ' visible, its index sets the rate; otherwise MainStartup.Menus.RuiBaudRate does.
            ' Index 0 gives 19200 and index 1 gives 9600, while any other index, such as -1,
            ' leaves BaudRate as it was. With RUI ticked, the combo hidden and RuiBaudRate 1, the
            ' record stores 9600.
            If Setup.RuiCkBx.Checked = True And Setup.BaudRateCmboBx.Visible = True Then
                Select Case Setup.BaudRateCmboBx.SelectedIndex
                    Case 0
                        SetupInfoTemp.BaudRate = 19200
                    Case 1
                        SetupInfoTemp.BaudRate = 9600
                End Select
            Else
                ' This Else runs when the combo is hidden, and also whenever RUI is unticked. In
                ' the second case with a visible combo, the next block replaces this value.
                Select Case MainStartup.Menus.RuiBaudRate
                    Case 0
                        SetupInfoTemp.BaudRate = 19200
                        '7-20-2021-This is for RUI older than F4T sw3.0, regardless, it was getting reset 7-20-2021
                    Case 1
                        SetupInfoTemp.BaudRate = 9600
                End Select
            End If
            ' This block covers the case the first block hands to the menu setting: RUI off with
            ' the combo visible. For example, a combo at index 0 first takes the menu rate, which
            ' is then overwritten with 19200 here.
            If Setup.RuiCkBx.Checked = False And Setup.BaudRateCmboBx.Visible = True Then
                Select Case Setup.BaudRateCmboBx.SelectedIndex
                    Case 0
                        SetupInfoTemp.BaudRate = 19200
                    Case 1
                        SetupInfoTemp.BaudRate = 9600
                End Select
            End If
            ' The Modbus checkbox decides ComType before the address parse that follows.
            If Setup.ModbusRTUCkBx.Checked = True Then
                SetupInfoTemp.ComType = True
                ' Convert.ToInt16 accepts leading and trailing spaces, so " 7" gives 7, but the
                ' label below uses the raw text and would read "Slave #:  7". Empty or non-numeric
                ' text throws FormatException, and values outside -32768 to 32767 throw
                ' OverflowException. The Catch then ends the save here: ComType is already
                ' True, but IPAddress, the RUI name and every event, alarm, zone, colour and
                ' default value after this line keep their previous values.
                SetupInfoTemp.NetworkAddr = Convert.ToInt16(Setup.NetworkAddr.Text)
                ' RuiUsed1 selects the label prefix: address "5" gives "Slave #: 5" without RUI
                ' and "Slave RUI #: 5" with it. Either label can still be replaced by the RUI name
                ' below.
                If SetupInfoTemp.RuiUsed1 = False Then
                    SetupInfoTemp.IPAddress = "Slave #: " & Setup.NetworkAddr.Text
                Else
                    SetupInfoTemp.IPAddress = "Slave RUI #: " & Setup.NetworkAddr.Text
                    'Changes IP Address to slave address in the setup
                End If
            Else
                ' For Ethernet the label is the IPLabel text, with "RUI " in front when the RUI
                ' box is ticked, and NetworkAddr returns to 1.
                If Setup.RuiCkBx.Checked = True Then
                    SetupInfoTemp.IPAddress = "RUI " & Setup.IPLabel.Text
                    'Attempt to get control to display RUI to user
                Else
                    SetupInfoTemp.IPAddress = Setup.IPLabel.Text
                End If
                SetupInfoTemp.ComType = False
                SetupInfoTemp.NetworkAddr = 1    'Used to track whether it is modbus or ethernet-used by A10PMComms 
            End If
            ' When RUI is ticked and a list entry other than "Add New RUI" is selected, that
            ' entry's text replaces IPAddress, in both the Modbus and the Ethernet case. Modbus
            ' address 3 with entry "Bench" saves "Bench" rather than "Slave RUI #: 3". With no
            ' selection (-1), the label built above stays.
            If Setup.RuiCkBx.Checked = True Then
                If Not Setup.RuiNameLstBx.SelectedIndex = -1 Then
                    If Not Setup.RuiNameLstBx.SelectedItem.ToString = "Add New RUI" Then
                        SetupInfoTemp.IPAddress = Setup.RuiNameLstBx.SelectedItem.ToString
                    End If
                End If
            End If
            ' The PM screen supplies two event texts, two output captions, four alarm texts and
            ' buttons, two zones and one limit. Record fields beyond these, such as EventText3 to
            ' EventText8, keep their stored values.
            SetupInfoTemp.EventText1 = Setup.EventText1.Text
            SetupInfoTemp.EventText2 = Setup.EventText2.Text
            SetupInfoTemp.OutButton1 = Setup.OutButton1.Text
            SetupInfoTemp.OutButton2 = Setup.OutButton2.Text
            SetupInfoTemp.AlarmText1 = Setup.AlarmText1.Text
            SetupInfoTemp.AlarmText2 = Setup.AlarmText2.Text
            SetupInfoTemp.AlarmText3 = Setup.AlarmText3.Text
            SetupInfoTemp.AlarmText4 = Setup.AlarmText4.Text

            SetupInfoTemp.AlarmButton1 = Setup.AlarmButton1.Text
            SetupInfoTemp.AlarmButton2 = Setup.AlarmButton2.Text
            SetupInfoTemp.AlarmButton3 = Setup.AlarmButton3.Text
            SetupInfoTemp.AlarmButton4 = Setup.AlarmButton4.Text
            SetupInfoTemp.OutButton1 = Setup.OutButton1.Text
            SetupInfoTemp.OutButton2 = Setup.OutButton2.Text

            SetupInfoTemp.ZoneName1 = Setup.NameTxBx1.Text
            SetupInfoTemp.ZoneName2 = Setup.NameTxBx2.Text
            SetupInfoTemp.ZoneButton1 = Setup.SensorPresentBtn1.Text
            SetupInfoTemp.ZoneButton2 = Setup.SensorPresentBtn2.Text

            SetupInfoTemp.ZoneLoopComboBox1 = Setup.LoopCmboBx1.SelectedIndex
            SetupInfoTemp.ZoneLoopComboBox2 = Setup.LoopCmboBx2.SelectedIndex

            ' Limit 1 stores its name text and its button caption, and no other limit is written.
            SetupInfoTemp.LimitName1 = Setup.LimitTxBx1.Text
            SetupInfoTemp.LimitButton1 = Setup.LimitBtn1.Text
            ' Only InputScale is written from the scale combo. AnalogScale and
            ' MainStartup.Menus.InputScale are left alone, unlike in the F4 methods.
            SetupInfoTemp.InputScale = Setup.InputScaleCmBx.SelectedIndex
            SetupInfoTemp.ReadOnly1 = Setup.ReadOnly1.Checked
            SetupInfoTemp.ReadOnly2 = Setup.ReadOnly2.Checked
            ' The colour table matches SaveSetupValues for Color1 to Color28, except that "Current
            ' Setpoint" is Gray and "Current Setpoint 2" is DarkGray. No Analog series,
            ' background, grid or fast colours are set.
            ControlMain.Chart1.Series("Zone 1").Color = (Drawing.Color.Blue)
            SetupInfoTemp.Color1 = ColorToString.Convert(Drawing.Color.Blue)
            ControlMain.Chart1.Series("Zone 2").Color = (Drawing.Color.Red)
            SetupInfoTemp.Color2 = ColorToString.Convert(Drawing.Color.Red)
            ControlMain.Chart1.Series("Zone 3").Color = (Drawing.Color.DarkGreen)
            SetupInfoTemp.Color3 = ColorToString.Convert(Drawing.Color.DarkGreen)
            ControlMain.Chart1.Series("Zone 4").Color = (Drawing.Color.ForestGreen)
            SetupInfoTemp.Color4 = ColorToString.Convert(Drawing.Color.ForestGreen)
            ControlMain.Chart1.Series("Zone 5").Color = (Drawing.Color.DarkRed)
            SetupInfoTemp.Color5 = ColorToString.Convert(Drawing.Color.DarkRed)
            ControlMain.Chart1.Series("Zone 6").Color = (Drawing.Color.Purple)
            SetupInfoTemp.Color6 = ColorToString.Convert(Drawing.Color.Purple)
            SetupInfoTemp.Color7 = ColorToString.Convert(Drawing.Color.Salmon)
            SetupInfoTemp.Color8 = ColorToString.Convert(Drawing.Color.Violet)
            ControlMain.Chart1.Series("PID 1 Heat PWR").Color = (Drawing.Color.LimeGreen)
            SetupInfoTemp.Color9 = ColorToString.Convert(Drawing.Color.LimeGreen)
            ControlMain.Chart1.Series("PID 1 Cool PWR").Color = (Drawing.Color.Chocolate)
            SetupInfoTemp.Color10 = ColorToString.Convert(Drawing.Color.Chocolate)
            ControlMain.Chart1.Series("PID 2 Heat PWR").Color = (Drawing.Color.Green)
            SetupInfoTemp.Color11 = ColorToString.Convert(Drawing.Color.Green)
            ControlMain.Chart1.Series("PID 2 Cool PWR").Color = (Drawing.Color.Navy)
            SetupInfoTemp.Color12 = ColorToString.Convert(Drawing.Color.Navy)
            ControlMain.Chart1.Series("PID 3 Heat PWR").Color = (Drawing.Color.Orange)
            SetupInfoTemp.Color13 = ColorToString.Convert(Drawing.Color.Orange)
            ControlMain.Chart1.Series("PID 3 Cool PWR").Color = (Drawing.Color.Black)
            SetupInfoTemp.Color14 = ColorToString.Convert(Drawing.Color.Black)
            ControlMain.Chart1.Series("PID 4 Heat PWR").Color = (Drawing.Color.LightSalmon)
            SetupInfoTemp.Color15 = ColorToString.Convert(Drawing.Color.LightSalmon)
            ControlMain.Chart1.Series("PID 4 Cool PWR").Color = (Drawing.Color.DarkSalmon)
            SetupInfoTemp.Color16 = ColorToString.Convert(Drawing.Color.DarkSalmon)
            ControlMain.Chart1.Series("Current Setpoint").Color = (Drawing.Color.Gray)
            SetupInfoTemp.Color17 = ColorToString.Convert(Drawing.Color.Gray)
            ControlMain.Chart1.Series("Limit 1").Color = (Drawing.Color.Brown)
            SetupInfoTemp.Color18 = ColorToString.Convert(Drawing.Color.Brown)
            ControlMain.Chart1.Series("Limit 2").Color = (Drawing.Color.DarkOliveGreen)
            SetupInfoTemp.Color19 = ColorToString.Convert(Drawing.Color.DarkOliveGreen)
            ControlMain.Chart1.Series("PID 1 Setpoint").Color = (Drawing.Color.DarkMagenta)
            SetupInfoTemp.Color20 = ColorToString.Convert(Drawing.Color.DarkMagenta)
            ControlMain.Chart1.Series("PID 2 Setpoint").Color = (Drawing.Color.DarkGreen)
            SetupInfoTemp.Color21 = ColorToString.Convert(Drawing.Color.DarkGreen)
            ControlMain.Chart1.Series("PID 3 Setpoint").Color = (Drawing.Color.DarkGreen)
            SetupInfoTemp.Color22 = ColorToString.Convert(Drawing.Color.DarkGreen)
            ControlMain.Chart1.Series("PID 4 Setpoint").Color = (Drawing.Color.DarkOrchid)
            SetupInfoTemp.Color23 = ColorToString.Convert(Drawing.Color.DarkOrchid)
            ControlMain.Chart1.Series("Current Setpoint 2").Color = (Drawing.Color.DarkGray)
            SetupInfoTemp.Color24 = ColorToString.Convert(Drawing.Color.DarkGray)
            ControlMain.Chart1.Series("PID 1 Current SP").Color = (Drawing.Color.DarkGreen)
            SetupInfoTemp.Color25 = ColorToString.Convert(Drawing.Color.DarkGreen)
            ControlMain.Chart1.Series("PID 2 Current SP").Color = (Drawing.Color.DarkBlue)
            SetupInfoTemp.Color26 = ColorToString.Convert(Drawing.Color.DarkBlue)
            ControlMain.Chart1.Series("PID 3 Current SP").Color = (Drawing.Color.DarkRed)
            SetupInfoTemp.Color27 = ColorToString.Convert(Drawing.Color.DarkRed)
            ControlMain.Chart1.Series("PID 4 Current SP").Color = (Drawing.Color.DarkSeaGreen)
            SetupInfoTemp.Color28 = ColorToString.Convert(Drawing.Color.DarkSeaGreen)
            ' There is no Nothing check, so a Nothing title throws here. The save then stops with
            ' the colours written, while the axis limits, units and defaults keep their previous
            ' values. The code-176 test is also absent, so only ControlMain.Units blocks the
            ' append; "Zone" with Units "C" gives "Zone C". The chart title is not written back.
            If Not ControlMain.Chart1.ChartAreas(0).AxisY.Title.Contains(ControlMain.Units) Then
                SetupInfoTemp.AxisTitleL = ControlMain.Chart1.ChartAreas(0).AxisY.Title & " " & ControlMain.Units
            End If
            ' AxisTitleR is copied from the chart. The next four lines store the same "NaN" and
            ' "0" to "100" limits as SaveSetupValues.
            SetupInfoTemp.AxisTitleR = ControlMain.Chart1.ChartAreas(0).AxisY2.Title
            SetupInfoTemp.YaxisMaxL = "NaN"
            SetupInfoTemp.YaxisMinL = "NaN"
            SetupInfoTemp.YaxisMaxR = "100"
            SetupInfoTemp.YaxisMinR = "0"
            ' Unit1 and Unit2 come from the form's unit boxes, while Unit3 to Unit8 are not
            ' touched.
            SetupInfoTemp.Unit1 = Setup.UnitsTxBx1.Text
            SetupInfoTemp.Unit2 = Setup.UnitsTxBx2.Text
            ' All ten axis selections are reset to 0.
            SetupInfoTemp.AxisSelect1 = 0
            SetupInfoTemp.AxisSelect2 = 0
            SetupInfoTemp.AxisSelect3 = 0
            SetupInfoTemp.AxisSelect4 = 0
            SetupInfoTemp.AxisSelect5 = 0
            SetupInfoTemp.AxisSelect6 = 0
            SetupInfoTemp.AxisSelect7 = 0
            SetupInfoTemp.AxisSelect8 = 0
            SetupInfoTemp.AxisSelect9 = 0
            SetupInfoTemp.AxisSelect10 = 0
            ' Alarm limits are reset, but the enable and audible flags are left as stored, as in
            ' the F4 methods.
            SetupInfoTemp.AlarmHigh1 = "1000"
            SetupInfoTemp.AlarmHigh2 = "1000"
            SetupInfoTemp.AlarmHigh3 = "1000"
            SetupInfoTemp.AlarmHigh4 = "1000"
            SetupInfoTemp.AlarmHigh5 = "1000"
            SetupInfoTemp.AlarmHigh6 = "1000"
            SetupInfoTemp.AlarmHigh7 = "1000"
            SetupInfoTemp.AlarmHigh8 = "1000"
            SetupInfoTemp.AlarmLow1 = "0"
            SetupInfoTemp.AlarmLow2 = "0"
            SetupInfoTemp.AlarmLow3 = "0"
            SetupInfoTemp.AlarmLow4 = "0"
            SetupInfoTemp.AlarmLow5 = "0"
            SetupInfoTemp.AlarmLow6 = "0"
            SetupInfoTemp.AlarmLow7 = "0"
            SetupInfoTemp.AlarmLow8 = "0"
            ' Both band pairs are reset to "5" and "-5" with their enables off.
            SetupInfoTemp.BandHigh = "5"
            SetupInfoTemp.BandLow = "-5"
            SetupInfoTemp.BandHighCkBx = False
            SetupInfoTemp.BandLowCkBx = False
            SetupInfoTemp.BandHigh2 = "5"
            SetupInfoTemp.BandLow2 = "-5"
            SetupInfoTemp.BandHighCkBx2 = False
            SetupInfoTemp.BandLowCkBx2 = False
            SetupInfoTemp.ReadOnly1 = Setup.ReadOnly1.Checked
            SetupInfoTemp.ReadOnly2 = Setup.ReadOnly2.Checked
        Catch
            ' The rethrow reaches the caller after a partial copy. When the failing line is the
            ' address parse, IPAddress, the RUI name and everything after it are unchanged.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Saves a PM edit screen, passed as Setup of type PMSetupEdit, into the record. It writes no
    ''' communication fields, so ComType, NetworkAddr, IPAddress, BaudRate, ComPortArray,
    ''' ProfileUsed and RuiUsed1 keep their stored values. From the event texts on, it follows
    ''' PMSaveSetupValues field for field, with the same colours and reset defaults. Its Catch is
    ''' empty, so a failure returns normally with a partly updated record.
    ''' </summary>
    Public Shared Sub PMSaveSetupEditValues(ByVal SetupInfoTemp As SetupInfo, ByVal ControlMain As Main1, ByVal Setup As PMSetupEdit)
        Try

            ' The name is read from the edit form's PMNameTxtBx; PM_Setup's box is named
            ' NameTxtBx.
            SetupInfoTemp.F4tName = Setup.PMNameTxtBx.Text
            SetupInfoTemp.SaveFlag = GlobalVariables.Version    'this is a debug flag to see if the save went through, holds current version
            ' Two event texts and two output captions come from the edit form, with the same
            ' limits on field counts as in PMSaveSetupValues.
            SetupInfoTemp.EventText1 = Setup.EventText1.Text
            SetupInfoTemp.EventText2 = Setup.EventText2.Text
            SetupInfoTemp.OutButton1 = Setup.OutButton1.Text
            SetupInfoTemp.OutButton2 = Setup.OutButton2.Text
            SetupInfoTemp.AlarmText1 = Setup.AlarmText1.Text
            SetupInfoTemp.AlarmText2 = Setup.AlarmText2.Text
            SetupInfoTemp.AlarmText3 = Setup.AlarmText3.Text
            SetupInfoTemp.AlarmText4 = Setup.AlarmText4.Text

            SetupInfoTemp.AlarmButton1 = Setup.AlarmButton1.Text
            SetupInfoTemp.AlarmButton2 = Setup.AlarmButton2.Text
            SetupInfoTemp.AlarmButton3 = Setup.AlarmButton3.Text
            SetupInfoTemp.AlarmButton4 = Setup.AlarmButton4.Text
            SetupInfoTemp.OutButton1 = Setup.OutButton1.Text
            SetupInfoTemp.OutButton2 = Setup.OutButton2.Text

            ' Zones 1 and 2 store their name text and sensor caption. No Loop field is written on
            ' the PM paths.
            SetupInfoTemp.ZoneName1 = Setup.NameTxBx1.Text
            SetupInfoTemp.ZoneName2 = Setup.NameTxBx2.Text
            SetupInfoTemp.ZoneButton1 = Setup.SensorPresentBtn1.Text
            SetupInfoTemp.ZoneButton2 = Setup.SensorPresentBtn2.Text

            ' The two loop combo indexes are stored as they are, -1 when nothing is chosen.
            SetupInfoTemp.ZoneLoopComboBox1 = Setup.LoopCmboBx1.SelectedIndex
            SetupInfoTemp.ZoneLoopComboBox2 = Setup.LoopCmboBx2.SelectedIndex

            ' Limit 1's name and button caption are the only limit fields written.
            SetupInfoTemp.LimitName1 = Setup.LimitTxBx1.Text
            SetupInfoTemp.LimitButton1 = Setup.LimitBtn1.Text

            ' Only InputScale is set from the edit form's combo. AnalogScale keeps its stored
            ' value.
            SetupInfoTemp.InputScale = Setup.InputScaleCmBx.SelectedIndex

            SetupInfoTemp.ReadOnly1 = Setup.ReadOnly1.Checked
            SetupInfoTemp.ReadOnly2 = Setup.ReadOnly2.Checked
            ' The colour table is identical to PMSaveSetupValues. A missing series stops the copy
            ' here without telling the caller, leaving the axis, unit, alarm and band fields as
            ' stored.
            ControlMain.Chart1.Series("Zone 1").Color = (Drawing.Color.Blue)
            SetupInfoTemp.Color1 = ColorToString.Convert(Drawing.Color.Blue)
            ControlMain.Chart1.Series("Zone 2").Color = (Drawing.Color.Red)
            SetupInfoTemp.Color2 = ColorToString.Convert(Drawing.Color.Red)
            ControlMain.Chart1.Series("Zone 3").Color = (Drawing.Color.DarkGreen)
            SetupInfoTemp.Color3 = ColorToString.Convert(Drawing.Color.DarkGreen)
            ControlMain.Chart1.Series("Zone 4").Color = (Drawing.Color.ForestGreen)
            SetupInfoTemp.Color4 = ColorToString.Convert(Drawing.Color.ForestGreen)
            ControlMain.Chart1.Series("Zone 5").Color = (Drawing.Color.DarkRed)
            SetupInfoTemp.Color5 = ColorToString.Convert(Drawing.Color.DarkRed)
            ControlMain.Chart1.Series("Zone 6").Color = (Drawing.Color.Purple)
            SetupInfoTemp.Color6 = ColorToString.Convert(Drawing.Color.Purple)
            SetupInfoTemp.Color7 = ColorToString.Convert(Drawing.Color.Salmon)
            SetupInfoTemp.Color8 = ColorToString.Convert(Drawing.Color.Violet)
            ControlMain.Chart1.Series("PID 1 Heat PWR").Color = (Drawing.Color.LimeGreen)
            SetupInfoTemp.Color9 = ColorToString.Convert(Drawing.Color.LimeGreen)
            ControlMain.Chart1.Series("PID 1 Cool PWR").Color = (Drawing.Color.Chocolate)
            SetupInfoTemp.Color10 = ColorToString.Convert(Drawing.Color.Chocolate)
            ControlMain.Chart1.Series("PID 2 Heat PWR").Color = (Drawing.Color.Green)
            SetupInfoTemp.Color11 = ColorToString.Convert(Drawing.Color.Green)
            ControlMain.Chart1.Series("PID 2 Cool PWR").Color = (Drawing.Color.Navy)
            SetupInfoTemp.Color12 = ColorToString.Convert(Drawing.Color.Navy)
            ControlMain.Chart1.Series("PID 3 Heat PWR").Color = (Drawing.Color.Orange)
            SetupInfoTemp.Color13 = ColorToString.Convert(Drawing.Color.Orange)
            ControlMain.Chart1.Series("PID 3 Cool PWR").Color = (Drawing.Color.Black)
            SetupInfoTemp.Color14 = ColorToString.Convert(Drawing.Color.Black)
            ControlMain.Chart1.Series("PID 4 Heat PWR").Color = (Drawing.Color.LightSalmon)
            SetupInfoTemp.Color15 = ColorToString.Convert(Drawing.Color.LightSalmon)
            ControlMain.Chart1.Series("PID 4 Cool PWR").Color = (Drawing.Color.DarkSalmon)
            SetupInfoTemp.Color16 = ColorToString.Convert(Drawing.Color.DarkSalmon)
            ControlMain.Chart1.Series("Current Setpoint").Color = (Drawing.Color.Gray)
            SetupInfoTemp.Color17 = ColorToString.Convert(Drawing.Color.Gray)
            ControlMain.Chart1.Series("Limit 1").Color = (Drawing.Color.Brown)
            SetupInfoTemp.Color18 = ColorToString.Convert(Drawing.Color.Brown)
            ControlMain.Chart1.Series("Limit 2").Color = (Drawing.Color.DarkOliveGreen)
            SetupInfoTemp.Color19 = ColorToString.Convert(Drawing.Color.DarkOliveGreen)
            ControlMain.Chart1.Series("PID 1 Setpoint").Color = (Drawing.Color.DarkMagenta)
            SetupInfoTemp.Color20 = ColorToString.Convert(Drawing.Color.DarkMagenta)
            ControlMain.Chart1.Series("PID 2 Setpoint").Color = (Drawing.Color.DarkGreen)
            SetupInfoTemp.Color21 = ColorToString.Convert(Drawing.Color.DarkGreen)
            ControlMain.Chart1.Series("PID 3 Setpoint").Color = (Drawing.Color.DarkGreen)
            SetupInfoTemp.Color22 = ColorToString.Convert(Drawing.Color.DarkGreen)
            ControlMain.Chart1.Series("PID 4 Setpoint").Color = (Drawing.Color.DarkOrchid)
            SetupInfoTemp.Color23 = ColorToString.Convert(Drawing.Color.DarkOrchid)
            ControlMain.Chart1.Series("Current Setpoint 2").Color = (Drawing.Color.DarkGray)
            SetupInfoTemp.Color24 = ColorToString.Convert(Drawing.Color.DarkGray)
            ControlMain.Chart1.Series("PID 1 Current SP").Color = (Drawing.Color.DarkGreen)
            SetupInfoTemp.Color25 = ColorToString.Convert(Drawing.Color.DarkGreen)
            ControlMain.Chart1.Series("PID 2 Current SP").Color = (Drawing.Color.DarkBlue)
            SetupInfoTemp.Color26 = ColorToString.Convert(Drawing.Color.DarkBlue)
            ControlMain.Chart1.Series("PID 3 Current SP").Color = (Drawing.Color.DarkRed)
            SetupInfoTemp.Color27 = ColorToString.Convert(Drawing.Color.DarkRed)
            ControlMain.Chart1.Series("PID 4 Current SP").Color = (Drawing.Color.DarkSeaGreen)
            SetupInfoTemp.Color28 = ColorToString.Convert(Drawing.Color.DarkSeaGreen)
            ' A Nothing title makes Contains throw, and the empty Catch swallows the exception.
            ' The method returns with the new colours but with AxisTitleL and every field after it
            ' unchanged.
            If Not ControlMain.Chart1.ChartAreas(0).AxisY.Title.Contains(ControlMain.Units) Then
                SetupInfoTemp.AxisTitleL = ControlMain.Chart1.ChartAreas(0).AxisY.Title & " " & ControlMain.Units
            End If
            SetupInfoTemp.AxisTitleR = ControlMain.Chart1.ChartAreas(0).AxisY2.Title
            SetupInfoTemp.YaxisMaxL = "NaN"
            SetupInfoTemp.YaxisMinL = "NaN"
            SetupInfoTemp.YaxisMaxR = "100"
            SetupInfoTemp.YaxisMinR = "0"
            ' Unit1 and Unit2 come from the edit form, while Unit3 to Unit8 stay as stored.
            SetupInfoTemp.Unit1 = Setup.UnitsTxBx1.Text
            SetupInfoTemp.Unit2 = Setup.UnitsTxBx2.Text
            ' The ten axis selections are reset to 0 here too, even though this is an edit path.
            SetupInfoTemp.AxisSelect1 = 0
            SetupInfoTemp.AxisSelect2 = 0
            SetupInfoTemp.AxisSelect3 = 0
            SetupInfoTemp.AxisSelect4 = 0
            SetupInfoTemp.AxisSelect5 = 0
            SetupInfoTemp.AxisSelect6 = 0
            SetupInfoTemp.AxisSelect7 = 0
            SetupInfoTemp.AxisSelect8 = 0
            SetupInfoTemp.AxisSelect9 = 0
            SetupInfoTemp.AxisSelect10 = 0
            ' Alarm limits are reset to "1000" and "0", and their enable and audible flags are not
            ' touched.
            SetupInfoTemp.AlarmHigh1 = "1000"
            SetupInfoTemp.AlarmHigh2 = "1000"
            SetupInfoTemp.AlarmHigh3 = "1000"
            SetupInfoTemp.AlarmHigh4 = "1000"
            SetupInfoTemp.AlarmHigh5 = "1000"
            SetupInfoTemp.AlarmHigh6 = "1000"
            SetupInfoTemp.AlarmHigh7 = "1000"
            SetupInfoTemp.AlarmHigh8 = "1000"
            SetupInfoTemp.AlarmLow1 = "0"
            SetupInfoTemp.AlarmLow2 = "0"
            SetupInfoTemp.AlarmLow3 = "0"
            SetupInfoTemp.AlarmLow4 = "0"
            SetupInfoTemp.AlarmLow5 = "0"
            SetupInfoTemp.AlarmLow6 = "0"
            SetupInfoTemp.AlarmLow7 = "0"
            SetupInfoTemp.AlarmLow8 = "0"
            ' The band defaults are restored as the last writes before the read-only flags.
            SetupInfoTemp.BandHigh = "5"
            SetupInfoTemp.BandLow = "-5"
            SetupInfoTemp.BandHighCkBx = False
            SetupInfoTemp.BandLowCkBx = False

            SetupInfoTemp.BandHigh2 = "5"
            SetupInfoTemp.BandLow2 = "-5"
            SetupInfoTemp.BandHighCkBx2 = False
            SetupInfoTemp.BandLowCkBx2 = False
            SetupInfoTemp.ReadOnly1 = Setup.ReadOnly1.Checked
            SetupInfoTemp.ReadOnly2 = Setup.ReadOnly2.Checked
        Catch

        End Try

    End Sub
    ''' <summary>
    ''' Copies the MCT4 setup screen into the record. MCT4Setup is not a parameter, so it resolves
    ''' outside the method, as Setup does in SaveSetupValues. The sequence runs from name and
    ''' control type to the com port, nine event, output and read-only entries, loop units and a
    ''' reduced colour table, then grid, alarm, axis, unit and band resets. The Modbus or Ethernet
    ''' decision comes last, so an earlier failure leaves ComType, BaudRate and IPAddress as stored
    ''' and NetworkAddr at 1.
    ''' </summary>
    Public Shared Sub MCT4SaveSetupValues(ByVal SetupInfoTemp As SetupInfo, ByVal ControlMain As Main1, ByVal MenuMgrTemp As MenuMgr)
        Try


            SetupInfoTemp.F4tName = MCT4Setup.NameTxtBx.Text
            ' MCT4Config stores the control type combo's index, which is -1 when nothing is
            ' selected.
            SetupInfoTemp.MCT4Config = MCT4Setup.CtrlTypeCmBx.SelectedIndex
            SetupInfoTemp.SaveFlag = GlobalVariables.Version    'this is a debug flag to see if the save went through, holds current version
            ' NetworkAddr is provisional here. The communication block at the end either replaces
            ' it with the parsed address or writes 1 again.
            SetupInfoTemp.NetworkAddr = 1 'Default network address is 1-comeback to this 7-11-08
            ' ProfileUsed is always True on this path, and no checkbox is read for it.
            SetupInfoTemp.ProfileUsed = True
            ' ComPortNumber 1 to 50 selects the matching MainStartup array, as in the other
            ' non-edit methods, and other numbers leave ComPortArray unchanged.
            Select Case SetupInfoTemp.ComPortNumber
                Case 1
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray1
                Case 2
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray2
                Case 3
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray3
                Case 4
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray4
                Case 5
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray5
                Case 6
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray6
                Case 7
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray7
                Case 8
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray8
                Case 9
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray9
                Case 10
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray10
                Case 11
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray11
                Case 12
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray12
                Case 13
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray13
                Case 14
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray14
                Case 15
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray15
                Case 16
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray16
                Case 17
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray17
                Case 18
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray18
                Case 19
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray19
                Case 20
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray20
                Case 21
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray21
                Case 22
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray22
                Case 23
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray23
                Case 24
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray24
                Case 25
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray25
                Case 26
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray26
                Case 27
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray27
                Case 28
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray28
                Case 29
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray29
                Case 30
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray30
                Case 31
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray31
                Case 32
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray32
                Case 33
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray33
                Case 34
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray34
                Case 35
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray35
                Case 36
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray36
                Case 37
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray37
                Case 38
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray38
                Case 39
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray39
                Case 40
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray40
                Case 41
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray41
                Case 42
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray42
                Case 43
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray43
                Case 44
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray44
                Case 45
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray45
                Case 46
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray46
                Case 47
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray47
                Case 48
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray48
                Case 49
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray49
                Case 50
                    SetupInfoTemp.ComPortArray = MainStartup.ComPortArray50
            End Select
            ' This screen has nine event texts, nine output captions and nine read-only flags, one
            ' more of each than the general and F4 screens.
            SetupInfoTemp.EventText1 = MCT4Setup.EventText1.Text
            SetupInfoTemp.EventText2 = MCT4Setup.EventText2.Text
            SetupInfoTemp.EventText3 = MCT4Setup.EventText3.Text
            SetupInfoTemp.EventText4 = MCT4Setup.EventText4.Text
            SetupInfoTemp.EventText5 = MCT4Setup.EventText5.Text
            SetupInfoTemp.EventText6 = MCT4Setup.EventText6.Text
            SetupInfoTemp.EventText7 = MCT4Setup.EventText7.Text
            SetupInfoTemp.EventText8 = MCT4Setup.EventText8.Text
            SetupInfoTemp.EventText9 = MCT4Setup.EventText9.Text
            SetupInfoTemp.OutButton1 = MCT4Setup.OutButton1.Text
            SetupInfoTemp.OutButton2 = MCT4Setup.OutButton2.Text
            SetupInfoTemp.OutButton3 = MCT4Setup.OutButton3.Text
            SetupInfoTemp.OutButton4 = MCT4Setup.OutButton4.Text
            SetupInfoTemp.OutButton5 = MCT4Setup.OutButton5.Text
            SetupInfoTemp.OutButton6 = MCT4Setup.OutButton6.Text
            SetupInfoTemp.OutButton7 = MCT4Setup.OutButton7.Text
            SetupInfoTemp.OutButton8 = MCT4Setup.OutButton8.Text
            SetupInfoTemp.OutButton9 = MCT4Setup.OutButton9.Text
            SetupInfoTemp.ReadOnly1 = MCT4Setup.ReadOnly1.Checked
            SetupInfoTemp.ReadOnly2 = MCT4Setup.ReadOnly2.Checked
            SetupInfoTemp.ReadOnly3 = MCT4Setup.ReadOnly3.Checked
            SetupInfoTemp.ReadOnly4 = MCT4Setup.ReadOnly4.Checked
            SetupInfoTemp.ReadOnly5 = MCT4Setup.ReadOnly5.Checked
            SetupInfoTemp.ReadOnly6 = MCT4Setup.ReadOnly6.Checked
            SetupInfoTemp.ReadOnly7 = MCT4Setup.ReadOnly7.Checked
            SetupInfoTemp.ReadOnly8 = MCT4Setup.ReadOnly8.Checked
            SetupInfoTemp.ReadOnly9 = MCT4Setup.ReadOnly9.Checked
            ' InputScale is the only scale written, so AnalogScale keeps its stored value.
            SetupInfoTemp.InputScale = MCT4Setup.InputScaleCmBx.SelectedIndex
            ' Only three loop unit labels exist here, and LoopUnits4 is not written.
            SetupInfoTemp.LoopUnits1 = MCT4Setup.CntrlUnitLbl1.Text
            SetupInfoTemp.LoopUnits2 = MCT4Setup.CntrlUnitLbl2.Text
            SetupInfoTemp.LoopUnits3 = MCT4Setup.CntrlUnitLbl3.Text
            ' The MCT4 table sets zones 1 to 3, PID 1 to 3 power, setpoint and current-setpoint
            ' series, "Limit 1" and both "Current Setpoint" series. Color4 to Color8, Color15,
            ' Color16, Color19, Color23 and Color28 are not written, so those series need not
            ' exist on Chart1 for this save.
            ControlMain.Chart1.Series("Zone 1").Color = (Drawing.Color.Blue)
            SetupInfoTemp.Color1 = ColorToString.Convert(Drawing.Color.Blue)
            ControlMain.Chart1.Series("Zone 2").Color = (Drawing.Color.Red)
            SetupInfoTemp.Color2 = ColorToString.Convert(Drawing.Color.Red)
            ControlMain.Chart1.Series("Zone 3").Color = (Drawing.Color.DarkGreen)
            SetupInfoTemp.Color3 = ColorToString.Convert(Drawing.Color.DarkGreen)
            ControlMain.Chart1.Series("PID 1 Heat PWR").Color = (Drawing.Color.LimeGreen)
            SetupInfoTemp.Color9 = ColorToString.Convert(Drawing.Color.LimeGreen)
            ControlMain.Chart1.Series("PID 1 Cool PWR").Color = (Drawing.Color.Chocolate)
            SetupInfoTemp.Color10 = ColorToString.Convert(Drawing.Color.Chocolate)
            ControlMain.Chart1.Series("PID 2 Heat PWR").Color = (Drawing.Color.Green)
            SetupInfoTemp.Color11 = ColorToString.Convert(Drawing.Color.Green)
            ControlMain.Chart1.Series("PID 2 Cool PWR").Color = (Drawing.Color.Navy)
            SetupInfoTemp.Color12 = ColorToString.Convert(Drawing.Color.Navy)
            ControlMain.Chart1.Series("PID 3 Heat PWR").Color = (Drawing.Color.Orange)
            SetupInfoTemp.Color13 = ColorToString.Convert(Drawing.Color.Orange)
            ControlMain.Chart1.Series("PID 3 Cool PWR").Color = (Drawing.Color.Black)
            SetupInfoTemp.Color14 = ColorToString.Convert(Drawing.Color.Black)
            ' "Current Setpoint" and "Current Setpoint 2" use Black here, as in SaveSetupValues.
            ControlMain.Chart1.Series("Current Setpoint").Color = (Drawing.Color.Black)
            SetupInfoTemp.Color17 = ColorToString.Convert(Drawing.Color.Black)
            ControlMain.Chart1.Series("Limit 1").Color = (Drawing.Color.Brown)
            SetupInfoTemp.Color18 = ColorToString.Convert(Drawing.Color.Brown)
            ControlMain.Chart1.Series("PID 1 Setpoint").Color = (Drawing.Color.DarkMagenta)
            SetupInfoTemp.Color20 = ColorToString.Convert(Drawing.Color.DarkMagenta)
            ControlMain.Chart1.Series("PID 2 Setpoint").Color = (Drawing.Color.DarkGreen)
            SetupInfoTemp.Color21 = ColorToString.Convert(Drawing.Color.DarkGreen)
            ControlMain.Chart1.Series("PID 3 Setpoint").Color = (Drawing.Color.DarkGreen)
            SetupInfoTemp.Color22 = ColorToString.Convert(Drawing.Color.DarkGreen)
            ControlMain.Chart1.Series("Current Setpoint 2").Color = (Drawing.Color.Black)
            SetupInfoTemp.Color24 = ColorToString.Convert(Drawing.Color.Black)
            ControlMain.Chart1.Series("PID 1 Current SP").Color = (Drawing.Color.DarkGreen)
            SetupInfoTemp.Color25 = ColorToString.Convert(Drawing.Color.DarkGreen)
            ControlMain.Chart1.Series("PID 2 Current SP").Color = (Drawing.Color.DarkBlue)
            SetupInfoTemp.Color26 = ColorToString.Convert(Drawing.Color.DarkBlue)
            ControlMain.Chart1.Series("PID 3 Current SP").Color = (Drawing.Color.DarkRed)
            SetupInfoTemp.Color27 = ColorToString.Convert(Drawing.Color.DarkRed)
            ' The background and all five grid lines are reset exactly as in SaveSetupValues, with
            ' GraphBackColor and GridLineColor stored to match.
            ControlMain.Chart1.ChartAreas(0).BackColor = (Drawing.Color.White)    'backcolor is the graphing area color
            SetupInfoTemp.GraphBackColor = ColorToString.Convert(Drawing.Color.White)
            SetupInfoTemp.GridLineColor = ColorToString.Convert(Drawing.Color.LightGray)
            ControlMain.Chart1.ChartAreas(0).AxisY.MinorGrid.LineColor = (Drawing.Color.LightGray)
            ControlMain.Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = (Drawing.Color.LightGray)
            ControlMain.Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = (Drawing.Color.LightGray)
            ControlMain.Chart1.ChartAreas(0).AxisY2.MajorGrid.LineColor = (Drawing.Color.LightGray)
            ControlMain.Chart1.ChartAreas(0).AxisY2.MinorGrid.LineColor = (Drawing.Color.LightGray)
            ' Alarm limits, enable flags and audible flags are all reset here, unlike in the F4
            ' and PM methods, which leave the flags alone.
            SetupInfoTemp.AlarmHigh1 = "1000"
            SetupInfoTemp.AlarmHigh2 = "1000"
            SetupInfoTemp.AlarmHigh3 = "1000"
            SetupInfoTemp.AlarmHigh4 = "1000"
            SetupInfoTemp.AlarmHigh5 = "1000"
            SetupInfoTemp.AlarmHigh6 = "1000"
            SetupInfoTemp.AlarmHigh7 = "1000"
            SetupInfoTemp.AlarmHigh8 = "1000"
            SetupInfoTemp.AlarmLow1 = "0"
            SetupInfoTemp.AlarmLow2 = "0"
            SetupInfoTemp.AlarmLow3 = "0"
            SetupInfoTemp.AlarmLow4 = "0"
            SetupInfoTemp.AlarmLow5 = "0"
            SetupInfoTemp.AlarmLow6 = "0"
            SetupInfoTemp.AlarmLow7 = "0"
            SetupInfoTemp.AlarmLow8 = "0"
            SetupInfoTemp.AlarmHighCkBx1 = False
            SetupInfoTemp.AlarmHighCkBx2 = False
            SetupInfoTemp.AlarmHighCkBx3 = False
            SetupInfoTemp.AlarmHighCkBx4 = False
            SetupInfoTemp.AlarmHighCkBx5 = False
            SetupInfoTemp.AlarmHighCkBx6 = False
            SetupInfoTemp.AlarmHighCkBx7 = False
            SetupInfoTemp.AlarmHighCkBx8 = False
            SetupInfoTemp.AlarmLowCkBx1 = False
            SetupInfoTemp.AlarmLowCkBx2 = False
            SetupInfoTemp.AlarmLowCkBx3 = False
            SetupInfoTemp.AlarmLowCkBx4 = False
            SetupInfoTemp.AlarmLowCkBx5 = False
            SetupInfoTemp.AlarmLowCkBx6 = False
            SetupInfoTemp.AlarmLowCkBx7 = False
            SetupInfoTemp.AlarmLowCkBx8 = False
            SetupInfoTemp.AudibleCkBx1 = False
            SetupInfoTemp.AudibleCkBx2 = False
            SetupInfoTemp.AudibleCkBx3 = False
            SetupInfoTemp.AudibleCkBx4 = False
            SetupInfoTemp.AudibleCkBx5 = False
            SetupInfoTemp.AudibleCkBx6 = False
            SetupInfoTemp.AudibleCkBx7 = False
            SetupInfoTemp.AudibleCkBx8 = False
            ' This uses the same rule as SaveSetupValues: units are appended with no space, and
            ' the chart title is then set to AxisTitleL even when the title was Nothing.
            If ControlMain.Chart1.ChartAreas(0).AxisY.Title IsNot Nothing Then
                If Not (ControlMain.Chart1.ChartAreas(0).AxisY.Title.Contains(ControlMain.Units) Or ControlMain.Chart1.ChartAreas(0).AxisY.Title.Contains(Chr(176))) Then
                    SetupInfoTemp.AxisTitleL = ControlMain.Chart1.ChartAreas(0).AxisY.Title & ControlMain.Units
                End If
            End If
            ControlMain.Chart1.ChartAreas(0).AxisY.Title = SetupInfoTemp.AxisTitleL
            ' AxisTitleR is copied from the chart. The left limits are stored as "NaN".
            SetupInfoTemp.AxisTitleR = ControlMain.Chart1.ChartAreas(0).AxisY2.Title
            SetupInfoTemp.YaxisMaxL = "NaN"
            SetupInfoTemp.YaxisMinL = "NaN"
            ' The right axis is reset to "-105" to "105" rather than the "0" to "100" used by the
            ' other screens.
            SetupInfoTemp.YaxisMaxR = "105"
            SetupInfoTemp.YaxisMinR = "-105"
            ' Unit1 to Unit3 are filled from ControlMain.Units only while they are Nothing, and
            ' Unit4 to Unit8 are not touched.
            If SetupInfoTemp.Unit1 Is Nothing Then
                SetupInfoTemp.Unit1 = ControlMain.Units
            End If
            If SetupInfoTemp.Unit2 Is Nothing Then
                SetupInfoTemp.Unit2 = ControlMain.Units
            End If
            If SetupInfoTemp.Unit3 Is Nothing Then
                SetupInfoTemp.Unit3 = ControlMain.Units
            End If
            ' All ten axis selections are reset to 0.
            SetupInfoTemp.AxisSelect1 = 0
            SetupInfoTemp.AxisSelect2 = 0
            SetupInfoTemp.AxisSelect3 = 0
            SetupInfoTemp.AxisSelect4 = 0
            SetupInfoTemp.AxisSelect5 = 0
            SetupInfoTemp.AxisSelect6 = 0
            SetupInfoTemp.AxisSelect7 = 0
            SetupInfoTemp.AxisSelect8 = 0
            SetupInfoTemp.AxisSelect9 = 0
            SetupInfoTemp.AxisSelect10 = 0
            ' Both band pairs return to "5" and "-5" with their enables off, just before the
            ' communication block.
            SetupInfoTemp.BandHigh = "5"
            SetupInfoTemp.BandLow = "-5"
            SetupInfoTemp.BandHighCkBx = False
            SetupInfoTemp.BandLowCkBx = False
            SetupInfoTemp.BandHigh2 = "5"
            SetupInfoTemp.BandLow2 = "-5"
            SetupInfoTemp.BandHighCkBx2 = False
            SetupInfoTemp.BandLowCkBx2 = False
            ' Communication is decided only after every other field has been written. A failure
            ' anywhere above therefore leaves the provisional NetworkAddr of 1 next to the stored
            ' ComType and IPAddress.
            If MCT4Setup.ModbusRTUCkBx.Checked = True Then
                ' BaudRate takes the selected item object, as in SaveSetupValues.
                SetupInfoTemp.BaudRate = MCT4Setup.BaudRateCmboBx.SelectedItem
                SetupInfoTemp.ComType = True
                ' "12" stores 12. An empty or non-numeric box, or a value outside the Int16 range,
                ' throws after ComType is already True, and IPAddress then keeps its stored value.
                SetupInfoTemp.NetworkAddr = Convert.ToInt16(MCT4Setup.NetworkAddr.Text)
                ' The label repeats the raw box text; "12" gives "Slave #: 12".
                SetupInfoTemp.IPAddress = "Slave #: " & MCT4Setup.NetworkAddr.Text 'Changes IP Address to slave address in the setup
            Else
                ' For Ethernet, IPAddress is taken from IPLabel only on this branch, because no
                ' earlier line in this method writes IPAddress.
                SetupInfoTemp.ComType = False
                SetupInfoTemp.NetworkAddr = 1    'Used to track whether it is modbus or ethernet-used by A10PMComms 
                SetupInfoTemp.IPAddress = MCT4Setup.IPLabel.Text
            End If
        Catch
            ' Rethrows with the original stack trace, so the caller sees the line where the copy
            ' stopped.
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' The parameter MCT4SetupEdit hides the form's default instance, so every MCT4SetupEdit
    ''' reference here is the passed edit form. NetworkAddr
    ''' is set to 1 only for an Ethernet record and no communication branch follows. A stored Modbus
    ''' slave address is kept, and ComType, BaudRate, IPAddress and ComPortArray keep their stored values.
    ''' </summary>
    Public Shared Sub MCT4SaveSetupEditValues(ByVal SetupInfoTemp As SetupInfo, ByVal ControlMain As Main1, ByVal MenuMgrTemp As MenuMgr, ByVal MCT4SetupEdit As MCT4SetupEdit)
        Try


            ' The name comes from the passed edit form. MCT4Config and ComPortArray are not
            ' written on this path and keep their stored values.
            SetupInfoTemp.F4tName = MCT4SetupEdit.NameTxtBx.Text
            SetupInfoTemp.SaveFlag = GlobalVariables.Version    'this is a debug flag to see if the save went through, holds current version
            ' Unlike in MCT4SaveSetupValues, nothing later in this method replaces this 1, so it
            ' is the value saved for an Ethernet record. A Modbus record keeps its slave address.
            If SetupInfoTemp.ComType = False Then SetupInfoTemp.NetworkAddr = 1 'Default network address is 1-comeback to this 7-11-08
            ' InputScale is read from the passed edit form, and ProfileUsed is forced to True, as
            ' in MCT4SaveSetupValues.
            SetupInfoTemp.InputScale = MCT4SetupEdit.InputScaleCmBx.SelectedIndex
            SetupInfoTemp.ProfileUsed = True

            ' Nine event texts and nine output captions are copied from the edit form.
            SetupInfoTemp.EventText1 = MCT4SetupEdit.EventText1.Text
            SetupInfoTemp.EventText2 = MCT4SetupEdit.EventText2.Text
            SetupInfoTemp.EventText3 = MCT4SetupEdit.EventText3.Text
            SetupInfoTemp.EventText4 = MCT4SetupEdit.EventText4.Text
            SetupInfoTemp.EventText5 = MCT4SetupEdit.EventText5.Text
            SetupInfoTemp.EventText6 = MCT4SetupEdit.EventText6.Text
            SetupInfoTemp.EventText7 = MCT4SetupEdit.EventText7.Text
            SetupInfoTemp.EventText8 = MCT4SetupEdit.EventText8.Text
            SetupInfoTemp.EventText9 = MCT4SetupEdit.EventText9.Text
            SetupInfoTemp.OutButton1 = MCT4SetupEdit.OutButton1.Text
            SetupInfoTemp.OutButton2 = MCT4SetupEdit.OutButton2.Text
            SetupInfoTemp.OutButton3 = MCT4SetupEdit.OutButton3.Text
            SetupInfoTemp.OutButton4 = MCT4SetupEdit.OutButton4.Text
            SetupInfoTemp.OutButton5 = MCT4SetupEdit.OutButton5.Text
            SetupInfoTemp.OutButton6 = MCT4SetupEdit.OutButton6.Text
            SetupInfoTemp.OutButton7 = MCT4SetupEdit.OutButton7.Text
            SetupInfoTemp.OutButton8 = MCT4SetupEdit.OutButton8.Text
            SetupInfoTemp.OutButton9 = MCT4SetupEdit.OutButton9.Text
            ' ReadOnly1 to ReadOnly9 are copied from the edit form.
            SetupInfoTemp.ReadOnly1 = MCT4SetupEdit.ReadOnly1.Checked
            SetupInfoTemp.ReadOnly2 = MCT4SetupEdit.ReadOnly2.Checked
            SetupInfoTemp.ReadOnly3 = MCT4SetupEdit.ReadOnly3.Checked
            SetupInfoTemp.ReadOnly4 = MCT4SetupEdit.ReadOnly4.Checked
            SetupInfoTemp.ReadOnly5 = MCT4SetupEdit.ReadOnly5.Checked
            SetupInfoTemp.ReadOnly6 = MCT4SetupEdit.ReadOnly6.Checked
            SetupInfoTemp.ReadOnly7 = MCT4SetupEdit.ReadOnly7.Checked
            SetupInfoTemp.ReadOnly8 = MCT4SetupEdit.ReadOnly8.Checked
            SetupInfoTemp.ReadOnly9 = MCT4SetupEdit.ReadOnly9.Checked
            SetupInfoTemp.InputScale = MCT4SetupEdit.InputScaleCmBx.SelectedIndex
            ' Three loop unit labels are copied, and LoopUnits4 is left as stored.
            SetupInfoTemp.LoopUnits1 = MCT4SetupEdit.CntrlUnitLbl1.Text
            SetupInfoTemp.LoopUnits2 = MCT4SetupEdit.CntrlUnitLbl2.Text
            SetupInfoTemp.LoopUnits3 = MCT4SetupEdit.CntrlUnitLbl3.Text
            ' The table equals MCT4SaveSetupValues plus "PID 4 Setpoint" and Color23, so this edit
            ' path needs that series on Chart1. Without it the copy stops silently, and the
            ' background, grid, alarm, axis, unit and band fields stay as stored.
            ControlMain.Chart1.Series("Zone 1").Color = (Drawing.Color.Blue)
            SetupInfoTemp.Color1 = ColorToString.Convert(Drawing.Color.Blue)
            ControlMain.Chart1.Series("Zone 2").Color = (Drawing.Color.Red)
            SetupInfoTemp.Color2 = ColorToString.Convert(Drawing.Color.Red)
            ControlMain.Chart1.Series("Zone 3").Color = (Drawing.Color.DarkGreen)
            SetupInfoTemp.Color3 = ColorToString.Convert(Drawing.Color.DarkGreen)
            ControlMain.Chart1.Series("PID 1 Heat PWR").Color = (Drawing.Color.LimeGreen)
            SetupInfoTemp.Color9 = ColorToString.Convert(Drawing.Color.LimeGreen)
            ControlMain.Chart1.Series("PID 1 Cool PWR").Color = (Drawing.Color.Chocolate)
            SetupInfoTemp.Color10 = ColorToString.Convert(Drawing.Color.Chocolate)
            ControlMain.Chart1.Series("PID 2 Heat PWR").Color = (Drawing.Color.Green)
            SetupInfoTemp.Color11 = ColorToString.Convert(Drawing.Color.Green)
            ControlMain.Chart1.Series("PID 2 Cool PWR").Color = (Drawing.Color.Navy)
            SetupInfoTemp.Color12 = ColorToString.Convert(Drawing.Color.Navy)
            ControlMain.Chart1.Series("PID 3 Heat PWR").Color = (Drawing.Color.Orange)
            SetupInfoTemp.Color13 = ColorToString.Convert(Drawing.Color.Orange)
            ControlMain.Chart1.Series("PID 3 Cool PWR").Color = (Drawing.Color.Black)
            SetupInfoTemp.Color14 = ColorToString.Convert(Drawing.Color.Black)
            ControlMain.Chart1.Series("Current Setpoint").Color = (Drawing.Color.Black)
            SetupInfoTemp.Color17 = ColorToString.Convert(Drawing.Color.Black)
            ControlMain.Chart1.Series("Limit 1").Color = (Drawing.Color.Brown)
            SetupInfoTemp.Color18 = ColorToString.Convert(Drawing.Color.Brown)
            ControlMain.Chart1.Series("PID 1 Setpoint").Color = (Drawing.Color.DarkMagenta)
            SetupInfoTemp.Color20 = ColorToString.Convert(Drawing.Color.DarkMagenta)
            ControlMain.Chart1.Series("PID 2 Setpoint").Color = (Drawing.Color.DarkGreen)
            SetupInfoTemp.Color21 = ColorToString.Convert(Drawing.Color.DarkGreen)
            ControlMain.Chart1.Series("PID 3 Setpoint").Color = (Drawing.Color.DarkGreen)
            SetupInfoTemp.Color22 = ColorToString.Convert(Drawing.Color.DarkGreen)
            ControlMain.Chart1.Series("PID 4 Setpoint").Color = (Drawing.Color.DarkOrchid)
            SetupInfoTemp.Color23 = ColorToString.Convert(Drawing.Color.DarkOrchid)
            ControlMain.Chart1.Series("Current Setpoint 2").Color = (Drawing.Color.Black)
            SetupInfoTemp.Color24 = ColorToString.Convert(Drawing.Color.Black)
            ControlMain.Chart1.Series("PID 1 Current SP").Color = (Drawing.Color.DarkGreen)
            SetupInfoTemp.Color25 = ColorToString.Convert(Drawing.Color.DarkGreen)
            ControlMain.Chart1.Series("PID 2 Current SP").Color = (Drawing.Color.DarkBlue)
            SetupInfoTemp.Color26 = ColorToString.Convert(Drawing.Color.DarkBlue)
            ControlMain.Chart1.Series("PID 3 Current SP").Color = (Drawing.Color.DarkRed)
            SetupInfoTemp.Color27 = ColorToString.Convert(Drawing.Color.DarkRed)
            ' The chart background and grid colours are reset to White and LightGray, and the
            ' matching strings are stored.
            ControlMain.Chart1.ChartAreas(0).BackColor = (Drawing.Color.White)    'backcolor is the graphing area color
            SetupInfoTemp.GraphBackColor = ColorToString.Convert(Drawing.Color.White)
            SetupInfoTemp.GridLineColor = ColorToString.Convert(Drawing.Color.LightGray)
            ControlMain.Chart1.ChartAreas(0).AxisY.MinorGrid.LineColor = (Drawing.Color.LightGray)
            ControlMain.Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = (Drawing.Color.LightGray)
            ControlMain.Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = (Drawing.Color.LightGray)
            ControlMain.Chart1.ChartAreas(0).AxisY2.MajorGrid.LineColor = (Drawing.Color.LightGray)
            ControlMain.Chart1.ChartAreas(0).AxisY2.MinorGrid.LineColor = (Drawing.Color.LightGray)
            ' All alarm limits, enables and audible flags are reset, exactly as in
            ' MCT4SaveSetupValues.
            SetupInfoTemp.AlarmHigh1 = "1000"
            SetupInfoTemp.AlarmHigh2 = "1000"
            SetupInfoTemp.AlarmHigh3 = "1000"
            SetupInfoTemp.AlarmHigh4 = "1000"
            SetupInfoTemp.AlarmHigh5 = "1000"
            SetupInfoTemp.AlarmHigh6 = "1000"
            SetupInfoTemp.AlarmHigh7 = "1000"
            SetupInfoTemp.AlarmHigh8 = "1000"
            SetupInfoTemp.AlarmLow1 = "0"
            SetupInfoTemp.AlarmLow2 = "0"
            SetupInfoTemp.AlarmLow3 = "0"
            SetupInfoTemp.AlarmLow4 = "0"
            SetupInfoTemp.AlarmLow5 = "0"
            SetupInfoTemp.AlarmLow6 = "0"
            SetupInfoTemp.AlarmLow7 = "0"
            SetupInfoTemp.AlarmLow8 = "0"
            SetupInfoTemp.AlarmHighCkBx1 = False
            SetupInfoTemp.AlarmHighCkBx2 = False
            SetupInfoTemp.AlarmHighCkBx3 = False
            SetupInfoTemp.AlarmHighCkBx4 = False
            SetupInfoTemp.AlarmHighCkBx5 = False
            SetupInfoTemp.AlarmHighCkBx6 = False
            SetupInfoTemp.AlarmHighCkBx7 = False
            SetupInfoTemp.AlarmHighCkBx8 = False
            SetupInfoTemp.AlarmLowCkBx1 = False
            SetupInfoTemp.AlarmLowCkBx2 = False
            SetupInfoTemp.AlarmLowCkBx3 = False
            SetupInfoTemp.AlarmLowCkBx4 = False
            SetupInfoTemp.AlarmLowCkBx5 = False
            SetupInfoTemp.AlarmLowCkBx6 = False
            SetupInfoTemp.AlarmLowCkBx7 = False
            SetupInfoTemp.AlarmLowCkBx8 = False
            SetupInfoTemp.AudibleCkBx1 = False
            SetupInfoTemp.AudibleCkBx2 = False
            SetupInfoTemp.AudibleCkBx3 = False
            SetupInfoTemp.AudibleCkBx4 = False
            SetupInfoTemp.AudibleCkBx5 = False
            SetupInfoTemp.AudibleCkBx6 = False
            SetupInfoTemp.AudibleCkBx7 = False
            SetupInfoTemp.AudibleCkBx8 = False
            ' A title is extended only when it lacks both the units and the code-176 character,
            ' with no space inserted. The chart title then shows AxisTitleL.
            If ControlMain.Chart1.ChartAreas(0).AxisY.Title IsNot Nothing Then
                If Not (ControlMain.Chart1.ChartAreas(0).AxisY.Title.Contains(ControlMain.Units) Or ControlMain.Chart1.ChartAreas(0).AxisY.Title.Contains(Chr(176))) Then
                    SetupInfoTemp.AxisTitleL = ControlMain.Chart1.ChartAreas(0).AxisY.Title & ControlMain.Units
                End If
            End If
            ControlMain.Chart1.ChartAreas(0).AxisY.Title = SetupInfoTemp.AxisTitleL
            ' AxisTitleR is copied from the chart, and the left limits are stored as "NaN".
            SetupInfoTemp.AxisTitleR = ControlMain.Chart1.ChartAreas(0).AxisY2.Title
            SetupInfoTemp.YaxisMaxL = "NaN"
            SetupInfoTemp.YaxisMinL = "NaN"
            ' The right axis uses the MCT4 range of "-105" to "105".
            SetupInfoTemp.YaxisMaxR = "105"
            SetupInfoTemp.YaxisMinR = "-105"
            ' Unit1 to Unit3 are filled only while they are Nothing.
            If SetupInfoTemp.Unit1 Is Nothing Then
                SetupInfoTemp.Unit1 = ControlMain.Units
            End If
            If SetupInfoTemp.Unit2 Is Nothing Then
                SetupInfoTemp.Unit2 = ControlMain.Units
            End If
            If SetupInfoTemp.Unit3 Is Nothing Then
                SetupInfoTemp.Unit3 = ControlMain.Units
            End If
            ' The ten axis selections are reset to 0.
            SetupInfoTemp.AxisSelect1 = 0
            SetupInfoTemp.AxisSelect2 = 0
            SetupInfoTemp.AxisSelect3 = 0
            SetupInfoTemp.AxisSelect4 = 0
            SetupInfoTemp.AxisSelect5 = 0
            SetupInfoTemp.AxisSelect6 = 0
            SetupInfoTemp.AxisSelect7 = 0
            SetupInfoTemp.AxisSelect8 = 0
            SetupInfoTemp.AxisSelect9 = 0
            SetupInfoTemp.AxisSelect10 = 0
            ' The band defaults are the last writes. Reaching them means every step of this method
            ' has run, since the empty Catch gives no other sign of success.
            SetupInfoTemp.BandHigh = "5"
            SetupInfoTemp.BandLow = "-5"
            SetupInfoTemp.BandHighCkBx = False
            SetupInfoTemp.BandLowCkBx = False
            SetupInfoTemp.BandHigh2 = "5"
            SetupInfoTemp.BandLow2 = "-5"
            SetupInfoTemp.BandHighCkBx2 = False
            SetupInfoTemp.BandLowCkBx2 = False
        Catch

        End Try

    End Sub

End Class
