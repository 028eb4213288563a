' Wires labels and buttons on this user control, and on the panel held in its Control member, to
' members of the Modbus processor's data model through WinForms data binding, so the displayed
' values follow the model without being copied by hand. The single method binds the shared loop,
' step, timing, alarm and event displays on every call. It then picks extra control-panel and
' cascade bindings from SetupInfoTemp.MCT4Config. The model and the configuration value must be
' ready before the method runs. The method should run once per control lifetime, because adding a
' second binding for the same property of the same control throws.
Imports Profile.DataFunctions

Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Each Add call names the control property, the source object and the source member as
    ''' strings. Member names are checked only at run time, so renaming a model property without
    ''' updating the string here breaks that binding only when it is resolved. modbusProcessor must
    ''' already exist, since every line dereferences it.
    ''' </summary>
    Private Sub SetupDataBinding()
        ' The ZoneValue, CurSPValue, SPValue and PIDHeatValue labels use the model's Formatted
        ' members, so the text shown is whatever those members produce; this method applies no
        ' format string of its own.
        Me.ZoneValue1.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop1ProcessVariableFormatted")
        Me.CurSPValue1.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop1SetpointFormatted")
        ' One model member may feed several controls, as Loop1SetpointFormatted does for
        ' CurSPValue1 and CurrentSetpoint1; each Add creates a separate Binding for its control.
        Me.CurrentSetpoint1.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop1SetpointFormatted")
        Me.SPValue1.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop1TargetSetpointFormatted")
        Me.TargetSetpoint1.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop1TargetSetpointFormatted")
        Me.PIDHeatValue1.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop1PercentOutputFormatted")
        Me.ZoneValue2.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop2ProcessVariableFormatted")
        Me.CurSPValue2.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop2SetpointFormatted")
        Me.CurrentSetpoint2.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop2SetpointFormatted")
        Me.SPValue2.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop2TargetSetpointFormatted")
        Me.TargetSetpoint2.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop2TargetSetpointFormatted")
        Me.PIDHeatValue2.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop2PercentOutputFormatted")
        ' Loop 3 gets only process variable, setpoint and output labels here, with no target
        ' setpoint labels as loops 1 and 2 have.
        Me.ZoneValue3.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop3ProcessVariableFormatted")
        Me.CurSPValue3.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop3SetpointFormatted")
        Me.PIDHeatValue3.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop3PercentOutputFormatted")
        ' Step, program status and remaining-time members are bound without a Formatted variant,
        ' so each label shows the binding's default string conversion of that value.
        Me.StepNumber.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "CurrentStep")
        Me.TotalStepLbl.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "TotalSteps")
        Me.ProfileStatusValue1.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "ProgramStatus")
        Me.StepTimeRemainLbl.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "StepTimeRemaining")
        Me.TotalTimeRaimLbl.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "TimeRemaining")
        Me.StepTypeValue1.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "ProgramOperationalStatus")
        ' The configuration value is read once, when the bindings are made; changing it later
        ' leaves these bindings as they are. Values 0 to 4 each bind a different set of Control
        ' panel fields, and any other value binds none of them.
        Select Case SetupInfoTemp.MCT4Config
            Case 0
                Me.Control.ClosedLoopSP1.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop1TargetSetpointFormatted")
                Me.Control.Power1.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop1PercentOutputFormatted")
                Me.Control.PowerSP1.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop1PercentOutputFormatted")
                Me.Control.Cmode1Label.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop1StatusText")
            ' Case 1 binds the same four fields as case 0, plus Monitor1, which shows the loop 2
            ' process variable.
            Case 1
                Me.Control.ClosedLoopSP1.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop1TargetSetpointFormatted")
                Me.Control.Power1.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop1PercentOutputFormatted")
                Me.Control.PowerSP1.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop1PercentOutputFormatted")
                Me.Control.Cmode1Label.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop1StatusText")
                Me.Control.Monitor1.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop2ProcessVariableFormatted")
            ' Unlike cases 0 and 1, case 2 binds ClosedLoopSP1 and ClosedLoopSP2 to the current
            ' setpoints rather than the target setpoints. It also adds power and status bindings
            ' for loop 2.
            Case 2
                Me.Control.ClosedLoopSP1.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop1SetpointFormatted")
                Me.Control.ClosedLoopSP2.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop2SetpointFormatted")
                Me.Control.Power1.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop1PercentOutputFormatted")
                Me.Control.PowerSP1.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop1PercentOutputFormatted")
                Me.Control.Power2.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop2PercentOutputFormatted")
                Me.Control.PowerSP2.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop2PercentOutputFormatted")
                Me.Control.Cmode1Label.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop1StatusText")
                Me.Control.Cmode2Label.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop2StatusText")
            ' Cases 3 and 4 bind only setpoint fields: case 3 for loops 1 and 2, case 4 for loops
            ' 1 to 3.
            Case 3
                Me.Control.ClosedLoopSP1.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop1TargetSetpointFormatted")
                Me.Control.ClosedLoopSP2.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop2TargetSetpointFormatted")
            Case 4
                Me.Control.ClosedLoopSP1.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop1TargetSetpointFormatted")
                Me.Control.ClosedLoopSP2.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop2TargetSetpointFormatted")
                Me.Control.ClosedLoopSP3.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop3TargetSetpointFormatted")
        End Select

        ' This second check adds a cascade inner-value label for configurations 1 and 3 only. With
        ' configuration 1, Loop2ProcessVariableFormatted then feeds both Monitor1 and
        ' CascadeInnerValueLbl1.
        If SetupInfoTemp.MCT4Config = 1 Then
            Me.CascadeInnerValueLbl1.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop2ProcessVariableFormatted")
        ElseIf SetupInfoTemp.MCT4Config = 3 Then
            Me.CascadeInnerValueLbl2.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Loop3ProcessVariableFormatted")
        End If

        ''Alarm Data Bindings
        Me.AlarmStatus1.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Alarm1Active")
        Me.AlarmStatus2.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Alarm2Active")
        Me.AlarmStatus3.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Alarm3Active")
        Me.AlarmStatus4.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Alarm4Active")
        Me.AlarmStatus5.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Alarm5Active")
        Me.AlarmStatus6.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Alarm6Active")
        Me.AlarmStatus7.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Alarm7Active")
        Me.AlarmStatus8.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Alarm8Active")

        ' Each alarm label carries three bindings, on Text, BackColor and ForeColor. This is
        ' allowed because they target different properties. The color members must supply values
        ' of a type the Color properties accept.
        Me.AlarmStatus1.DataBindings.Add("BackColor", Me.modbusProcessor.DataModel, "Alarm1BackgroundColor")
        Me.AlarmStatus2.DataBindings.Add("BackColor", Me.modbusProcessor.DataModel, "Alarm2BackgroundColor")
        Me.AlarmStatus3.DataBindings.Add("BackColor", Me.modbusProcessor.DataModel, "Alarm3BackgroundColor")
        Me.AlarmStatus4.DataBindings.Add("BackColor", Me.modbusProcessor.DataModel, "Alarm4BackgroundColor")
        Me.AlarmStatus5.DataBindings.Add("BackColor", Me.modbusProcessor.DataModel, "Alarm5BackgroundColor")
        Me.AlarmStatus6.DataBindings.Add("BackColor", Me.modbusProcessor.DataModel, "Alarm6BackgroundColor")
        Me.AlarmStatus7.DataBindings.Add("BackColor", Me.modbusProcessor.DataModel, "Alarm7BackgroundColor")
        Me.AlarmStatus8.DataBindings.Add("BackColor", Me.modbusProcessor.DataModel, "Alarm8BackgroundColor")


        Me.AlarmStatus1.DataBindings.Add("ForeColor", Me.modbusProcessor.DataModel, "Alarm1ForeColor")
        Me.AlarmStatus2.DataBindings.Add("ForeColor", Me.modbusProcessor.DataModel, "Alarm2ForeColor")
        Me.AlarmStatus3.DataBindings.Add("ForeColor", Me.modbusProcessor.DataModel, "Alarm3ForeColor")
        Me.AlarmStatus4.DataBindings.Add("ForeColor", Me.modbusProcessor.DataModel, "Alarm4ForeColor")
        Me.AlarmStatus5.DataBindings.Add("ForeColor", Me.modbusProcessor.DataModel, "Alarm5ForeColor")
        Me.AlarmStatus6.DataBindings.Add("ForeColor", Me.modbusProcessor.DataModel, "Alarm6ForeColor")
        Me.AlarmStatus7.DataBindings.Add("ForeColor", Me.modbusProcessor.DataModel, "Alarm7ForeColor")
        Me.AlarmStatus8.DataBindings.Add("ForeColor", Me.modbusProcessor.DataModel, "Alarm8ForeColor")

        ''Events Data Bindings
        Me.EventBtn1.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Event1Active")
        ' Event buttons get Text and ForeColor bindings but no BackColor binding, unlike the alarm
        ' labels, so their background is not driven by the model.
        Me.EventBtn1.DataBindings.Add("ForeColor", Me.modbusProcessor.DataModel, "Event1ForeColor")
        Me.EventBtn2.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Event2Active")
        Me.EventBtn2.DataBindings.Add("ForeColor", Me.modbusProcessor.DataModel, "Event2ForeColor")
        Me.EventBtn3.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Event3Active")
        Me.EventBtn3.DataBindings.Add("ForeColor", Me.modbusProcessor.DataModel, "Event3ForeColor")
        Me.EventBtn4.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Event4Active")
        Me.EventBtn4.DataBindings.Add("ForeColor", Me.modbusProcessor.DataModel, "Event4ForeColor")
        Me.EventBtn5.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Event5Active")
        Me.EventBtn5.DataBindings.Add("ForeColor", Me.modbusProcessor.DataModel, "Event5ForeColor")
        Me.EventBtn6.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Event6Active")
        Me.EventBtn6.DataBindings.Add("ForeColor", Me.modbusProcessor.DataModel, "Event6ForeColor")
        Me.EventBtn7.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Event7Active")
        Me.EventBtn7.DataBindings.Add("ForeColor", Me.modbusProcessor.DataModel, "Event7ForeColor")
        Me.EventBtn8.DataBindings.Add("Text", Me.modbusProcessor.DataModel, "Event8Active")
        ' The eight event pairs follow the same numbering as the alarms: button N binds to
        ' EventNActive and EventNForeColor.
        Me.EventBtn8.DataBindings.Add("ForeColor", Me.modbusProcessor.DataModel, "Event8ForeColor")
    End Sub
End Class
