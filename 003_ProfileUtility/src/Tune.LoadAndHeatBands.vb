' Lets the operator edit heat proportional band values on a connected controller from the Tune
' form. On load the form is rescaled along with its group boxes, unless the OS version is 6.1 or
' DisplayScale is True. Load then runs SelectForm.Used, InitTune.Display and TuneComs.Enable, and
' finally sets IsLoaded. Each of the three buttons takes a number from Keyboard1 and writes it as
' a float across two registers on ComPort channel 0. It waits on IsBusy for at most TimeoutCount
' passes, reads the same two registers back, shows the value in the label and adds an audit entry.
' ControlMain.CommError is shared by every wait, and all handlers do nothing until IsLoaded is
' True.
Imports System.Media
Imports System.Drawing.Printing
Imports System.Resources
Partial Public Class Tune
    Inherits System.Windows.Forms.Form

    Private Sub Tune_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim Win7 As Version
            Win7 = System.Environment.OSVersion.Version
            ' Rescaling is skipped when the OS version is 6.1 or DisplayScale is True; otherwise
            ' the whole form and the listed group boxes are resized before anything else happens.
            If Not ((Win7.Major = 6 And Win7.Minor = 1) Or MainStartup.Menus.DisplayScale = True) Then
                Dim temp As New System.Drawing.Size
                Dim widthtemp As Single
                Dim size1 As New Size
                widthtemp = 0
                ' When widthScale is above 1, both dimensions are damped by 0.75. For example, a
                ' width of 800 with widthScale 1.5 gives 800 * 1.5 * 0.75 = 900. With widthScale
                ' at 1 or below, the factor stays 1.
                If MainStartup.widthScale > 1 Then
                    widthtemp = 0.75
                Else
                    widthtemp = 1
                End If
                ' The target size uses widthScale for the width and heightScale for the height,
                ' but the same widthtemp damping for both.
                temp = New System.Drawing.Size(CInt(Size.Width * MainStartup.widthScale * widthtemp), CInt(Me.Height * MainStartup.heightScale * widthtemp))
                ' Each resize call is preceded by FindAllControls on the same container, first for
                ' the form and then for each group box with its own fixed width and height.
                rs.FindAllControls(Me)
                rs.ResizeAllControls(Me, Me.Width, Me.Height, temp)
                rs.FindAllControls(PIDGrpBx1)
                rs.ResizeAllGroupBoxControls(PIDGrpBx1, 615, 344)
                rs.FindAllControls(PIDGrpBx2)
                rs.ResizeAllGroupBoxControls(PIDGrpBx2, 647, 344)
                rs.FindAllControls(PIDGrpBx3)
                rs.ResizeAllGroupBoxControls(PIDGrpBx3, 430, 289)
                rs.FindAllControls(PIDGrpBx4)
                rs.ResizeAllGroupBoxControls(PIDGrpBx4, 430, 289)
                rs.FindAllControls(InnerPIDGrpBx1)
                rs.ResizeAllGroupBoxControls(InnerPIDGrpBx1, 188, 268)
                rs.FindAllControls(OuterPIDGrpBx1)
                rs.ResizeAllGroupBoxControls(OuterPIDGrpBx1, 191, 268)
                rs.FindAllControls(CascadeRangeGrpBx1)
                rs.ResizeAllGroupBoxControls(CascadeRangeGrpBx1, 208, 166)
                rs.FindAllControls(InnerPIDGrpBx2)
                rs.ResizeAllGroupBoxControls(InnerPIDGrpBx2, 188, 268)
                rs.FindAllControls(OuterPIDGrpBx2)
                rs.ResizeAllGroupBoxControls(OuterPIDGrpBx2, 178, 268)
                rs.FindAllControls(CascadeRangeGrpBx2)
                rs.ResizeAllGroupBoxControls(CascadeRangeGrpBx2, 205, 166)
                ' The form's own size is applied only after all child controls have been resized
                ' against the old width and height passed in above.
                size1 = temp
                Me.Size = size1
            End If
            ' The current title is passed to SelectForm.Used and whatever FormToDisplay holds
            ' afterwards becomes the form text again; every button handler repeats this step.
            Dim FormToDisplay As String = Me.Text
            SelectForm.Used(FormToDisplay, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, Me.DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Me.Text = FormToDisplay
            Call InitTune.Display(SetupInfoTemp, ComPort, Me, ControlMain)
            Call TuneComs.Enable(ComPort, SetupInfoTemp)
            ' Any exception above jumps to the Catch before this line, leaving IsLoaded False, so
            ' the button handlers stay inert.
            IsLoaded = True
        Catch ex As Exception
            'unhandeled exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes heat proportional band 1, choosing loop 1 or loop 2 registers by channel and zone
    ''' selection, and reads the result back to refresh HeatPBLbl1.
    ''' </summary>
    Private Sub HeatPBBtn1_Click(sender As Object, e As EventArgs) Handles HeatPBBtn1.Click
        Try
            If IsLoaded = True Then
                Dim FormToDisplay As String = Me.Text
                SelectForm.Used(FormToDisplay, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, Me.DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Me.Text = FormToDisplay

                ' Clearing the display means a dialog closed without entry leaves an empty string,
                ' which fails TryParse and writes nothing.
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                ' The label text before the change is kept for the audit entry, because the label
                ' is overwritten after the readback.
                TempValue = HeatPBLbl1.Text
                Dim temp As Single
                ' An empty or non-numeric display skips the write.
                If Single.TryParse(Keyboard1.Display1.Text, temp) And (SetupInfoTemp.F4ChannelNumber = 0 Or SetupInfoTemp.F4ChannelNumber > 9) Then
                    ' Channel 0 always writes loop 1. Channels above 9 pick loop 1 or 2 from
                    ' ZoneLoopComboBox1. Channels 1 to 9 have no address here and write nothing.
                    If SetupInfoTemp.F4ChannelNumber = 0 Then
                        ' Two registers are requested because one Single is sent; the address is
                        ' HeatPBAddr1 shifted by RuiOffset.
                        ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.HeatPBAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                    ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then
                        If SetupInfoTemp.ZoneLoopComboBox1 = 0 Then
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.HeatPBAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        Else
                            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.HeatPBAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        End If
                    End If
                    ' The value is placed in the channel's float buffer after the request is set
                    ' up and before UpdateOnce sends it.
                    ComPort.Float(0, 0) = temp
                    ComPort.UpdateOnce(0)
                    Dim Count As Integer = 0
                    ' TimeoutCount bounds loop passes, not elapsed time, since the loop does not
                    ' wait between checks. It waits even when CommError is still True from an
                    ' earlier timeout.
                    While ComPort.IsBusy(0) And Count < MainStartup.TimeoutCount
                        Count = Count + 1
                        If Count = MainStartup.TimeoutCount Then
                            System.Windows.Forms.MessageBox.Show("217-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    ' Any count below TimeoutCount clears CommError.
                    If Count < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                    ' GetResult of 0 is treated as success; any other result skips the readback
                    ' and shows the load error, whether or not the wait timed out.
                    If ComPort.GetResult(0) = 0 Then
                        ' The readback uses the same address choice as the write, so the label
                        ' reflects the register that was just written.
                        If SetupInfoTemp.F4ChannelNumber = 0 Then
                            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.HeatPBAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        ElseIf SetupInfoTemp.F4ChannelNumber > 9 Then
                            If SetupInfoTemp.ZoneLoopComboBox1 = 0 Then
                                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.HeatPBAddr1 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                            Else
                                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.HeatPBAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                            End If
                        End If
                        ComPort.UpdateOnce(0)
                        Count = 0
                        ' Unlike the write wait, this loop also stops on CommError. If the write
                        ' wait timed out and CommError is True, this loop exits with Count 0, the
                        ' next check clears CommError, and GetResult alone decides the outcome.
                        While ComPort.IsBusy(0) And Count < MainStartup.TimeoutCount And ControlMain.CommError = False
                            Count = Count + 1
                            If Count = MainStartup.TimeoutCount Then
                                System.Windows.Forms.MessageBox.Show("218-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        If Count < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If
                        If ComPort.GetResult(0) = 0 Then
                            ' "{0:0}" shows the value rounded to a whole number, so a read of 12.6
                            ' displays as "13".
                            HeatPBLbl1.Text = String.Format("{0:0}", ComPort.Float(0, 0))
                            ' The audit pairs the pre-edit label text with the newly read value
                            ' under this fixed description.
                            Call AddAudit.Controller(ControlMain, TempValue, HeatPBLbl1.Text, "Change Heat PB 1", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            System.Windows.Forms.MessageBox.Show("Tune PB Error")
                        End If
                    Else
                        System.Windows.Forms.MessageBox.Show("Tune PB Load Error")
                    End If
                End If
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same write, wait and readback sequence as button 1, but with no channel or zone check: it
    ''' always targets HeatPBAddr2 plus RuiOffset.
    ''' </summary>
    Private Sub HeatPBBtn2_Click(sender As Object, e As EventArgs) Handles HeatPBBtn2.Click
        Try
            If IsLoaded = True Then
                Dim FormToDisplay As String = Me.Text
                SelectForm.Used(FormToDisplay, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, Me.DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Me.Text = FormToDisplay

                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                TempValue = HeatPBLbl2.Text
                Dim temp As Single
                If Single.TryParse(Keyboard1.Display1.Text, temp) Then
                    ' Any parsed number is written, including when F4ChannelNumber is between 1
                    ' and 9, which button 1 would refuse.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.HeatPBAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                    ComPort.Float(0, 0) = temp
                    ComPort.UpdateOnce(0)
                    Dim Count As Integer = 0
                    ' This wait counts loop passes and does not stop early on an existing
                    ' CommError; reaching TimeoutCount shows error 219 and sets CommError.
                    While ComPort.IsBusy(0) And Count < MainStartup.TimeoutCount
                        Count = Count + 1
                        If Count = MainStartup.TimeoutCount Then
                            System.Windows.Forms.MessageBox.Show("219-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    If Count < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                    If ComPort.GetResult(0) = 0 Then
                        ' The readback runs only when the write reported result 0, and reads the
                        ' same two registers at HeatPBAddr2 plus RuiOffset.
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.HeatPBAddr2 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        Count = 0
                        ' As in button 1, an already set CommError ends this wait at once, after
                        ' which the Count check clears the flag.
                        While ComPort.IsBusy(0) And Count < MainStartup.TimeoutCount And ControlMain.CommError = False
                            Count = Count + 1
                            If Count = MainStartup.TimeoutCount Then
                                System.Windows.Forms.MessageBox.Show("220-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        If Count < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If
                        If ComPort.GetResult(0) = 0 Then
                            ' The label is updated only when the readback result is 0, so a failed
                            ' read leaves the old text and adds no audit entry.
                            HeatPBLbl2.Text = String.Format("{0:0}", ComPort.Float(0, 0))
                            Call AddAudit.Controller(ControlMain, TempValue, HeatPBLbl2.Text, "Change Heat PB 2", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            System.Windows.Forms.MessageBox.Show("Tune PB Error")
                        End If
                    Else
                        System.Windows.Forms.MessageBox.Show("Tune PB Load Error")
                    End If
                End If
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes heat proportional band 3 with no channel check. Unlike the other two buttons, its
    ''' address HeatPBAddr3 is used without RuiOffset.
    ''' </summary>
    Private Sub HeatPBBtn3_Click(sender As Object, e As EventArgs) Handles HeatPBBtn3.Click
        Try
            If IsLoaded = True Then
                Dim FormToDisplay As String = Me.Text
                SelectForm.Used(FormToDisplay, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Me, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, Me.DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                Me.Text = FormToDisplay

                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                TempValue = HeatPBLbl3.Text
                Dim temp As Single
                If Single.TryParse(Keyboard1.Display1.Text, temp) Then
                    ' The register address here is HeatPBAddr3 as it stands, for both the write
                    ' and the readback.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.HeatPBAddr3, 2, MainStartup.UpdateRate0)
                    ComPort.Float(0, 0) = temp
                    ComPort.UpdateOnce(0)
                    Dim Count As Integer = 0
                    ' Timeout on this write wait shows error 221 and sets CommError; any shorter
                    ' wait clears it at the check below.
                    While ComPort.IsBusy(0) And Count < MainStartup.TimeoutCount
                        Count = Count + 1
                        If Count = MainStartup.TimeoutCount Then
                            System.Windows.Forms.MessageBox.Show("221-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    If Count < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                    If ComPort.GetResult(0) = 0 Then
                        ' The readback sends a separate request to the same two registers, so its
                        ' own result must be checked again below.
                        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.HeatPBAddr3, 2, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        Count = 0
                        ' Error 222 is raised only if this loop actually runs TimeoutCount passes,
                        ' which cannot happen when CommError is already True.
                        While ComPort.IsBusy(0) And Count < MainStartup.TimeoutCount And ControlMain.CommError = False
                            Count = Count + 1
                            If Count = MainStartup.TimeoutCount Then
                                System.Windows.Forms.MessageBox.Show("222-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                ControlMain.CommError = True
                            End If
                        End While
                        If Count < MainStartup.TimeoutCount Then
                            ControlMain.CommError = False
                        End If
                        If ComPort.GetResult(0) = 0 Then
                            ' The value read back, not the typed value, is shown and recorded, so
                            ' the label matches what the controller holds.
                            HeatPBLbl3.Text = String.Format("{0:0}", ComPort.Float(0, 0))
                            Call AddAudit.Controller(ControlMain, TempValue, HeatPBLbl3.Text, "Change Heat PB 3", SetupInfoTemp, DataLogSettingsTemp)
                        Else
                            System.Windows.Forms.MessageBox.Show("Tune PB Error")
                        End If
                    Else
                        System.Windows.Forms.MessageBox.Show("Tune PB Load Error")
                    End If
                End If
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
