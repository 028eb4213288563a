''' <summary>
''' Maps each of twelve variable slots in the setup onto the Variables form's controls by switching
''' their visibility. Values reads VarButtonN and VarNType from SetupInfoTemp for N from 1 to 12.
''' For each slot it picks one of three states: digital shows varbtnN and digitallblN, analog shows
''' AvarBtnN, analoglblN and UnitLblN, and unused shows none. Every branch sets all five controls of
''' its slot, so the result depends only on the setup passed in and not on what was visible before.
''' The slots are written out one after another rather than looped, so each further slot needs its
''' own block and controls.
''' </summary>
Public Class ConfigVariables

    ''' <summary>
    ''' Writes 60 Visible properties per call, five for each slot, and reads nothing back from the
    ''' form. With 5 digital and 7 analog slots in use, 5 × 2 + 7 × 3 = 31 controls end up visible;
    ''' with every slot unused, none do.
    ''' </summary>
    Public Shared Sub Values(Variables As Variables, SetupInfoTemp As SetupInfo)
        ' Only a VarButton1 equal to "Used" enables the slot. Any other value goes to the hide-all
        ' branch at the end, including Nothing, which VB's string = compares as an empty string.
        If SetupInfoTemp.VarButton1 = "Used" Then
            ' Only "Digital" selects the digital pair; every other type string, not just an analog
            ' one, falls into the Else and shows the analog controls. For example, VarButton1 =
            ' "Used" with Var1Type = "" shows AvarBtn1, analoglbl1 and UnitLbl1.
            If SetupInfoTemp.Var1Type = "Digital" Then
                Variables.varbtn1.Visible = True
                Variables.digitallbl1.Visible = True
                ' The analog controls are hidden explicitly rather than left alone, so a slot that
                ' changes from analog to digital in a new setup does not keep its old unit label
                ' showing.
                Variables.AvarBtn1.Visible = False
                Variables.analoglbl1.Visible = False
                Variables.UnitLbl1.Visible = False
            Else
                ' Analog slots show the unit label.
                Variables.varbtn1.Visible = False
                Variables.digitallbl1.Visible = False
                ' AvarBtn1 takes the place of varbtn1, so at most one of the slot's two buttons is
                ' visible after this method runs.
                Variables.AvarBtn1.Visible = True
                Variables.analoglbl1.Visible = True
                Variables.UnitLbl1.Visible = True
            End If
        Else
            ' An unused slot hides all five controls and ignores Var1Type entirely, so a leftover
            ' type value has no effect here.
            Variables.varbtn1.Visible = False
            Variables.digitallbl1.Visible = False
            Variables.AvarBtn1.Visible = False
            Variables.analoglbl1.Visible = False
            Variables.UnitLbl1.Visible = False
        End If

        ' Slot 2 repeats the slot 1 rules with the 2-suffixed setup fields and controls; a suffix
        ' mismatch in these lines would let one slot's setting drive another slot's controls.
        If SetupInfoTemp.VarButton2 = "Used" Then
            If SetupInfoTemp.Var2Type = "Digital" Then
                Variables.varbtn2.Visible = True
                Variables.digitallbl2.Visible = True
                Variables.AvarBtn2.Visible = False
                Variables.analoglbl2.Visible = False
                Variables.UnitLbl2.Visible = False
            Else
                Variables.varbtn2.Visible = False
                Variables.digitallbl2.Visible = False
                Variables.AvarBtn2.Visible = True
                Variables.analoglbl2.Visible = True
                Variables.UnitLbl2.Visible = True
            End If
        Else
            Variables.varbtn2.Visible = False
            Variables.digitallbl2.Visible = False
            Variables.AvarBtn2.Visible = False
            Variables.analoglbl2.Visible = False
            Variables.UnitLbl2.Visible = False
        End If


        ' Trace for slot 3: VarButton3 = "Used" and Var3Type = "Digital" leave varbtn3 and
        ' digitallbl3 visible and the other three hidden.
        If SetupInfoTemp.VarButton3 = "Used" Then
            If SetupInfoTemp.Var3Type = "Digital" Then
                Variables.varbtn3.Visible = True
                Variables.digitallbl3.Visible = True
                Variables.AvarBtn3.Visible = False
                Variables.analoglbl3.Visible = False
                Variables.UnitLbl3.Visible = False
            Else
                Variables.varbtn3.Visible = False
                Variables.digitallbl3.Visible = False
                Variables.AvarBtn3.Visible = True
                Variables.analoglbl3.Visible = True
                Variables.UnitLbl3.Visible = True
            End If
        Else
            Variables.varbtn3.Visible = False
            Variables.digitallbl3.Visible = False
            Variables.AvarBtn3.Visible = False
            Variables.analoglbl3.Visible = False
            Variables.UnitLbl3.Visible = False
        End If

        ' Each slot block touches only its own five controls and reads only its own two setup
        ' fields, so the blocks give the same result in any order.
        If SetupInfoTemp.VarButton4 = "Used" Then
            If SetupInfoTemp.Var4Type = "Digital" Then
                Variables.varbtn4.Visible = True
                Variables.digitallbl4.Visible = True
                Variables.AvarBtn4.Visible = False
                Variables.analoglbl4.Visible = False
                Variables.UnitLbl4.Visible = False
            Else
                Variables.varbtn4.Visible = False
                Variables.digitallbl4.Visible = False
                Variables.AvarBtn4.Visible = True
                Variables.analoglbl4.Visible = True
                Variables.UnitLbl4.Visible = True
            End If
        Else
            Variables.varbtn4.Visible = False
            Variables.digitallbl4.Visible = False
            Variables.AvarBtn4.Visible = False
            Variables.analoglbl4.Visible = False
            Variables.UnitLbl4.Visible = False
        End If

        'Checking variable visibility screen 5
        If SetupInfoTemp.VarButton5 = "Used" Then
            ' Slot 5 makes the same three-way choice; Var5Type is consulted only after VarButton5
            ' has matched "Used".
            If SetupInfoTemp.Var5Type = "Digital" Then
                Variables.varbtn5.Visible = True
                Variables.digitallbl5.Visible = True
                Variables.AvarBtn5.Visible = False
                Variables.analoglbl5.Visible = False
                Variables.UnitLbl5.Visible = False

            Else
                Variables.varbtn5.Visible = False
                Variables.digitallbl5.Visible = False
                Variables.AvarBtn5.Visible = True
                Variables.analoglbl5.Visible = True
                Variables.UnitLbl5.Visible = True
            End If
        Else
            ' For slot 5, VarButton5 = "Unused" hides all five controls even when Var5Type is
            ' "Digital".
            Variables.varbtn5.Visible = False
            Variables.digitallbl5.Visible = False
            Variables.AvarBtn5.Visible = False
            Variables.analoglbl5.Visible = False
            Variables.UnitLbl5.Visible = False
        End If

        'Checking variable type Screen 6
        If SetupInfoTemp.VarButton6 = "Used" Then
            ' The inner test for slot 6 separates the two-control digital layout from the
            ' three-control analog layout, which adds UnitLbl6.
            If SetupInfoTemp.Var6Type = "Digital" Then
                Variables.varbtn6.Visible = True
                Variables.digitallbl6.Visible = True
                Variables.AvarBtn6.Visible = False
                Variables.analoglbl6.Visible = False
                Variables.UnitLbl6.Visible = False
            Else
                Variables.varbtn6.Visible = False
                Variables.digitallbl6.Visible = False
                Variables.AvarBtn6.Visible = True
                Variables.analoglbl6.Visible = True
                Variables.UnitLbl6.Visible = True
            End If
        Else
            Variables.varbtn6.Visible = False
            Variables.digitallbl6.Visible = False
            Variables.AvarBtn6.Visible = False
            Variables.analoglbl6.Visible = False
            Variables.UnitLbl6.Visible = False
        End If

        'checking variable Type screen 7
        If SetupInfoTemp.VarButton7 = "Used" Then
            ' Slot 7 uses the same comparisons, so Var7Type = "Analog" and Var7Type = "" give the
            ' same analog layout.
            If SetupInfoTemp.Var7Type = "Digital" Then
                Variables.varbtn7.Visible = True
                Variables.digitallbl7.Visible = True
                Variables.AvarBtn7.Visible = False
                Variables.analoglbl7.Visible = False
                Variables.UnitLbl7.Visible = False
            Else
                Variables.varbtn7.Visible = False
                Variables.digitallbl7.Visible = False
                Variables.AvarBtn7.Visible = True
                Variables.analoglbl7.Visible = True
                Variables.UnitLbl7.Visible = True
            End If
        Else
            Variables.varbtn7.Visible = False
            Variables.digitallbl7.Visible = False
            Variables.AvarBtn7.Visible = False
            Variables.analoglbl7.Visible = False
            Variables.UnitLbl7.Visible = False
        End If

        'checking variable Type screen 8
        If SetupInfoTemp.VarButton8 = "Used" Then
            ' The slot 8 digital branch shows two controls and hides three, matching every other
            ' digital branch in this method.
            If SetupInfoTemp.Var8Type = "Digital" Then
                Variables.varbtn8.Visible = True
                Variables.digitallbl8.Visible = True
                Variables.AvarBtn8.Visible = False
                Variables.analoglbl8.Visible = False
                Variables.UnitLbl8.Visible = False

            Else
                Variables.varbtn8.Visible = False
                Variables.digitallbl8.Visible = False
                Variables.AvarBtn8.Visible = True
                Variables.analoglbl8.Visible = True
                Variables.UnitLbl8.Visible = True
            End If
        Else
            Variables.varbtn8.Visible = False
            Variables.digitallbl8.Visible = False
            Variables.AvarBtn8.Visible = False
            Variables.analoglbl8.Visible = False
            Variables.UnitLbl8.Visible = False
        End If

        'checking variable type screen 9
        If SetupInfoTemp.VarButton9 = "Used" Then
            ' Slot 9 digital case: VarButton9 = "Used" with Var9Type = "Digital" shows varbtn9 and
            ' digitallbl9 and hides AvarBtn9, analoglbl9 and UnitLbl9.
            If SetupInfoTemp.Var9Type = "Digital" Then
                Variables.varbtn9.Visible = True
                Variables.digitallbl9.Visible = True
                Variables.AvarBtn9.Visible = False
                Variables.analoglbl9.Visible = False
                Variables.UnitLbl9.Visible = False
            Else
                Variables.varbtn9.Visible = False
                Variables.digitallbl9.Visible = False
                Variables.AvarBtn9.Visible = True
                Variables.analoglbl9.Visible = True
                Variables.UnitLbl9.Visible = True
            End If
        Else
            Variables.varbtn9.Visible = False
            Variables.digitallbl9.Visible = False
            Variables.AvarBtn9.Visible = False
            Variables.analoglbl9.Visible = False
            Variables.UnitLbl9.Visible = False
        End If

        'Checking variable screen
        If SetupInfoTemp.VarButton10 = "Used" Then
            ' Slot 10 is checked the same way as slots 1 to 9, using VarButton10 and Var10Type.
            If SetupInfoTemp.Var10Type = "Digital" Then
                Variables.varbtn10.Visible = True
                Variables.digitallbl10.Visible = True
                Variables.AvarBtn10.Visible = False
                Variables.analoglbl10.Visible = False
                Variables.UnitLbl10.Visible = False
            Else
                Variables.varbtn10.Visible = False
                Variables.digitallbl10.Visible = False
                Variables.AvarBtn10.Visible = True
                Variables.analoglbl10.Visible = True
                Variables.UnitLbl10.Visible = True
            End If
        Else
            Variables.varbtn10.Visible = False
            Variables.digitallbl10.Visible = False
            Variables.AvarBtn10.Visible = False
            Variables.analoglbl10.Visible = False
            Variables.UnitLbl10.Visible = False
        End If

        'checking variable type screen 11
        If SetupInfoTemp.VarButton11 = "Used" Then
            If SetupInfoTemp.Var11Type = "Digital" Then
                Variables.varbtn11.Visible = True
                Variables.digitallbl11.Visible = True
                Variables.AvarBtn11.Visible = False
                Variables.analoglbl11.Visible = False
                Variables.UnitLbl11.Visible = False
            Else
                ' Slot 11 analog case: VarButton11 = "Used" with Var11Type = "Analog" reaches this
                ' branch and shows AvarBtn11, analoglbl11 and UnitLbl11.
                Variables.varbtn11.Visible = False
                Variables.digitallbl11.Visible = False
                Variables.AvarBtn11.Visible = True
                Variables.analoglbl11.Visible = True
                Variables.UnitLbl11.Visible = True
            End If
        Else
            Variables.varbtn11.Visible = False
            Variables.digitallbl11.Visible = False
            Variables.AvarBtn11.Visible = False
            Variables.analoglbl11.Visible = False
            Variables.UnitLbl11.Visible = False
        End If

        'Checking variable type screen 12
        If SetupInfoTemp.VarButton12 = "Used" Then
            ' Slot 12 closes the method; after its block, this call has assigned a Visible value
            ' to all 60 controls.
            If SetupInfoTemp.Var12Type = "Digital" Then
                Variables.varbtn12.Visible = True
                Variables.digitallbl12.Visible = True
                Variables.AvarBtn12.Visible = False
                Variables.analoglbl12.Visible = False
                Variables.UnitLbl12.Visible = False
            Else
                Variables.varbtn12.Visible = False
                Variables.digitallbl12.Visible = False
                Variables.AvarBtn12.Visible = True
                Variables.analoglbl12.Visible = True
                Variables.UnitLbl12.Visible = True
            End If
        Else
            Variables.varbtn12.Visible = False
            Variables.digitallbl12.Visible = False
            Variables.AvarBtn12.Visible = False
            Variables.analoglbl12.Visible = False
            Variables.UnitLbl12.Visible = False
        End If
    End Sub
End Class
