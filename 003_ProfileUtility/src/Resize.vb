''' <summary>
''' Scales controls from sizes recorded by FindAllControls, using the ratio of the current size to
''' the design size, with the display DPI also applied to font sizes. State in IterationCount,
''' NewTabSize and MainStartup.m_Controls carries over between calls.
''' </summary>
Public Class Resize
    Private m_DesignDpi As Single = 96 ' Reference DPI for design
    Private m_CurrentDpi As Single = 96 ' Will be set at runtime
    ''' <summary>
    ''' This is the lower bound for fontScale when shrinking, and also the replacement scale for
    ''' TopMenuStrip. A value of 0 or less turns the bound off.
    ''' </summary>
    Public NewFontScale As Single = 0.9 ' Moderate default font scaling (not too aggressive)
    Public NewTabSize As System.Drawing.Size
    ''' <summary>
    ''' IterationCount is reset to 0 at the start of each ResizeAllControls call on a form (not on a
    ''' tab page) and set to 1 by the first tab page, so on each resize only the first tab page sets
    ''' NewTabSize.
    ''' </summary>
    Public IterationCount As Integer = 0

    ' Initialize DPI detection
    Public Sub Initialize(ByVal container As Control)
        ' Any failure here, including in CreateGraphics, leaves the DPI at the standard 96.
        Try
            ' Detect current system DPI with safety check
            Using g As Graphics = container.CreateGraphics()
                m_CurrentDpi = g.DpiX
                ' Safety check for unreasonable DPI values (likely calculation error)
                If m_CurrentDpi <= 0 OrElse m_CurrentDpi > 600 Then
                    m_CurrentDpi = 96 ' Use standard DPI as fallback
                End If
            End Using
        Catch ex As Exception
            m_CurrentDpi = 96  ' Default to standard DPI on error
        End Try
    End Sub
    
    ' Return the DPI scale factor
    Public Function GetDpiScaleFactor() As Single
        ' Example: 120 DPI gives 1.25 and 144 DPI gives 1.5. Before Initialize runs, the factor is
        ' 1.
        Return m_CurrentDpi / m_DesignDpi
    End Function
    
    ' Helper method to calculate preferred height based on text measurement
    Private Function CalculatePreferredHeight(ctrl As Control, newFont As Font, originalSize As Size, 
                                         heightScale As Single, container As Control) As Integer
        ' If no text, use scaled height
        If String.IsNullOrEmpty(ctrl.Text) Then
            Return CInt(originalSize.Height * heightScale)
        End If
        
        Try
            ' Define padding for the control type
            Dim textPadding As Integer = 4 ' Default padding including borders
            
            ' Get padding for supported control types
            If TypeOf ctrl Is Label Then
                Dim lbl As Label = CType(ctrl, Label)
                ' Label padding is added to the 4 pixels allowed for borders.
                textPadding = lbl.Padding.Top + lbl.Padding.Bottom + 4
            End If
            
            ' Get scaled height and create graphics for measuring
            Dim scaledHeight As Integer = CInt(originalSize.Height * heightScale)
            
            Using g As Graphics = ctrl.CreateGraphics()
                ' For most accurate measurement with word wrapping, include control width
                Dim textSize As SizeF = g.MeasureString(ctrl.Text, newFont, ctrl.Width)
                ' MeasureString wraps at ctrl.Width, which callers have already set to the new
                ' width.
                Dim requiredHeight As Integer = CInt(Math.Ceiling(textSize.Height)) + textPadding
                
                ' If text requires more space than our scaled size
                If requiredHeight > scaledHeight Then
                    ' Find the nearest control below this one for collision avoidance
                    Dim nearestControlTop As Integer = Integer.MaxValue
                    ' Only the vertical distance between Top values is compared. A control further
                    ' down in another column still limits the height. Callers pass the label's own
                    ' parent as container.
                    For Each otherControl As Control In container.Controls
                        ' Skip this control and controls above it
                        If otherControl IsNot ctrl AndAlso otherControl.Top > ctrl.Top Then
                            Dim distance As Integer = otherControl.Top - ctrl.Top
                            If distance < nearestControlTop Then
                                nearestControlTop = distance
                            End If
                        End If
                    Next
                    
                    ' Allow headings to take up to 1.2x their normal height
                    Dim maxHeight As Integer = CInt(scaledHeight * 1.2)
                    
                    ' If there's a control below, limit our expansion to avoid overlap
                    If nearestControlTop <> Integer.MaxValue Then
                        ' Ensure we don't overlap other controls but use available space better
                        Dim availableSpace As Integer = Math.Min(nearestControlTop - 15, scaledHeight + 20) ' Allow a bit more space
                        ' Example: scaledHeight is 40, the text needs 60, and the next control is
                        ' 50 pixels lower. availableSpace is min(35, 60) = 35 and maxHeight is
                        ' min(48, 35) = 35, which is then raised to the scaled height of 40.
                        maxHeight = Math.Max(scaledHeight, Math.Min(maxHeight, availableSpace))
                    End If
                    
                    ' Cap at reasonable max expansion (can expand up to 30 pixels from scaled height for headings)
                    maxHeight = Math.Min(maxHeight, scaledHeight + 30)
                    
                    ' Return the smaller of required height or max allowed height
                    Return Math.Min(requiredHeight, maxHeight)
                Else
                    ' Text fits in our scaled height so use that
                    Return scaledHeight
                End If
            End Using
        Catch
            ' Fall back to scaled size on error
            Return CInt(originalSize.Height * heightScale)
        End Try
    End Function
    
    ' Simple check for multi-line text
    Private Function IsMultiLineText(ctrl As Control) As Boolean
        ' vbLf also matches inside vbCrLf and Environment.NewLine. A lone carriage return does not
        ' count as a line break.
        If String.IsNullOrEmpty(ctrl.Text) Then 
            Return False
        End If
        
        ' Check for line breaks in text
        Return ctrl.Text.Contains(vbCrLf) OrElse
               ctrl.Text.Contains(vbLf) OrElse
               ctrl.Text.Contains(Environment.NewLine)
    End Function

    ''' <summary>
    ''' Appends a snapshot of name, size, position and font size for every direct child to
    ''' MainStartup.m_Controls. The resize methods look controls up there by Name, so this must run
    ''' before them.
    ''' </summary>
    Public Sub FindAllControls(ByVal container As Control)
        For Each ctrl As Control In container.Controls
            Dim A As New MainStartup.ControlStruct()
            A.Name = ctrl.Name
            A.Size = ctrl.Size
            A.Position = ctrl.Location
            A.FontSize = ctrl.Font.Size
            MainStartup.m_Controls.Add(A)
            If TypeOf ctrl Is TabControl Then
                Dim tabCtl As TabControl = CType(ctrl, TabControl)
                ' Only tab pages are descended into. Children of group boxes or panels are not
                ' recorded here.
                For Each page As TabPage In tabCtl.TabPages
                    FindAllControls(page)
                Next
            End If
        Next
    End Sub
    
    ' Calculate and return all scale factors
    Private Function CalculateScaleFactors(ByVal currentSize As Size, ByVal designSize As Size) As (widthScale As Single, heightScale As Single, fontScale As Single)
        ' Calculate DPI-based scale factor
        Dim dpiScaleFactor As Single = GetDpiScaleFactor()
        
        ' Calculate size-based scale factors
        Dim widthScale As Single = CSng(currentSize.Width) / CSng(designSize.Width)
        Dim heightScale As Single = CSng(currentSize.Height) / CSng(designSize.Height)
        
        ' Safety checks for scale values
        If widthScale <= 0 OrElse Single.IsNaN(widthScale) OrElse Single.IsInfinity(widthScale) Then widthScale = 1.0F
        ' A zero design size divides to infinity or NaN, and these checks reset it to 1.
        If heightScale <= 0 OrElse Single.IsNaN(heightScale) OrElse Single.IsInfinity(heightScale) Then heightScale = 1.0F
        
        ' Cap extreme scaling values to prevent distortion
        widthScale = Math.Max(0.5F, Math.Min(3.0F, widthScale))
        ' Example: a width of 4000 over a 1000 design gives 4, capped to 3. A width of 300 over
        ' 1000 gives 0.3, raised to 0.5.
        heightScale = Math.Max(0.5F, Math.Min(3.0F, heightScale))
        
        ' Calculate font scale factor with a direct geometric mean that better balances everything
        Dim fontScale As Single = CSng(Math.Sqrt(widthScale * heightScale))
        
        ' Apply DPI scale factor to font size for high-DPI displays
        fontScale *= dpiScaleFactor
        
        ' When downsizing, NewFontScale is the lower limit
        If fontScale < 1.0F AndAlso NewFontScale > 0 Then
            ' The floor is applied after the DPI factor. Scales of 0.8 and 0.8 at 96 DPI give 0.8,
            ' which the default NewFontScale raises to 0.9. A NewFontScale of 0 or below turns the
            ' floor off.
            fontScale = Math.Max(fontScale, NewFontScale)
        End If
        
        ' Example: a 1920 by 1080 window designed at 1280 by 720 gives widthScale and heightScale
        ' of 1.5 and a fontScale of 1.5. At 144 DPI the fontScale becomes 2.25.
        Return (widthScale, heightScale, fontScale)
    End Function
    
    ' Create a scaled font with error handling
    Private Function CreateScaledFont(oldFont As Font, newSize As Single) As Font
        ' Safety checks for font creation
        If oldFont Is Nothing Then Return Nothing
        
        ' Ensure new size is valid
        If newSize < 1.0F Then
            ' The size is clamped to 1 through 72 points, so callers that accept sizes up to 200
            ' still get at most 72.
            newSize = 1.0F
        ElseIf newSize > 72.0F Then
            newSize = 72.0F  ' Prevent extremely large fonts
        ElseIf Single.IsNaN(newSize) OrElse Single.IsInfinity(newSize) Then
            ' Comparisons with NaN are false, so only NaN gets this far. Positive infinity is
            ' caught by the 72 limit and negative infinity by the 1 limit.
            Return oldFont
        End If
        
        ' Round to two decimals
        newSize = CSng(Math.Round(newSize, 2))
        
        ' Create new font with proper error handling
        Try
            ' Check that the original font family is available
            If Not oldFont.FontFamily.IsStyleAvailable(oldFont.Style) Then 
                ' Style not available, return original font
                Return oldFont
            End If
            
            ' The size is always in points, whatever unit the old font used.
            Dim newFont As New Font(oldFont.FontFamily, newSize, oldFont.Style, GraphicsUnit.Point)
            
            ' Validate the new font
            If newFont Is Nothing Then 
                ' Font creation failed, return original font
                Return oldFont
            End If
            
            ' Test glyph metrics to ensure the font is usable
            Try
                ' Measuring against the screen means the height check does not need a control
                ' handle.
                Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                    Dim height As Single = newFont.GetHeight(g)
                    If height <= 0 OrElse Single.IsNaN(height) OrElse Single.IsInfinity(height) Then
                        newFont.Dispose()
                        Return oldFont
                    End If
                End Using
            Catch ex As Exception
                ' If metrics test fails, dispose and return original
                Try
                    newFont.Dispose()
                Catch
                End Try
                Return oldFont
            End Try
            
            ' The caller owns newFont. When the original font is returned instead, no new object
            ' was created.
            Return newFont
        Catch
            ' Try fallback method
            Try
                ' This is reached only when the main attempt throws. It keeps the size and style
                ' but switches to the generic sans-serif family.
                Dim newFont As New Font(FontFamily.GenericSansSerif, newSize, oldFont.Style, GraphicsUnit.Point)
                Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                    Dim height As Single = newFont.GetHeight(g)
                    If height > 0 AndAlso Not Single.IsNaN(height) AndAlso Not Single.IsInfinity(height) Then
                        Return newFont
                    End If
                End Using
                newFont.Dispose()
            Catch
            End Try
            Return oldFont
        End Try
    End Function
    Public Sub ScaleAllItems(ByRef Menu As MenuStrip, FontScale As Single)
        Try
            ' Ensure FontScale is a valid value
            If FontScale <= 0 OrElse Single.IsNaN(FontScale) OrElse Single.IsInfinity(FontScale) Then
                ' Invalid scales fall back to 1 so that the name rules below work with a real
                ' number.
                FontScale = 1.0F
            End If
            
            ' Safety check - ensure we don't go below a reasonable minimum
            Dim minFontScale As Single = 1.0F ' Set minimum font scale to 1.0
            If Menu.Name = "MenuStrip2" And FontScale < 1.0F Then minFontScale = 1.0
            ' For TopMenuStrip, any scale below 1 is replaced by NewFontScale, even when
            ' NewFontScale is smaller than the scale passed in.
            If Menu.Name = "TopMenuStrip" AndAlso FontScale < 1.0F Then FontScale = NewFontScale
            
            ' Process items safely
            For i As Integer = 0 To Menu.Items.Count - 1
                ' Check for null font
                If Menu.Items(i).Font IsNot Nothing Then
                    ' Calculate new font size 
                    Dim newSize As Single = Menu.Items(i).Font.Size * FontScale * minFontScale
                    
                    ' Only proceed if we have a valid size
                    If newSize > 0 AndAlso newSize <= 200 Then ' Cap at reasonable maximum
                        ' Store original font to ensure proper disposal
                        Dim originalFont As Font = Menu.Items(i).Font
                        
                        ' Create scaled font
                        Menu.Items(i).Font = CreateScaledFont(originalFont, newSize)
                        
                        ' Dispose original font if it's not a system font or the strip's own font
                        If originalFont IsNot Nothing AndAlso Not originalFont.IsSystemFont AndAlso originalFont IsNot Menu.Font Then
                            originalFont.Dispose()
                        End If
                    End If
                End If
            Next
            
        Catch ex As Exception

        End Try
    End Sub
    Public Sub ScaleStatusAllItems(ByRef Menu As StatusStrip, FontScale As Single)
        Try
            For i As Integer = 0 To Menu.Items.Count - 1
                ' Check for null font
                If Menu.Items(i).Font IsNot Nothing Then
                    Dim originalFont As Font = Menu.Items(i).Font
                    ' This method does not check the scale. A NaN, zero or negative scale fails
                    ' the range test below, and the item keeps its font.
                    Dim newSize As Single = originalFont.Size * FontScale
                    
                    ' Only proceed if we have a valid size
                    If newSize > 0 AndAlso newSize <= 200 Then
                        ' Create scaled font
                        Menu.Items(i).Font = CreateScaledFont(originalFont, newSize)
                        
                        ' Dispose original font if it's not a system font
                        If originalFont IsNot Nothing AndAlso Not originalFont.IsSystemFont Then
                            originalFont.Dispose()
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' Ignore scaling errors
        End Try
    End Sub
    
    Public Sub ScaleAllListItems(ByRef ListBx As ListBox, FontScale As Single)
        Try
            Dim originalFont As Font = ListBx.Font
            Dim newSize As Single = originalFont.Size * FontScale
            
            ' Only proceed if we have a valid size
            If newSize > 0 AndAlso newSize <= 200 Then
                ' Create scaled font
                ListBx.Font = CreateScaledFont(originalFont, newSize)
                
                ' Dispose original font if it's not a system font or inherited from the parent
                If originalFont IsNot Nothing AndAlso Not originalFont.IsSystemFont AndAlso (ListBx.Parent Is Nothing OrElse originalFont IsNot ListBx.Parent.Font) Then
                    originalFont.Dispose()
                End If
            End If
            
        Catch ex As Exception
            ' Ignore scaling errors
        End Try
    End Sub
    Public Sub ScaleViewItems(ByRef View As DataGridView, FontScale As Single, Font1 As Font)
        Try
            ' The size comes from Font1, not from the grid's current font. Repeated calls with the
            ' same Font1 give the same size instead of compounding.
            Dim newSize As Single = Font1.Size * FontScale
            
            ' Only proceed if we have a valid size
            If newSize > 0 AndAlso newSize <= 200 Then
                ' Create scaled font
                Dim originalFont As Font = View.DefaultCellStyle.Font
                View.DefaultCellStyle.Font = CreateScaledFont(Font1, newSize)
                
                ' Dispose original font if it's not a system font
                If originalFont IsNot Nothing AndAlso Not originalFont.IsSystemFont Then
                    originalFont.Dispose()
                End If
            End If
            
        Catch ex As Exception
            ' Ignore scaling errors
        End Try
    End Sub
    Public Sub ScaleTreeItems(ByRef Tree As TreeView, FontScale As Single, Font1 As Font)
        Try
            ' Ensure that fonts don't shrink beyond a certain size
            If FontScale < 1.0F Then
                ' Scales just under 1 are pulled to 0.99 and scales under 0.5 are raised to 0.5.
                ' For example, 0.995 becomes 0.99 and 0.3 becomes 0.5. Scales of 1 or more leave
                ' the tree unchanged.
                FontScale = Math.Max(0.5F, Math.Min(0.99F, FontScale)) ' Keep font sizes reasonable
            End If
            
            ' Only process fonts if scale is less than 1.0 (downsize only)
            If FontScale < 1.0F Then
                ' The size comes from Tree.Font rather than from each node, so nodes that had
                ' their own NodeFont all end up the same size.
                Dim newSize As Single = Tree.Font.Size * FontScale
                
                ' Pre-validate new font size to avoid glyph issues
                If newSize > 0 AndAlso newSize <= 200 Then
                    ' Create scaled font for TreeView default
                    Dim scaledFont As Font = CreateScaledFont(Tree.Font, newSize)
                    
                    ' Apply font to existing nodes
                    For Each node As TreeNode In Tree.Nodes
                        ' One Font instance is shared by every node, so disposing it affects all
                        ' of them.
                        node.NodeFont = scaledFont
                        
                        ' Apply to child nodes recursively
                        ApplyFontToChildNodes(node, scaledFont)
                    Next
                    
                    ' Force redraw to prevent glyph metrics errors during display
                    Tree.Refresh()
                End If
            End If
            
        Catch ex As Exception
            ' Ignore scaling errors
        End Try
    End Sub
    
    ' Helper method to apply font to child nodes
    Private Sub ApplyFontToChildNodes(parentNode As TreeNode, fontToApply As Font)
        ' Recursion depth equals the depth of the tree.
        For Each childNode As TreeNode In parentNode.Nodes
            childNode.NodeFont = fontToApply
            ' Recursively apply to child nodes
            ApplyFontToChildNodes(childNode, fontToApply)
        Next
    End Sub
    
    Public Sub ResizeAllControls(ByVal container As Control, ByVal DesignWidth As Integer, ByVal DesignHeight As Integer, ByVal NewForm As System.Drawing.Size)
        Dim TMP As Size
        Try
            If Not TypeOf container Is TabPage Then IterationCount = 0
            ' First suspend layout to reduce flickering and improve performance
            container.SuspendLayout()
            
            ' Calculate all scale factors
            Dim factors = CalculateScaleFactors(NewForm, New Size(DesignWidth, DesignHeight))
            Dim widthScale As Single = factors.widthScale
            Dim heightScale As Single = factors.heightScale
            Dim fontScale As Single = factors.fontScale
            
            ' First pass: resize all controls with appropriate scaling
            For Each ctrl As Control In container.Controls
                Try
                    Dim ctrlName As String = ctrl.Name
                    
                    ' Get original control properties from our collection
                    Dim found As MainStartup.ControlStruct = New MainStartup.ControlStruct()
                    ' This is a linear search by Name, and the first match wins. Duplicate names
                    ' resolve to the earliest record, and each lookup walks the whole list.
                    For Each entryObj In CType(MainStartup.m_Controls, IEnumerable)
                        Dim cc As MainStartup.ControlStruct = CType(entryObj, MainStartup.ControlStruct)
                        If cc.Name = ctrl.Name Then
                            found = cc
                            Exit For
                        End If
                    Next
                    
                    ' Verify we have valid original dimensions
                    If found.Name = "" Then Continue For
                    ' Menu strips are not moved by this method. Grids are placed in the pass
                    ' below, from their current size.
                    If TypeOf ctrl Is MenuStrip Then Continue For
                    If TypeOf ctrl Is DataGridView Then Continue For
                    ' Calculate new size and position based on scale factors
                    Dim newSize As Size = New Size(
                        CInt(found.Size.Width * widthScale),
                        CInt(found.Size.Height * heightScale)
                    )
                    
                    Dim newPos As Point = New Point(
                        CInt(found.Position.X * widthScale),
                        CInt(found.Position.Y * heightScale)
                    )
                    
                    ' Calculate new font size
                    Dim newFontSize As Single = Math.Max(1.0F, found.FontSize * fontScale)
                    
                    ' Special case for TabControl - note size for later use
                    If TypeOf ctrl Is TabControl Then
                        ' Tab pages are handled individually later
                        If IterationCount = 0 Then
                            ' TMP is read here, before the width and height change below, so it
                            ' holds the TabControl's size from before the resize. It is taken only
                            ' while IterationCount is 0 and becomes the design size for every tab
                            ' page. IterationCount is reset at the start of each resize, so TMP is
                            ' taken again on every resize.
                            TMP = ctrl.Size
                        End If
                    End If
                    
                    ' Apply size and position
                    ctrl.Location = newPos
                    ' Width is set before the font and the height because CalculatePreferredHeight
                    ' wraps text at ctrl.Width.
                    ctrl.Width = newSize.Width

                    ' Apply font scaling first, then decide on height
                    Dim fontChanged As Boolean = False
                    
                    ' Apply font scaling for all controls except the MainTab
                    If Not (ctrl.Name = "MainTab" AndAlso fontScale < 1.0) Then
                        ' Only apply font if size is valid
                        If newFontSize >= 1.0 AndAlso newFontSize <= 200 Then
                            Try
                                ' Use CreateScaledFont for more reliable font creation
                                Dim scaledFont As Font = CreateScaledFont(ctrl.Font, newFontSize)
                                
                                ' CreateScaledFont returns the same font object when it cannot
                                ' scale. This identity test then leaves fontChanged False, and a
                                ' multi-line label keeps its current height.
                                If scaledFont IsNot Nothing AndAlso scaledFont IsNot ctrl.Font Then
                                    ctrl.Font = scaledFont
                                    fontChanged = True
                                End If
                            Catch ex As Exception
                                ' Ignore errors with font scaling
                            End Try
                        End If
                    End If
                    ' Special handling for labels with multi-line text
                    If TypeOf ctrl Is Label AndAlso IsMultiLineText(ctrl) Then
                        ' Only recalculate height if font was successfully changed
                        If fontChanged Then
                            Try
                                Dim newHeight As Integer = CalculatePreferredHeight(ctrl, ctrl.Font, found.Size, heightScale, container)
                                ctrl.Height = newHeight
                            Catch ex As Exception
                                ' On error, use scaled height
                                ctrl.Height = newSize.Height
                            End Try
                        End If
                    Else
                        ' Use calculated scaled height for non-labels or single line text
                        ctrl.Height = newSize.Height
                    End If
                Catch ex As Exception
                    ' Skip problematic controls
                    Continue For
                End Try
            Next
            
            ' Handle DataGridView controls specially
            For Each ctrl As Control In container.Controls
                If TypeOf ctrl Is DataGridView AndAlso ctrl.Name <> "WebGridView2" Then
                    'WebGridView2 we create to catch JSON message This grid will never be displayed
                    Try
                        ' Size and position come from the grid's current values, not from a
                        ' record. Each call therefore multiplies on top of the previous one.
                        Dim dgv As DataGridView = DirectCast(ctrl, DataGridView)
                        
                        ' Set the final size and position
                        Dim newSize As Size = New Size(CInt(dgv.Size.Width * widthScale), CInt(dgv.Size.Height * heightScale))
                        Dim newPos As Point = New Point(CInt(dgv.Location.X * widthScale), CInt(dgv.Location.Y * heightScale))
                        ctrl.Location = newPos
                        ctrl.Size = newSize
                        
                        ' Scale the cell fonts
                        Dim cellFontSize As Single = Math.Max(1.0F, dgv.DefaultCellStyle.Font.Size * fontScale)
                        Dim headerFontSize As Single = Math.Max(1.0F, dgv.ColumnHeadersDefaultCellStyle.Font.Size * fontScale)
                        Dim rowHeaderFontSize As Single = Math.Max(1.0F, dgv.RowHeadersDefaultCellStyle.Font.Size * fontScale)
                        
                        ' Scale all font aspects of the DataGridView - only if sizes are valid
                        If cellFontSize >= 1.0 AndAlso cellFontSize <= 200 Then
                            Dim cellFont As Font = CreateScaledFont(dgv.DefaultCellStyle.Font, cellFontSize)
                            If cellFont IsNot Nothing Then
                                dgv.DefaultCellStyle.Font = cellFont
                            End If
                        End If
                        
                        ' Column header fonts only grow. When fontScale is 1 or less they keep
                        ' their size, unlike the cell and row header fonts.
                        If fontScale > 1.0 AndAlso headerFontSize >= 1.0 AndAlso headerFontSize <= 200 Then
                            Dim headerFont As Font = CreateScaledFont(dgv.ColumnHeadersDefaultCellStyle.Font, headerFontSize)
                            If headerFont IsNot Nothing Then
                                dgv.ColumnHeadersDefaultCellStyle.Font = headerFont
                            End If
                        End If
                        
                        If rowHeaderFontSize >= 1.0 AndAlso rowHeaderFontSize <= 200 Then
                            Dim rowHeaderFont As Font = CreateScaledFont(dgv.RowHeadersDefaultCellStyle.Font, rowHeaderFontSize)
                            If rowHeaderFont IsNot Nothing Then
                                dgv.RowHeadersDefaultCellStyle.Font = rowHeaderFont
                            End If
                        End If
                    Catch ex As Exception
                        ' Skip problematic DataGridViews
                        Continue For
                    End Try
                End If
            Next

            ' Handle TabControls in second pass
            For Each ctrl As Control In container.Controls
                If TypeOf ctrl Is TabControl Then
                    Dim tc As TabControl = DirectCast(ctrl, TabControl)
                    For Each t As TabPage In tc.TabPages
                        If IterationCount = 0 Then
                            ' This is the first tab page's size, read after the first pass has
                            ' already resized its TabControl. Every page of every TabControl is
                            ' scaled toward it. Example: TMP width 800 and NewTabSize width 1000
                            ' give a widthScale of 1.25.
                            NewTabSize = t.Size
                            IterationCount = 1
                        End If
                        ' Page children are recorded just before the recursive call, which clears
                        ' m_Controls when it finishes. Lookup takes the first match by name, so a
                        ' control in the parent with the same name as one on the page shadows the
                        ' page's own record.
                        FindAllControls(t)

                        ' Resize controls on this TabPage
                        ResizeAllControls(t, TMP.Width, TMP.Height, NewTabSize)

                    Next
                End If
            Next
            ' The records are dropped after each pass. The next resize needs FindAllControls
            ' again, which records the already scaled layout as the new base.
            MainStartup.m_Controls.Clear()
            
            ' Final resume layout with force redraw
            container.ResumeLayout(True) ' Force redraw

        Catch ex As Exception
            ' Ensure we resume layout even if there's an error
            Try
                ' The catch resumes layout too, so a failure part-way does not leave the container
                ' suspended.
                container.ResumeLayout(True)
            Catch
            End Try
        End Try
    End Sub
    
    ' Resize all controls in a group box
    Public Sub ResizeAllGroupBoxControls(ByVal container As Control, ByVal DesignWidth As Integer, ByVal DesignHeight As Integer)
        Try
            ' First suspend layout to reduce flickering and improve performance
            container.SuspendLayout()
            
            ' Calculate all scale factors using the entire container size
            Dim factors = CalculateScaleFactors(container.Size, New Size(DesignWidth, DesignHeight))
            Dim widthScale As Single = factors.widthScale
            Dim heightScale As Single = factors.heightScale
            Dim fontScale As Single = factors.fontScale
            
            ' First pass: resize all controls with appropriate scaling
            For Each ctrl As Control In container.Controls
                Try
                    ' Each control is suspended here, and every path below resumes it, including
                    ' the skip and error paths.
                    ctrl.SuspendLayout()
                    Dim ctrlName As String = ctrl.Name
                    
                    ' Get original control properties from our collection
                    Dim found As MainStartup.ControlStruct = New MainStartup.ControlStruct()
                    For Each entryObj In CType(MainStartup.m_Controls, IEnumerable)
                        Dim cc As MainStartup.ControlStruct = CType(entryObj, MainStartup.ControlStruct)
                        If cc.Name = ctrl.Name Then
                            found = cc
                            Exit For
                        End If
                    Next
                    
                    ' Verify we have valid original dimensions
                    If found.Name = "" Then
                        ctrl.ResumeLayout(False)
                        Continue For
                    End If
                    
                    ' Calculate new size and position based on scale factors
                    Dim newSize As Size = New Size(
                        CInt(found.Size.Width * widthScale),
                        CInt(found.Size.Height * heightScale)
                    )
                    
                    Dim newPos As Point = New Point(
                        CInt(found.Position.X * widthScale),
                        CInt(found.Position.Y * heightScale)
                    )
                    
                    ' Calculate new font size
                    Dim newFontSize As Single = Math.Max(1.0F, found.FontSize * fontScale)
                    
                    ' Apply size and position
                    ctrl.Location = newPos
                    ctrl.Width = newSize.Width

                    ' Apply font scaling first, then decide on height
                    Dim fontChanged As Boolean = False
                    
                    ' Only apply font if size is valid
                    If newFontSize >= 1.0 AndAlso newFontSize <= 200 Then
                        Try
                            ' Use CreateScaledFont for more reliable font creation
                            Dim scaledFont As Font = CreateScaledFont(ctrl.Font, newFontSize)
                            
                            If scaledFont IsNot Nothing AndAlso scaledFont IsNot ctrl.Font Then
                                ctrl.Font = scaledFont
                                fontChanged = True
                            End If
                        Catch ex As Exception
                            ' Ignore errors with font scaling
                        End Try
                    End If
                    
                    ' Special handling for labels with multi-line text
                    If TypeOf ctrl Is Label AndAlso IsMultiLineText(ctrl) Then
                        ' Only recalculate height if font was successfully changed
                        If fontChanged Then
                            Try
                                Dim newHeight As Integer = CalculatePreferredHeight(ctrl, ctrl.Font, found.Size, heightScale, container)
                                ctrl.Height = newHeight
                            Catch ex As Exception
                                ' On error, use scaled height
                                ctrl.Height = newSize.Height
                            End Try
                        End If
                    Else
                        ' Use calculated scaled height for non-labels or single line text
                        ctrl.Height = newSize.Height
                    End If
                    
                    ctrl.ResumeLayout(False)
                Catch ex As Exception
                    ' Ensure we resume layout even if there's an error
                    Try
                        ctrl.ResumeLayout(False)
                    Catch
                    End Try
                    Continue For
                End Try
            Next
            
            ' Clear the control collection as in ResizeAllControls
            MainStartup.m_Controls.Clear()
            
            ' Final resume layout with force redraw
            container.ResumeLayout(True)

        Catch ex As Exception
            ' Ensure we resume layout even if there's an error
            Try
                container.ResumeLayout(True)
            Catch
            End Try
        End Try
    End Sub
    Public Sub ResizeAllObjectControls(ByVal container As Control, ByVal DesignWidth As Integer, ByVal DesignHeight As Integer)
        ' Handle individual controls more simply
        Try
            ' First suspend layout to reduce flickering and improve performance
            container.SuspendLayout()
            
            ' Calculate all scale factors
            Dim factors = CalculateScaleFactors(
                New Size(container.Width, container.Height), 
                New Size(DesignWidth, DesignHeight)
            )
            Dim widthScale As Single = factors.widthScale
            Dim heightScale As Single = factors.heightScale
            Dim fontScale As Single = factors.fontScale
            
            ' First pass: resize all controls with appropriate scaling
            For Each ctrl As Control In container.Controls
                Try
                    ctrl.SuspendLayout()
                    
                    ' Get original control properties from our collection
                    Dim found As New MainStartup.ControlStruct()
                    For Each entryObj In CType(MainStartup.m_Controls, IEnumerable)
                        Dim cc As MainStartup.ControlStruct = CType(entryObj, MainStartup.ControlStruct)
                        If cc.Name = ctrl.Name Then
                            found = cc
                            Exit For
                        End If
                    Next
                    
                    ' Verify we have valid original dimensions
                    If found.Name = "" Then
                        ctrl.ResumeLayout(False)
                        Continue For
                    End If
                    
                    ' Calculate new size and position based on scale factors
                    Dim newSize As Size = New Size(
                        CInt(found.Size.Width * widthScale),
                        CInt(found.Size.Height * heightScale)
                    )
                    
                    Dim newPos As Point = New Point(
                        CInt(found.Position.X * widthScale),
                        CInt(found.Position.Y * heightScale)
                    )
                    
                    ' Calculate new font size
                    Dim newFontSize As Single = Math.Max(1.0F, found.FontSize * fontScale)
                    
                    ' Apply size and position
                    ctrl.Location = newPos
                    ctrl.Width = newSize.Width

                    ' Apply font first, then height adjustments if multiline
                    Dim fontChanged As Boolean = False
                    
                    ' Only attempt font change if size is valid
                    If newFontSize >= 1.0 AndAlso newFontSize <= 200 Then
                        Try
                            ' Use CreateScaledFont for more reliable font creation
                            Dim scaledFont As Font = CreateScaledFont(ctrl.Font, newFontSize)
                            
                            If scaledFont IsNot Nothing AndAlso scaledFont IsNot ctrl.Font Then
                                ctrl.Font = scaledFont
                                fontChanged = True
                            End If
                        Catch ex As Exception
                            ' Ignore errors with font scaling
                        End Try
                    End If
                    
                    ' Special handling for labels with multi-line text
                    If TypeOf ctrl Is Label AndAlso IsMultiLineText(ctrl) Then
                        ' Only adjust height if font was successfully changed
                        If fontChanged Then
                            ' Multi-line labels get their scaled height here once their font has
                            ' changed. Other controls take the scaled height below.
                            ctrl.Height = newSize.Height
                        End If
                    Else
                        ctrl.Height = newSize.Height
                    End If
                    
                    ctrl.ResumeLayout(False)
                Catch ex As Exception
                    ' Ensure we resume layout even if there's an error
                    Try
                        ctrl.ResumeLayout(False)
                    Catch
                    End Try
                    Continue For
                End Try
            Next
            
            ' Clear the control collection
            MainStartup.m_Controls.Clear()
            
            ' Final resume layout with force redraw
            container.ResumeLayout(True) ' Force redraw
            
        Catch ex As Exception
            ' Ensure we resume layout even if there's an error
            Try
                container.ResumeLayout(True)
            Catch
            End Try
        End Try
    End Sub

End Class
