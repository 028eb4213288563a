Partial Public Class GetMenu
    ''' <summary>
    ''' The EditMenus counterpart of SaveSecure: copies the tick state of each node on the
    ''' EditMenus trees into its flag. Network-screen menus go to MainStartup.Menus (saved to
    ''' SettingsF4TM.XML by the caller); detail-screen menus go to the controller's SetupInfo passed
    ''' in. Nodes are looked up by the keys set in EditMenus.Designer.vb.
    ''' </summary>
    Public Shared Sub SaveTree2(Setup As EditMenus, SetupInfoTemp As SetupInfo)
        ' Each flag copies only its own node's Checked state. A ticked child under an unticked
        ' parent is therefore stored as ticked, and the parent is stored as unticked.
        Dim Settings As TreeNode = Setup.NetworkTreeVw.Nodes("Settings")
        MainStartup.Menus.SettingsNode = Settings.Checked
        MainStartup.Menus.NewF4TNode = Settings.Nodes("NewF4T").Checked
        MainStartup.Menus.NewF4Node = Settings.Nodes("NewF4").Checked
        MainStartup.Menus.EditF4Node = Settings.Nodes("EditSelectedF4").Checked
        ' Comms3 and Sensor3 sit two levels down, under Settings, then EditSelectedF4.
        MainStartup.Menus.Comms3Node = Settings.Nodes("EditSelectedF4").Nodes("Comms3").Checked
        MainStartup.Menus.Sensor3Node = Settings.Nodes("EditSelectedF4").Nodes("Sensor3").Checked
        MainStartup.Menus.NewPMNode = Settings.Nodes("NewPM").Checked
        MainStartup.Menus.EmailNode = Settings.Nodes("Email").Checked
        MainStartup.Menus.CellNode = Settings.Nodes("Cellular").Checked
        MainStartup.Menus.RemoveF4Node = Settings.Nodes("RemoveF4").Checked
        MainStartup.Menus.AddRMSNode = Settings.Nodes("AddRMS").Checked
        MainStartup.Menus.EditRMSNode = Settings.Nodes("EditRMS").Checked
        MainStartup.Menus.RemoveRMSNode = Settings.Nodes("RemoveRMS").Checked
        MainStartup.Menus.HistNode = Setup.NetworkTreeVw.Nodes("Historical").Checked
        MainStartup.Menus.SecurityNode = Setup.NetworkTreeVw.Nodes("Security").Checked
        MainStartup.Menus.ScanNode = Setup.NetworkTreeVw.Nodes("Scanner").Checked
        ' The key includes a trailing space and must match the node's key as set. An unmatched key
        ' gives Nothing from Nodes(key), and reading Checked on it then throws.
        MainStartup.Menus.MonitorValuesNode = Setup.NetworkTreeVw.Nodes("MonitorValues ").Checked
        MainStartup.Menus.WebNode = Setup.NetworkTreeVw.Nodes("WebServer").Checked

        ' The detail-tree flags are written only into the SetupInfo object passed in. Nothing is
        ' saved to disk here.
        Dim Alarms As TreeNode = Setup.DetailTreeVw.Nodes("Alarms")
        SetupInfoTemp.AlarmsNode = Alarms.Checked
        SetupInfoTemp.Alarms14Node = Alarms.Nodes("Alarms14").Checked
        SetupInfoTemp.Alarms58Node = Alarms.Nodes("Alarms58").Checked
        SetupInfoTemp.Limit1Node = Alarms.Nodes("Limit1").Checked
        SetupInfoTemp.SoftwareAlarmsNode = Alarms.Nodes("SoftwareAlarms").Checked
        SetupInfoTemp.ControlNode = Setup.DetailTreeVw.Nodes("Control").Checked
        SetupInfoTemp.ProfileNode = Setup.DetailTreeVw.Nodes("Profile").Checked
        SetupInfoTemp.GraphNode = Setup.DetailTreeVw.Nodes("Graph").Checked
        SetupInfoTemp.TuneNode = Setup.DetailTreeVw.Nodes("Tuning").Checked
        SetupInfoTemp.DataLogNode = Setup.DetailTreeVw.Nodes("DataLog").Checked
        ' DataSetup and ViewData are children of the DataLog node.
        SetupInfoTemp.DataSetupNode = Setup.DetailTreeVw.Nodes("DataLog").Nodes("DataSetup").Checked
        SetupInfoTemp.ViewDataNode = Setup.DetailTreeVw.Nodes("DataLog").Nodes("ViewData").Checked
        SetupInfoTemp.DatabaseNode = Setup.DetailTreeVw.Nodes("Database").Checked
        ' The node key "Batch" sets ProfileInfoNode.
        SetupInfoTemp.ProfileInfoNode = Setup.DetailTreeVw.Nodes("Batch").Checked
    End Sub
End Class
