' Shows a topmost alert naming a part to retrieve from the oven named in the setup data, and can
' sound a repeating alarm. The constructor builds a one-second timer only when the setup asks for
' audible monitoring, and the Load handler beeps once and then starts it. Silence stops and
' discards the timer but keeps the form open and brings the main form forward. OK and form closing
' stop and dispose any timer still held. Each member traps its own exceptions.
Imports System.Windows.Forms

Public Class NotificationForm

    Private partNumber As String
    Private alarmTimer As Timer
    Private alarmEnabled As Boolean
    Private setupInfo As SetupInfo

    Public Sub New(partNumber As String, alarmEnabled As Boolean, setupData As SetupInfo)
        Try
            InitializeComponent()
            Me.partNumber = partNumber
            Me.alarmEnabled = alarmEnabled
            Me.setupInfo = setupData


            lblPart.Text = partNumber

            ' The timer is created here but not started, so Load can play the first beep at once
            ' instead of one interval later.
            If setupInfo IsNot Nothing AndAlso setupInfo.MonitorAudible Then
                alarmTimer = New Timer()
                alarmTimer.Interval = 1000 'Beep every 1 second
                AddHandler alarmTimer.Tick, AddressOf AlarmTimer_Tick
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub NotificationForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Try
            ' With no setup data, only the part label is filled; button visibility, title and
            ' TopMost keep their designer values.
            If setupInfo Is Nothing Then Return

            'Enable alarm 
            If setupInfo.MonitorAudible Then
                btnSilence.Visible = True


                'Play the first beep immediately 
                PlayBeep()


                'start repeating beep timer
                If alarmTimer IsNot Nothing Then
                    alarmTimer.Start()
                End If
            Else
                btnSilence.Visible = False
            End If

            'Set oven name in title
            If setupInfo IsNot Nothing Then
                OvenTitleLbl.Text = setupInfo.F4tName
            End If

            lblPartInfo.Text = "Please retrieve the following from " & setupInfo.F4tName

            ' Keeps the alert above other windows, the main form included.
            TopMost = True

        Catch ex As Exception
        End Try
    End Sub

    Private Sub AlarmTimer_Tick(sender As Object, e As EventArgs)
        Try
            PlayBeep()
        Catch ex As Exception
            'Ignore beep errors
        End Try
    End Sub

    ''' <summary>
    ''' The Forms timer ticks on the UI thread, so this synchronous beep leaves the form
    ''' unresponsive for 300 ms of every 1000 ms interval.
    ''' </summary>
    Private Sub PlayBeep()
        Try
            'synchronous beep
            Console.Beep(1000, 300)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnSilence_Click(sender As Object, e As EventArgs) Handles btnSilence.Click
        Try
            'stop repeating beep
            If alarmTimer IsNot Nothing Then
                alarmTimer.Stop()
                alarmTimer.Dispose()
                ' Clearing the field makes the later OK and closing paths skip the timer.
                alarmTimer = Nothing
            End If

            'disable button
            btnSilence.Enabled = False
            btnSilence.Text = "Alarm Silenced"
            btnSilence.BackColor = Color.LightGray

            'switch to mainform
            For Each f As Form In Application.OpenForms
                If TypeOf f Is MainForm Then
                    f.Activate()
                    Exit For
                End If
            Next


            Application.DoEvents()
            'DO NOT CLOSE THIS FORM!
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Try
            'stop beeping
            If alarmTimer IsNot Nothing Then
                alarmTimer.Stop()
                alarmTimer.Dispose()
            End If

            Me.Close()

        Catch ex As Exception
            ' Closing is tried again if the timer cleanup threw first.
            Try
                Me.Close()
            Catch
            End Try
        End Try
    End Sub

    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        Try
            'Make sure beeping timer is stopped 
            If alarmTimer IsNot Nothing Then
                alarmTimer.Stop()
                alarmTimer.Dispose()
            End If

            MyBase.OnFormClosing(e)
        Catch ex As Exception
            'Ensure the form does get closed
            Try
                ' Retrying the base call lets FormClosing subscribers still run when the timer
                ' cleanup fails.
                MyBase.OnFormClosing(e)
            Catch

            End Try
        End Try
    End Sub

End Class
