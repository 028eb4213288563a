' Initializes the profile editor on load through a fixed chain of steps, showing any exception in
' an error box. Scaling resizes the form, one panel and twelve group boxes by the startup form's
' width and height scales times a factor of 1.0 or 0.75. A working copy of the profile table gets
' one blank row. When the caption is "Profile Editor Main", the offline controller and setup data
' are swapped in first and a selection dialog runs.
Partial Public Class MCT4ProfileEditor
    Inherits System.Windows.Forms.Form

    Private Sub MCT4ProfileEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' An exception in one step skips all later steps, and its full text, including the stack
        ' trace, is shown under the form's caption.
        Try
            SetupInfoTempInit()
            InitializeScaling()
            InitializeTemporaryProfile()
            InitializeDefaultValues()
            InitializeControllerSpecificSettings()
            InitializeEventOutputs()
            InitializeWaitConditions()
            InitializeProfileList()
            FinalizeInitialization()
        Catch ex As Exception
            MessageBox.Show(ex.ToString(), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub InitializeScaling()
        Dim osVersion As Version = System.Environment.OSVersion.Version
        ' Scaling is skipped entirely on OS version 6.1 or when DisplayScale is set.
        If ((osVersion.Major = 6 And osVersion.Minor = 1) Or MainStartup.Menus.DisplayScale = True) Then Exit Sub

        Dim scaleFactor As Single = CalculateScaleFactor()
        ' Current size times both scales and the factor, e.g. width 800 × 1.25 × 0.75 = 750.
        Dim newSize As Size = New Size(CInt(Me.Size.Width * My.Forms.MainStartup.widthScale * scaleFactor), CInt(Me.Height * My.Forms.MainStartup.heightScale * scaleFactor))
        ApplyScalingToControls(newSize, scaleFactor)
    End Sub

    Private Function CalculateScaleFactor() As Single
        Dim scaleFactor As Single

        ' Scales at or below 1 give 1.0. Above 1, only a TestScale of exactly 1.5 gives 1.0, and
        ' any other value gives 0.75.
        If My.Forms.MainStartup.widthScale <= 1 Then
            scaleFactor = 1.0F
        Else
            scaleFactor = If(My.Forms.MainStartup.TestScale = 1.5, 1.0F, 0.75F)
        End If

        Return scaleFactor
    End Function

    Private Sub ApplyScalingToControls(ByVal newSize As Size, ByVal scaleFactor As Single)
        rs.FindAllControls(Me)

        rs.ResizeAllControls(Me, Me.Width, Me.Height, newSize)

        ScalePanel(Panel1, 181, 449)

        ScaleGroupBox(JumpGrpBx, 140, 107)
        ScaleGroupBox(ControlGrpBx1, 154, 58)
        ScaleGroupBox(ControlGrpBx2, 154, 58)
        ScaleGroupBox(EventOutGrpBx, 296, 224)
        ScaleGroupBox(TimeGrpBx, 258, 62)
        ScaleGroupBox(HoldbackGrpBx1, 135, 70)
        ScaleGroupBox(HoldbackGrpBx2, 135, 70)
        ScaleGroupBox(HoldbackGrpBx3, 135, 70)
        ScaleGroupBox(RampDwellGrpBx, 188, 70)
        ScaleGroupBox(FinalSPGrpBx1, 191, 45)
        ScaleGroupBox(FinalSPGrpBx2, 191, 45)
        ScaleGroupBox(FinalSPGrpBx3, 191, 45)

        ' The form size is set last, so each resize call above sees the form's unscaled size.
        Me.Size = newSize
    End Sub

    Private Sub ScalePanel(ByVal targetPanel As Panel, ByVal originalWidth As Integer, ByVal originalHeight As Integer)
        rs.FindAllControls(targetPanel)
        rs.ResizeAllObjectControls(targetPanel, originalWidth, originalHeight)
    End Sub

    Private Sub ScaleGroupBox(ByVal targetGroupBox As GroupBox, ByVal originalWidth As Integer, ByVal originalHeight As Integer)
        rs.FindAllControls(targetGroupBox)
        rs.ResizeAllGroupBoxControls(targetGroupBox, originalWidth, originalHeight)
    End Sub


    Private Sub InitializeTemporaryProfile()
        My.Forms.ProfileLoading.Show()
        My.Forms.ProfileLoading.Hide()

        If Me.Text = "Profile Editor Main" Then
            SetupOfflineEditor()
        End If

        ' Copy gives a separate table, so edits to TempProfile leave the source table unchanged.
        TempProfile = GetProfile().Copy
        Dim row As DataRow = TempProfile.NewRow
        TempProfile.Rows.Add(row)
        TempProfile.TableName = "ProfileDataTable"
    End Sub

    Private Sub SetupOfflineEditor()
        ControlMain = MainStartup.ControlMainOffLine
        ControlMain.Name = "ControlMainOffLine"
        SetupInfoTemp = MainStartup.SetupInfoOffLine
        Me.Profile1 = My.Forms.IProfile1_1
        HideOnlineOnlyControls()
        ' The dialog is modal, so the offline flag is set only after the selection dialog closes.
        My.Forms.ProfileEditSelection.ShowDialog()
        OffLineEditorFlag = True
    End Sub

    Private Sub HideOnlineOnlyControls()
        CreateProfileBtn.Visible = False
        ViewProfileBtn.Visible = False
        UpdateProfileBtn.Visible = False
    End Sub

End Class
