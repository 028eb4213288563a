' Opens the alarm display that belongs to whichever instance of this control handles the click.
' The handler reads the control's own Name, and each of the fifty names ControlMain1 through
' ControlMain50 selects the member with the same number, IAlarm1_1 through IAlarm1_50. That member
' gets the caption "Alarm N", where N is the shared number, and is then shown. No other state is
' read or changed, so the result depends only on Name matching one of those fifty literal strings.
Imports MBAXPLib
Imports Profile.Utility.Utility
Imports Profile.Utility.Tag
Imports System.Data.OleDb
Imports Microsoft.Office.Interop

Partial Public Class Main1
    Inherits UserControl

    ''' <summary>
    ''' The signature fits the standard EventHandler delegate, but neither sender nor e is read. The
    ''' outcome therefore depends on which instance handles the click, not on which menu item raised
    ''' it.
    ''' </summary>
    Private Sub Alarms14MenuItem1_Click(sender As Object, e As EventArgs)
        ' Name is the control's own Name property inherited from UserControl, not the sender's
        ' name. Any other Name, including an empty one, matches no Case, and with no Case Else the
        ' click does nothing.
        Select Case Name
            Case "ControlMain1"
                ' Each branch sets the caption before calling Show, so the target is already
                ' titled when it appears. In every branch the caption number equals the suffix of
                ' both the instance name and the IAlarm1_ member.
                IAlarm1_1.Text = "Alarm 1"
                IAlarm1_1.Show()
            Case "ControlMain2"
                IAlarm1_2.Text = "Alarm 2"
                IAlarm1_2.Show()
            Case "ControlMain3"
                IAlarm1_3.Text = "Alarm 3"
                IAlarm1_3.Show()
            Case "ControlMain4"
                IAlarm1_4.Text = "Alarm 4"
                IAlarm1_4.Show()
            Case "ControlMain5"
                IAlarm1_5.Text = "Alarm 5"
                IAlarm1_5.Show()
            Case "ControlMain6"
                IAlarm1_6.Text = "Alarm 6"
                IAlarm1_6.Show()
            Case "ControlMain7"
                IAlarm1_7.Text = "Alarm 7"
                IAlarm1_7.Show()
            Case "ControlMain8"
                IAlarm1_8.Text = "Alarm 8"
                IAlarm1_8.Show()
            Case "ControlMain9"
                IAlarm1_9.Text = "Alarm 9"
                IAlarm1_9.Show()
            ' Matching compares the whole string, so ControlMain10 reaches only this branch and
            ' never the ControlMain1 case above, even though the two names share a prefix.
            Case "ControlMain10"
                IAlarm1_10.Text = "Alarm 10"
                IAlarm1_10.Show()
            Case "ControlMain11"
                IAlarm1_11.Text = "Alarm 11"
                IAlarm1_11.Show()
            Case "ControlMain12"
                IAlarm1_12.Text = "Alarm 12"
                IAlarm1_12.Show()
            Case "ControlMain13"
                IAlarm1_13.Text = "Alarm 13"
                IAlarm1_13.Show()
            Case "ControlMain14"
                IAlarm1_14.Text = "Alarm 14"
                IAlarm1_14.Show()
            Case "ControlMain15"
                IAlarm1_15.Text = "Alarm 15"
                IAlarm1_15.Show()
            Case "ControlMain16"
                IAlarm1_16.Text = "Alarm 16"
                IAlarm1_16.Show()
            Case "ControlMain17"
                IAlarm1_17.Text = "Alarm 17"
                IAlarm1_17.Show()
            Case "ControlMain18"
                IAlarm1_18.Text = "Alarm 18"
                IAlarm1_18.Show()
            Case "ControlMain19"
                IAlarm1_19.Text = "Alarm 19"
                IAlarm1_19.Show()
            Case "ControlMain20"
                IAlarm1_20.Text = "Alarm 20"
                IAlarm1_20.Show()
            ' Example: an instance named ControlMain21 reaches only this branch. IAlarm1_21 is
            ' titled "Alarm 21" and shown, and the other forty-nine members are left untouched.
            Case "ControlMain21"
                IAlarm1_21.Text = "Alarm 21"
                IAlarm1_21.Show()
            Case "ControlMain22"
                IAlarm1_22.Text = "Alarm 22"
                IAlarm1_22.Show()
            Case "ControlMain23"
                IAlarm1_23.Text = "Alarm 23"
                IAlarm1_23.Show()
            Case "ControlMain24"
                IAlarm1_24.Text = "Alarm 24"
                IAlarm1_24.Show()
            Case "ControlMain25"
                IAlarm1_25.Text = "Alarm 25"
                IAlarm1_25.Show()
            Case "ControlMain26"
                IAlarm1_26.Text = "Alarm 26"
                IAlarm1_26.Show()
            Case "ControlMain27"
                IAlarm1_27.Text = "Alarm 27"
                IAlarm1_27.Show()
            Case "ControlMain28"
                IAlarm1_28.Text = "Alarm 28"
                IAlarm1_28.Show()
            Case "ControlMain29"
                IAlarm1_29.Text = "Alarm 29"
                IAlarm1_29.Show()
            Case "ControlMain30"
                IAlarm1_30.Text = "Alarm 30"
                IAlarm1_30.Show()
            Case "ControlMain31"
                IAlarm1_31.Text = "Alarm 31"
                IAlarm1_31.Show()
            Case "ControlMain32"
                IAlarm1_32.Text = "Alarm 32"
                IAlarm1_32.Show()
            Case "ControlMain33"
                IAlarm1_33.Text = "Alarm 33"
                IAlarm1_33.Show()
            Case "ControlMain34"
                IAlarm1_34.Text = "Alarm 34"
                IAlarm1_34.Show()
            Case "ControlMain35"
                IAlarm1_35.Text = "Alarm 35"
                IAlarm1_35.Show()
            Case "ControlMain36"
                IAlarm1_36.Text = "Alarm 36"
                IAlarm1_36.Show()
            Case "ControlMain37"
                IAlarm1_37.Text = "Alarm 37"
                IAlarm1_37.Show()
            Case "ControlMain38"
                IAlarm1_38.Text = "Alarm 38"
                IAlarm1_38.Show()
            Case "ControlMain39"
                IAlarm1_39.Text = "Alarm 39"
                IAlarm1_39.Show()
            Case "ControlMain40"
                IAlarm1_40.Text = "Alarm 40"
                IAlarm1_40.Show()
            Case "ControlMain41"
                IAlarm1_41.Text = "Alarm 41"
                IAlarm1_41.Show()
            Case "ControlMain42"
                IAlarm1_42.Text = "Alarm 42"
                IAlarm1_42.Show()
            Case "ControlMain43"
                IAlarm1_43.Text = "Alarm 43"
                IAlarm1_43.Show()
            Case "ControlMain44"
                IAlarm1_44.Text = "Alarm 44"
                IAlarm1_44.Show()
            Case "ControlMain45"
                IAlarm1_45.Text = "Alarm 45"
                IAlarm1_45.Show()
            Case "ControlMain46"
                IAlarm1_46.Text = "Alarm 46"
                IAlarm1_46.Show()
            Case "ControlMain47"
                IAlarm1_47.Text = "Alarm 47"
                IAlarm1_47.Show()
            Case "ControlMain48"
                IAlarm1_48.Text = "Alarm 48"
                IAlarm1_48.Show()
            Case "ControlMain49"
                IAlarm1_49.Text = "Alarm 49"
                IAlarm1_49.Show()
            ' Supporting an instance beyond fifty needs both a new Case here and a matching
            ' IAlarm1_ member. Without the Case, that instance's click falls through the Select
            ' and nothing is shown.
            Case "ControlMain50"
                IAlarm1_50.Text = "Alarm 50"
                IAlarm1_50.Show()
        End Select
    End Sub

End Class
