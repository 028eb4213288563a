' Lets the user assign product names to each profile loaded in the controller and saves the result
' into the setup files. The names live in ProductTable, which has one column per entry of
' ProfileLstBx in list order and one row per product slot; an empty string marks a free slot. Load
' rebuilds the table from XML kept in SetupInfoTemp.ProductTable, or builds an empty 24-row grid,
' and shows the first profile's products. Add and Delete change the selected profile's column and
' ProductLstBx together, so the list always shows the non-empty cells in row order. Return writes
' the table back as XML, copies columns into the Product1 to Product40 arrays of SetupInfoTemp and
' MainStartup.Menus, saves the files and closes the form.
Imports System.IO

Public Class BarcodeMap
    Private ComPort As New AxMBAXPLib.AxMbaxp 'Com port used to send setup data to controllers
    Private ControlMain As Main1
    Private SetupInfoTemp As SetupInfo
    Public Control As Control1
    Private Alarm11 As Alarm1
    Private Alarm22 As Alarm2
    Private Limit As Limit
    Private SetupGraph As SetupGraph
    Private Tune As Tune
    Private DataLogSetup As DataLogSetup
    Private SoftAlarms As SoftAlarms
    Private ProfileEditor As ProfileEditor
    Private ViewData As ViewData
    Private Profile1 As Profile1
    Private F4SetupEdit As F4SetupEdit
    Private SetupEdit As SetupEdit
    Private FileName As String = "" 'Main filename for loading and saving the setup
    Private PMSetupEdit As PMSetupEdit
    Private DataLogSettingsTemp As DataLogSettings
    Private TempValue As String = "" 'Temporary value used for any changes committed by the setup pages
    Private Variables As Variables
    Private PidSets As PidSets
    Private Tolerance As Tolerance
    Private Analog As Analog
    Private Database As Database
    Private ReportSettingsTemp As ReportMgr
    ''' <summary>
    ''' Stays False until Load has finished, so ProfileLstBx_SelectedIndexChanged ignores the
    ''' selection Load makes on the profile list; Load fills ProductLstBx for that first profile
    ''' itself.
    ''' </summary>
    Private Isloaded As Boolean = False
    ''' <summary>
    ''' Column k holds the products of the k-th item in ProfileLstBx, not of ProfileNameArray(k),
    ''' because empty profile names are not listed.
    ''' </summary>
    Dim ProductTable As New DataTable
    Dim rs As New Resize


    Private Sub BarcodeMap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim osVersion As Version = Environment.OSVersion.Version
            ' Scaling is skipped on OS version 6.1 or when DisplayScale is set. Otherwise both
            ' dimensions are multiplied by their scale and by a factor chosen from widthScale
            ' alone: with widthScale 1.5, heightScale 1.5 and an 800x600 form, the factor is 0.75
            ' and the new size is 900x675; with widthScale 1 the factor is 1.
            If (osVersion.Major = 6 And osVersion.Minor = 1) = True Or MainStartup.Menus.DisplayScale = True Then
            Else
                Dim displayAdj As Single
                displayAdj = 0
                If MainStartup.widthScale > 1 Then
                    displayAdj = 0.75
                Else
                    displayAdj = 1
                End If
                Dim scale2 As Size
                scale2 = New Size(Me.Size.Width * MainStartup.widthScale * displayAdj, Me.Height * MainStartup.heightScale * displayAdj)
                ' Controls are collected before resizing, and the current Width and Height are
                ' passed as the base because Size only changes afterwards.
                rs.FindAllControls(Me)
                rs.ResizeAllControls(Me, Me.Width, Me.Height, scale2)
                rs.ScaleAllListItems(ProfileLstBx, MainStartup.fontScale)
                rs.ScaleAllListItems(ProductLstBx, MainStartup.fontScale)
                Size = scale2
                TopMost = True
            End If



            ' The code after this call reads ControlMain and SetupInfoTemp, so both must be set by
            ' then. If one is Nothing, the outer Catch swallows the error and Load jumps straight
            ' to setting Isloaded.
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            ' Setting Checked can raise MapEnableCkBx_CheckedChanged, which writes the same value
            ' to ControlMain.ProductMapFlag as the next line.
            MapEnableCkBx.Checked = SetupInfoTemp.ProductMapCkBx
            ControlMain.ProductMapFlag = SetupInfoTemp.ProductMapCkBx

            ' Reads at most 40 names and skips empty ones. If the array is shorter, the exception
            ' ends the loop silently and the names already added stay listed.
            Try
                For I = 0 To 39
                    If Not ControlMain.ProfileNameArray(I) = "" Then

                        ProfileLstBx.Items.Add(ControlMain.ProfileNameArray(I).ToString)

                    End If
                Next
            Catch
            End Try
            ' Copies every entry, empty ones too, so Menus gets the same indexes as ControlMain.
            For I = 0 To ControlMain.ProfileNameArray.Length - 1
                MainStartup.Menus.ProfileNameArray(I) = ControlMain.ProfileNameArray(I)

            Next
            ' The saved XML holds both the schema and the data (see ReturnBtn_Click), so ReadXml
            ' rebuilds the columns and rows, and Tables(0) is the product table.
            If Not SetupInfoTemp.ProductTable Is Nothing Then

                Dim output As New DataSet()
                Using reader As New StringReader(SetupInfoTemp.ProductTable)
                    output.ReadXml(reader)
                End Using
                ProductTable = output.Tables(0)
                ' Profiles listed beyond the saved columns get new columns of empty strings.
                While ProductTable.Columns.Count < ProfileLstBx.Items.Count
                    Dim col As Integer = ProductTable.Columns.Count
                    ProductTable.Columns.Add()
                    For J As Integer = 0 To ProductTable.Rows.Count - 1
                        ProductTable.Rows(J)(col) = ""
                    Next
                End While
            Else


                ' With no saved table, the grid has one column per listed profile and 24 rows.
                ' This matches the 24 entries copied into Menus in ReturnBtn_Click.
                For I = 0 To ProfileLstBx.Items.Count - 1
                    ProductTable.Columns.Add()
                Next

                For J As Integer = 0 To 23
                    ProductTable.Rows.Add()

                    ' Every cell starts as "", which is the text AddBtn_Click looks for when it
                    ' picks a free slot.
                    For k As Integer = 0 To ProfileLstBx.Items.Count - 1

                        ProductTable.Rows(J)(k) = ""

                    Next
                Next
            End If


            Try
                If ProfileLstBx.Items.Count > 0 Then

                    ' This raises SelectedIndexChanged while Isloaded is still False, so the
                    ' handler does nothing and the loop below fills the list from column 0.
                    ProfileLstBx.SelectedIndex = 0
                    For J As Integer = 0 To ProductTable.Rows.Count - 1
                        ' Only cells with non-empty text become list items, so the list position
                        ' of a product does not equal its row when there are gaps.
                        If Not ProductTable.Rows(J)(0) Is Nothing And Not ProductTable.Rows(J)(0).ToString = "" Then
                            ProductLstBx.Items.Add(ProductTable.Rows(J)(0))
                        End If


                    Next
                End If
            Catch
            End Try

            ' Without listed profiles the table has no columns, and Add, Delete and the
            ' per-profile copies in ReturnBtn_Click cannot address one.
            If ProfileLstBx.Items.Count = 0 Then MessageBox.Show("Please go to the Profile Viewer screen to display loaded profiles in the controller!")
        Catch ex As Exception
        End Try
        ' Set even when loading failed, so later profile selections always rebuild the product
        ' list.
        Isloaded = True
    End Sub

    ''' <summary>
    ''' The new product goes to the first free row in the column of the selected profile. When the
    ''' column has no free row, nothing is added.
    ''' </summary>
    Private Sub AddBtn_Click(sender As Object, e As EventArgs) Handles AddBtn.Click


        Dim index As Integer = -1
        For J As Integer = 0 To ProductTable.Rows.Count - 1
            ' Example: rows 0 and 1 of the selected column are filled and row 2 is "", so index
            ' becomes 2. A slot freed by DeleteBtn_Click is reused before any later empty row.
            If ProductTable.Rows(J)(ProfileLstBx.SelectedIndex).ToString = "" Then
                index = J
                Exit For
            End If
        Next

        If index <> -1 Then
            ' The list item is appended at the end while the cell goes to the first free row, so
            ' after a delete the list order can differ from row order until the list is rebuilt.
            ProductLstBx.Items.Add(ProductNameTxBx.Text)

            ProductTable.Rows(index)(ProfileLstBx.SelectedIndex) = ProductNameTxBx.Text

            ProductNameTxBx.Text = ""
        Else
            MessageBox.Show("No free product slot for this profile.")
        End If


    End Sub

    ''' <summary>
    ''' Rebuilds ProductLstBx from the column at the new selected index, listing the non-empty cells
    ''' in row order.
    ''' </summary>
    Private Sub ProfileLstBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ProfileLstBx.SelectedIndexChanged

        If Isloaded Then

            ProductLstBx.Items.Clear()

            For J As Integer = 0 To ProductTable.Rows.Count - 1
                If ProductTable.Rows(J)(ProfileLstBx.SelectedIndex) <> "" Then
                    ProductLstBx.Items.Add(ProductTable.Rows(J)(ProfileLstBx.SelectedIndex))
                End If
            Next

        End If
    End Sub





    ''' <summary>
    ''' Clears the first cell in the selected profile's column whose text equals the selected
    ''' product, then removes the selected list item. With duplicate names the earliest matching row
    ''' is cleared; the names are equal, so the visible result is the same. The cleared row becomes
    ''' the next slot that AddBtn_Click fills.
    ''' </summary>
    Private Sub DeleteBtn_Click(sender As Object, e As EventArgs) Handles DeleteBtn.Click

        If ProductLstBx.SelectedIndex <> -1 Then

            For J As Integer = 0 To ProductTable.Rows.Count - 1
                If ProductTable.Rows(J)(ProfileLstBx.SelectedIndex).ToString = ProductLstBx.SelectedItem.ToString Then
                    ProductTable.Rows(J)(ProfileLstBx.SelectedIndex) = ""
                    Exit For
                End If
            Next

            ProductLstBx.Items.RemoveAt(ProductLstBx.SelectedIndex)

        End If

    End Sub

    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Dim settingsPath As String
        Dim result As String
        ' The enable flag is stored in three places here, while MapEnableCkBx_CheckedChanged only
        ' updates ControlMain.
        SetupInfoTemp.ProductMapCkBx = MapEnableCkBx.Checked
        MainStartup.ProductMapCkBx = MapEnableCkBx.Checked
        MainStartup.Menus.ProductMapCkBx = MapEnableCkBx.Checked
        ' ControlMain gets a reference to this same DataTable, not a copy.
        ControlMain.ProductTable = ProductTable
        ' DataTable.WriteXml needs a table name to serialize. Passing True also writes the schema,
        ' which lets ReadXml in BarcodeMap_Load restore the columns.
        ProductTable.TableName = "ProductList"
        SetupInfoTemp.ProductTable = ""
        Dim memoryStream As New MemoryStream()
        ProductTable.WriteXml(memoryStream, True)
        ' The stream is rewound because writing leaves its position at the end, and reading from
        ' there would give an empty string.
        memoryStream.Seek(0, SeekOrigin.Begin)

        result = New StreamReader(memoryStream).ReadToEnd()

        SetupInfoTemp.ProductTable = result
        ' Each block copies column c-1 into ProductN only when at least c profiles are listed.
        ' Example: with 3 profiles, Product1 to Product3 get the table values and Product4 to
        ' Product40 keep their previous contents. Each array must have at least as many entries as
        ' the table has rows.
        If ProfileLstBx.Items.Count > 0 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product1(I) = ProductTable.Rows(I)(0)
            Next
        End If
        If ProfileLstBx.Items.Count > 1 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product2(I) = ProductTable.Rows(I)(1)
            Next
        End If

        If ProfileLstBx.Items.Count > 2 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product3(I) = ProductTable.Rows(I)(2)
            Next
        End If
        If ProfileLstBx.Items.Count > 3 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product4(I) = ProductTable.Rows(I)(3)
            Next
        End If
        If ProfileLstBx.Items.Count > 4 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product5(I) = ProductTable.Rows(I)(4)
            Next
        End If
        If ProfileLstBx.Items.Count > 5 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product6(I) = ProductTable.Rows(I)(5)
            Next
        End If
        If ProfileLstBx.Items.Count > 6 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product7(I) = ProductTable.Rows(I)(6)
            Next
        End If
        If ProfileLstBx.Items.Count > 7 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product8(I) = ProductTable.Rows(I)(7)
            Next
        End If
        If ProfileLstBx.Items.Count > 8 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product9(I) = ProductTable.Rows(I)(8)
            Next
        End If
        If ProfileLstBx.Items.Count > 9 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product10(I) = ProductTable.Rows(I)(9)
            Next
        End If
        If ProfileLstBx.Items.Count > 10 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product11(I) = ProductTable.Rows(I)(10)
            Next
        End If
        If ProfileLstBx.Items.Count > 11 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product12(I) = ProductTable.Rows(I)(11)
            Next
        End If
        If ProfileLstBx.Items.Count > 12 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product13(I) = ProductTable.Rows(I)(12)
            Next
        End If
        If ProfileLstBx.Items.Count > 13 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product14(I) = ProductTable.Rows(I)(13)
            Next
        End If
        If ProfileLstBx.Items.Count > 14 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product15(I) = ProductTable.Rows(I)(14)
            Next
        End If
        If ProfileLstBx.Items.Count > 15 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product16(I) = ProductTable.Rows(I)(15)
            Next
        End If
        If ProfileLstBx.Items.Count > 16 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product17(I) = ProductTable.Rows(I)(16)
            Next
        End If
        If ProfileLstBx.Items.Count > 17 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product18(I) = ProductTable.Rows(I)(17)
            Next
        End If
        If ProfileLstBx.Items.Count > 18 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product19(I) = ProductTable.Rows(I)(18)
            Next
        End If
        If ProfileLstBx.Items.Count > 19 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product20(I) = ProductTable.Rows(I)(19)
            Next
        End If
        If ProfileLstBx.Items.Count > 20 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product21(I) = ProductTable.Rows(I)(20)
            Next
        End If
        If ProfileLstBx.Items.Count > 21 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product22(I) = ProductTable.Rows(I)(21)
            Next
        End If
        If ProfileLstBx.Items.Count > 22 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product23(I) = ProductTable.Rows(I)(22)
            Next
        End If
        If ProfileLstBx.Items.Count > 23 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product24(I) = ProductTable.Rows(I)(23)
            Next
        End If
        If ProfileLstBx.Items.Count > 24 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product25(I) = ProductTable.Rows(I)(24)
            Next
        End If
        If ProfileLstBx.Items.Count > 25 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product26(I) = ProductTable.Rows(I)(25)
            Next
        End If
        If ProfileLstBx.Items.Count > 26 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product27(I) = ProductTable.Rows(I)(26)
            Next
        End If
        If ProfileLstBx.Items.Count > 27 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product28(I) = ProductTable.Rows(I)(27)
            Next
        End If
        If ProfileLstBx.Items.Count > 28 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product29(I) = ProductTable.Rows(I)(28)
            Next
        End If
        If ProfileLstBx.Items.Count > 29 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product30(I) = ProductTable.Rows(I)(29)
            Next
        End If
        If ProfileLstBx.Items.Count > 30 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product31(I) = ProductTable.Rows(I)(30)
            Next
        End If
        If ProfileLstBx.Items.Count > 31 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product32(I) = ProductTable.Rows(I)(31)
            Next
        End If
        If ProfileLstBx.Items.Count > 32 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product33(I) = ProductTable.Rows(I)(32)
            Next
        End If
        If ProfileLstBx.Items.Count > 33 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product34(I) = ProductTable.Rows(I)(33)
            Next
        End If
        If ProfileLstBx.Items.Count > 34 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product35(I) = ProductTable.Rows(I)(34)
            Next
        End If
        If ProfileLstBx.Items.Count > 35 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product36(I) = ProductTable.Rows(I)(35)
            Next
        End If
        If ProfileLstBx.Items.Count > 36 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product37(I) = ProductTable.Rows(I)(36)
            Next
        End If
        If ProfileLstBx.Items.Count > 37 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product38(I) = ProductTable.Rows(I)(37)
            Next
        End If
        If ProfileLstBx.Items.Count > 38 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product39(I) = ProductTable.Rows(I)(38)
            Next
        End If
        If ProfileLstBx.Items.Count > 39 Then
            For I As Integer = 0 To ProductTable.Rows.Count - 1
                SetupInfoTemp.Product40(I) = ProductTable.Rows(I)(39)
            Next
        End If
        ' The setup file is named by FileName and saved under ProcessView\Settings in the common
        ' application data folder.
        settingsPath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
        Dim fullPath As String = Path.Combine(settingsPath, FileName)
        ' All 40 arrays are copied for slots 0 to 23, whether or not their profiles are listed.
        ' Arrays left untouched above therefore pass their older values to Menus.
        For K As Integer = 0 To 23

            MainStartup.Menus.Product1(K) = SetupInfoTemp.Product1(K)
            MainStartup.Menus.Product2(K) = SetupInfoTemp.Product2(K)
            MainStartup.Menus.Product3(K) = SetupInfoTemp.Product3(K)
            MainStartup.Menus.Product4(K) = SetupInfoTemp.Product4(K)
            MainStartup.Menus.Product5(K) = SetupInfoTemp.Product5(K)
            MainStartup.Menus.Product6(K) = SetupInfoTemp.Product6(K)
            MainStartup.Menus.Product7(K) = SetupInfoTemp.Product7(K)
            MainStartup.Menus.Product8(K) = SetupInfoTemp.Product8(K)
            MainStartup.Menus.Product9(K) = SetupInfoTemp.Product9(K)
            MainStartup.Menus.Product10(K) = SetupInfoTemp.Product10(K)
            MainStartup.Menus.Product11(K) = SetupInfoTemp.Product11(K)
            MainStartup.Menus.Product12(K) = SetupInfoTemp.Product12(K)
            MainStartup.Menus.Product13(K) = SetupInfoTemp.Product13(K)
            MainStartup.Menus.Product14(K) = SetupInfoTemp.Product14(K)
            MainStartup.Menus.Product15(K) = SetupInfoTemp.Product15(K)
            MainStartup.Menus.Product16(K) = SetupInfoTemp.Product16(K)
            MainStartup.Menus.Product17(K) = SetupInfoTemp.Product17(K)
            MainStartup.Menus.Product18(K) = SetupInfoTemp.Product18(K)
            MainStartup.Menus.Product19(K) = SetupInfoTemp.Product19(K)
            MainStartup.Menus.Product20(K) = SetupInfoTemp.Product20(K)
            MainStartup.Menus.Product21(K) = SetupInfoTemp.Product21(K)
            MainStartup.Menus.Product22(K) = SetupInfoTemp.Product22(K)
            MainStartup.Menus.Product23(K) = SetupInfoTemp.Product23(K)
            MainStartup.Menus.Product24(K) = SetupInfoTemp.Product24(K)
            MainStartup.Menus.Product25(K) = SetupInfoTemp.Product25(K)
            MainStartup.Menus.Product26(K) = SetupInfoTemp.Product26(K)
            MainStartup.Menus.Product27(K) = SetupInfoTemp.Product27(K)
            MainStartup.Menus.Product28(K) = SetupInfoTemp.Product28(K)
            MainStartup.Menus.Product29(K) = SetupInfoTemp.Product29(K)
            MainStartup.Menus.Product30(K) = SetupInfoTemp.Product30(K)
            MainStartup.Menus.Product31(K) = SetupInfoTemp.Product31(K)
            MainStartup.Menus.Product32(K) = SetupInfoTemp.Product32(K)
            MainStartup.Menus.Product33(K) = SetupInfoTemp.Product33(K)
            MainStartup.Menus.Product34(K) = SetupInfoTemp.Product34(K)
            MainStartup.Menus.Product35(K) = SetupInfoTemp.Product35(K)
            MainStartup.Menus.Product36(K) = SetupInfoTemp.Product36(K)
            MainStartup.Menus.Product37(K) = SetupInfoTemp.Product37(K)
            MainStartup.Menus.Product38(K) = SetupInfoTemp.Product38(K)
            MainStartup.Menus.Product39(K) = SetupInfoTemp.Product39(K)
            MainStartup.Menus.Product40(K) = SetupInfoTemp.Product40(K)
        Next
        ''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''''''Save the local setup xml file '''''''''''''''''
        ''''''''''''''''''''''''''''''''''''''''''''''''''''
        If Directory.Exists(settingsPath) Then
            'Directory already exists, do nothing
        Else
            ' Creates the settings folder before the save below writes into it.
            Directory.CreateDirectory(settingsPath)
        End If
        ' The setup is saved first. A message appears only when the save succeeds; a failure shows
        ' nothing.
        If (XmlFileHelper.SaveXML(fullPath, SetupInfoTemp, GetType(SetupInfo))) Then
            MessageBox.Show("setup saved")
        Else
        End If
        ' The menu settings file is only rewritten when it already exists; it is never created
        ' here.
        If File.Exists(settingsPath & "\SettingsF4TM.XML") Then
            If (XmlFileHelper.SaveXML(settingsPath & "\SettingsF4TM.XML", MainStartup.Menus, GetType(MenuMgr))) Then

            Else
                MessageBox.Show("Error Saving XML File")
            End If

        End If

        ' Closes after saving, whether or not either save succeeded.
        Close()

    End Sub

    ''' <summary>
    ''' Sets ControlMain.ProductMapFlag to match the checkbox at once, while the SetupInfoTemp and
    ''' MainStartup flags only change in ReturnBtn_Click.
    ''' </summary>
    Private Sub MapEnableCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles MapEnableCkBx.CheckedChanged
        If MapEnableCkBx.Checked = True Then
            ControlMain.ProductMapFlag = True
        Else
            ControlMain.ProductMapFlag = False
        End If
    End Sub
End Class
