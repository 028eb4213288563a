''' <summary>
''' A password prompt window whose title, expected to be "Password 1" through "Password 50", picks
''' which numbered pair of shared ControlMain and IDataLogSetup objects it works against. The caller
''' must set the title before the user presses a button, because both handlers read Me.Text to
''' choose the pair. Confirming with a non-empty entry copies the typed text into the shared
''' MainStartup.AuditPassword and closes the window. Cancelling sets EncrptEnable to False on the
''' chosen IDataLogSetup instance, then closes and disposes the window. On load the window is made
''' topmost so it stays above the other windows while it waits for input.
''' </summary>
Public Class EncryptPW

    ''' <summary>
    ''' Starts out pointing at ControlMain1 as a default. Each handler overwrites it when the title
    ''' matches one of the fifty cases, so it only stays at ControlMain1 if the title matches none
    ''' of them.
    ''' </summary>
    Private ControlMain As Main1 = ControlMain1
    ''' <summary>
    ''' Has no initializer, so it stays Nothing until a Select Case branch in one of the handlers
    ''' assigns the IDataLogSetup instance that matches the title.
    ''' </summary>
    Private DataLogSetup As DataLogSetup
    ''' <summary>
    ''' Confirm handler. It stores the typed password only when the box is non-empty, and it closes
    ''' the window in every case.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Only an exactly empty string is treated as no entry. A box holding only spaces is not
        ' empty, so it takes the storing path and those spaces become the audit password.
        If Password.Text <> "" Then
            ' The window title is the only key that links this form to a profile slot. The number
            ' after "Password " selects the matching pair, so a title of "Password 7" picks
            ' ControlMain7 and IDataLogSetup7. A title outside the fifty listed strings matches no
            ' case and leaves both fields as they were.
            Select Case Me.Text
                Case "Password 1"
                    ControlMain = ControlMain1
                    DataLogSetup = IDataLogSetup1
                Case "Password 2"
                    ControlMain = ControlMain2
                    DataLogSetup = IDataLogSetup2
                Case "Password 3"
                    ControlMain = ControlMain3
                    DataLogSetup = IDataLogSetup3
                Case "Password 4"
                    ControlMain = ControlMain4
                    DataLogSetup = IDataLogSetup4
                Case "Password 5"
                    ControlMain = ControlMain5
                    DataLogSetup = IDataLogSetup5
                Case "Password 6"
                    ControlMain = ControlMain6
                    DataLogSetup = IDataLogSetup6
                Case "Password 7"
                    ControlMain = ControlMain7
                    DataLogSetup = IDataLogSetup7
                Case "Password 8"
                    ControlMain = ControlMain8
                    DataLogSetup = IDataLogSetup8
                Case "Password 9"
                    ControlMain = ControlMain9
                    DataLogSetup = IDataLogSetup9
                Case "Password 10"
                    ControlMain = ControlMain10
                    DataLogSetup = IDataLogSetup10
                Case "Password 11"
                    ControlMain = ControlMain11
                    DataLogSetup = IDataLogSetup11
                Case "Password 12"
                    ControlMain = ControlMain12
                    DataLogSetup = IDataLogSetup12
                Case "Password 13"
                    ControlMain = ControlMain13
                    DataLogSetup = IDataLogSetup13
                Case "Password 14"
                    ControlMain = ControlMain14
                    DataLogSetup = IDataLogSetup14
                Case "Password 15"
                    ControlMain = ControlMain15
                    DataLogSetup = IDataLogSetup15
                Case "Password 16"
                    ControlMain = ControlMain16
                    DataLogSetup = IDataLogSetup16
                Case "Password 17"
                    ControlMain = ControlMain17
                    DataLogSetup = IDataLogSetup17
                Case "Password 18"
                    ControlMain = ControlMain18
                    DataLogSetup = IDataLogSetup18
                Case "Password 19"
                    ControlMain = ControlMain19
                    DataLogSetup = IDataLogSetup19
                Case "Password 20"
                    ControlMain = ControlMain20
                    DataLogSetup = IDataLogSetup20
                Case "Password 21"
                    ControlMain = ControlMain21
                    DataLogSetup = IDataLogSetup21
                Case "Password 22"
                    ControlMain = ControlMain22
                    DataLogSetup = IDataLogSetup22
                Case "Password 23"
                    ControlMain = ControlMain23
                    DataLogSetup = IDataLogSetup23
                Case "Password 24"
                    ControlMain = ControlMain24
                    DataLogSetup = IDataLogSetup24
                Case "Password 25"
                    ControlMain = ControlMain25
                    DataLogSetup = IDataLogSetup25
                Case "Password 26"
                    ControlMain = ControlMain26
                    DataLogSetup = IDataLogSetup26
                Case "Password 27"
                    ControlMain = ControlMain27
                    DataLogSetup = IDataLogSetup27
                Case "Password 28"
                    ControlMain = ControlMain28
                    DataLogSetup = IDataLogSetup28
                Case "Password 29"
                    ControlMain = ControlMain29
                    DataLogSetup = IDataLogSetup29
                Case "Password 30"
                    ControlMain = ControlMain30
                    DataLogSetup = IDataLogSetup30
                Case "Password 31"
                    ControlMain = ControlMain31
                    DataLogSetup = IDataLogSetup31
                Case "Password 32"
                    ControlMain = ControlMain32
                    DataLogSetup = IDataLogSetup32
                Case "Password 33"
                    ControlMain = ControlMain33
                    DataLogSetup = IDataLogSetup33
                Case "Password 34"
                    ControlMain = ControlMain34
                    DataLogSetup = IDataLogSetup34
                Case "Password 35"
                    ControlMain = ControlMain35
                    DataLogSetup = IDataLogSetup35
                Case "Password 36"
                    ControlMain = ControlMain36
                    DataLogSetup = IDataLogSetup36
                Case "Password 37"
                    ControlMain = ControlMain37
                    DataLogSetup = IDataLogSetup37
                Case "Password 38"
                    ControlMain = ControlMain38
                    DataLogSetup = IDataLogSetup38
                Case "Password 39"
                    ControlMain = ControlMain39
                    DataLogSetup = IDataLogSetup39
                Case "Password 40"
                    ControlMain = ControlMain40
                    DataLogSetup = IDataLogSetup40
                Case "Password 41"
                    ControlMain = ControlMain41
                    DataLogSetup = IDataLogSetup41
                Case "Password 42"
                    ControlMain = ControlMain42
                    DataLogSetup = IDataLogSetup42
                Case "Password 43"
                    ControlMain = ControlMain43
                    DataLogSetup = IDataLogSetup43
                Case "Password 44"
                    ControlMain = ControlMain44
                    DataLogSetup = IDataLogSetup44
                Case "Password 45"
                    ControlMain = ControlMain45
                    DataLogSetup = IDataLogSetup45
                Case "Password 46"
                    ControlMain = ControlMain46
                    DataLogSetup = IDataLogSetup46
                Case "Password 47"
                    ControlMain = ControlMain47
                    DataLogSetup = IDataLogSetup47
                Case "Password 48"
                    ControlMain = ControlMain48
                    DataLogSetup = IDataLogSetup48
                Case "Password 49"
                    ControlMain = ControlMain49
                    DataLogSetup = IDataLogSetup49
                Case "Password 50"
                    ControlMain = ControlMain50
                    DataLogSetup = IDataLogSetup50
            End Select
            ' The text goes into the shared MainStartup.AuditPassword exactly as typed. Nothing in
            ' this form changes it, and a later confirm from any numbered prompt overwrites the
            ' earlier value, because every slot writes to the same member.
            MainStartup.AuditPassword = Password.Text
        End If
        ' Runs even when the box was empty, so confirming with nothing typed closes the window
        ' without touching AuditPassword. Unlike the cancel path, this path leaves EncrptEnable as
        ' it was and does not call Dispose.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel handler. It resolves the same title-to-slot pair as the confirm handler so that it
    ''' can switch off EncrptEnable on the correct numbered setup before closing.
    ''' </summary>
    Private Sub CancelBtn_Click(sender As Object, e As EventArgs) Handles CancelBtn.Click

        ' Same fifty-way mapping as in the confirm handler. The next step dereferences
        ' DataLogSetup, so this handler relies on the title being one of the listed strings;
        ' otherwise DataLogSetup is still Nothing or still holds a slot chosen earlier.
        Select Case Me.Text
            Case "Password 1"
                ControlMain = ControlMain1
                DataLogSetup = IDataLogSetup1
            Case "Password 2"
                ControlMain = ControlMain2
                DataLogSetup = IDataLogSetup2
            Case "Password 3"
                ControlMain = ControlMain3
                DataLogSetup = IDataLogSetup3
            Case "Password 4"
                ControlMain = ControlMain4
                DataLogSetup = IDataLogSetup4
            Case "Password 5"
                ControlMain = ControlMain5
                DataLogSetup = IDataLogSetup5
            Case "Password 6"
                ControlMain = ControlMain6
                DataLogSetup = IDataLogSetup6
            Case "Password 7"
                ControlMain = ControlMain7
                DataLogSetup = IDataLogSetup7
            Case "Password 8"
                ControlMain = ControlMain8
                DataLogSetup = IDataLogSetup8
            Case "Password 9"
                ControlMain = ControlMain9
                DataLogSetup = IDataLogSetup9
            Case "Password 10"
                ControlMain = ControlMain10
                DataLogSetup = IDataLogSetup10
            Case "Password 11"
                ControlMain = ControlMain11
                DataLogSetup = IDataLogSetup11
            Case "Password 12"
                ControlMain = ControlMain12
                DataLogSetup = IDataLogSetup12
            Case "Password 13"
                ControlMain = ControlMain13
                DataLogSetup = IDataLogSetup13
            Case "Password 14"
                ControlMain = ControlMain14
                DataLogSetup = IDataLogSetup14
            Case "Password 15"
                ControlMain = ControlMain15
                DataLogSetup = IDataLogSetup15
            Case "Password 16"
                ControlMain = ControlMain16
                DataLogSetup = IDataLogSetup16
            Case "Password 17"
                ControlMain = ControlMain17
                DataLogSetup = IDataLogSetup17
            Case "Password 18"
                ControlMain = ControlMain18
                DataLogSetup = IDataLogSetup18
            Case "Password 19"
                ControlMain = ControlMain19
                DataLogSetup = IDataLogSetup19
            Case "Password 20"
                ControlMain = ControlMain20
                DataLogSetup = IDataLogSetup20
            Case "Password 21"
                ControlMain = ControlMain21
                DataLogSetup = IDataLogSetup21
            Case "Password 22"
                ControlMain = ControlMain22
                DataLogSetup = IDataLogSetup22
            Case "Password 23"
                ControlMain = ControlMain23
                DataLogSetup = IDataLogSetup23
            Case "Password 24"
                ControlMain = ControlMain24
                DataLogSetup = IDataLogSetup24
            Case "Password 25"
                ControlMain = ControlMain25
                DataLogSetup = IDataLogSetup25
            Case "Password 26"
                ControlMain = ControlMain26
                DataLogSetup = IDataLogSetup26
            Case "Password 27"
                ControlMain = ControlMain27
                DataLogSetup = IDataLogSetup27
            Case "Password 28"
                ControlMain = ControlMain28
                DataLogSetup = IDataLogSetup28
            Case "Password 29"
                ControlMain = ControlMain29
                DataLogSetup = IDataLogSetup29
            Case "Password 30"
                ControlMain = ControlMain30
                DataLogSetup = IDataLogSetup30
            Case "Password 31"
                ControlMain = ControlMain31
                DataLogSetup = IDataLogSetup31
            Case "Password 32"
                ControlMain = ControlMain32
                DataLogSetup = IDataLogSetup32
            Case "Password 33"
                ControlMain = ControlMain33
                DataLogSetup = IDataLogSetup33
            Case "Password 34"
                ControlMain = ControlMain34
                DataLogSetup = IDataLogSetup34
            Case "Password 35"
                ControlMain = ControlMain35
                DataLogSetup = IDataLogSetup35
            Case "Password 36"
                ControlMain = ControlMain36
                DataLogSetup = IDataLogSetup36
            Case "Password 37"
                ControlMain = ControlMain37
                DataLogSetup = IDataLogSetup37
            Case "Password 38"
                ControlMain = ControlMain38
                DataLogSetup = IDataLogSetup38
            Case "Password 39"
                ControlMain = ControlMain39
                DataLogSetup = IDataLogSetup39
            Case "Password 40"
                ControlMain = ControlMain40
                DataLogSetup = IDataLogSetup40
            Case "Password 41"
                ControlMain = ControlMain41
                DataLogSetup = IDataLogSetup41
            Case "Password 42"
                ControlMain = ControlMain42
                DataLogSetup = IDataLogSetup42
            Case "Password 43"
                ControlMain = ControlMain43
                DataLogSetup = IDataLogSetup43
            Case "Password 44"
                ControlMain = ControlMain44
                DataLogSetup = IDataLogSetup44
            Case "Password 45"
                ControlMain = ControlMain45
                DataLogSetup = IDataLogSetup45
            Case "Password 46"
                ControlMain = ControlMain46
                DataLogSetup = IDataLogSetup46
            Case "Password 47"
                ControlMain = ControlMain47
                DataLogSetup = IDataLogSetup47
            Case "Password 48"
                ControlMain = ControlMain48
                DataLogSetup = IDataLogSetup48
            Case "Password 49"
                ControlMain = ControlMain49
                DataLogSetup = IDataLogSetup49
            Case "Password 50"
                ControlMain = ControlMain50
                DataLogSetup = IDataLogSetup50
        End Select
        ' Cancelling clears the flag only on the setup object chosen above. For example, a prompt
        ' titled "Password 12" sets IDataLogSetup12.EncrptEnable to False and leaves the other
        ' forty-nine setups unchanged.
        DataLogSetup.EncrptEnable = False
        ' Closing first raises the form's closing events and takes the window off screen before
        ' the instance is released on the next line.
        Me.Close()
        ' Explicit disposal releases the form even when it was shown with ShowDialog, where Close
        ' alone only hides it. After this the instance cannot be shown again, so the caller needs
        ' a new EncryptPW for the next prompt.
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Load handler. It runs once when the window is first shown and only adjusts how the window
    ''' sits relative to others.
    ''' </summary>
    Private Sub EncryptPW_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Keeps the prompt above every other window, including the owning main windows, so the
        ' user cannot lose it behind them while the caller waits for an answer.
        Me.TopMost = True

    End Sub

End Class
