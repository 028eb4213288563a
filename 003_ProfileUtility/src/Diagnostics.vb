''' <summary>
''' Controller identity window opened from a panel's Diagnostics menu item. The panel copies what it
''' read from the controller at connect into MainStartup before showing it: model, software
''' revision, serial number and date of manufacture, plus the process inputs for an F4T
''' (ControlType 1: source, type and units of PV 1 to 4) or the input types for an F4 (ControlType
''' 2). ControlMainNum names the panel that opened it.
''' </summary>
Public Class Diagnostics

    Private Sub Diagnostics_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Lines As New List(Of String)
        Me.Text = "Diagnostics " & Replace(MainStartup.ControlMainNum & "", "ControlMain", "")
        Lines.Add("Model Number: " & MainStartup.ModelNumber)
        Lines.Add("Software Revision: " & MainStartup.SoftwareRev)
        Lines.Add("Serial Number: " & MainStartup.SerialNum)
        Lines.Add("Date of Manufacture: " & MainStartup.DateofMan)
        If MainStartup.ControlType = 1 Then
            Lines.Add("")
            Lines.Add("Process Value 1: " & MainStartup.PV1Source & ", " & MainStartup.PV1Type & ", " & MainStartup.PV1Units)
            Lines.Add("Process Value 2: " & MainStartup.PV2Source & ", " & MainStartup.PV2Type & ", " & MainStartup.PV2Units)
            Lines.Add("Process Value 3: " & MainStartup.PV3Source & ", " & MainStartup.PV3Type & ", " & MainStartup.PV3Units)
            Lines.Add("Process Value 4: " & MainStartup.PV4Source & ", " & MainStartup.PV4Type & ", " & MainStartup.PV4Units)
        ElseIf MainStartup.ControlType = 2 Then
            Lines.Add("")
            Lines.Add("Input 1 Type: " & MainStartup.F4Input1)
            Lines.Add("Input 2 Type: " & MainStartup.F4Input2)
            Lines.Add("Input 3 Type: " & MainStartup.F4Input3)
        End If
        DiagTxBx.Text = String.Join(Environment.NewLine, Lines)
    End Sub

    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Close()
    End Sub
End Class
