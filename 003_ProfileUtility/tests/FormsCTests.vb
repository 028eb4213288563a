''' <summary>
''' Software alarm screen: the rules its buttons carry, run through the buttons themselves.
''' </summary>
Public Class FormsCTests

    ''' <summary>Shows a SoftAlarms window bound to the given panel, as SelectForm.Used binds it.</summary>
    Private Shared Function ShowSoftAlarms(Panel As Main1) As SoftAlarms
        Dim Alarms As New SoftAlarms
        ' ControlMain is private, so it is set by reflection before Show. The buttons then act on
        ' this panel and not on a shared one.
        GetType(SoftAlarms).GetField("ControlMain", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(Alarms, Panel)
        Alarms.Show()
        Return Alarms
    End Function

    <Fact>
    Public Sub AlmResetBtn1ResetsAlarm1Only()
        Dim Panel As New Main1
        Panel.HighAlarmClearFlg1 = True : Panel.LogHighAlarmFlg1 = True : Panel.LowAlarmClearFlg1 = True : Panel.AlarmSilence1 = True
        ' Alarm 2's flag is set as well, to show that alarm 1's reset leaves alarm 2 and its label
        ' alone.
        Panel.HighAlarmClearFlg2 = True
        Dim Alarms = ShowSoftAlarms(Panel)
        Alarms.AlmResetBtn1.PerformClick()
        Assert.False(Panel.HighAlarmClearFlg1)
        Assert.False(Panel.LogHighAlarmFlg1)
        Assert.False(Panel.LowAlarmClearFlg1)
        Assert.False(Panel.AlarmSilence1)
        Assert.False(Alarms.HighAlmLbl1.Visible)
        Assert.True(Panel.HighAlarmClearFlg2)
        Assert.True(Alarms.HighAlmLbl2.Visible)
        Alarms.Close()
    End Sub

    <Fact>
    Public Sub AlmSilBtn2SilencesAlarm2AndKeepsIt()
        Dim Panel As New Main1
        Panel.HighAlarmClearFlg2 = True
        Dim Alarms = ShowSoftAlarms(Panel)
        ' Silencing is expected to set AlarmSilence2 while the alarm flag stays set, and alarm 1
        ' is not silenced.
        Alarms.AlmSilBtn2.PerformClick()
        Assert.True(Panel.AlarmSilence2)
        Assert.True(Panel.HighAlarmClearFlg2)
        Assert.False(Panel.AlarmSilence1)
        Alarms.Close()
    End Sub

    <Fact>
    Public Sub ZoneThreeButtonsUnderTheDesignedOnesActOnAlarm3()
        Dim Panel As New Main1
        Panel.LowAlarmClearFlg3 = True
        Dim Alarms = ShowSoftAlarms(Panel)
        ' Button1 silences alarm 3, and Button2 then resets it, clearing both the low alarm flag
        ' and the silence.
        Alarms.Button1.PerformClick()
        Assert.True(Panel.AlarmSilence3)
        Alarms.Button2.PerformClick()
        Assert.False(Panel.LowAlarmClearFlg3)
        Assert.False(Panel.AlarmSilence3)
        Alarms.Close()
    End Sub

End Class
