' Fills the security settings window when it first loads. On OS versions other than 6.1, and only
' when Menus.DisplayScale is not True, it rescales the form, both tree views and two group boxes
' through rs. It then copies the stored settings in MainStartup.Menus into check boxes, text boxes
' and combo boxes, putting defaults in place of empty or zero numbers. Next it lists users from
' MainStartup.UserTable in the grid, decrypting each field, and ticks nodes in NetworkTreeVw and
' DetailTreeVw to match the per-feature flags in Menus. Data moves only from MainStartup into the
' controls; nothing here writes back, and the return button only hides the window.
Partial Public Class Security1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every step sits inside one outer Try whose Catch discards the error. An exception not
    ''' handled by an inner block, such as SelectedIndex = 0 on an empty list, drops all later steps
    ''' with no message, and the form opens partly filled.
    ''' </summary>
    Private Sub Security1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try


            ' Try to detect platform, if not XP or Windows 7
            '---------------------------------------------------
            Dim ver As Version = Environment.OSVersion.Version

            ' Scaling runs only when the version is not 6.1 (Windows 7) and Menus.DisplayScale is
            ' not True. On 6.1, or with DisplayScale set, the form keeps its designed size.
            If Not ((ver.Major = 6 And ver.Minor = 1) Or MainStartup.Menus.DisplayScale = True) Then


                ' rs works on the form before the new size is assigned, so every rs call in this
                ' block still sees the designed dimensions.
                rs.FindAllControls(Me)

                'Resize form after scalling
                Dim Var_Size As Drawing.Size = Me.Size
                Dim new_size As Drawing.Size
                ' Width and height are scaled by separate factors, and CInt rounds each to the
                ' nearest integer with halves going to the even value. An 800 x 600 form with
                ' widthScale 1.25 and heightScale 1.5 becomes 1000 x 900, and a width of 801 at
                ' 1.5 gives 1201.5, which rounds to 1202.
                new_size = New Drawing.Size(
                                            CInt(Var_Size.Width * MainStartup.widthScale),
                                            CInt(Me.Height * MainStartup.heightScale))


                ' The form's current Width and Height are passed as the old size. That holds only
                ' because Me.Size is not changed until the end of this block.
                rs.ResizeAllControls(Me, Me.Width, Me.Height, new_size)
                'Resize the items in treeview
                'Need to first find all controls
                'Then resize.
                'Next resize the items in treeview.
                rs.ScaleTreeItems(NetworkTreeVw, MainStartup.fontScale, NetworkTreeVw.Font)
                rs.ScaleTreeItems(DetailTreeVw, MainStartup.fontScale, DetailTreeVw.Font)

                ' Each group box is scanned and resized on its own after the form pass, with fixed
                ' numeric arguments rather than its current size.
                rs.FindAllControls(RoleGpBx)
                rs.ResizeAllGroupBoxControls(RoleGpBx, 400, 462)

                rs.FindAllControls(SystemGpBx)
                rs.ResizeAllGroupBoxControls(SystemGpBx, 602, 537)
                'This actually resizes the form 
                'It is done last so all items are perfectly sized
                Me.Size = new_size
            End If

            ' A couple of admin properties must be set up at this point
            PinEnableCkBx.Checked = MainStartup.Menus.UserPINCkBx
            PWExpireCxBx.Checked = MainStartup.Menus.UserTimeCkBx ' UserTime flag enables the passwords to expire.
            ExpDaysTxBx.Text = MainStartup.Menus.UserDays
            AutoLogoutCkBx.Checked = MainStartup.Menus.AutoLogoutCkBx
            AutoLogoutTimeTxBx.Text = MainStartup.Menus.AutoLogoutTime

            DigitalSigCkBx.Checked = MainStartup.Menus.DigitalSigCkBx ' Users digital signature
            LockOutTimeTxBx.Text = MainStartup.Menus.LockOutTime
            AuditEnableCkBx.Checked = MainStartup.Menus.AuditEnableCkBx
            AuditCommentCkBx.Checked = MainStartup.Menus.AuditCommentCkBx
            ReAuthenticationCkBx.Checked = MainStartup.Menus.ReAuthenticationCkBx
            HideMenuCkBx.Checked = MainStartup.Menus.HideMenuCkBx
            NetworkTreeVw.LabelEdit = False
            DetailTreeVw.LabelEdit = False

            ' An empty stored choice selects the first entry. Otherwise the stored text is matched
            ' through SelectedItem, so it must equal one of the listed items to appear selected.
            If MainStartup.Menus.AutoLoginCmbBx = "" Then
                AutoLoginCmbBx.SelectedIndex = 0
            Else
                AutoLoginCmbBx.SelectedItem = MainStartup.Menus.AutoLoginCmbBx
            End If

            ' Defaults replace only the exact strings "" and "0". A stored "0" shows as 90 days,
            ' but "00" or " 0" is kept as is.
            If ExpDaysTxBx.Text = "" Or ExpDaysTxBx.Text = "0" Then
                ExpDaysTxBx.Text = "90"
            End If

            ' Auto-logout and lockout times fall back to 30 by the same exact-string test.
            If AutoLogoutTimeTxBx.Text = "" Or AutoLogoutTimeTxBx.Text = "0" Then
                AutoLogoutTimeTxBx.Text = "30"
            End If

            If LockOutTimeTxBx.Text = "" Or LockOutTimeTxBx.Text = "0" Then
                LockOutTimeTxBx.Text = "30"
            End If

            ' The PIN check box is read again from Menus.UserPINCkBx just before PIN visibility is
            ' derived from it, so the PIN label and box show only when that flag is True.
            PinEnableCkBx.Checked = MainStartup.Menus.UserPINCkBx

            If PinEnableCkBx.Checked = True Then
                PinLbl.Visible = True
                PinTxBx.Visible = True
            Else
                PinLbl.Visible = False
                PinTxBx.Visible = False
            End If
            PWExpireCxBx.Checked = MainStartup.Menus.UserTimeCkBx ' UserTime flag enables the passwords to expire.

            Try
                ' Rows whose decrypted FullName is empty are left out. Each shown row holds full
                ' name, user name and role in that column order, all decrypted. An exception on
                ' any row shows its message and ends the loop; rows already added stay, and the
                ' rest of the load goes on.
                For Each userRow As DataRow In MainStartup.UserTable.Rows
                    ' Decrypt and pass it to the grid.
                    '-------------------------------

                    If User.Decrypt(userRow.Item("FullName").ToString) <> "" Then
                        UsersDataGridView.Rows.Add(
                            User.Decrypt(userRow.Item("FullName")),
                            User.Decrypt(userRow.Item("UserName")),
                            User.Decrypt(userRow.Item("Role")))
                    End If
                Next

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try


            ' These SelectedIndex = 0 assignments throw if the list is empty. That error reaches
            ' the outer Catch and skips every tree node step below.
            RoleCmboBx.SelectedIndex = 0
            Me.TopMost = True
            TypeListBx.SelectedIndex = 0
            'Settings Node
            '-------------------------------
            Try
                ' Settings
                If Me.NetworkTreeVw.Nodes(Key:="Settings") IsNot Nothing Then
                    ' Each node assignment has its own Try with an empty Catch, so a missing node
                    ' skips only that one flag. A key that is not present returns Nothing; the
                    ' IsNot Nothing test guards the last lookup, while a missing "Settings" parent
                    ' throws on .Nodes and is swallowed.
                    NetworkTreeVw.Nodes.Item(Key:="Settings").Checked = MainStartup.Menus.OpSettingsBtn
                End If
            Catch
            End Try

            '----------------------------
            Try
                ' Settings
                If Me.NetworkTreeVw.Nodes("Settings").Nodes(Key:="NewF4T") IsNot Nothing Then
                    ' These child keys are looked up only in the Settings node's own Nodes
                    ' collection, so the nodes must sit directly under Settings to be found.
                    NetworkTreeVw.Nodes("Settings").Nodes.Item(Key:="NewF4T").Checked = MainStartup.Menus.OpF4TBtn
                End If
            Catch
            End Try

            Try
                ' Settings    
                If Me.NetworkTreeVw.Nodes("Settings").Nodes(Key:="NewF4") IsNot Nothing Then
                    NetworkTreeVw.Nodes("Settings").Nodes.Item(Key:="NewF4").Checked = MainStartup.Menus.OpF4Btn
                End If
            Catch
            End Try

            Try
                ' Settings
                If Me.NetworkTreeVw.Nodes("Settings").Nodes(Key:="EditF4T") IsNot Nothing Then
                    NetworkTreeVw.Nodes("Settings").Nodes.Item(Key:="EditF4T").Checked = MainStartup.Menus.OpEditF4TBtn
                End If
            Catch
            End Try

            Try
                ' Settings
                If Me.NetworkTreeVw.Nodes("Settings").Nodes(Key:="AddD4T") IsNot Nothing Then
                    NetworkTreeVw.Nodes("Settings").Nodes.Item(Key:="AddD4T").Checked = MainStartup.Menus.OpAddD4TBtn
                End If
            Catch
            End Try

            Try
                ' Settings
                If Me.NetworkTreeVw.Nodes("Settings").Nodes(Key:="EditD4T") IsNot Nothing Then
                    NetworkTreeVw.Nodes("Settings").Nodes.Item(Key:="EditD4T").Checked = MainStartup.Menus.OpEditD4TBtn
                End If
            Catch
            End Try

            Try
                ' Settings
                If Me.NetworkTreeVw.Nodes("Settings").Nodes(Key:="NewPM") IsNot Nothing Then
                    NetworkTreeVw.Nodes("Settings").Nodes.Item(Key:="NewPM").Checked = MainStartup.Menus.OpPMBtn
                End If
            Catch
            End Try

            Try
                ' Settings
                If Me.NetworkTreeVw.Nodes("Settings").Nodes(Key:="Email") IsNot Nothing Then
                    NetworkTreeVw.Nodes("Settings").Nodes.Item(Key:="Email").Checked = MainStartup.Menus.OpEmailBtn
                End If
            Catch
            End Try

            Try
                ' Settings
                If Me.NetworkTreeVw.Nodes("Settings").Nodes(Key:="RemoveF4") IsNot Nothing Then
                    NetworkTreeVw.Nodes("Settings").Nodes.Item(Key:="RemoveF4").Checked = MainStartup.Menus.OpRemoveF4TBtn
                End If
            Catch
            End Try

            'Historical Node
            '-------------------------------
            Try
                ' Historical
                If Me.NetworkTreeVw.Nodes(Key:="Historical") IsNot Nothing Then
                    NetworkTreeVw.Nodes.Item(Key:="Historical").Checked = MainStartup.Menus.OpTrendBtn
                End If
            Catch
            End Try
            '-------------------------------
            'WebServer

            Try
                If Me.NetworkTreeVw.Nodes(Key:="WebServer") IsNot Nothing Then
                    NetworkTreeVw.Nodes.Item(Key:="WebServer").Checked = MainStartup.Menus.OpWebBtn
                End If
            Catch
            End Try

            Try
                ' Unlike the Settings blocks, these lookups have no Nothing test. A missing node
                ' raises a null reference exception that the empty Catch absorbs, with the same
                ' result: the flag is skipped.
                NetworkTreeVw.Nodes("File").Checked = MainStartup.Menus.OpFileBtn
            Catch
            End Try


            Try
                NetworkTreeVw.Nodes("Quality").Checked = MainStartup.Menus.OpQualityBtn
            Catch e1 As Exception

            End Try


            Try
                NetworkTreeVw.Nodes("RemotePC").Checked = MainStartup.Menus.OpRemotePCBtn
            Catch e1 As Exception

            End Try

            Try
                NetworkTreeVw.Nodes("Security").Checked = MainStartup.Menus.OpSecureBtn
            Catch e1 As Exception
            End Try
            Try
                NetworkTreeVw.Nodes("OfflineProfile").Checked = MainStartup.Menus.OpOfflineProfileBtn
            Catch e1 As Exception
            End Try


            Try
                ' Alarms
                DetailTreeVw.Nodes("Alarms").Checked = MainStartup.Menus.OpAlarmBtn
            Catch e1 As Exception

            End Try

            Try
                ' Setting a parent's Checked does not by itself change its children in a TreeView,
                ' so each child here is assigned from its own flag.
                DetailTreeVw.Nodes("Alarms").Nodes("Alarms14").Checked = MainStartup.Menus.OpAlarm14Btn

            Catch e1 As Exception

            End Try

            Try
                DetailTreeVw.Nodes("Alarms").Nodes("Alarms58").Checked = MainStartup.Menus.OpAlarm58Btn

            Catch e1 As Exception

            End Try

            Try
                ' Limit Bar
                If IsNothing(DetailTreeVw.Nodes("Alarms").Nodes("Limit1")) = False Then
                    ' Limit1 here and OpenLoop further down both take OpLimitBtn, so one stored
                    ' flag ticks both nodes.
                    DetailTreeVw.Nodes("Alarms").Nodes("Limit1").Checked = MainStartup.Menus.OpLimitBtn
                End If

            Catch e1 As Exception

            End Try

            ' The parent key is "SoakTimer " with a trailing space. The node's Name must carry
            ' that space for these three lookups to find it; otherwise each assignment is skipped
            ' silently.
            Try
                ' Soak
                DetailTreeVw.Nodes("SoakTimer ").Nodes("SoakAdd").Checked = MainStartup.Menus.OpSoakAddBtn
            Catch e1 As Exception

            End Try

            Try
                ' Soak
                DetailTreeVw.Nodes("SoakTimer ").Nodes("SoakSet").Checked = MainStartup.Menus.OpSoakSetBtn
            Catch e1 As Exception

            End Try

            ' Here the Soak parent is assigned after its two children, the reverse of the Alarms
            ' order above.
            Try
                ' Soak
                DetailTreeVw.Nodes("SoakTimer ").Checked = MainStartup.Menus.OpSoakBtn
            Catch e1 As Exception

            End Try

            Try
                ' Open Loop Fix Memo167
                If IsNothing(DetailTreeVw.Nodes("Alarms").Nodes("OpenLoop")) = False Then
                    DetailTreeVw.Nodes("Alarms").Nodes("OpenLoop").Checked = MainStartup.Menus.OpLimitBtn
                End If

            Catch e1 As Exception

            End Try

            Try
                DetailTreeVw.Nodes("Control").Checked = MainStartup.Menus.OpControlBtn
            Catch e1 As Exception

            End Try

            Try
                DetailTreeVw.Nodes("Profile").Checked = MainStartup.Menus.OpProfileBtn
            Catch e1 As Exception

            End Try

            Try
                DetailTreeVw.Nodes("Profile").Nodes("ViewProfile").Checked = MainStartup.Menus.OpViewProfileBtn
            Catch e1 As Exception

            End Try
            Try
                DetailTreeVw.Nodes("Profile").Nodes("EditProfile").Checked = MainStartup.Menus.OpEditProfileBtn
            Catch e1 As Exception

            End Try

            Try
                DetailTreeVw.Nodes("Graph").Checked = MainStartup.Menus.OpGraphBtn
            Catch e1 As Exception

            End Try
            Try
                DetailTreeVw.Nodes("Report").Nodes("Tolerance").Checked = MainStartup.Menus.OpTolBtn
            Catch e1 As Exception

            End Try
            Try
                ' Tuning
                DetailTreeVw.Nodes("Tuning").Checked = MainStartup.Menus.OpTuneBtn
            Catch e1 As Exception

            End Try

            Try
                'pidsets
                DetailTreeVw.Nodes("PidSets").Checked = MainStartup.Menus.OpPidSetsBtn

            Catch e1 As Exception

            End Try

            Try
                ' SaveGraph is assigned from OpSaveGraphBtn here and again further down, each time
                ' from the same flag.
                DetailTreeVw.Nodes("SaveGraph").Checked = MainStartup.Menus.OpSaveGraphBtn

            Catch e1 As Exception

            End Try

            Try
                ' MainCkBx is a plain check box, not a tree node. It is set again from the same
                ' flag at the end of the load.
                MainCkBx.Checked = MainStartup.Menus.OpMain


            Catch e1 As Exception

            End Try

            Try

                DetailTreeVw.Nodes("RemoteControl").Checked = MainStartup.Menus.OpRemoteControlBtn


            Catch e1 As Exception

            End Try


            Try
                ' Data Log
                DetailTreeVw.Nodes("DataLog").Checked = MainStartup.Menus.OpDataLogBtn

            Catch e1 As Exception

            End Try

            Try
                DetailTreeVw.Nodes("Database").Checked = MainStartup.Menus.OpDatabaseBtn


            Catch e1 As Exception

            End Try

            Try
                ' Data Log
                DetailTreeVw.Nodes("DataLog").Nodes("DataSetup").Checked = MainStartup.Menus.OpDataBtn

            Catch e1 As Exception

            End Try

            Try
                ' Data View
                DetailTreeVw.Nodes("DataLog").Nodes("ViewData").Checked = MainStartup.Menus.OpDataViewBtn

            Catch e1 As Exception

            End Try

            Try
                ' Reports
                DetailTreeVw.Nodes("Report").Checked = MainStartup.Menus.OpReportBtn

            Catch e1 As Exception

            End Try

            Try
                ' Reports
                DetailTreeVw.Nodes("Report").Nodes("ViewReport").Checked = MainStartup.Menus.OpViewReportBtn

            Catch e1 As Exception

            End Try
            Try
                ' Reports
                DetailTreeVw.Nodes("Report").Nodes("ConfigReport").Checked = MainStartup.Menus.OpConfigReportBtn

            Catch e1 As Exception

            End Try
            Try
                ' PID5 Memo167
                DetailTreeVw.Nodes("SaveGraph").Checked = MainStartup.Menus.OpSaveGraphBtn
            Catch e1 As Exception

            End Try
            Try

                ' The Batch parent and its three children each take their own flag. If the Batch
                ' node is missing, all four blocks fall through to their Catch.
                DetailTreeVw.Nodes("Batch").Checked = MainStartup.Menus.OpBatchInfoBtn
            Catch e1 As Exception

            End Try
            Try
                DetailTreeVw.Nodes("Batch").Nodes("BatchInput").Checked = MainStartup.Menus.OpBatchInputBtn
            Catch e1 As Exception

            End Try
            Try

                DetailTreeVw.Nodes("Batch").Nodes("BatchMap").Checked = MainStartup.Menus.OpBatchMapBtn
            Catch e1 As Exception

            End Try
            Try

                DetailTreeVw.Nodes("Batch").Nodes("BatchSetup").Checked = MainStartup.Menus.OpBatchSetupBtn
            Catch e1 As Exception

            End Try
            Try
                'Diag
                DetailTreeVw.Nodes("Diag").Checked = MainStartup.Menus.OpDiagBtn
            Catch e1 As Exception

            End Try


            Try
                ' Fast Timer
                DetailTreeVw.Nodes("Fast").Checked = MainStartup.Menus.OpFastBtn
            Catch e1 As Exception
            End Try

            Try
                ' Analog Detail
                DetailTreeVw.Nodes("Analog").Checked = MainStartup.Menus.OpAnalogBtn
            Catch e1 As Exception
            End Try

            Try
                MainCkBx.Checked = MainStartup.Menus.OpMain

            Catch e1 As Exception
            End Try


        Catch
        End Try

        ' IsLoaded is set after the outer Try, so it becomes True even when loading stopped early
        ' on an error.
        IsLoaded = True


    End Sub

    Private Sub RtnBtn_Click(sender As Object, e As EventArgs)

        ' The window is hidden rather than closed, so the instance and any changes in its controls
        ' stay in memory. Load fires only before a form is first shown, so showing it again does
        ' not reload the values from Menus.
        Me.Visible = False

    End Sub

End Class
