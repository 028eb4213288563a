' Copies stored permission flags from Menus into the Checked state of named nodes in two trees and
' into one check box whenever a role is picked in TypeListBx. Index 0 reads the Op-prefixed flags,
' index 1 the Tech-prefixed flags and index 2 the Sup-prefixed flags. Each branch walks the same
' node keys in NetworkTreeVw and DetailTreeVw and finishes by setting MainCkBx. Each node
' assignment sits in its own Try, so a key that is absent from a tree is skipped without stopping
' the rest. The handler does nothing until IsLoaded is True, and here it only reads Menus and
' never writes to it.
Partial Public Class Security1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every change of the list box selection, including changes made from code.
    ''' SelectedIndex is read afresh for each of the three If blocks below. Any index other than 0,
    ''' 1 or 2, such as -1 when nothing is selected, leaves both trees and MainCkBx as they were.
    ''' </summary>
    Private Sub TypeListBx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TypeListBx.SelectedIndexChanged
        ' IsLoaded acts as a gate. While it is False a selection change is ignored entirely, so no
        ' Menus flag is read and no node or check box changes state.
        If IsLoaded = True Then
            ' This outer Try guards the statements that have no Try of their own, chiefly the
            ' MainCkBx assignment at the end of each branch. If one of those throws, the rest of
            ' the handler is abandoned without any message.
            Try
                ' Index 1 selects the Tech-prefixed flags, so the meaning of each branch depends
                ' on the order of entries in TypeListBx. If that order changes, these index tests
                ' must change with it, or a role will show another role's permissions.
                If TypeListBx.SelectedIndex = 1 Then
                    Try
                        ' Nodes.Item with a string looks a node up by its Key and returns Nothing
                        ' when no node has that key. Reading Checked from Nothing then throws, and
                        ' the empty Catch swallows it, so a missing node is skipped quietly.
                        ' Setting Checked on a node that belongs to a TreeView also raises the
                        ' tree's BeforeCheck and AfterCheck events.
                        Me.NetworkTreeVw.Nodes.Item("Settings").Checked = Menus.TechSettingsBtn
                    Catch
                    End Try

                    Try
                        ' Child nodes are reached through their parent's Nodes collection, so this
                        ' works only when NewF4T sits directly under Settings. If Settings itself
                        ' is missing, the first lookup yields Nothing and the line throws before
                        ' the child is ever searched.
                        NetworkTreeVw.Nodes.Item("Settings").Nodes.Item("NewF4T").Checked = Menus.TechF4TBtn
                    Catch
                    End Try

                    Try
                        ' A plain TreeView does not push a parent's Checked state down to its
                        ' children, which is why every child under Settings gets its own value
                        ' from its own flag. For example, TechSettingsBtn True with TechF4Btn
                        ' False leaves Settings ticked and NewF4 clear.
                        NetworkTreeVw.Nodes.Item("Settings").Nodes.Item("NewF4").Checked = Menus.TechF4Btn
                    Catch
                    End Try

                    Try
                        ' Each of these lines is independent. A lookup that fails on one child
                        ' affects only that child, and the next Try still runs.
                        NetworkTreeVw.Nodes.Item("Settings").Nodes.Item("NewPM").Checked = Menus.TechPMBtn
                    Catch
                    End Try
                    Try
                        NetworkTreeVw.Nodes.Item("Settings").Nodes.Item("EditF4T").Checked = Menus.TechEditF4TBtn
                    Catch
                    End Try

                    Try
                        NetworkTreeVw.Nodes.Item("Settings").Nodes.Item("Email").Checked = Menus.TechEmailBtn
                    Catch
                    End Try

                    Try
                        NetworkTreeVw.Nodes.Item("Settings").Nodes.Item("RemoveF4").Checked = Menus.TechRemoveF4TBtn
                    Catch
                    End Try

                    Try
                        ' The remaining NetworkTreeVw entries are top-level nodes. They are looked
                        ' up in the tree's root collection rather than under Settings.
                        NetworkTreeVw.Nodes.Item("Historical").Checked = Menus.TechTrendBtn
                    Catch
                    End Try

                    Try
                        NetworkTreeVw.Nodes.Item("WebServer").Checked = Menus.TechWebBtn
                    Catch
                    End Try

                    Try
                        ' A key lookup searches only the collection it is called on and does not
                        ' look deeper. File must therefore be a root node of NetworkTreeVw for
                        ' this line to find it.
                        NetworkTreeVw.Nodes.Item("File").Checked = Menus.TechFileBtn
                    Catch
                    End Try

                    Try
                        NetworkTreeVw.Nodes.Item("Security").Checked = Menus.TechSecureBtn
                    Catch
                    End Try

                    Try
                        NetworkTreeVw.Nodes.Item("OfflineProfile").Checked = Menus.TechOfflineProfileBtn
                    Catch
                    End Try

                    Try
                        NetworkTreeVw.Nodes.Item("Quality").Checked = Menus.TechQualityBtn
                    Catch
                    End Try

                    Try
                        ' This is the last NetworkTreeVw node in this branch. Everything after it,
                        ' down to MainCkBx, addresses DetailTreeVw.
                        NetworkTreeVw.Nodes.Item("RemotePC").Checked = Menus.TechRemotePCBtn
                    Catch
                    End Try

                    Try
                        ' DetailTreeVw is a separate tree with its own root collection. A key here
                        ' is searched only in this tree, so the same key in NetworkTreeVw would be
                        ' a different node and would be untouched.
                        DetailTreeVw.Nodes.Item("Alarms").Checked = Menus.TechAlarmBtn
                    Catch
                    End Try

                    Try
                        ' Alarms14 must be a direct child of the Alarms root node. A node with
                        ' this key placed anywhere else in the tree will not be found, because the
                        ' lookup does not search recursively.
                        DetailTreeVw.Nodes.Item("Alarms").Nodes.Item("Alarms14").Checked = Menus.TechAlarm14Btn
                    Catch
                    End Try

                    Try
                        DetailTreeVw.Nodes.Item("Alarms").Nodes.Item("Alarms58").Checked = Menus.TechAlarm58Btn
                    Catch
                    End Try

                    Try
                        ' The key string is passed exactly as written, including its trailing
                        ' space. The lookup compares the whole key while ignoring letter case, so
                        ' the node's Key must carry the same trailing space for SoakTimer and its
                        ' two children below to be updated.
                        DetailTreeVw.Nodes.Item("SoakTimer ").Checked = Menus.TechSoakBtn
                    Catch
                    End Try
                    Try
                        ' SoakAdd is reached through the same spaced parent key. If the parent
                        ' lookup fails, this line and the SoakSet line both throw and are skipped.
                        DetailTreeVw.Nodes.Item("SoakTimer ").Nodes.Item("SoakAdd").Checked = Menus.TechSoakAddBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("SoakTimer ").Nodes.Item("SoakSet").Checked = Menus.TechSoakSetBtn
                    Catch
                    End Try
                    Try
                        ' Limit1, OpenLoop and SoftwareAlarms are children of Alarms but are
                        ' assigned after the SoakTimer group. Each assignment targets a different
                        ' node, so without a check handler reacting to the changes the final ticks
                        ' do not depend on this order.
                        DetailTreeVw.Nodes.Item("Alarms").Nodes.Item("Limit1").Checked = Menus.TechLimitBtn
                    Catch
                    End Try

                    Try
                        DetailTreeVw.Nodes.Item("Alarms").Nodes.Item("OpenLoop").Checked = Menus.TechOpenLoopBtn
                    Catch
                    End Try

                    Try
                        DetailTreeVw.Nodes.Item("Alarms").Nodes.Item("SoftwareAlarms").Checked = Menus.TechSoftAlarmsBtn
                    Catch
                    End Try

                    Try
                        DetailTreeVw.Nodes.Item("Control").Checked = Menus.TechControlBtn
                    Catch
                    End Try

                    Try
                        ' Profile is set before its two children, each from its own flag, so the
                        ' parent and child states are independent of each other.
                        DetailTreeVw.Nodes.Item("Profile").Checked = Menus.TechProfileBtn
                    Catch
                    End Try
                    Try
                        ' Nodes("ViewProfile") uses the default Item property, so it performs the
                        ' same key lookup as the Nodes.Item form used on the other lines.
                        DetailTreeVw.Nodes.Item("Profile").Nodes("ViewProfile").Checked = Menus.TechViewProfileBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Profile").Nodes("EditProfile").Checked = Menus.TechEditProfileBtn
                    Catch
                    End Try

                    Try
                        DetailTreeVw.Nodes.Item("Graph").Checked = Menus.TechGraphBtn
                    Catch
                    End Try
                    Try
                        ' Tolerance is looked up under the Report root node, so it is updated only
                        ' if Report exists and holds a child with this key.
                        DetailTreeVw.Nodes.Item("Report").Nodes.Item("Tolerance").Checked = Menus.TechTolBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Tuning").Checked = Menus.TechTuneBtn
                    Catch
                    End Try

                    Try
                        DetailTreeVw.Nodes.Item("Analog").Checked = Menus.TechAnalogBtn
                    Catch
                    End Try

                    Try
                        DetailTreeVw.Nodes.Item("PidSets").Checked = Menus.TechPidSetsBtn
                    Catch
                    End Try

                    Try
                        DetailTreeVw.Nodes.Item("SaveGraph").Checked = Menus.TechSaveGraphBtn
                    Catch
                    End Try

                    Try
                        DetailTreeVw.Nodes.Item("RemoteControl").Checked = Menus.TechRemoteControlBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Database").Checked = Menus.TechDatabaseBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("DataLog").Checked = Menus.TechDataLogBtn
                    Catch
                    End Try
                    Try
                        ' DataSetup and ViewData are looked up under DataLog. With TechDataLogBtn
                        ' True and TechDataBtn False, for example, DataLog ends ticked while
                        ' DataSetup ends clear.
                        DetailTreeVw.Nodes.Item("DataLog").Nodes.Item("DataSetup").Checked = Menus.TechDataBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("DataLog").Nodes.Item("ViewData").Checked = Menus.TechDataViewBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Batch").Checked = Menus.TechBatchInfoBtn
                    Catch
                    End Try
                    Try
                        ' The three Batch children are each set from their own Tech flag. If the
                        ' Batch root is missing, all three lines throw and are skipped.
                        DetailTreeVw.Nodes.Item("Batch").Nodes.Item("BatchInput").Checked = Menus.TechBatchInputBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Batch").Nodes.Item("BatchMap").Checked = Menus.TechBatchMapBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Batch").Nodes.Item("BatchSetup").Checked = Menus.TechBatchSetupBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Diag").Checked = Menus.TechDiagBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Fast").Checked = Menus.TechFastBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Analog").Checked = Menus.TechAnalogBtn
                    Catch
                    End Try

                    Try
                        ' Report and its ViewReport and ConfigReport children are set here from
                        ' their own flags, separately from the earlier Tolerance line.
                        DetailTreeVw.Nodes.Item("Report").Checked = Menus.TechReportBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Report").Nodes.Item("ViewReport").Checked = Menus.TechViewReportBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Report").Nodes.Item("ConfigReport").Checked = Menus.TechConfigReportBtn
                    Catch
                    End Try

                    Try
                        DetailTreeVw.Nodes.Item("Batch").Checked = Menus.TechBatchInfoBtn
                    Catch
                    End Try
                    ' MainCkBx is set outside any inner Try. If this assignment throws, control
                    ' falls to the outer Catch. Assigning Checked raises the check box's
                    ' CheckedChanged event only when the value actually changes.
                    MainCkBx.Checked = Menus.TechMain

                End If

                ' Index 0 selects the Op-prefixed flags and walks the same keys as the index 1
                ' block. A node added to one branch must be added to all three, otherwise
                ' switching roles leaves that node showing the previously selected role's state.
                If TypeListBx.SelectedIndex = 0 Then
                    Try
                        ' The branches overwrite the nodes' Checked state without clearing the
                        ' trees first. Any node a branch does not assign keeps the value from
                        ' whichever role was shown last.
                        NetworkTreeVw.Nodes.Item("Settings").Checked = Menus.OpSettingsBtn
                    Catch
                    End Try

                    Try
                        NetworkTreeVw.Nodes.Item("Settings").Nodes.Item("NewF4T").Checked = Menus.OpF4TBtn
                    Catch
                    End Try

                    Try
                        NetworkTreeVw.Nodes.Item("Settings").Nodes.Item("NewF4").Checked = Menus.OpF4Btn
                    Catch
                    End Try
                    Try
                        NetworkTreeVw.Nodes.Item("Settings").Nodes.Item("NewPM").Checked = Menus.OpPMBtn
                    Catch
                    End Try
                    Try
                        NetworkTreeVw.Nodes.Item("Settings").Nodes.Item("EditF4T").Checked = Menus.OpEditF4TBtn
                    Catch
                    End Try
                    Try
                        NetworkTreeVw.Nodes.Item("Settings").Nodes.Item("Email").Checked = Menus.OpEmailBtn
                    Catch
                    End Try
                    Try
                        NetworkTreeVw.Nodes.Item("Settings").Nodes.Item("RemoveF4").Checked = Menus.OpRemoveF4TBtn
                    Catch
                    End Try
                    Try
                        ' From here the operator branch sets the top-level NetworkTreeVw nodes in
                        ' the same order as the technician branch.
                        NetworkTreeVw.Nodes.Item("Historical").Checked = Menus.OpTrendBtn
                    Catch
                    End Try

                    Try
                        NetworkTreeVw.Nodes.Item("WebServer").Checked = Menus.OpWebBtn
                    Catch
                    End Try

                    Try
                        NetworkTreeVw.Nodes.Item("File").Checked = Menus.OpFileBtn
                    Catch
                    End Try

                    Try
                        NetworkTreeVw.Nodes.Item("Security").Checked = Menus.OpSecureBtn
                    Catch
                    End Try

                    Try
                        NetworkTreeVw.Nodes.Item("OfflineProfile").Checked = Menus.OpOfflineProfileBtn
                    Catch
                    End Try

                    Try
                        NetworkTreeVw.Nodes.Item("Quality").Checked = Menus.OpQualityBtn
                    Catch
                    End Try

                    Try
                        NetworkTreeVw.Nodes.Item("RemotePC").Checked = Menus.OpRemotePCBtn
                    Catch
                    End Try

                    Try
                        ' The DetailTreeVw part of the operator branch begins here. With
                        ' OpAlarmBtn True and OpAlarm14Btn False, for example, Alarms ends ticked
                        ' and its Alarms14 child ends clear.
                        DetailTreeVw.Nodes.Item("Alarms").Checked = Menus.OpAlarmBtn
                    Catch
                    End Try

                    Try
                        DetailTreeVw.Nodes.Item("Alarms").Nodes.Item("Alarms14").Checked = Menus.OpAlarm14Btn
                    Catch
                    End Try

                    Try
                        DetailTreeVw.Nodes.Item("Alarms").Nodes.Item("Alarms58").Checked = Menus.OpAlarm58Btn
                    Catch
                    End Try

                    Try
                        ' This uses the same trailing-space key as the other branches and must
                        ' match the node's Key exactly apart from letter case.
                        DetailTreeVw.Nodes.Item("SoakTimer ").Checked = Menus.OpSoakBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("SoakTimer ").Nodes.Item("SoakAdd").Checked = Menus.OpSoakAddBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("SoakTimer ").Nodes.Item("SoakSet").Checked = Menus.OpSoakSetBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Alarms").Nodes.Item("Limit1").Checked = Menus.OpLimitBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Alarms").Nodes.Item("OpenLoop").Checked = Menus.OpOpenLoopBtn
                    Catch
                    End Try

                    Try
                        DetailTreeVw.Nodes.Item("Alarms").Nodes.Item("SoftwareAlarms").Checked = Menus.OpSoftAlarmsBtn
                    Catch
                    End Try

                    Try
                        DetailTreeVw.Nodes.Item("Control").Checked = Menus.OpControlBtn
                    Catch
                    End Try

                    Try
                        DetailTreeVw.Nodes.Item("Profile").Checked = Menus.OpProfileBtn
                    Catch
                    End Try
                    Try
                        ' The default-property form Nodes("...") performs the same key lookup as
                        ' Nodes.Item("...").
                        DetailTreeVw.Nodes.Item("Profile").Nodes("ViewProfile").Checked = Menus.OpViewProfileBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Profile").Nodes("EditProfile").Checked = Menus.OpEditProfileBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Graph").Checked = Menus.OpGraphBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Report").Nodes.Item("Tolerance").Checked = Menus.OpTolBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Tuning").Checked = Menus.OpTuneBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Analog").Checked = Menus.OpAnalogBtn
                    Catch
                    End Try

                    Try
                        DetailTreeVw.Nodes.Item("PidSets").Checked = Menus.OpPidSetsBtn
                    Catch
                    End Try

                    Try
                        DetailTreeVw.Nodes.Item("SaveGraph").Checked = Menus.OpSaveGraphBtn
                    Catch
                    End Try

                    Try
                        DetailTreeVw.Nodes.Item("RemoteControl").Checked = Menus.OpRemoteControlBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Database").Checked = Menus.OpDatabaseBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("DataLog").Checked = Menus.OpDataLogBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("DataLog").Nodes.Item("DataSetup").Checked = Menus.OpDataBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("DataLog").Nodes.Item("ViewData").Checked = Menus.OpDataViewBtn
                    Catch
                    End Try
                    Try
                        ' In this branch Report is assigned before its ViewReport and ConfigReport
                        ' children, and Tolerance was set earlier under the same parent.
                        DetailTreeVw.Nodes.Item("Report").Checked = Menus.OpReportBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Report").Nodes.Item("ViewReport").Checked = Menus.OpViewReportBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Report").Nodes.Item("ConfigReport").Checked = Menus.OpConfigReportBtn
                    Catch
                    End Try
                    Try
                        ' Batch is set first and its three children follow, each from its own Op
                        ' flag.
                        DetailTreeVw.Nodes.Item("Batch").Checked = Menus.OpBatchInfoBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Batch").Nodes.Item("BatchInput").Checked = Menus.OpBatchInputBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Batch").Nodes.Item("BatchMap").Checked = Menus.OpBatchMapBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Batch").Nodes.Item("BatchSetup").Checked = Menus.OpBatchSetupBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Diag").Checked = Menus.OpDiagBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Fast").Checked = Menus.OpFastBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Analog").Checked = Menus.OpAnalogBtn
                    Catch
                    End Try

                    ' MainCkBx takes the OpMain flag. As in the other branches, a failure here is
                    ' caught only by the outer Try.
                    MainCkBx.Checked = Menus.OpMain
                End If

                ' Index 2 selects the Sup-prefixed flags. These are separate If blocks rather than
                ' ElseIf, so SelectedIndex is read again for this test even after an earlier
                ' branch has run.
                If TypeListBx.SelectedIndex = 2 Then
                    Try
                        ' If NetworkTreeVw has no Settings node, each of the seven Settings lines
                        ' in this branch throws once and is skipped, while every other line still
                        ' runs.
                        NetworkTreeVw.Nodes.Item("Settings").Checked = Menus.SupSettingsBtn
                    Catch
                    End Try

                    Try
                        NetworkTreeVw.Nodes.Item("Settings").Nodes.Item("NewF4T").Checked = Menus.SupF4TBtn
                    Catch
                    End Try

                    Try
                        NetworkTreeVw.Nodes.Item("Settings").Nodes.Item("NewF4").Checked = Menus.SupF4Btn
                    Catch
                    End Try
                    Try
                        NetworkTreeVw.Nodes.Item("Settings").Nodes.Item("NewPM").Checked = Menus.SupPMBtn
                    Catch
                    End Try
                    Try
                        NetworkTreeVw.Nodes.Item("Settings").Nodes.Item("EditF4T").Checked = Menus.SupEditF4TBtn
                    Catch
                    End Try
                    Try
                        NetworkTreeVw.Nodes.Item("Settings").Nodes.Item("Email").Checked = Menus.SupEmailBtn
                    Catch
                    End Try
                    Try
                        NetworkTreeVw.Nodes.Item("Settings").Nodes.Item("RemoveF4").Checked = Menus.SupRemoveF4TBtn
                    Catch
                    End Try
                    Try
                        ' The top-level NetworkTreeVw nodes follow, each looked up directly in the
                        ' tree's root collection.
                        NetworkTreeVw.Nodes.Item("Historical").Checked = Menus.SupTrendBtn
                    Catch
                    End Try

                    Try
                        NetworkTreeVw.Nodes.Item("WebServer").Checked = Menus.SupWebBtn
                    Catch
                    End Try

                    Try
                        NetworkTreeVw.Nodes.Item("File").Checked = Menus.SupFileBtn
                    Catch
                    End Try

                    Try
                        NetworkTreeVw.Nodes.Item("Security").Checked = Menus.SupSecureBtn
                    Catch
                    End Try

                    Try
                        NetworkTreeVw.Nodes.Item("OfflineProfile").Checked = Menus.SupOfflineProfileBtn
                    Catch
                    End Try

                    Try
                        NetworkTreeVw.Nodes.Item("Quality").Checked = Menus.SupQualityBtn
                    Catch
                    End Try

                    Try
                        NetworkTreeVw.Nodes.Item("RemotePC").Checked = Menus.SupRemotePCBtn
                    Catch
                    End Try

                    Try
                        ' The DetailTreeVw part of the supervisor branch starts here and follows
                        ' the same key order as the operator branch.
                        DetailTreeVw.Nodes.Item("Alarms").Checked = Menus.SupAlarmBtn
                    Catch
                    End Try

                    Try
                        DetailTreeVw.Nodes.Item("Alarms").Nodes.Item("Alarms14").Checked = Menus.SupAlarm14Btn
                    Catch
                    End Try

                    Try
                        DetailTreeVw.Nodes.Item("Alarms").Nodes.Item("Alarms58").Checked = Menus.SupAlarm58Btn
                    Catch
                    End Try

                    Try
                        ' This is the same spaced SoakTimer key. SoakAdd and SoakSet below depend
                        ' on this parent lookup succeeding.
                        DetailTreeVw.Nodes.Item("SoakTimer ").Checked = Menus.SupSoakBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("SoakTimer ").Nodes.Item("SoakAdd").Checked = Menus.SupSoakAddBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("SoakTimer ").Nodes.Item("SoakSet").Checked = Menus.SupSoakSetBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Alarms").Nodes.Item("Limit1").Checked = Menus.SupLimitBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Alarms").Nodes.Item("OpenLoop").Checked = Menus.SupOpenLoopBtn
                    Catch
                    End Try

                    Try
                        DetailTreeVw.Nodes.Item("Alarms").Nodes.Item("SoftwareAlarms").Checked = Menus.SupSoftAlarmsBtn
                    Catch
                    End Try

                    Try
                        DetailTreeVw.Nodes.Item("Control").Checked = Menus.SupControlBtn
                    Catch
                    End Try

                    Try
                        ' Profile, ViewProfile and EditProfile each take their own Sup flag, so a
                        ' supervisor can have the parent ticked and either child clear.
                        DetailTreeVw.Nodes.Item("Profile").Checked = Menus.SupProfileBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Profile").Nodes("ViewProfile").Checked = Menus.SupViewProfileBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Profile").Nodes("EditProfile").Checked = Menus.SupEditProfileBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Graph").Checked = Menus.SupGraphBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Report").Nodes.Item("Tolerance").Checked = Menus.SupTolBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Tuning").Checked = Menus.SupTuneBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Analog").Checked = Menus.SupAnalogBtn
                    Catch
                    End Try

                    Try
                        DetailTreeVw.Nodes.Item("PidSets").Checked = Menus.SupPidSetsBtn
                    Catch
                    End Try

                    Try
                        DetailTreeVw.Nodes.Item("SaveGraph").Checked = Menus.SupSaveGraphBtn
                    Catch
                    End Try

                    Try
                        DetailTreeVw.Nodes.Item("RemoteControl").Checked = Menus.SupRemoteControlBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Database").Checked = Menus.SupDatabaseBtn
                    Catch
                    End Try
                    Try
                        ' DataLog is set before its DataSetup and ViewData children, each from its
                        ' own flag.
                        DetailTreeVw.Nodes.Item("DataLog").Checked = Menus.SupDataLogBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("DataLog").Nodes.Item("DataSetup").Checked = Menus.SupDataBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("DataLog").Nodes.Item("ViewData").Checked = Menus.SupDataViewBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Report").Checked = Menus.SupReportBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Report").Nodes.Item("ViewReport").Checked = Menus.SupViewReportBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Report").Nodes.Item("ConfigReport").Checked = Menus.SupConfigReportBtn
                    Catch
                    End Try
                    Try
                        ' The Batch root is followed by its BatchInput, BatchMap and BatchSetup
                        ' children. A missing root makes all three child lines throw and be
                        ' skipped.
                        DetailTreeVw.Nodes.Item("Batch").Checked = Menus.SupBatchInfoBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Batch").Nodes.Item("BatchInput").Checked = Menus.SupBatchInputBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Batch").Nodes.Item("BatchMap").Checked = Menus.SupBatchMapBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Batch").Nodes.Item("BatchSetup").Checked = Menus.SupBatchSetupBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Diag").Checked = Menus.SupDiagBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Fast").Checked = Menus.SupFastBtn
                    Catch
                    End Try
                    Try
                        DetailTreeVw.Nodes.Item("Analog").Checked = Menus.SupAnalogBtn
                    Catch
                    End Try

                    ' MainCkBx takes SupMain last. After this line the handler ends, and an
                    ' exception thrown here is absorbed silently by the outer Catch.
                    MainCkBx.Checked = Menus.SupMain

                End If

            Catch
            End Try
        End If

    End Sub
End Class
