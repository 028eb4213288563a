' Handles two controls of the profile editor form. Typing in the profile name box first passes the
' form's shared setup, alarm, logging and profile objects, along with the form itself, to
' SelectForm.Used. When the temporary setup's F4 channel number is nonzero and below 10, it then
' cuts the name down to commas, ASCII letters and digits, upper-cases it and puts the caret back.
' The view button opens the numbered profile viewer that matches the active main control's name,
' then copies the editor list's selected position into the Profile1 list. Both handlers do nothing
' until IsLoaded is set, and both discard any exception they meet.
Imports System
Imports System.IO.Ports
Imports System.Data
Imports AxMBAXPLib
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports System.Math
Imports Profile.Utility.Globals
Imports Profile.Utility.Profile1
Imports Nancy
Imports Nancy.Hosting.Self
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports System.Drawing.Drawing2D
Imports System.Net.Http
Imports System.Net.Http.Headers

Partial Public Class ProfileEditor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Assigning Text below raises TextChanged again, so this handler also runs on its own edits.
    ''' The nested run gets text that is already filtered, so its filter and upper-casing find
    ''' nothing left to change. Its caret move is then overridden by this run's Select, which comes
    ''' last.
    ''' </summary>
    Private Sub ProfileNameTxBx_TextChanged(sender As Object, e As EventArgs) Handles ProfileNameTxBx.TextChanged
        If IsLoaded Then
            ' Called on every text change once loaded, before and regardless of the filter. The
            ' filter below reads SetupInfoTemp only after this call returns.
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, Me, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            ' Any exception from SetupInfoTemp or the text edits is swallowed, and the box keeps
            ' whatever text it had when the exception occurred.
            Try
                If Not SetupInfoTemp Is Nothing Then
                    ' The test admits any nonzero value below 10, negatives included. A value of
                    ' 0, or of 10 or more, leaves the name exactly as typed.
                    If SetupInfoTemp.F4ChannelNumber <> 0 And SetupInfoTemp.F4ChannelNumber < 10 Then
                        ' Counts the kept characters that sit before the caret, which is where the
                        ' caret belongs in the filtered text. Example: in "ab-c" with the caret
                        ' after the hyphen, SelectionStart is 3, so the prefix is "ab-". That
                        ' filters to "ab", giving a caret of 2, between B and C of "ABC". Commas
                        ' survive the filter, while spaces, hyphens, underscores and non-ASCII
                        ' letters are dropped.
                        Dim caret As Integer = Regex.Replace(ProfileNameTxBx.Text.Substring(0, ProfileNameTxBx.SelectionStart), "[^,A-Za-z0-9]", "").Length
                        ' Must use the same pattern as the caret count above; if the two differ,
                        ' the restored caret lands in the wrong place.
                        ProfileNameTxBx.Text = Regex.Replace(ProfileNameTxBx.Text, "[^,A-Za-z0-9]", "")
                        ' Only ASCII letters remain at this point, so upper-casing keeps the
                        ' length and the caret count still matches.
                        ProfileNameTxBx.Text = ProfileNameTxBx.Text.ToUpper()
                        ' Assigning Text moves the caret to the start. Putting it back where it
                        ' was, less any removed characters before it, lets typing continue where
                        ' the user left off.
                        ProfileNameTxBx.Select(caret, 0)
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The viewer shown depends only on ControlMain.Name; the list box affects only the selection
    ''' copied afterwards.
    ''' </summary>
    Private Sub ViewProfileBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewProfileBtn.Click
        Try
            If IsLoaded Then
                ' Names "ControlMain1" through "ControlMain50" map one to one onto IProfile1_1
                ' through IProfile1_50, each captioned "Profile Viewer" plus the same number. For
                ' example, "ControlMain7" shows IProfile1_7 titled "Profile Viewer 7". Supporting
                ' another main control needs both a new case here and a matching viewer.
                Select Case ControlMain.Name
                    Case "ControlMain1"
                        IProfile1_1.Text = "Profile Viewer 1"
                        IProfile1_1.Show()
                    Case "ControlMain2"
                        IProfile1_2.Text = "Profile Viewer 2"
                        IProfile1_2.Show()
                    Case "ControlMain3"
                        IProfile1_3.Text = "Profile Viewer 3"
                        IProfile1_3.Show()
                    Case "ControlMain4"
                        IProfile1_4.Text = "Profile Viewer 4"
                        IProfile1_4.Show()
                    Case "ControlMain5"
                        IProfile1_5.Text = "Profile Viewer 5"
                        IProfile1_5.Show()
                    Case "ControlMain6"
                        IProfile1_6.Text = "Profile Viewer 6"
                        IProfile1_6.Show()
                    Case "ControlMain7"
                        IProfile1_7.Text = "Profile Viewer 7"
                        IProfile1_7.Show()
                    Case "ControlMain8"
                        IProfile1_8.Text = "Profile Viewer 8"
                        IProfile1_8.Show()
                    Case "ControlMain9"
                        IProfile1_9.Text = "Profile Viewer 9"
                        IProfile1_9.Show()
                    Case "ControlMain10"
                        IProfile1_10.Text = "Profile Viewer 10"
                        IProfile1_10.Show()
                    Case "ControlMain11"
                        IProfile1_11.Text = "Profile Viewer 11"
                        IProfile1_11.Show()
                    Case "ControlMain12"
                        IProfile1_12.Text = "Profile Viewer 12"
                        IProfile1_12.Show()
                    Case "ControlMain13"
                        IProfile1_13.Text = "Profile Viewer 13"
                        IProfile1_13.Show()
                    Case "ControlMain14"
                        IProfile1_14.Text = "Profile Viewer 14"
                        IProfile1_14.Show()
                    Case "ControlMain15"
                        IProfile1_15.Text = "Profile Viewer 15"
                        IProfile1_15.Show()
                    Case "ControlMain16"
                        IProfile1_16.Text = "Profile Viewer 16"
                        IProfile1_16.Show()
                    Case "ControlMain17"
                        IProfile1_17.Text = "Profile Viewer 17"
                        IProfile1_17.Show()
                    Case "ControlMain18"
                        IProfile1_18.Text = "Profile Viewer 18"
                        IProfile1_18.Show()
                    Case "ControlMain19"
                        IProfile1_19.Text = "Profile Viewer 19"
                        IProfile1_19.Show()
                    Case "ControlMain20"
                        IProfile1_20.Text = "Profile Viewer 20"
                        IProfile1_20.Show()
                    Case "ControlMain21"
                        IProfile1_21.Text = "Profile Viewer 21"
                        IProfile1_21.Show()
                    Case "ControlMain22"
                        IProfile1_22.Text = "Profile Viewer 22"
                        IProfile1_22.Show()
                    Case "ControlMain23"
                        IProfile1_23.Text = "Profile Viewer 23"
                        IProfile1_23.Show()
                    Case "ControlMain24"
                        IProfile1_24.Text = "Profile Viewer 24"
                        IProfile1_24.Show()
                    Case "ControlMain25"
                        IProfile1_25.Text = "Profile Viewer 25"
                        IProfile1_25.Show()
                    Case "ControlMain26"
                        IProfile1_26.Text = "Profile Viewer 26"
                        IProfile1_26.Show()
                    Case "ControlMain27"
                        IProfile1_27.Text = "Profile Viewer 27"
                        IProfile1_27.Show()
                    Case "ControlMain28"
                        IProfile1_28.Text = "Profile Viewer 28"
                        IProfile1_28.Show()
                    Case "ControlMain29"
                        IProfile1_29.Text = "Profile Viewer 29"
                        IProfile1_29.Show()
                    Case "ControlMain30"
                        IProfile1_30.Text = "Profile Viewer 30"
                        IProfile1_30.Show()
                    Case "ControlMain31"
                        IProfile1_31.Text = "Profile Viewer 31"
                        IProfile1_31.Show()
                    Case "ControlMain32"
                        IProfile1_32.Text = "Profile Viewer 32"
                        IProfile1_32.Show()
                    Case "ControlMain33"
                        IProfile1_33.Text = "Profile Viewer 33"
                        IProfile1_33.Show()
                    Case "ControlMain34"
                        IProfile1_34.Text = "Profile Viewer 34"
                        IProfile1_34.Show()
                    Case "ControlMain35"
                        IProfile1_35.Text = "Profile Viewer 35"
                        IProfile1_35.Show()
                    Case "ControlMain36"
                        IProfile1_36.Text = "Profile Viewer 36"
                        IProfile1_36.Show()
                    Case "ControlMain37"
                        IProfile1_37.Text = "Profile Viewer 37"
                        IProfile1_37.Show()
                    Case "ControlMain38"
                        IProfile1_38.Text = "Profile Viewer 38"
                        IProfile1_38.Show()
                    Case "ControlMain39"
                        IProfile1_39.Text = "Profile Viewer 39"
                        IProfile1_39.Show()
                    Case "ControlMain40"
                        IProfile1_40.Text = "Profile Viewer 40"
                        IProfile1_40.Show()
                    Case "ControlMain41"
                        IProfile1_41.Text = "Profile Viewer 41"
                        IProfile1_41.Show()
                    Case "ControlMain42"
                        IProfile1_42.Text = "Profile Viewer 42"
                        IProfile1_42.Show()
                    Case "ControlMain43"
                        IProfile1_43.Text = "Profile Viewer 43"
                        IProfile1_43.Show()
                    Case "ControlMain44"
                        IProfile1_44.Text = "Profile Viewer 44"
                        IProfile1_44.Show()
                    Case "ControlMain45"
                        IProfile1_45.Text = "Profile Viewer 45"
                        IProfile1_45.Show()
                    Case "ControlMain46"
                        IProfile1_46.Text = "Profile Viewer 46"
                        IProfile1_46.Show()
                    Case "ControlMain47"
                        IProfile1_47.Text = "Profile Viewer 47"
                        IProfile1_47.Show()
                    Case "ControlMain48"
                        IProfile1_48.Text = "Profile Viewer 48"
                        IProfile1_48.Show()
                    Case "ControlMain49"
                        IProfile1_49.Text = "Profile Viewer 49"
                        IProfile1_49.Show()
                    Case "ControlMain50"
                        IProfile1_50.Text = "Profile Viewer 50"
                        IProfile1_50.Show()
                    ' The offline main control shows no viewer, and neither does any name not
                    ' listed above. Both still go on to the selection copy below.
                    Case "ControlMainOffLine"
                End Select
                ' VB's And evaluates all three conditions even when an earlier one is false. The
                ' copy runs only when the editor list has a selection, that selection is not
                ' NoString, and Profile1's list holds at least one item.
                If Not ProfileLstBx.SelectedIndex = -1 And ProfileLstBx.SelectedItem <> NoString And Profile1.ProfileListBx.Items.Count > 0 Then
                    ' Copies the position, not the item, so the match relies on both lists holding
                    ' profiles in the same order.
                    Profile1.ProfileListBx.SelectedIndex = ProfileLstBx.SelectedIndex
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
