''' <summary>
''' Settings form for web hosting. On load it rescales itself unless the OS version is 6.1 or
''' display scaling is on. It then fills the port box from saved settings, falling back to 8080, and
''' mirrors HostingAPI.WebEnabled in a checkbox. The exit button saves the port, then starts a new
''' HostingAPI and closes.
''' </summary>
Public Class WebServer
    Dim rs As New Resize
    Private Sub WebServer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim OSversion As System.Version = System.Environment.OSVersion.Version
        If ((OSversion.Major = 6) And (OSversion.Minor = 1)) Or (MainStartup.Menus.DisplayScale = True) Then
            'pass
        Else
            'rescale for all other resolutions
            rs.FindAllControls(Me)
            ' For example, a 400x300 form with widthScale and heightScale of 1.5 becomes 600x450,
            ' and the controls are resized before Me.Size changes.
            Dim CreateNewSize As New System.Drawing.Size(Me.Width * MainStartup.widthScale, Me.Height * MainStartup.heightScale)
            rs.ResizeAllControls(Me, Me.Width, Me.Height, CreateNewSize)
            Me.Size = CreateNewSize
        End If
        PortTxBx.Text = My.Settings.Port
        If PortTxBx.Text = "" Then
            PortTxBx.Text = "8080"
        End If
        If HostingAPI.WebEnabled Then
            WebEnableChkBx.Checked = True
        Else
            WebEnableChkBx.Checked = False
        End If
    End Sub

    Private Sub ExitButton_Click(sender As Object, e As EventArgs) Handles ExitButton.Click
        Try
            'save         
            My.Settings.Port = PortTxBx.Text
            My.Settings.Save()
        Catch ex As Exception
            MessageBox.Show($"Encountered an error while saving port value: {ex.Message}")
        End Try
        ' A separate Try lets hosting start even if the save failed, and Close runs only when
        ' Start succeeds.
        Try
            Dim api As New HostingAPI()
            api.Start()
            Close()
        Catch ex As Exception
            MessageBox.Show($"Encountered an error while connecting to internet: {ex.Message}")
        End Try
    End Sub



End Class
