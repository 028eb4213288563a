' Editing form for one D4T setup. On load it may rescale every control to the screen. It then
' passes its row number and object fields to SelectForm.Used, and calls D4TConfigure.D4TValues
' with itself and ComPort, then D4TLoad.Values. On exit it runs D4TSetupExit.Save over the shared
' MainStartup.Menus and writes that object to an XML settings file. It then closes MonitorValues
' and itself. The units text boxes put a degree sign in front of a bare F or C.
Imports System.IO

Public Class D4TSetupEdit
    'D4T Objects
    Dim ComPort As New AxMBAXPLib.AxMbaxp, ControlMain As Main1, SetupInfoTemp As SetupInfo, SetupEdit As SetupEdit
    Public Control As Control1
    Dim Alarm11 As Alarm1, Alarm22 As Alarm2, Limit As Limit
    Dim SetupGraph As SetupGraph, Tune As Tune, DataLogSetup As DataLogSetup
    Dim SoftAlarms As SoftAlarms, ProfileEditor As ProfileEditor, ViewData As ViewData
    Dim Profile1 As Profile1, F4SetupEdit As F4SetupEdit
    Dim FileName As String = "", PMSetupEdit As PMSetupEdit
    Dim DataLogSettingsTemp As DataLogSettings, Variables As Variables, PidSets As PidSets
    Dim Tolerance As Tolerance, Analog As Analog, Database As Database
    Dim ReportSettingsTemp As ReportMgr, MenuMgrTemp As MenuMgr     'used to save memory
    Public D4TConfig As String = ""
    Dim rs As New Resize                            'used for smaller screen VGA (640 x 480)

    ''' <summary>
    ''' Runs three steps in order: optional rescaling, the SelectForm.Used call keyed by
    ''' MainStartup.D4TRowNumber, then the D4TConfigure and D4TLoad calls.
    ''' </summary>
    Private Sub D4TSetupEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim OSversion = Environment.OSVersion.Version
        ' And binds tighter than Or, so this reads as "(version 6.1) Or DisplayScale". Rescaling
        ' is skipped when either is true and runs only when both are false.
        If Not (OSversion.Major = 6 And OSversion.Minor = 1 Or MainStartup.Menus.DisplayScale = True) Then
            ' Controls are recorded before the form size changes, so ResizeAllControls can scale
            ' them from their original layout.
            rs.FindAllControls(Me)                                      'used for smaller screen VGA (640 x 480)
            ' Each dimension is multiplied by its own factor. For example, a form 800 wide with
            ' widthScale 0.8 becomes 640 wide.
            Dim FormSize As New Size((Me.Size.Width * MainStartup.widthScale), (Me.Height * MainStartup.heightScale))
            rs.ResizeAllControls(Me, Me.Width, Me.Height, FormSize)
            Me.Size = FormSize
            ' TopMost is set only on the rescaled path. On the unscaled path the form keeps its
            ' designer setting.
            Me.TopMost = True
        End If
        ' The order of these arguments must match SelectForm.Used exactly, since they are passed
        ' by position.
        SelectForm.Used(MainStartup.D4TRowNumber, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune,
                        DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms,
                        ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables,
                        Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        ' Receives this form and the ComPort control, then D4TLoad.Values runs with no arguments.
        D4TConfigure.D4TValues(Me, ComPort)
        D4TLoad.Values()
    End Sub

    ''' <summary>
    ''' Saves the edited D4T values into the shared menu settings, writes them to XML, then closes
    ''' MonitorValues and this form.
    ''' </summary>
    Private Sub ExitButton_Click(sender As Object, e As EventArgs) Handles ExitButton.Click
        ' This local FileName hides the class field of the same name, so the field passed to
        ' SelectForm.Used is not changed here.
        Dim FileName = "SettingsF4TM.XML"                                   'filename for xml
        ' Resolves to ProcessView\Settings\SettingsF4TM.XML inside the machine-wide common
        ' application data folder.
        Dim filePath As String = Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData),
                                              "ProcessView\Settings"), FileName)
        MenuMgrTemp = MainStartup.Menus                             'copy to menumgrtemp since you cant pass a global variable in a function
        ' Must run before SaveXML, so the XML receives the values just taken from the form.
        D4TSetupExit.Save(MenuMgrTemp)                              'save d4t parameters to xml file
        MainStartup.Menus = MenuMgrTemp                             'copy back to menumgr global variable
        'to xml
        If Not XmlFileHelper.SaveXML(filePath, MainStartup.Menus, GetType(MenuMgr)) Then
            ' A failed save only shows this message. The code still goes on to close both forms.
            MessageBox.Show("Error Saving D4T Parameters!")
        End If
        MonitorValues.Close()
        Me.Close()                                                  'then close setup edit page.

    End Sub

#Region "Units"                                                         'add ° attribute to F or C input string
    ''' <summary>
    ''' Setting Text raises TextChanged again, but the new text is "°F" or "°C", which no longer
    ''' equals "F" or "C". So typing F gives "°F" and the second call changes nothing.
    ''' </summary>
    Private Sub UnitsTxBx1_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx1.Text = "F" Or UnitsTxBx1.Text = "C" Then
            UnitsTxBx1.Text = Chr(176) & UnitsTxBx1.Text
        End If
    End Sub

    ''' <summary>
    ''' Same rule as UnitsTxBx1. It matches only when the whole text is exactly F or C, so "°F" or
    ''' "F1" is left alone.
    ''' </summary>
    Private Sub UnitsTxBx2_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx2.Text = "F" Or UnitsTxBx2.Text = "C" Then
            UnitsTxBx2.Text = Chr(176) & UnitsTxBx2.Text
        End If
    End Sub

    Private Sub UnitsTxBx3_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx3.Text = "F" Or UnitsTxBx3.Text = "C" Then
            UnitsTxBx3.Text = Chr(176) & UnitsTxBx3.Text
        End If
    End Sub

    Private Sub UnitsTxBx4_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx4.Text = "F" Or UnitsTxBx4.Text = "C" Then
            UnitsTxBx4.Text = Chr(176) & UnitsTxBx4.Text
        End If
    End Sub

    Private Sub UnitsTxBx5_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx5.Text = "F" Or UnitsTxBx5.Text = "C" Then
            UnitsTxBx5.Text = Chr(176) & UnitsTxBx5.Text
        End If
    End Sub

    Private Sub UnitsTxBx6_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx6.Text = "F" Or UnitsTxBx6.Text = "C" Then
            UnitsTxBx6.Text = Chr(176) & UnitsTxBx6.Text
        End If
    End Sub

    Private Sub UnitsTxBx7_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx7.Text = "F" Or UnitsTxBx7.Text = "C" Then
            UnitsTxBx7.Text = Chr(176) & UnitsTxBx7.Text
        End If
    End Sub

    Private Sub UnitsTxBx8_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx8.Text = "F" Or UnitsTxBx8.Text = "C" Then
            UnitsTxBx8.Text = Chr(176) & UnitsTxBx8.Text
        End If
    End Sub

    Private Sub UnitsTxBx9_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx9.Text = "F" Or UnitsTxBx9.Text = "C" Then
            UnitsTxBx9.Text = Chr(176) & UnitsTxBx9.Text
        End If
    End Sub

    ''' <summary>
    ''' Boxes 10 to 24 repeat the same check on their own text box.
    ''' </summary>
    Private Sub UnitsTxBx10_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx10.Text = "F" Or UnitsTxBx10.Text = "C" Then
            UnitsTxBx10.Text = Chr(176) & UnitsTxBx10.Text
        End If
    End Sub

    Private Sub UnitsTxBx11_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx11.Text = "F" Or UnitsTxBx11.Text = "C" Then
            UnitsTxBx11.Text = Chr(176) & UnitsTxBx11.Text
        End If
    End Sub

    Private Sub UnitsTxBx12_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx12.Text = "F" Or UnitsTxBx12.Text = "C" Then
            UnitsTxBx12.Text = Chr(176) & UnitsTxBx12.Text
        End If
    End Sub

    Private Sub UnitsTxBx13_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx13.Text = "F" Or UnitsTxBx13.Text = "C" Then
            UnitsTxBx13.Text = Chr(176) & UnitsTxBx13.Text
        End If
    End Sub

    Private Sub UnitsTxBx14_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx14.Text = "F" Or UnitsTxBx14.Text = "C" Then
            UnitsTxBx14.Text = Chr(176) & UnitsTxBx14.Text
        End If
    End Sub

    Private Sub UnitsTxBx15_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx15.Text = "F" Or UnitsTxBx15.Text = "C" Then
            UnitsTxBx15.Text = Chr(176) & UnitsTxBx15.Text
        End If
    End Sub

    Private Sub UnitsTxBx16_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx16.Text = "F" Or UnitsTxBx16.Text = "C" Then
            UnitsTxBx16.Text = Chr(176) & UnitsTxBx16.Text
        End If
    End Sub

    Private Sub UnitsTxBx17_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx17.Text = "F" Or UnitsTxBx17.Text = "C" Then
            UnitsTxBx17.Text = Chr(176) & UnitsTxBx17.Text
        End If
    End Sub

    Private Sub UnitsTxBx18_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx18.Text = "F" Or UnitsTxBx18.Text = "C" Then
            UnitsTxBx18.Text = Chr(176) & UnitsTxBx18.Text
        End If
    End Sub

    Private Sub UnitsTxBx19_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx19.Text = "F" Or UnitsTxBx19.Text = "C" Then
            UnitsTxBx19.Text = Chr(176) & UnitsTxBx19.Text
        End If
    End Sub

    Private Sub UnitsTxBx20_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx20.Text = "F" Or UnitsTxBx20.Text = "C" Then
            UnitsTxBx20.Text = Chr(176) & UnitsTxBx20.Text
        End If
    End Sub

    Private Sub UnitsTxBx21_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx21.Text = "F" Or UnitsTxBx21.Text = "C" Then
            UnitsTxBx21.Text = Chr(176) & UnitsTxBx21.Text
        End If
    End Sub

    Private Sub UnitsTxBx22_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx22.Text = "F" Or UnitsTxBx22.Text = "C" Then
            UnitsTxBx22.Text = Chr(176) & UnitsTxBx22.Text
        End If
    End Sub

    Private Sub UnitsTxBx23_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx23.Text = "F" Or UnitsTxBx23.Text = "C" Then
            UnitsTxBx23.Text = Chr(176) & UnitsTxBx23.Text
        End If
    End Sub

    ''' <summary>
    ''' Last of the 24 identical handlers. Any change to the degree rule has to be made in each of
    ''' them.
    ''' </summary>
    Private Sub UnitsTxBx24_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx24.Text = "F" Or UnitsTxBx24.Text = "C" Then
            UnitsTxBx24.Text = Chr(176) & UnitsTxBx24.Text
        End If
    End Sub
#End Region
End Class
