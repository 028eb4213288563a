''' <summary>
''' Window that hosts a Main1 taken out of a tab page and puts it back into that tab when closed.
''' </summary>
Public Class FloatingForm

    Public OriginalTabPage As TabPage
    Public HostedControl As Main1
    Public ParentMainForm As MainStartup

    Public Sub New(control As Main1, originalTab As TabPage, mainForm As MainStartup)
        HostedControl = control
        OriginalTabPage = originalTab
        ParentMainForm = mainForm

        ' Set the form properties
        Me.Text = "Floating - " & originalTab.Text
        Me.FormBorderStyle = FormBorderStyle.Sizable
        ' Manual start position is required, otherwise the Location set below is ignored when the
        ' form is shown.
        Me.StartPosition = FormStartPosition.Manual
        Me.ShowInTaskbar = True
        Me.MinimizeBox = True
        Me.MaximizeBox = True


        'Adjust the window to the control and add padding for the border.
        Me.ClientSize = New Size(control.Width, control.Height)

        'Add padding for the form borders
        Me.Width = control.Width + 20
        ' Outer size is set after ClientSize, so it wins: an 800 x 600 control gives an 820 x 640
        ' window.
        Me.Height = control.Height + 40

        ' Attempt to position on a secondary screen
        PositionOnSecondaryMonitor()

        ' Set the icon from the parent main form to the floating form
        If mainForm.Icon IsNot Nothing Then ' to see if the icons was set properly for the main form
            Me.Icon = mainForm.Icon
        End If

        ' The pop-out button stays hidden while floating and is shown again in OnFormClosing.
        control.HidePopOutButton()
    End Sub

    Private Sub PositionOnSecondaryMonitor()
        If Screen.AllScreens.Length > 1 Then
            ' Index 1 is the second entry in the screen list, not necessarily the screen beside
            ' the primary one.
            Dim secondaryScreen As Screen = Screen.AllScreens(1) ' Use the second screen
            Me.Location = New Point(secondaryScreen.WorkingArea.Left + 50, secondaryScreen.WorkingArea.Top + 50) ' Offset from top-left corner
        Else
            ' If no secondary monitor, fallback to positioning near the main form
            If ParentMainForm IsNot Nothing Then
                Me.Location = New Point(ParentMainForm.Left + 30, ParentMainForm.Top + 30)
            Else
                Me.Location = New Point(100, 100) ' Default location
            End If
        End If
    End Sub

    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        MyBase.OnFormClosing(e)

        ' Re-dock the control to the original tab page
        If HostedControl IsNot Nothing AndAlso OriginalTabPage IsNot Nothing Then
            ' Removed from this form first so the control has a single parent when added to the
            ' tab page.
            Controls.Remove(HostedControl)
            OriginalTabPage.Controls.Add(HostedControl)
            ' Adjust control size or docking to fit the tab page
            HostedControl.Dock = DockStyle.Fill
            ' Show the Pop Out button again in the control
            HostedControl.ShowPopOutButton()
            ' Ensure the tab page is visible again
            If Not OriginalTabPage.Parent.Controls.Contains(OriginalTabPage) AndAlso TypeOf OriginalTabPage.Parent Is TabControl Then
                DirectCast(OriginalTabPage.Parent, TabControl).TabPages.Add(OriginalTabPage)
            End If
            ' Remove the floating window reference from the parent form
            If ParentMainForm IsNot Nothing Then
                ParentMainForm.RemoveFloatingWindow(Me)
            End If
        End If
        HostedControl.ShowPopOutButton()
    End Sub
End Class
