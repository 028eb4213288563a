''' <summary>
''' The windows a station panel opens from its menus: each station gets its own window, and the
''' windows do their job once open.
''' </summary>
Public Class StationWindowsTests
    Implements IDisposable

    ''' <summary>
    ''' The project's default-instance forms, so Forms.ILimit2 is the same instance the panel's menu
    ''' shows.
    ''' </summary>
    Private Shared ReadOnly Forms As Global.Profile.Utility.My.MyProject.MyForms = Global.Profile.Utility.My.MyProject.Forms
    Private ReadOnly StationFile As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings\SettingsF4T1.XML")
    ''' <summary>
    ''' xUnit makes a new instance for each test, so this records whether the station file existed
    ''' before that test ran.
    ''' </summary>
    Private ReadOnly HadStationFile As Boolean = IO.File.Exists(StationFile)

    ''' <summary>Closing graph setup and the analog startup menu save station 1's setup: a file a test made is removed.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Deletes the file only if the test created it, so a setup that was already saved is kept.
        If Not HadStationFile Then IO.File.Delete(StationFile)
    End Sub

    <Fact>
    Public Sub Station2LimitMenuOpensLimit2NotLimit1()
        ' The panel's name, ControlMain2, is what makes it act as station 2.
        Dim Panel As New Main1 With {.Name = "ControlMain2"}
        Panel.LimitMenuItem.PerformClick()
        Try
            Assert.True(Forms.ILimit2.Visible)
            Assert.Equal("Limit 2", Forms.ILimit2.Text)
            ' Application.OpenForms returns Nothing when no open form has that name.
            Assert.Null(Application.OpenForms("ILimit1"))
        Finally
            Forms.ILimit2.Close()
        End Try
    End Sub

    <Fact>
    Public Sub GraphSetupActsOnTheChartOnlyOnceShown()
        Dim Chart = MainStartup.ControlMain1.Chart1
        ' IsLoaded is shared. It is reset here and again in Finally so that a graph shown by
        ' another test cannot leave it True.
        SetupGraph.IsLoaded = False
        Dim Graph As New SetupGraph With {.Text = "Setup Graph 1"}
        Try
            Chart.Series("PID 1 Setpoint").Enabled = False
            Graph.PenChkBx20.Checked = True
            ' Before Show, ticking the pen box leaves the chart series unchanged.
            Assert.False(Chart.Series("PID 1 Setpoint").Enabled)
            ' Unticking first makes the tick after Show a real change, which raises
            ' CheckedChanged.
            Graph.PenChkBx20.Checked = False
            Graph.Show()
            ' DoEvents lets the form's Load finish before the box is ticked.
            Application.DoEvents()
            Graph.PenChkBx20.Checked = True
            Assert.True(Chart.Series("PID 1 Setpoint").Enabled)
        Finally
            Graph.Close()
            SetupGraph.IsLoaded = False
        End Try
    End Sub

    <Fact>
    Public Sub ViewDataShowsTheRowsOfTheLog()
        Dim Viewer As New ViewData With {.Text = "View Data 1"}
        Viewer.DataLogTable.Columns.Add("Date")
        Viewer.DataLogTable.Columns.Add("Time")
        Viewer.DataLogTable.Columns.Add("Zone 1")
        ' The rows are added oldest first, so the grid's order shows whether it reverses them.
        Viewer.DataLogTable.Rows.Add("01-02-2024", "10:00:00", "72.5")
        Viewer.DataLogTable.Rows.Add("01-02-2024", "10:00:05", "73.0")
        Try
            Viewer.Show()
            Application.DoEvents()
            Assert.Equal(2, Viewer.DataViewerDGV.Rows.Count)
            ' Newest first: the later reading heads the grid.
            Assert.Equal("73.0", Viewer.DataViewerDGV.Rows(0).Cells("Zone 1").Value)
        Finally
            Viewer.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AnalogStartupMenuTogglesOpeningAtStart()
        MainStartup.SetupInfo1.AnalogLoad = False
        Dim Analog As New IAnalog1 With {.Text = "Analog Inputs 1"}
        Try
            Analog.Show()
            Application.DoEvents()
            ' Items("StartupMenu") finds the menu item by its name. One click turns AnalogLoad
            ' from False to True.
            Analog.ContextMenuStrip1.Items("StartupMenu").PerformClick()
            Assert.True(CBool(MainStartup.SetupInfo1.AnalogLoad))
        Finally
            Analog.Close()
            MainStartup.SetupInfo1.AnalogLoad = False
        End Try
    End Sub

    <Fact>
    Public Sub BarcodeMapAddAfterADeleteKeepsTheOtherProducts()
        ' This is the panel's own array, not a copy, so the map sees the names set below. Saved is
        ' a clone that is copied back in Finally.
        Dim Names = MainStartup.ControlMain1.ProfileNameArray
        Dim Saved = CType(Names.Clone(), String())
        For I As Integer = 0 To Names.Length - 1
            Names(I) = ""
        Next
        Names(0) = "Bake" : Names(1) = "Cure"
        ' With no product table, the map starts with no products.
        MainStartup.SetupInfo1.ProductTable = Nothing
        Dim Map As New BarcodeMap With {.Text = "Barcode Map Setup 1"}
        Try
            Map.Show()
            For Each Product As String In {"A", "B", "C"}
                Map.ProductNameTxBx.Text = Product
                Map.AddBtn.PerformClick()
            Next
            Map.ProductLstBx.SelectedIndex = 0
            ' Deletes "A", the first product.
            Map.DeleteBtn.PerformClick()
            Map.ProductNameTxBx.Text = "D"
            Map.AddBtn.PerformClick()
            ' Choosing the profile again lists its products from the table.
            Map.ProfileLstBx.SelectedIndex = 1
            Map.ProfileLstBx.SelectedIndex = 0
            ' "D" takes the freed first place, and "B" and "C" keep theirs.
            Assert.Equal({"D", "B", "C"}, Map.ProductLstBx.Items.Cast(Of String)().ToArray())
        Finally
            Map.Close()
            Array.Copy(Saved, Names, Saved.Length)
        End Try
    End Sub

    ''' <summary>An MCT4 station set up as a loop and a cascade (3) shows loop 2's Auto and Manual in its Static Setpoint window.</summary>
    <Fact>
    Public Sub Mct4LoopAndCascadeShowsLoop2sModeButtons()
        ' Info is the shared SetupInfo1 object, so its channel number and the panel's Isloaded
        ' flag are saved here and put back in Finally.
        Dim Info = MainStartup.SetupInfo1
        Dim Channel As Integer = Info.F4ChannelNumber
        Info.F4ChannelNumber = 20 : Info.MCT4Config = 3
        Dim Loaded As Boolean = MainStartup.ControlMain1.Isloaded
        ' Forces the panel to look loaded while the Static Setpoint window opens.
        MainStartup.ControlMain1.Isloaded = True
        Dim Window As New Control1 With {.Text = "Static Setpoint 1"}
        Try
            Window.Show()
            Application.DoEvents()
            ' With channel number 20 and MCT4Config 3, loop 2's group and its Auto and Manual
            ' buttons are visible.
            Assert.True(Window.ControlGrpBx2.Visible)
            Assert.True(Window.Auto2Btn.Visible)
            Assert.True(Window.Manual2Btn.Visible)
        Finally
            Window.Close()
            Info.F4ChannelNumber = Channel
            MainStartup.ControlMain1.Isloaded = Loaded
        End Try
    End Sub

End Class
