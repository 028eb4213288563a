''' <summary>
''' A window that shows up to 24 monitored values, laid out as three group boxes of eight channels
''' each. Every channel has a name label, a unit label and a value label. On load the form may
''' rescale its controls, then colours, names, units and shows or hides each channel from the shared
''' MainStartup.Menus settings, and sizes its height to the last group box that is in use. Two
''' TextChanged handlers share MainStartup.MonitorTypeFlag, so only the first qualifying value
''' change across both of them rereads SettingsF4TM.XML into the form's local settings. The Return
''' button hides the form instead of closing it, so the instance and its fields stay alive.
''' </summary>
Public Class MonitorValues

    ''' <summary>
    ''' Local settings holder. The instance created here is replaced during Load by
    ''' MainStartup.Menus, and later by whatever GetMenuMgr.Readfile returns in the TextChanged
    ''' handlers.
    ''' </summary>
    Dim MenuMgrTemp As New MenuMgr
    Private ComPort As AxMBAXPLib.AxMbaxp
    ''' <summary>
    ''' Common application data folder plus ProcessView\Settings. Because it is typed as Object,
    ''' every use below wraps it in CStr before passing it to System.IO.
    ''' </summary>
    Private folderPath As Object = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
    ''' <summary>
    ''' Resize helper used only by the scaling block at the start of Load.
    ''' </summary>
    Private rs As New Resize

    Private Sub MonitorValues_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim osVersion As System.Version = System.Environment.OSVersion.Version
        ' Scaling runs unless the OS reports version 6.1 or the settings have DisplayScale set to
        ' True. Because And and Or do not short-circuit, both OS checks and the DisplayScale read
        ' are always evaluated.
        If Not (((osVersion.Major = 6) And (osVersion.Minor = 1)) Or (MainStartup.Menus.DisplayScale = True)) Then
            rs.FindAllControls(Me)
            ' Target size is the current size multiplied by the startup scale factors. For
            ' example, a width of 400 with widthScale 1.25 gives 500.
            Dim currentSize As Size = New Size(Size.Width * MainStartup.widthScale, Height * MainStartup.heightScale)
            ' The form's current Width and Height are read here, before Size is changed at the end
            ' of this block, so the helper receives the old dimensions alongside the target size.
            rs.ResizeAllControls(Me, Width, Height, currentSize)
            ' Each group box is scanned with FindAllControls right before its own resize call,
            ' following the same scan-then-resize order used for the form. All three boxes get the
            ' same fixed arguments 182 and 245.
            rs.FindAllControls(MonitorGrpBX1)
            rs.ResizeAllGroupBoxControls(MonitorGrpBX1, 182, 245)
            rs.FindAllControls(MonitorGrpBX2)
            rs.ResizeAllGroupBoxControls(MonitorGrpBX2, 182, 245)
            rs.FindAllControls(MonitorGrpBX3)
            rs.ResizeAllGroupBoxControls(MonitorGrpBX3, 182, 245)
            ' The new size is applied only after every resize call, so the earlier calls did not
            ' see an already-changed Width or Height.
            Size = currentSize
        End If
        'Load the Menu Manager with the current startup settings.
        MenuMgrTemp = MainStartup.Menus
        ' Keeps this window above other windows while it is open.
        Me.TopMost = True
        ' The settings are handed to SaveD4T.Memory before any label is configured.
        SaveD4T.Memory(MenuMgrTemp)
        ' The first exception from ConvertStringToColor.Convert stops the remaining colour
        ' assignments. Colours already set stay, the rest keep their designer colours, and Load
        ' goes on because the Catch is empty.
        Try
            ' ColorM1 to ColorM24 map to value labels named by row and column digits, n = (row -
            ' 1) * 4 + column. For example, ColorM10 goes to ValueLbl32 because (3 - 1) * 4 + 2 =
            ' 10.
            Me.ValueLbl11.ForeColor = ConvertStringToColor.Convert(MenuMgrTemp.ColorM1)
            Me.ValueLbl12.ForeColor = ConvertStringToColor.Convert(MenuMgrTemp.ColorM2)
            Me.ValueLbl13.ForeColor = ConvertStringToColor.Convert(MenuMgrTemp.ColorM3)
            Me.ValueLbl14.ForeColor = ConvertStringToColor.Convert(MenuMgrTemp.ColorM4)
            Me.ValueLbl21.ForeColor = ConvertStringToColor.Convert(MenuMgrTemp.ColorM5)
            Me.ValueLbl22.ForeColor = ConvertStringToColor.Convert(MenuMgrTemp.ColorM6)
            Me.ValueLbl23.ForeColor = ConvertStringToColor.Convert(MenuMgrTemp.ColorM7)
            Me.ValueLbl24.ForeColor = ConvertStringToColor.Convert(MenuMgrTemp.ColorM8)
            Me.ValueLbl31.ForeColor = ConvertStringToColor.Convert(MenuMgrTemp.ColorM9)
            Me.ValueLbl32.ForeColor = ConvertStringToColor.Convert(MenuMgrTemp.ColorM10)
            Me.ValueLbl33.ForeColor = ConvertStringToColor.Convert(MenuMgrTemp.ColorM11)
            Me.ValueLbl34.ForeColor = ConvertStringToColor.Convert(MenuMgrTemp.ColorM12)
            Me.ValueLbl41.ForeColor = ConvertStringToColor.Convert(MenuMgrTemp.ColorM13)
            Me.ValueLbl42.ForeColor = ConvertStringToColor.Convert(MenuMgrTemp.ColorM14)
            Me.ValueLbl43.ForeColor = ConvertStringToColor.Convert(MenuMgrTemp.ColorM15)
            Me.ValueLbl44.ForeColor = ConvertStringToColor.Convert(MenuMgrTemp.ColorM16)
            Me.ValueLbl51.ForeColor = ConvertStringToColor.Convert(MenuMgrTemp.ColorM17)
            Me.ValueLbl52.ForeColor = ConvertStringToColor.Convert(MenuMgrTemp.ColorM18)
            Me.ValueLbl53.ForeColor = ConvertStringToColor.Convert(MenuMgrTemp.ColorM19)
            Me.ValueLbl54.ForeColor = ConvertStringToColor.Convert(MenuMgrTemp.ColorM20)
            Me.ValueLbl61.ForeColor = ConvertStringToColor.Convert(MenuMgrTemp.ColorM21)
            Me.ValueLbl62.ForeColor = ConvertStringToColor.Convert(MenuMgrTemp.ColorM22)
            Me.ValueLbl63.ForeColor = ConvertStringToColor.Convert(MenuMgrTemp.ColorM23)
            Me.ValueLbl64.ForeColor = ConvertStringToColor.Convert(MenuMgrTemp.ColorM24)
        Catch

        End Try
        ' Channel names 1 to 24 are copied straight from the settings. Unlike the colours, these
        ' assignments are not guarded by a Try.
        MonitorNameLbl1.Text = MainStartup.Menus.MonitorName1
        MonitorNameLbl2.Text = MainStartup.Menus.MonitorName2
        MonitorNameLbl3.Text = MainStartup.Menus.MonitorName3
        MonitorNameLbl4.Text = MainStartup.Menus.MonitorName4
        MonitorNameLbl5.Text = MainStartup.Menus.MonitorName5
        MonitorNameLbl6.Text = MainStartup.Menus.MonitorName6
        MonitorNameLbl7.Text = MainStartup.Menus.MonitorName7
        MonitorNameLbl8.Text = MainStartup.Menus.MonitorName8
        MonitorNameLbl9.Text = MainStartup.Menus.MonitorName9
        MonitorNameLbl10.Text = MainStartup.Menus.MonitorName10
        MonitorNameLbl11.Text = MainStartup.Menus.MonitorName11
        MonitorNameLbl12.Text = MainStartup.Menus.MonitorName12
        MonitorNameLbl13.Text = MainStartup.Menus.MonitorName13
        MonitorNameLbl14.Text = MainStartup.Menus.MonitorName14
        MonitorNameLbl15.Text = MainStartup.Menus.MonitorName15
        MonitorNameLbl16.Text = MainStartup.Menus.MonitorName16
        MonitorNameLbl17.Text = MainStartup.Menus.MonitorName17
        MonitorNameLbl18.Text = MainStartup.Menus.MonitorName18
        MonitorNameLbl19.Text = MainStartup.Menus.MonitorName19
        MonitorNameLbl20.Text = MainStartup.Menus.MonitorName20
        MonitorNameLbl21.Text = MainStartup.Menus.MonitorName21
        MonitorNameLbl22.Text = MainStartup.Menus.MonitorName22
        MonitorNameLbl23.Text = MainStartup.Menus.MonitorName23
        MonitorNameLbl24.Text = MainStartup.Menus.MonitorName24
        ' Unit text for each channel comes from D4TUnit1 to D4TUnit24, matched by number to the
        ' name labels above.
        UnitLbl1.Text = MainStartup.Menus.D4TUnit1
        UnitLbl2.Text = MainStartup.Menus.D4TUnit2
        UnitLbl3.Text = MainStartup.Menus.D4TUnit3
        UnitLbl4.Text = MainStartup.Menus.D4TUnit4
        UnitLbl5.Text = MainStartup.Menus.D4TUnit5
        UnitLbl6.Text = MainStartup.Menus.D4TUnit6
        UnitLbl7.Text = MainStartup.Menus.D4TUnit7
        UnitLbl8.Text = MainStartup.Menus.D4TUnit8
        UnitLbl9.Text = MainStartup.Menus.D4TUnit9
        UnitLbl10.Text = MainStartup.Menus.D4TUnit10
        UnitLbl11.Text = MainStartup.Menus.D4TUnit11
        UnitLbl12.Text = MainStartup.Menus.D4TUnit12
        UnitLbl13.Text = MainStartup.Menus.D4TUnit13
        UnitLbl14.Text = MainStartup.Menus.D4TUnit14
        UnitLbl15.Text = MainStartup.Menus.D4TUnit15
        UnitLbl16.Text = MainStartup.Menus.D4TUnit16
        UnitLbl17.Text = MainStartup.Menus.D4TUnit17
        UnitLbl18.Text = MainStartup.Menus.D4TUnit18
        UnitLbl19.Text = MainStartup.Menus.D4TUnit19
        UnitLbl20.Text = MainStartup.Menus.D4TUnit20
        UnitLbl21.Text = MainStartup.Menus.D4TUnit21
        UnitLbl22.Text = MainStartup.Menus.D4TUnit22
        UnitLbl23.Text = MainStartup.Menus.D4TUnit23
        UnitLbl24.Text = MainStartup.Menus.D4TUnit24
        ' All three boxes start hidden, and each enabled channel below turns its own box back on.
        ' A box ends up visible exactly when at least one of its eight channels is enabled.
        MonitorGrpBX1.Visible = False
        MonitorGrpBX2.Visible = False
        MonitorGrpBX3.Visible = False
        ' Channels 1 to 8 belong to MonitorGrpBX1. An enabled channel shows its name, unit and
        ' value labels, and a disabled one hides all three. The value labels follow the row/column
        ' naming, so channel 5 uses ValueLbl21.
        If MainStartup.Menus.D4TEnable1 = True Then
            MonitorNameLbl1.Visible = True
            UnitLbl1.Visible = True
            ValueLbl11.Visible = True
            MonitorGrpBX1.Visible = True
        Else
            MonitorNameLbl1.Visible = False
            UnitLbl1.Visible = False
            ValueLbl11.Visible = False
        End If
        If MainStartup.Menus.D4TEnable2 = True Then
            MonitorNameLbl2.Visible = True
            UnitLbl2.Visible = True
            ValueLbl12.Visible = True
            MonitorGrpBX1.Visible = True
        Else
            MonitorNameLbl2.Visible = False
            UnitLbl2.Visible = False
            ValueLbl12.Visible = False
        End If
        If MainStartup.Menus.D4TEnable3 = True Then
            MonitorNameLbl3.Visible = True
            UnitLbl3.Visible = True
            ValueLbl13.Visible = True
            MonitorGrpBX1.Visible = True
        Else
            MonitorNameLbl3.Visible = False
            UnitLbl3.Visible = False
            ValueLbl13.Visible = False
        End If
        If MainStartup.Menus.D4TEnable4 = True Then
            MonitorNameLbl4.Visible = True
            UnitLbl4.Visible = True
            ValueLbl14.Visible = True
            MonitorGrpBX1.Visible = True
        Else
            MonitorNameLbl4.Visible = False
            UnitLbl4.Visible = False
            ValueLbl14.Visible = False
        End If
        If MainStartup.Menus.D4TEnable5 = True Then
            MonitorNameLbl5.Visible = True
            UnitLbl5.Visible = True
            ValueLbl21.Visible = True
            MonitorGrpBX1.Visible = True
        Else
            MonitorNameLbl5.Visible = False
            UnitLbl5.Visible = False
            ValueLbl21.Visible = False
        End If
        If MainStartup.Menus.D4TEnable6 = True Then
            MonitorNameLbl6.Visible = True
            UnitLbl6.Visible = True
            ValueLbl22.Visible = True
            MonitorGrpBX1.Visible = True
        Else
            MonitorNameLbl6.Visible = False
            UnitLbl6.Visible = False
            ValueLbl22.Visible = False
        End If
        If MainStartup.Menus.D4TEnable7 = True Then
            MonitorNameLbl7.Visible = True
            UnitLbl7.Visible = True
            ValueLbl23.Visible = True
            MonitorGrpBX1.Visible = True
        Else
            MonitorNameLbl7.Visible = False
            UnitLbl7.Visible = False
            ValueLbl23.Visible = False
        End If
        If MainStartup.Menus.D4TEnable8 = True Then
            MonitorNameLbl8.Visible = True
            UnitLbl8.Visible = True
            ValueLbl24.Visible = True
            MonitorGrpBX1.Visible = True
        Else
            MonitorNameLbl8.Visible = False
            UnitLbl8.Visible = False
            ValueLbl24.Visible = False
        End If

        ' Channels 9 to 16 belong to MonitorGrpBX2, using value labels ValueLbl31 to ValueLbl44.
        If MainStartup.Menus.D4TEnable9 = True Then
            MonitorNameLbl9.Visible = True
            UnitLbl9.Visible = True
            ValueLbl31.Visible = True
            MonitorGrpBX2.Visible = True
        Else
            MonitorNameLbl9.Visible = False
            UnitLbl9.Visible = False
            ValueLbl31.Visible = False
        End If
        If MainStartup.Menus.D4TEnable10 = True Then
            MonitorNameLbl10.Visible = True
            UnitLbl10.Visible = True
            ValueLbl32.Visible = True
            MonitorGrpBX2.Visible = True
        Else
            MonitorNameLbl10.Visible = False
            UnitLbl10.Visible = False
            ValueLbl32.Visible = False
        End If
        If MainStartup.Menus.D4TEnable11 = True Then
            MonitorNameLbl11.Visible = True
            UnitLbl11.Visible = True
            ValueLbl33.Visible = True
            MonitorGrpBX2.Visible = True
        Else
            MonitorNameLbl11.Visible = False
            UnitLbl11.Visible = False
            ValueLbl33.Visible = False
        End If
        If MainStartup.Menus.D4TEnable12 = True Then
            MonitorNameLbl12.Visible = True
            UnitLbl12.Visible = True
            ValueLbl34.Visible = True
            MonitorGrpBX2.Visible = True
        Else
            MonitorNameLbl12.Visible = False
            UnitLbl12.Visible = False
            ValueLbl34.Visible = False
        End If
        If MainStartup.Menus.D4TEnable13 = True Then
            MonitorNameLbl13.Visible = True
            UnitLbl13.Visible = True
            ValueLbl41.Visible = True
            MonitorGrpBX2.Visible = True
        Else
            MonitorNameLbl13.Visible = False
            UnitLbl13.Visible = False
            ValueLbl41.Visible = False
        End If
        If MainStartup.Menus.D4TEnable14 = True Then
            MonitorNameLbl14.Visible = True
            UnitLbl14.Visible = True
            ValueLbl42.Visible = True
            MonitorGrpBX2.Visible = True
        Else
            MonitorNameLbl14.Visible = False
            UnitLbl14.Visible = False
            ValueLbl42.Visible = False
        End If
        If MainStartup.Menus.D4TEnable15 = True Then
            MonitorNameLbl15.Visible = True
            UnitLbl15.Visible = True
            ValueLbl43.Visible = True
            MonitorGrpBX2.Visible = True
        Else
            MonitorNameLbl15.Visible = False
            UnitLbl15.Visible = False
            ValueLbl43.Visible = False
        End If
        If MainStartup.Menus.D4TEnable16 = True Then
            MonitorNameLbl16.Visible = True
            UnitLbl16.Visible = True
            ValueLbl44.Visible = True
            MonitorGrpBX2.Visible = True
        Else
            MonitorNameLbl16.Visible = False
            UnitLbl16.Visible = False
            ValueLbl44.Visible = False
        End If
        ' Channels 17 to 24 belong to MonitorGrpBX3, using value labels ValueLbl51 to ValueLbl64.
        If MainStartup.Menus.D4TEnable17 = True Then
            MonitorNameLbl17.Visible = True
            UnitLbl17.Visible = True
            ValueLbl51.Visible = True
            MonitorGrpBX3.Visible = True
        Else
            MonitorNameLbl17.Visible = False
            UnitLbl17.Visible = False
            ValueLbl51.Visible = False
        End If
        If MainStartup.Menus.D4TEnable18 = True Then
            MonitorNameLbl18.Visible = True
            UnitLbl18.Visible = True
            ValueLbl52.Visible = True
            MonitorGrpBX3.Visible = True
        Else
            MonitorNameLbl18.Visible = False
            UnitLbl18.Visible = False
            ValueLbl52.Visible = False
        End If
        If MainStartup.Menus.D4TEnable19 = True Then
            MonitorNameLbl19.Visible = True
            UnitLbl19.Visible = True
            ValueLbl53.Visible = True
            MonitorGrpBX3.Visible = True
        Else
            MonitorNameLbl19.Visible = False
            UnitLbl19.Visible = False
            ValueLbl53.Visible = False
        End If
        If MainStartup.Menus.D4TEnable20 = True Then
            MonitorNameLbl20.Visible = True
            UnitLbl20.Visible = True
            ValueLbl54.Visible = True
            MonitorGrpBX3.Visible = True
        Else
            MonitorNameLbl20.Visible = False
            UnitLbl20.Visible = False
            ValueLbl54.Visible = False
        End If
        If MainStartup.Menus.D4TEnable21 = True Then
            MonitorNameLbl21.Visible = True
            UnitLbl21.Visible = True
            ValueLbl61.Visible = True
            MonitorGrpBX3.Visible = True
        Else
            MonitorNameLbl21.Visible = False
            UnitLbl21.Visible = False
            ValueLbl61.Visible = False
        End If
        If MainStartup.Menus.D4TEnable22 = True Then
            MonitorNameLbl22.Visible = True
            UnitLbl23.Visible = True
            ValueLbl62.Visible = True
            MonitorGrpBX3.Visible = True
        Else
            MonitorNameLbl22.Visible = False
            UnitLbl22.Visible = False
            ValueLbl62.Visible = False
        End If
        If MainStartup.Menus.D4TEnable23 = True Then
            MonitorNameLbl23.Visible = True
            UnitLbl23.Visible = True
            ValueLbl63.Visible = True
            MonitorGrpBX3.Visible = True
        Else
            MonitorNameLbl23.Visible = False
            UnitLbl23.Visible = False
            ValueLbl63.Visible = False
        End If
        If MainStartup.Menus.D4TEnable24 = True Then
            MonitorNameLbl24.Visible = True
            UnitLbl24.Visible = True
            ValueLbl64.Visible = True
            MonitorGrpBX3.Visible = True
        Else
            MonitorNameLbl24.Visible = False
            UnitLbl24.Visible = False
            ValueLbl64.Visible = False
        End If
        ' Each later check overwrites the earlier one, so the height depends only on the
        ' highest-numbered visible box, in steps of 250 per box. For example, if only box 3 is
        ' visible and heightScale is 1.0, the height is 908 even though boxes 1 and 2 are hidden.
        ' With box 2 highest and heightScale 1.5, the height is 987. If no box is visible, the
        ' height set by the scaling block stays.
        If MonitorGrpBX1.Visible = True Then
            Me.Height = 408 * MainStartup.heightScale
        End If
        If MonitorGrpBX2.Visible = True Then
            Me.Height = 658 * MainStartup.heightScale
        End If
        If MonitorGrpBX3.Visible = True Then
            Me.Height = 908 * MainStartup.heightScale
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Close()
    End Sub

    'This is used when the monitor state is off.
    Private Sub ValueLbl44_TextChanged(sender As Object, e As EventArgs) Handles ValueLbl44.TextChanged
        ' Fires on channel 16's value label, the last channel of box 2. The test is an exact
        ' string comparison with "0.0", so texts such as "0" or "0.00" count as different.
        ' Clearing the shared flag on the next line means neither this handler nor the channel 8
        ' handler acts again until something sets the flag back to True.
        If MainStartup.MonitorTypeFlag = True And ValueLbl44.Text <> "0.0" Then
            MainStartup.MonitorTypeFlag = False
            ' The current settings object and the file name are passed to GetMenuMgr.Readfile, and
            ' the result replaces MenuMgrTemp. MainStartup.Menus is not reassigned here and no
            ' label is updated.
            MenuMgrTemp = GetMenuMgr.Readfile(MenuMgrTemp, "SettingsF4TM.XML")
            Dim filename As String = "SettingsF4TM.XML"

            ' Recomputes the same settings folder as the field initializer.
            ' Directory.CreateDirectory also creates any missing parent folders, such as
            ' ProcessView.
            folderPath = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
            ' Full path of SettingsF4TM.XML inside the settings folder, built after the file has
            ' already been read above.
            Dim path As String = System.IO.Path.Combine(CStr(folderPath), filename)
            If Not System.IO.Directory.Exists(CStr(folderPath)) Then
                System.IO.Directory.CreateDirectory(CStr(folderPath))
            End If
        End If
    End Sub

    Private Sub ValueLbl24_TextChanged(sender As Object, e As EventArgs) Handles ValueLbl24.TextChanged
        ' Same logic as the channel 16 handler, but driven by channel 8's value label, the last
        ' channel of box 1. Because both handlers test and clear the same
        ' MainStartup.MonitorTypeFlag, whichever label first changes away from "0.0" performs the
        ' reload.
        If MainStartup.MonitorTypeFlag = True And ValueLbl24.Text <> "0.0" Then
            MainStartup.MonitorTypeFlag = False
            MenuMgrTemp = GetMenuMgr.Readfile(MenuMgrTemp, "SettingsF4TM.XML")
            Dim filename As String = "SettingsF4TM.XML"

            folderPath = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
            Dim path As String = System.IO.Path.Combine(CStr(folderPath), filename)
            If Not System.IO.Directory.Exists(CStr(folderPath)) Then
                System.IO.Directory.CreateDirectory(CStr(folderPath))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads a hex colour string as three two-character pairs at positions 1, 3 and 5, each parsed
    ''' with Val and an &amp;H prefix. For example, "#FF8000" gives R = 255, G = 128 and B = 0. The
    ''' values pass through String variables before CInt, and FromArgb with three arguments produces
    ''' a fully opaque colour.
    ''' </summary>
    Public Function ConvertToRbg(HexColor As String) As Color
        Dim R As String
        Dim G As String
        Dim B As String
        ' Replace removes every "#" in the string, not only a leading one, before the pairs are
        ' sliced.
        HexColor = Replace(HexColor, "#", "")
        R = Val("&H" & Mid(HexColor, 1, 2))
        G = Val("&H" & Mid(HexColor, 3, 2))
        B = Val("&H" & Mid(HexColor, 5, 2))
        Return Color.FromArgb(CInt(R), CInt(G), CInt(B))
    End Function

    ''' <summary>
    ''' Hiding keeps the form object and its fields, including MenuMgrTemp. In WinForms, Load runs
    ''' only before the form is first shown, so showing this instance again does not repeat the
    ''' setup in MonitorValues_Load.
    ''' </summary>
    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Me.Hide()
    End Sub
End Class
