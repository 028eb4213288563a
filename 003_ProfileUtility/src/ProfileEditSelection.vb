' A selection form that rescales itself on load and offers four check boxes that act as a mutually
' exclusive group. Checking one unchecks the other three and writes that box's code (0, 1, 10 or
' 20) into F4ChannelNumber of the SetupInfoOffLine object it took from MainStartup.
Imports Profile

Public Class ProfileEditSelection
    Private SetupInfoTemp As SetupInfo
    ''' <summary>
    ''' Stays False until Load has taken SetupInfoTemp, so check changes made earlier write nothing.
    ''' </summary>
    Private IsLoaded As Boolean = False
    Private rs As New Resize
    Private Sub ProfileEditSelection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TopMost = True
        Dim OSInfo As Version = System.Environment.OSVersion.Version
        ' And binds tighter than Or, so scaling is skipped on OS version 6.1 or whenever
        ' DisplayScale is True.
        If Not (OSInfo.Major = 6 And OSInfo.Minor = 1 Or
           MainStartup.Menus.DisplayScale = True) Then
            rs.FindAllControls(Me)
            Dim NewSize As New Size(CInt(Me.Size.Width * MainStartup.widthScale), CInt(Me.Height * MainStartup.heightScale))
            rs.ResizeAllControls(Me, Me.Width, Me.Height, NewSize)
            Me.Size = NewSize
        End If
        SetupInfoTemp = MainStartup.SetupInfoOffLine
        IsLoaded = True
    End Sub

    Private Sub F4TChkBx_CheckedChanged(sender As Object, e As EventArgs) Handles F4TChkBx.CheckedChanged
        ' Unchecking the other boxes re-enters their handlers, but those do nothing because their
        ' Checked is now False.
        If F4TChkBx.Checked And IsLoaded Then
            F4ChkBx.Checked = False
            PMChkBx.Checked = False
            MCT4CkBx.Checked = False
            SetupInfoTemp.F4ChannelNumber = 0
        End If
    End Sub

    Private Sub F4ChkBx_CheckedChanged(sender As Object, e As EventArgs) Handles F4ChkBx.CheckedChanged
        If F4ChkBx.Checked And IsLoaded Then
            F4TChkBx.Checked = False
            PMChkBx.Checked = False
            MCT4CkBx.Checked = False
            SetupInfoTemp.F4ChannelNumber = 1
        End If
    End Sub

    Private Sub PMChkBx_CheckedChanged(sender As Object, e As EventArgs) Handles PMChkBx.CheckedChanged
        If PMChkBx.Checked And IsLoaded Then
            F4TChkBx.Checked = False
            F4ChkBx.Checked = False
            MCT4CkBx.Checked = False
            ' For example, checking PMChkBx clears the other three boxes and leaves 10 as the
            ' channel value.
            SetupInfoTemp.F4ChannelNumber = 10
        End If
    End Sub

    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Me.Close()
    End Sub

    Private Sub MCT4CkBx_CheckedChanged(sender As Object, e As EventArgs) Handles MCT4CkBx.CheckedChanged
        If MCT4CkBx.Checked And IsLoaded Then
            F4TChkBx.Checked = False
            F4ChkBx.Checked = False
            PMChkBx.Checked = False
            SetupInfoTemp.F4ChannelNumber = 20
        End If
    End Sub
End Class
