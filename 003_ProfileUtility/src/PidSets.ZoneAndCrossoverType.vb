' Two combo-box handlers keep the crossover settings shown on this form in step with arrays held
' on ControlMain and with a register on the connected device. Choosing a zone copies that zone's
' four crossover values, crossover type and active PID set from ControlMain into the text boxes,
' type combo and label. Changing the crossover type writes the new code both into ControlMain and
' to one device register over ComPort, then optionally records an audit entry. Both handlers find
' the zone by looking for text inside ZoneCmBx's selected item, so they depend on the same item
' captions.
Imports System.Windows.Forms.DataVisualization.Charting
Imports MBAXPLib
Imports System.IO.Ports
Imports AxMBAXPLib

Partial Public Class PidSets
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps the selected caption to a zone number: 0 to 3 for PID 1 to PID 4, and 4 for Cascade.
    ''' </summary>
    Private Sub ZoneCmBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ZoneCmBx.SelectedIndexChanged
        Try
            If ZoneCmBx.SelectedIndex <> -1 Then
                Dim Zone As Integer = 0
                ' The checks are independent and run in order, so if a caption matches more than
                ' one, the last match wins. A caption matching none keeps Zone at 0 and shows PID
                ' 1.
                If ZoneCmBx.SelectedItem.ToString.Contains("PID 1") = True Then
                    Zone = 0
                End If
                If ZoneCmBx.SelectedItem.ToString.Contains("PID 2") = True Then
                    Zone = 1
                End If
                If ZoneCmBx.SelectedItem.ToString.Contains("PID 3") = True Then
                    Zone = 2
                End If
                If ZoneCmBx.SelectedItem.ToString.Contains("PID 4") = True Then
                    Zone = 3
                End If
                If ZoneCmBx.SelectedItem.ToString.Contains("Cascade") = True Then
                    Zone = 4
                End If


                ' Every branch fills the same four crossover boxes and the active label, each from
                ' a different ControlMain source.
                Select Case Zone
                    Case 0
                        ' Setting -1 and then 0 makes the combo raise its change event even when
                        ' it was already at 0, so its own handler runs again for the new zone.
                        PIDCmBx1T.SelectedIndex = -1
                        PIDCmBx1T.SelectedIndex = 0
                        ' Values show with three decimals, so 2.5 appears as "2.500".
                        Crossover1TxBx.Text = ControlMain.PIDSetCrsOverValue1(0).ToString("F3")
                        Crossover2TxBx.Text = ControlMain.PIDSetCrsOverValue1(1).ToString("F3")
                        Crossover3TxBx.Text = ControlMain.PIDSetCrsOverValue1(2).ToString("F3")
                        Crossover4TxBx.Text = ControlMain.PIDSetCrsOverValue1(3).ToString("F3")
                        ' A stored 241 (&HF1, the code the type handler writes for index 0)
                        ' selects index 0. Any other value selects index 1. If this changes the
                        ' index, the type handler below runs and, once IsLoaded is set, writes
                        ' that type back to the device.
                        If ControlMain.CrossOvrType1(0) = 241 Then
                            CrossOvrTypeCmBx.SelectedIndex = 0
                        Else
                            CrossOvrTypeCmBx.SelectedIndex = 1
                        End If
                        PIDActiveLbl.Text = ControlMain.PidSetActive1(0).ToString()
                    Case 1
                        PIDCmBx1T.SelectedIndex = -1
                        PIDCmBx1T.SelectedIndex = 0
                        Crossover1TxBx.Text = ControlMain.PIDSetCrsOverValue2(0).ToString("F3")
                        Crossover2TxBx.Text = ControlMain.PIDSetCrsOverValue2(1).ToString("F3")
                        Crossover3TxBx.Text = ControlMain.PIDSetCrsOverValue2(2).ToString("F3")
                        Crossover4TxBx.Text = ControlMain.PIDSetCrsOverValue2(3).ToString("F3")
                        If ControlMain.CrossOvrType1(1) = 241 Then
                            CrossOvrTypeCmBx.SelectedIndex = 0
                        Else
                            CrossOvrTypeCmBx.SelectedIndex = 1
                        End If
                        PIDActiveLbl.Text = ControlMain.PidSetActive1(1).ToString("F3")
                    Case 2
                        PIDCmBx1T.SelectedIndex = -1
                        PIDCmBx1T.SelectedIndex = 0
                        Crossover1TxBx.Text = ControlMain.PIDSetCrsOverValue3(0).ToString("F3")
                        Crossover2TxBx.Text = ControlMain.PIDSetCrsOverValue3(1).ToString("F3")
                        Crossover3TxBx.Text = ControlMain.PIDSetCrsOverValue3(2).ToString("F3")
                        Crossover4TxBx.Text = ControlMain.PIDSetCrsOverValue3(3).ToString("F3")
                        If ControlMain.CrossOvrType1(2) = 241 Then
                            CrossOvrTypeCmBx.SelectedIndex = 0
                        Else
                            CrossOvrTypeCmBx.SelectedIndex = 1
                        End If
                        PIDActiveLbl.Text = ControlMain.PidSetActive1(2).ToString("F3")
                    Case 3
                        PIDCmBx1T.SelectedIndex = -1
                        PIDCmBx1T.SelectedIndex = 0
                        Crossover1TxBx.Text = ControlMain.PIDSetCrsOverValue4(0).ToString("F3")
                        Crossover2TxBx.Text = ControlMain.PIDSetCrsOverValue4(1).ToString("F3")
                        Crossover3TxBx.Text = ControlMain.PIDSetCrsOverValue4(2).ToString("F3")
                        Crossover4TxBx.Text = ControlMain.PIDSetCrsOverValue4(3).ToString("F3")
                        If ControlMain.CrossOvrType1(3) = 241 Then
                            CrossOvrTypeCmBx.SelectedIndex = 0
                        Else
                            CrossOvrTypeCmBx.SelectedIndex = 1
                        End If
                        PIDActiveLbl.Text = ControlMain.PidSetActive1(3).ToString("F3")
                    ' Cascade resets the second and third PID combos instead of the first.
                    Case 4
                        PIDCmBx2T.SelectedIndex = -1
                        PIDCmBx2T.SelectedIndex = 0
                        PIDCmBx3T.SelectedIndex = -1
                        PIDCmBx3T.SelectedIndex = 0
                        ' Cascade reads its crossovers from CasF4TPidSetsOut1 and its type and
                        ' active set from single fields, not from per-zone arrays.
                        Crossover1TxBx.Text = ControlMain.CasF4TPidSetsOut1(0).ToString("F3")
                        Crossover2TxBx.Text = ControlMain.CasF4TPidSetsOut1(1).ToString("F3")
                        Crossover3TxBx.Text = ControlMain.CasF4TPidSetsOut1(2).ToString("F3")
                        Crossover4TxBx.Text = ControlMain.CasF4TPidSetsOut1(3).ToString("F3")
                        If ControlMain.CasCrossOvrType1 = 241 Then
                            CrossOvrTypeCmBx.SelectedIndex = 0
                        Else
                            CrossOvrTypeCmBx.SelectedIndex = 1
                        End If
                        PIDActiveLbl.Text = ControlMain.CasPidSetActive1.ToString("F3")
                End Select
            End If
        Catch

        End Try
    End Sub

	''' <summary>
	''' Turns the chosen crossover type into a code, stores it for the current zone, and sends it to
	''' the device as one register.
	''' </summary>
	Private Sub CrossOvrTypeCmBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CrossOvrTypeCmBx.SelectedIndexChanged
        ' Skipped until IsLoaded is set, so selection changes during form setup send nothing to
        ' the device.
        If IsLoaded Then
            Dim type As Integer = 0
            ' Register spacing between PID zones: zone i is written at PIDSetCrsOvrTypeAddr + i *
            ' 160.
            Dim Size As Integer = 160
            Dim S41 As String = ""
            Dim S42 As String = ""
            Dim i = 0
            Dim CrsTypeStartReg As Integer = ControlMain.PIDSetCrsOvrTypeAddr
            ' Index 0 sends &HF1 and index 1 sends &H55. The two audit labels are passed in
            ' opposite order for the two choices.
            If CrossOvrTypeCmBx.SelectedIndex = 0 Then
                type = &HF1
                S41 = "Set Point "
                S42 = "Process Value "
            Else
                type = &H55
                S41 = "Process Value "
                S42 = "Set Point "
            End If
            ' Uses the same caption tests as the zone handler, so the register written matches the
            ' zone whose values are shown. For example, PID 3 gives i = 2, which writes to
            ' PIDSetCrsOvrTypeAddr + 320.
            If ZoneCmBx.SelectedItem.ToString.Contains("PID 1") = True Then
                i = 0
                ControlMain.CrossOvrType1(0) = type
            End If
            If ZoneCmBx.SelectedItem.ToString.Contains("PID 2") = True Then
                i = 1
                ControlMain.CrossOvrType1(1) = type
            End If
            If ZoneCmBx.SelectedItem.ToString.Contains("PID 3") = True Then
                i = 2
                ControlMain.CrossOvrType1(2) = type
            End If
            If ZoneCmBx.SelectedItem.ToString.Contains("PID 4") = True Then
                i = 3
                ControlMain.CrossOvrType1(3) = type
            End If
            ' Checked last, so Cascade overrides any PID match and resets i to 0.
            If ZoneCmBx.SelectedItem.ToString.Contains("Cascade") = True Then
                i = 0
                ' Cascade uses a fixed base of 4096 + 20 = 4116. With i = 0, register 4116 is
                ' written.
                CrsTypeStartReg = 1024 * 4 + 20
                ControlMain.CasCrossOvrType1 = type
            End If
            ' Slot 0 is first pointed at the target register. The type code is then put in that
            ' slot before UpdateOnce sends it a single time.
            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, CrsTypeStartReg + i * Size, MainStartup.UpdateRate0)
            ComPort.Register(0, 0) = type
            ComPort.UpdateOnce(0)
            ' Auditing runs only when the menu's audit checkbox is on, and only after the device
            ' write has been issued.
            If MainStartup.Menus.AuditEnableCkBx = True Then
                AddAudit.Controller(ControlMain, S41, S42, "Changed Crossover Type" & ZoneCmBx.SelectedItem.ToString.ToString & " " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
            End If
        End If
    End Sub

End Class
