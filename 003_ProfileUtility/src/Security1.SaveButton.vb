' Copies the permission choices on the security form into the shared MainStartup.Menus object and
' then writes that object to an XML settings file. On a Save click, TypeListBx picks one of three
' sets of role flags (Op, Tech or Sup). Those flags are filled from the checked state of named
' nodes in NetworkTreeVw and DetailTreeVw and from MainCkBx, and then the whole Menus object goes
' through XmlFileHelper.SaveXML. All three roles live in the same MenuMgr instance and the same
' file, so saving one role also writes the other roles' current in-memory values. The audit
' password is converted just before the write and converted back after it, so that order has to
' hold.
Imports System.CodeDom.Compiler
Imports System.IO

Imports System.Drawing.Drawing2D
Imports System.Xml
Imports Microsoft.Win32

Partial Public Class Security1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The handler runs one of three parallel blocks chosen by TypeListBx.SelectedIndex: 0 writes
    ''' the Op flags, 1 the Tech flags and 2 the Sup flags. Any other index, including -1 when
    ''' nothing is selected, matches no block, so nothing is assigned, nothing is saved and no
    ''' message appears. The blocks are separate If statements, but only one can match because
    ''' SelectedIndex holds a single value. All three blocks use the same node keys, so a node
    ''' renamed in the form must be renamed in all three.
    ''' </summary>
    Private Sub SaveBtn_Click(sender As Object, e As EventArgs) Handles SaveBtn.Click
        ' Name is set to the file name only inside a matched block, and its empty starting value
        ' is never used to build a path.
        Dim Name As String = ""
        ' This is the operator role. Only the Op-prefixed members of Menus change here, and the
        ' Tech and Sup members keep their in-memory values.
        If TypeListBx.SelectedIndex = 0 Then
            ' Each flag is read in its own Try so that one failed lookup does not stop the rest.
            ' TreeNodeCollection's string indexer returns Nothing when no node has that key, and
            ' reading Checked on Nothing throws. The empty Catch swallows that, and the flag keeps
            ' whatever value Menus already held. For example, if the tree has no "Quality" root,
            ' OpQualityBtn stays unchanged and the save still goes ahead.
            Try
                MainStartup.Menus.OpSettingsBtn = NetworkTreeVw.Nodes("Settings").Checked
            Catch
            End Try
            Try
                ' Child flags are looked up in their parent's Nodes collection, so NewF4T matches
                ' only when it sits directly under Settings. A node with the same key elsewhere in
                ' the tree is not found. The parent's Checked and the child's Checked are read
                ' separately, and this method does not link one to the other.
                MainStartup.Menus.OpF4TBtn = NetworkTreeVw.Nodes("Settings").Nodes("NewF4T").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpF4Btn = NetworkTreeVw.Nodes("Settings").Nodes("NewF4").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpEditF4TBtn = NetworkTreeVw.Nodes("Settings").Nodes("EditF4T").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpEmailBtn = NetworkTreeVw.Nodes("Settings").Nodes("Email").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpEditD4TBtn = NetworkTreeVw.Nodes("Settings").Nodes("EditD4T").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpAddD4TBtn = NetworkTreeVw.Nodes("Settings").Nodes("AddD4T").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpPMBtn = NetworkTreeVw.Nodes("Settings").Nodes("NewPM").Checked
            Catch
            End Try
            Try
                ' These flags come from root nodes of NetworkTreeVw, so a missing root loses only
                ' its own flag and does not affect the Settings children read above.
                MainStartup.Menus.OpTrendBtn = NetworkTreeVw.Nodes("Historical").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpSecureBtn = NetworkTreeVw.Nodes("Security").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpOfflineProfileBtn = NetworkTreeVw.Nodes("OfflineProfile").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpWebBtn = NetworkTreeVw.Nodes("WebServer").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpFileBtn = NetworkTreeVw.Nodes("File").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpQualityBtn = NetworkTreeVw.Nodes("Quality").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpRemotePCBtn = NetworkTreeVw.Nodes("RemotePC").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpRemoveF4TBtn = NetworkTreeVw.Nodes("Settings").Nodes("RemoveF4").Checked
            Catch
            End Try

            ' From here on, the flags come from the second tree, DetailTreeVw. The same rules
            ' apply: the key is looked up under its parent, and on a miss the old value is kept.
            Try
                MainStartup.Menus.OpAlarmBtn = DetailTreeVw.Nodes("Alarms").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpAlarm14Btn = DetailTreeVw.Nodes("Alarms").Nodes("Alarms14").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpAlarm58Btn = DetailTreeVw.Nodes("Alarms").Nodes("Alarms58").Checked
            Catch
            End Try
            Try
                ' The key "SoakTimer " ends in a space and is passed exactly as written. This
                ' lookup and the SoakAdd and SoakSet lookups below all go through it, so if no
                ' root node carries that key, all three soak flags keep their previous values.
                MainStartup.Menus.OpSoakBtn = DetailTreeVw.Nodes("SoakTimer ").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpSoakAddBtn = DetailTreeVw.Nodes("SoakTimer ").Nodes("SoakAdd").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpSoakSetBtn = DetailTreeVw.Nodes("SoakTimer ").Nodes("SoakSet").Checked
            Catch
            End Try
            Try
                ' Limit1, OpenLoop and SoftwareAlarms are children of Alarms. Their flags are set
                ' from their own check state, so clearing the Alarms parent does not by itself
                ' clear them in Menus.
                MainStartup.Menus.OpLimitBtn = DetailTreeVw.Nodes("Alarms").Nodes("Limit1").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpOpenLoopBtn = DetailTreeVw.Nodes("Alarms").Nodes("OpenLoop").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpSoftAlarmsBtn = DetailTreeVw.Nodes("Alarms").Nodes("SoftwareAlarms").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpControlBtn = DetailTreeVw.Nodes("Control").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpProfileBtn = DetailTreeVw.Nodes("Profile").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpViewProfileBtn = DetailTreeVw.Nodes("Profile").Nodes("ViewProfile").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpEditProfileBtn = DetailTreeVw.Nodes("Profile").Nodes("EditProfile").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpGraphBtn = DetailTreeVw.Nodes("Graph").Checked
            Catch
            End Try
            Try
                ' Tolerance is looked up under Report, not as a root. Its flag therefore depends
                ' on the Report node existing, even though it is assigned before the Report flag
                ' itself.
                MainStartup.Menus.OpTolBtn = DetailTreeVw.Nodes("Report").Nodes("Tolerance").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpTuneBtn = DetailTreeVw.Nodes("Tuning").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpPidSetsBtn = DetailTreeVw.Nodes("PidSets").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpSaveGraphBtn = DetailTreeVw.Nodes("SaveGraph").Checked
            Catch
            End Try
            Try
                ' OpMain comes from the MainCkBx checkbox, not a tree node, so no node key affects
                ' it.
                MainStartup.Menus.OpMain = MainCkBx.Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpRemoteControlBtn = DetailTreeVw.Nodes("RemoteControl").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpDataLogBtn = DetailTreeVw.Nodes("DataLog").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpDataBtn = DetailTreeVw.Nodes("DataLog").Nodes("DataSetup").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpDatabaseBtn = DetailTreeVw.Nodes("Database").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpDataViewBtn = DetailTreeVw.Nodes("DataLog").Nodes("ViewData").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpReportBtn = DetailTreeVw.Nodes("Report").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpViewReportBtn = DetailTreeVw.Nodes("Report").Nodes("ViewReport").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpConfigReportBtn = DetailTreeVw.Nodes("Report").Nodes("ConfigReport").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpBatchInfoBtn = DetailTreeVw.Nodes("Batch").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpBatchInputBtn = DetailTreeVw.Nodes("Batch").Nodes("BatchInput").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpBatchMapBtn = DetailTreeVw.Nodes("Batch").Nodes("BatchMap").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpBatchSetupBtn = DetailTreeVw.Nodes("Batch").Nodes("BatchSetup").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpFastBtn = DetailTreeVw.Nodes("Fast").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpDiagBtn = DetailTreeVw.Nodes("Diag").Checked
            Catch
            End Try
            Try
                ' OpMain is read from MainCkBx a second time. Nothing between the two reads
                ' changes the checkbox, so the stored value is the same as after the first
                ' assignment.
                MainStartup.Menus.OpMain = MainCkBx.Checked
            Catch
            End Try
            Try
                MainStartup.Menus.OpAnalogBtn = DetailTreeVw.Nodes("Analog").Checked
            Catch
            End Try

            ' Every role block writes this same file name. The file therefore holds all roles'
            ' flags together, and each save serializes the whole Menus object, not just the
            ' selected role's flags.
            Name = "SettingsF4TM.XML"
            ' The folder is ProcessView\Settings under the machine-wide CommonApplicationData
            ' folder, so all users of the PC share one file. Path.Combine adds the separator
            ' between the two parts, and the backslash inside the second argument stays as part of
            ' the relative path.
            Dim FilePath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
            Dim FullPath As String = Path.Combine(FilePath, Name)
            ' The folder is created on the first save so that SaveXML never gets a path into a
            ' missing directory. CreateDirectory also creates a missing ProcessView parent along
            ' the way.
            If Not System.IO.Directory.Exists(FilePath) Then
                System.IO.Directory.CreateDirectory(FilePath)
            End If
            ' The audit password is converted just before serialization, so the file receives the
            ' converted form (the FTP password is kept encrypted in memory). The conversion must
            ' stay directly before SaveXML and paired with the reverse step after it.
            MainStartup.Menus.AuditPassword = Encrypt.PlainText(CStr(MainStartup.Menus.AuditPassword))
            ' SaveXML receives the MenuMgr type along with the object. Its Boolean result decides
            ' both whether the confirmation appears and whether the password is converted back.
            If XmlFileHelper.SaveXML(FullPath, MainStartup.Menus, GetType(MenuMgr)) Then
                ' MessageBox.Show blocks until the user closes the dialog, so the reverse step
                ' below runs only after it is dismissed. While the dialog is open, Menus still
                ' holds the converted password.
                MessageBox.Show("Operator Settings Saved")
                ' This reverses the conversion done before the save, so Menus holds the password
                ' in the form it had before the click.
                MainStartup.Menus.AuditPassword = Decrypt.EncryptText(CStr(MainStartup.Menus.AuditPassword))
            End If
        End If
        ' This is the technician role. It reads the same node keys as the operator block but
        ' writes only the Tech-prefixed members of Menus.
        If TypeListBx.SelectedIndex = 1 Then
            Try
                MainStartup.Menus.TechSettingsBtn = NetworkTreeVw.Nodes("Settings").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechF4TBtn = NetworkTreeVw.Nodes("Settings").Nodes("NewF4T").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechF4Btn = NetworkTreeVw.Nodes("Settings").Nodes("NewF4").Checked
            Catch
            End Try
            Try
                ' TechPMBtn is read from NewPM here and again a few lines down. Both reads see the
                ' same node, so the second assignment gives the same value.
                MainStartup.Menus.TechPMBtn = NetworkTreeVw.Nodes("Settings").Nodes("NewPM").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechEditF4TBtn = NetworkTreeVw.Nodes("Settings").Nodes("EditF4T").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechEmailBtn = NetworkTreeVw.Nodes("Settings").Nodes("Email").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechEditD4TBtn = NetworkTreeVw.Nodes("Settings").Nodes("EditD4T").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechAddD4TBtn = NetworkTreeVw.Nodes("Settings").Nodes("AddD4T").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechPMBtn = NetworkTreeVw.Nodes("Settings").Nodes("NewPM").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechTrendBtn = NetworkTreeVw.Nodes("Historical").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechSecureBtn = NetworkTreeVw.Nodes("Security").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechOfflineProfileBtn = NetworkTreeVw.Nodes("OfflineProfile").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechWebBtn = NetworkTreeVw.Nodes("WebServer").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechFileBtn = NetworkTreeVw.Nodes("File").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechQualityBtn = NetworkTreeVw.Nodes("Quality").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechRemotePCBtn = NetworkTreeVw.Nodes("RemotePC").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechRemoveF4TBtn = NetworkTreeVw.Nodes("Settings").Nodes("RemoveF4").Checked
            Catch
            End Try
            ' The DetailTreeVw flags for the technician start here. Their order differs slightly
            ' from the operator block, with DataSetup and ViewData coming after the report flags.
            ' That does not matter, because each assignment stands alone.
            Try
                MainStartup.Menus.TechAlarmBtn = DetailTreeVw.Nodes("Alarms").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechAlarm14Btn = DetailTreeVw.Nodes("Alarms").Nodes("Alarms14").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechAlarm58Btn = DetailTreeVw.Nodes("Alarms").Nodes("Alarms58").Checked
            Catch
            End Try
            Try
                ' The trailing space in the "SoakTimer " key applies here too. If that root cannot
                ' be found, TechSoakBtn, TechSoakAddBtn and TechSoakSetBtn all keep their old
                ' values.
                MainStartup.Menus.TechSoakBtn = DetailTreeVw.Nodes("SoakTimer ").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechSoakAddBtn = DetailTreeVw.Nodes("SoakTimer ").Nodes("SoakAdd").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechSoakSetBtn = DetailTreeVw.Nodes("SoakTimer ").Nodes("SoakSet").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechLimitBtn = DetailTreeVw.Nodes("Alarms").Nodes("Limit1").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechOpenLoopBtn = DetailTreeVw.Nodes("Alarms").Nodes("OpenLoop").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechSoftAlarmsBtn = DetailTreeVw.Nodes("Alarms").Nodes("SoftwareAlarms").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechControlBtn = DetailTreeVw.Nodes("Control").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechProfileBtn = DetailTreeVw.Nodes("Profile").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechViewProfileBtn = DetailTreeVw.Nodes("Profile").Nodes("ViewProfile").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechEditProfileBtn = DetailTreeVw.Nodes("Profile").Nodes("EditProfile").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechGraphBtn = DetailTreeVw.Nodes("Graph").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechTolBtn = DetailTreeVw.Nodes("Report").Nodes("Tolerance").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechTuneBtn = DetailTreeVw.Nodes("Tuning").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechPidSetsBtn = DetailTreeVw.Nodes("PidSets").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechSaveGraphBtn = DetailTreeVw.Nodes("SaveGraph").Checked
            Catch
            End Try
            Try
                ' TechMain comes from MainCkBx. The one checkbox on the form therefore sets the
                ' Main flag of whichever role is selected when Save is clicked.
                MainStartup.Menus.TechMain = MainCkBx.Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechRemoteControlBtn = DetailTreeVw.Nodes("RemoteControl").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechDataLogBtn = DetailTreeVw.Nodes("DataLog").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechDatabaseBtn = DetailTreeVw.Nodes("Database").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechReportBtn = DetailTreeVw.Nodes("Report").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechViewReportBtn = DetailTreeVw.Nodes("Report").Nodes("ViewReport").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechConfigReportBtn = DetailTreeVw.Nodes("Report").Nodes("ConfigReport").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechDataBtn = DetailTreeVw.Nodes("DataLog").Nodes("DataSetup").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechDataViewBtn = DetailTreeVw.Nodes("DataLog").Nodes("ViewData").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechBatchInfoBtn = DetailTreeVw.Nodes("Batch").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechBatchInputBtn = DetailTreeVw.Nodes("Batch").Nodes("BatchInput").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechBatchMapBtn = DetailTreeVw.Nodes("Batch").Nodes("BatchMap").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechBatchSetupBtn = DetailTreeVw.Nodes("Batch").Nodes("BatchSetup").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechFastBtn = DetailTreeVw.Nodes("Fast").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechDiagBtn = DetailTreeVw.Nodes("Diag").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.TechAnalogBtn = DetailTreeVw.Nodes("Analog").Checked
            Catch
            End Try
            Try
                ' TechMain is read from MainCkBx a second time. Nothing in between changes the
                ' checkbox, so the result is unchanged.
                MainStartup.Menus.TechMain = MainCkBx.Checked
            Catch
            End Try
            ' This is the same file and folder as the operator save, so a technician save also
            ' writes the Op and Sup flags currently held in Menus.
            Name = "SettingsF4TM.XML"
            Dim FilePath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
            Dim FullPath As String = Path.Combine(FilePath, Name)
            ' FilePath and FullPath are declared inside this If block, so the folder check is
            ' repeated here rather than shared with the other blocks.
            If Not System.IO.Directory.Exists(FilePath) Then
                System.IO.Directory.CreateDirectory(FilePath)
            End If
            ' The same paired conversion as the operator save applies here. The file gets the
            ' converted audit password, and it is reversed only after a successful save.
            MainStartup.Menus.AuditPassword = Encrypt.PlainText(CStr(MainStartup.Menus.AuditPassword))
            ' The save call and its Boolean test match the other two roles, and only the dialog
            ' text below differs.
            If XmlFileHelper.SaveXML(FullPath, MainStartup.Menus, GetType(MenuMgr)) Then
                ' The dialog is modal, so the password is converted back only after the user
                ' closes it.
                MessageBox.Show("Technician Settings Saved")
                ' This restores the audit password to its pre-save form. It must mirror the
                ' conversion directly above.
                MainStartup.Menus.AuditPassword = Decrypt.EncryptText(CStr(MainStartup.Menus.AuditPassword))
            End If
        End If
        ' This is the supervisor role. Index 2 fills the Sup-prefixed members from the same node
        ' keys used by the other two roles.
        If TypeListBx.SelectedIndex = 2 Then
            Try
                MainStartup.Menus.SupSettingsBtn = NetworkTreeVw.Nodes("Settings").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupF4TBtn = NetworkTreeVw.Nodes("Settings").Nodes("NewF4T").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupF4Btn = NetworkTreeVw.Nodes("Settings").Nodes("NewF4").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupPMBtn = NetworkTreeVw.Nodes("Settings").Nodes("NewPM").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupEditF4TBtn = NetworkTreeVw.Nodes("Settings").Nodes("EditF4T").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupEmailBtn = NetworkTreeVw.Nodes("Settings").Nodes("Email").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupEditD4TBtn = NetworkTreeVw.Nodes("Settings").Nodes("EditD4T").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupAddD4TBtn = NetworkTreeVw.Nodes("Settings").Nodes("AddD4T").Checked
            Catch
            End Try
            Try
                ' SupPMBtn is read from NewPM a second time, from the same node, so its value does
                ' not change.
                MainStartup.Menus.SupPMBtn = NetworkTreeVw.Nodes("Settings").Nodes("NewPM").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupTrendBtn = NetworkTreeVw.Nodes("Historical").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupSecureBtn = NetworkTreeVw.Nodes("Security").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupOfflineProfileBtn = NetworkTreeVw.Nodes("OfflineProfile").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupWebBtn = NetworkTreeVw.Nodes("WebServer").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupFileBtn = NetworkTreeVw.Nodes("File").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupQualityBtn = NetworkTreeVw.Nodes("Quality").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupRemotePCBtn = NetworkTreeVw.Nodes("RemotePC").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupRemoveF4TBtn = NetworkTreeVw.Nodes("Settings").Nodes("RemoveF4").Checked
            Catch
            End Try
            ' The DetailTreeVw flags for the supervisor start here, with the same parent and child
            ' lookups as the operator and technician blocks.
            Try
                MainStartup.Menus.SupAlarmBtn = DetailTreeVw.Nodes("Alarms").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupAlarm14Btn = DetailTreeVw.Nodes("Alarms").Nodes("Alarms14").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupAlarm58Btn = DetailTreeVw.Nodes("Alarms").Nodes("Alarms58").Checked
            Catch
            End Try
            Try
                ' The supervisor soak flags also depend on the "SoakTimer " key, trailing space
                ' included, which must match a root node of DetailTreeVw.
                MainStartup.Menus.SupSoakBtn = DetailTreeVw.Nodes("SoakTimer ").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupSoakAddBtn = DetailTreeVw.Nodes("SoakTimer ").Nodes("SoakAdd").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupSoakSetBtn = DetailTreeVw.Nodes("SoakTimer ").Nodes("SoakSet").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupLimitBtn = DetailTreeVw.Nodes("Alarms").Nodes("Limit1").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupOpenLoopBtn = DetailTreeVw.Nodes("Alarms").Nodes("OpenLoop").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupSoftAlarmsBtn = DetailTreeVw.Nodes("Alarms").Nodes("SoftwareAlarms").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupControlBtn = DetailTreeVw.Nodes("Control").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupProfileBtn = DetailTreeVw.Nodes("Profile").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupViewProfileBtn = DetailTreeVw.Nodes("Profile").Nodes("ViewProfile").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupEditProfileBtn = DetailTreeVw.Nodes("Profile").Nodes("EditProfile").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupGraphBtn = DetailTreeVw.Nodes("Graph").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupTolBtn = DetailTreeVw.Nodes("Report").Nodes("Tolerance").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupTuneBtn = DetailTreeVw.Nodes("Tuning").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupPidSetsBtn = DetailTreeVw.Nodes("PidSets").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupSaveGraphBtn = DetailTreeVw.Nodes("SaveGraph").Checked
            Catch
            End Try
            Try
                ' SupMain is taken from MainCkBx, the same checkbox that feeds OpMain and TechMain
                ' when those roles are selected.
                MainStartup.Menus.SupMain = MainCkBx.Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupRemoteControlBtn = DetailTreeVw.Nodes("RemoteControl").Checked
            Catch
            End Try
            Try
                ' In this block Database is read before DataLog. The order has no effect, because
                ' each flag is set only from its own node.
                MainStartup.Menus.SupDatabaseBtn = DetailTreeVw.Nodes("Database").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupDataLogBtn = DetailTreeVw.Nodes("DataLog").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupDataBtn = DetailTreeVw.Nodes("DataLog").Nodes("DataSetup").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupDataViewBtn = DetailTreeVw.Nodes("DataLog").Nodes("ViewData").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupReportBtn = DetailTreeVw.Nodes("Report").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupViewReportBtn = DetailTreeVw.Nodes("Report").Nodes("ViewReport").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupConfigReportBtn = DetailTreeVw.Nodes("Report").Nodes("ConfigReport").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupBatchInfoBtn = DetailTreeVw.Nodes("Batch").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupBatchInputBtn = DetailTreeVw.Nodes("Batch").Nodes("BatchInput").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupBatchMapBtn = DetailTreeVw.Nodes("Batch").Nodes("BatchMap").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupBatchSetupBtn = DetailTreeVw.Nodes("Batch").Nodes("BatchSetup").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupFastBtn = DetailTreeVw.Nodes("Fast").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupDiagBtn = DetailTreeVw.Nodes("Diag").Checked
            Catch
            End Try
            Try
                MainStartup.Menus.SupAnalogBtn = DetailTreeVw.Nodes("Analog").Checked
            Catch
            End Try
            Try
                ' SupMain is read from MainCkBx again. The checkbox has not changed since the
                ' first read, so the value is the same.
                MainStartup.Menus.SupMain = MainCkBx.Checked
            Catch
            End Try
            Try
                ' SupAnalogBtn is assigned a second time from the same Analog node, which gives
                ' the same value as the assignment just above.
                MainStartup.Menus.SupAnalogBtn = DetailTreeVw.Nodes("Analog").Checked
            Catch
            End Try
            ' All three roles share this one file, so the supervisor save also writes the current
            ' Op and Tech flags from Menus.
            Name = "SettingsF4TM.XML"
            Dim FilePath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
            Dim FullPath As String = Path.Combine(FilePath, Name)
            ' The directory check is repeated because FilePath is local to this block.
            ' CreateDirectory runs only on a machine where the folder does not yet exist.
            If Not System.IO.Directory.Exists(FilePath) Then
                System.IO.Directory.CreateDirectory(FilePath)
            End If
            ' The conversion of the audit password has to happen before SaveXML so that the file
            ' holds the converted form.
            MainStartup.Menus.AuditPassword = Encrypt.PlainText(CStr(MainStartup.Menus.AuditPassword))
            ' Only a True result from SaveXML shows the message and runs the reverse conversion of
            ' the audit password.
            If XmlFileHelper.SaveXML(FullPath, MainStartup.Menus, GetType(MenuMgr)) Then
                ' The message box blocks until it is closed, so the reverse step that follows
                ' waits for the user, as it does in the other two roles.
                MessageBox.Show("Supervisor Settings saved")
                ' This reverses the pre-save conversion of the audit password. It has to stay
                ' paired with the line before SaveXML.
                MainStartup.Menus.AuditPassword = Decrypt.EncryptText(CStr(MainStartup.Menus.AuditPassword))
            End If
        End If
    End Sub
End Class
