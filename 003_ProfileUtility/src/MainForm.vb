''' <summary>
''' Soak timer window of one station: parts added with their soak time count down each second
''' while the monitored process value is within the soak timer setup's setpoint ± deviation, and
''' a part whose time is up raises the NotificationForm.
''' </summary>
Public Class MainForm

    Private ovenController As OvenController
    Private setupInfo As SetupInfo
    Private PartTimers As New List(Of PartTimer)

    Public Sub New(ByVal controller As OvenController, ByVal setupData As SetupInfo)
        InitializeComponent()
        ovenController = controller
        setupInfo = setupData
    End Sub

    ''' <summary>
    ''' The entry captions are the ones named in the soak timer setup.
    ''' </summary>
    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If setupInfo IsNot Nothing AndAlso CStr(setupInfo.MonitorLabel1) <> "" Then
            OpLbl.Text = setupInfo.MonitorLabel1
            JobLbl.Text = setupInfo.MonitorLabel2
            PartLbl.Text = setupInfo.MonitorLabel3
            SerialLbl.Text = setupInfo.MonitorLabel4
            OpCol.Text = OpLbl.Text
            JobCol.Text = JobLbl.Text
            PartCol.Text = PartLbl.Text
            SerialCol.Text = SerialLbl.Text
        End If
        ShowMonitorStatus(ovenController.IsTemperatureInRange())
        CountTimer.Start()
    End Sub

    Private Sub AddPartBtn_Click(sender As Object, e As EventArgs) Handles AddPartBtn.Click
        Dim Minutes As Double
        If Not Double.TryParse(SoakTxBx.Text, Minutes) Then
            MessageBox.Show("Enter the soak time in minutes.")
            Exit Sub
        End If
        Dim Part As New PartTimer(PartTxBx.Text, OpTxBx.Text, Minutes, JobTxBx.Text, SerialTxBx.Text)
        AddHandler Part.TimerCompleted, AddressOf Part_TimerCompleted
        PartTimers.Add(Part)
        Dim Item As New ListViewItem({Part.PartNumber, Part.OpID, Part.JobNumber, Part.SerialNumber, Part.GetFormattedTimeRemaining(), "Running"})
        Item.Tag = Part
        TimerLstVw.Items.Add(Item)
        PartTxBx.Clear()
        SerialTxBx.Clear()
    End Sub

    ''' <summary>
    ''' Each tick counts the parts down by the tick's seconds, or holds them while the process value
    ''' is out of range.
    ''' </summary>
    Private Sub CountTimer_Tick(sender As Object, e As EventArgs) Handles CountTimer.Tick
        Dim Seconds As Double = CountTimer.Interval / 1000
        Dim InRange As Boolean = ovenController.IsTemperatureInRange()
        For Each Part As PartTimer In PartTimers.ToArray()
            If InRange Then
                Part.ResumeTimer()
                Part.UpdateTimer(Seconds)
            Else
                Part.PauseTimer()
                Part.TrackPauseTime(Seconds)
            End If
        Next
        For Each Item As ListViewItem In TimerLstVw.Items
            Dim Part As PartTimer = CType(Item.Tag, PartTimer)
            Item.SubItems(4).Text = Part.GetFormattedTimeRemaining()
            Item.SubItems(5).Text = If(Part.IsPaused, "Paused", "Running")
        Next
        ShowMonitorStatus(InRange)
    End Sub

    Private Sub ShowMonitorStatus(ByVal InRange As Boolean)
        Dim Range As (Double, Double) = ovenController.GetTemperatureRange()
        MonitorStatusLbl.Text = CStr(setupInfo.MonitorPV) & " " & ovenController.CurrentTemperature & " " & CStr(setupInfo.MonitorUnits) & "   (" & Range.Item1 & " to " & Range.Item2 & ")   " & If(InRange, "Timers running", "Timers paused")
        MonitorStatusLbl.ForeColor = If(InRange, Color.ForestGreen, Color.Red)
    End Sub

    ''' <summary>
    ''' A part whose time is up leaves the list and is called out by the NotificationForm.
    ''' </summary>
    Private Sub Part_TimerCompleted(sender As Object, e As EventArgs)
        Dim Part As PartTimer = CType(sender, PartTimer)
        RemoveHandler Part.TimerCompleted, AddressOf Part_TimerCompleted
        PartTimers.Remove(Part)
        For Each Item As ListViewItem In TimerLstVw.Items
            If Item.Tag Is Part Then
                TimerLstVw.Items.Remove(Item)
                Exit For
            End If
        Next
        Dim Alert As New NotificationForm(Part.PartNumber, ovenController.AlarmEnabled, setupInfo)
        Alert.Location = New Point(Left + 30, Top + 30)
        Alert.Show()
    End Sub

    ''' <summary>
    ''' Closing by the user only hides the window, so the station's parts keep counting.
    ''' </summary>
    Private Sub MainForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Hide()
        End If
    End Sub

End Class
