''' <summary>
''' Applies a saved setup to the shared remote-control display. For each variable slot from 5
''' through 12, it decides whether the digital pair, the analog pair or neither pair of controls is
''' visible. It reads only the status and type strings of the given SetupInfo. It writes Visible
''' flags on controls reached through Variables and on the main form's remote-control menu item. The
''' slot pass runs first, then the menu check, then the group-box choice; each of these reads the
''' setup fields on its own.
''' </summary>
Public Class SetupExit

    ''' <summary>
    ''' Each slot block below sets all four of its controls on every call, so a call fully replaces
    ''' the visibility an earlier call left. For example, slot 5 set to Used with type Analog leaves
    ''' only AVarBtn5 and AnalogLbl5 showing.
    ''' </summary>
    Public Shared Sub SaveAdresses(ByVal ComPort As AxMBAXPLib.AxMbaxp, ByVal SetupInfoTemp As SetupInfo, ByVal ControlMain As Main1, ByVal Control1 As Control1)

        'Load symbols needed
        If SetupInfoTemp.VarButton5 = "Used" Then
            ' Once the slot is Used, any type other than Digital goes to the analog branch,
            ' including an empty or unexpected string.
            If SetupInfoTemp.Var5Type = "Digital" Then
                Variables.VarBtn5.Visible = True
                Variables.DigitalLbl5.Visible = True
                Variables.AVarBtn5.Visible = False
                Variables.AnalogLbl5.Visible = False
            Else
                Variables.VarBtn5.Visible = False
                Variables.DigitalLbl5.Visible = False
                Variables.AVarBtn5.Visible = True
                Variables.AnalogLbl5.Visible = True
            End If
        Else
            ' Any status other than Used hides both pairs for the slot, whether it is Not Used or
            ' some other text.
            Variables.VarBtn5.Visible = False
            Variables.DigitalLbl5.Visible = False
            Variables.AVarBtn5.Visible = False
            Variables.AnalogLbl5.Visible = False
        End If

        ' Slots 6 through 12 repeat the slot 5 logic with their own numbered fields and controls,
        ' so a change to one block usually has to be copied to all eight.
        If SetupInfoTemp.VarButton6 = "Used" Then
            If SetupInfoTemp.Var6Type = "Digital" Then
                Variables.VarBtn6.Visible = True
                Variables.DigitalLbl6.Visible = True
                Variables.AVarBtn6.Visible = False
                Variables.AnalogLbl6.Visible = False
            Else
                Variables.VarBtn6.Visible = False
                Variables.DigitalLbl6.Visible = False
                Variables.AVarBtn6.Visible = True
                Variables.AnalogLbl6.Visible = True
            End If
        Else
            ' Unused slot 6 ends with all four of its controls hidden, the same as every other
            ' slot whose status is not Used.
            Variables.VarBtn6.Visible = False
            Variables.DigitalLbl6.Visible = False
            Variables.AVarBtn6.Visible = False
            Variables.AnalogLbl6.Visible = False
        End If

        If SetupInfoTemp.VarButton7 = "Used" Then
            If SetupInfoTemp.Var7Type = "Digital" Then
                Variables.VarBtn7.Visible = True
                Variables.DigitalLbl7.Visible = True
                Variables.AVarBtn7.Visible = False
                Variables.AnalogLbl7.Visible = False
            Else
                Variables.VarBtn7.Visible = False
                Variables.DigitalLbl7.Visible = False
                Variables.AVarBtn7.Visible = True
                Variables.AnalogLbl7.Visible = True
            End If
        Else
            Variables.VarBtn7.Visible = False
            Variables.DigitalLbl7.Visible = False
            Variables.AVarBtn7.Visible = False
            Variables.AnalogLbl7.Visible = False
        End If

        If SetupInfoTemp.VarButton8 = "Used" Then
            If SetupInfoTemp.Var8Type = "Digital" Then
                Variables.VarBtn8.Visible = True
                Variables.DigitalLbl8.Visible = True
                Variables.AVarBtn8.Visible = False
                Variables.AnalogLbl8.Visible = False
            Else
                Variables.VarBtn8.Visible = False
                Variables.DigitalLbl8.Visible = False
                Variables.AVarBtn8.Visible = True
                Variables.AnalogLbl8.Visible = True
            End If
        Else
            Variables.VarBtn8.Visible = False
            Variables.DigitalLbl8.Visible = False
            Variables.AVarBtn8.Visible = False
            Variables.AnalogLbl8.Visible = False
        End If

        If SetupInfoTemp.VarButton9 = "Used" Then
            If SetupInfoTemp.Var9Type = "Digital" Then
                Variables.VarBtn9.Visible = True
                Variables.DigitalLbl9.Visible = True
                Variables.AVarBtn9.Visible = False
                Variables.AnalogLbl9.Visible = False
            Else
                Variables.VarBtn9.Visible = False
                Variables.DigitalLbl9.Visible = False
                Variables.AVarBtn9.Visible = True
                Variables.AnalogLbl9.Visible = True
            End If
        Else
            Variables.VarBtn9.Visible = False
            Variables.DigitalLbl9.Visible = False
            Variables.AVarBtn9.Visible = False
            Variables.AnalogLbl9.Visible = False
        End If

        ' Slot 10 shows that the numbered fields and controls are matched by suffix; a mismatched
        ' suffix here would change another slot's controls.
        If SetupInfoTemp.VarButton10 = "Used" Then
            If SetupInfoTemp.Var10Type = "Digital" Then
                Variables.VarBtn10.Visible = True
                Variables.DigitalLbl10.Visible = True
                Variables.AVarBtn10.Visible = False
                Variables.AnalogLbl10.Visible = False
            Else
                Variables.VarBtn10.Visible = False
                Variables.DigitalLbl10.Visible = False
                Variables.AVarBtn10.Visible = True
                Variables.AnalogLbl10.Visible = True
            End If
        Else
            Variables.VarBtn10.Visible = False
            Variables.DigitalLbl10.Visible = False
            Variables.AVarBtn10.Visible = False
            Variables.AnalogLbl10.Visible = False
        End If

        If SetupInfoTemp.VarButton11 = "Used" Then
            If SetupInfoTemp.Var11Type = "Digital" Then
                Variables.VarBtn11.Visible = True
                Variables.DigitalLbl11.Visible = True
                Variables.AVarBtn11.Visible = False
                Variables.AnalogLbl11.Visible = False
            Else
                Variables.VarBtn11.Visible = False
                Variables.DigitalLbl11.Visible = False
                Variables.AVarBtn11.Visible = True
                Variables.AnalogLbl11.Visible = True
            End If
        Else
            Variables.VarBtn11.Visible = False
            Variables.DigitalLbl11.Visible = False
            Variables.AVarBtn11.Visible = False
            Variables.AnalogLbl11.Visible = False
        End If

        ' Slot 12 is the last slot checked, and the menu and group-box tests below cover the same
        ' eight slots.
        If SetupInfoTemp.VarButton12 = "Used" Then
            If SetupInfoTemp.Var12Type = "Digital" Then
                Variables.VarBtn12.Visible = True
                Variables.DigitalLbl12.Visible = True
                Variables.AVarBtn12.Visible = False
                Variables.AnalogLbl12.Visible = False
            Else
                Variables.VarBtn12.Visible = False
                Variables.DigitalLbl12.Visible = False
                Variables.AVarBtn12.Visible = True
                Variables.AnalogLbl12.Visible = True
            End If
        Else
            Variables.VarBtn12.Visible = False
            Variables.DigitalLbl12.Visible = False
            Variables.AVarBtn12.Visible = False
            Variables.AnalogLbl12.Visible = False
        End If

        'RC8 code not used stop it from showing in menu
        If SetupInfoTemp.VarButton5 = "Not Used" And SetupInfoTemp.VarButton6 = "Not Used" And SetupInfoTemp.VarButton7 = "Not Used" And SetupInfoTemp.VarButton8 = "Not Used" And SetupInfoTemp.VarButton9 = "Not Used" And SetupInfoTemp.VarButton10 = "Not Used" And SetupInfoTemp.VarButton11 = "Not Used" And SetupInfoTemp.VarButton12 = "Not Used" Then
            ' The menu item is hidden only when all eight statuses read exactly Not Used. It is
            ' never set visible here, so in every other case it keeps its earlier state. A slot
            ' with some third status string hides its own controls above but does not count toward
            ' hiding the menu.
            ControlMain.RemoteControlMenuItem.Visible = False
        End If

        ' This test reads the types of all eight slots whether or not they are Used. For example,
        ' an unused slot 9 typed Analog, with every other slot Digital, still makes the analog
        ' group box visible.
        If SetupInfoTemp.Var5Type = "Digital" And SetupInfoTemp.Var6Type = "Digital" And SetupInfoTemp.Var7Type = "Digital" And SetupInfoTemp.Var8Type = "Digital" And SetupInfoTemp.Var9Type = "Digital" And SetupInfoTemp.Var10Type = "Digital" And SetupInfoTemp.Var11Type = "Digital" And SetupInfoTemp.Var12Type = "Digital" Then
            ' The digital group box is shown in both branches, so only the analog box depends on
            ' the test.
            Variables.DigitalGrpBx.Visible = True
            Variables.AnalogGrpBx.Visible = False
        Else
            Variables.DigitalGrpBx.Visible = True
            ' Reached when at least one of the eight types is not Digital, including an empty type
            ' on an unused slot.
            Variables.AnalogGrpBx.Visible = True
        End If
    End Sub


End Class
