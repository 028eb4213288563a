<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Analog
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Analog))
        Me.AInLbl11 = New System.Windows.Forms.Label()
        Me.AinValueLbl11 = New System.Windows.Forms.Label()
        Me.UnitLbl11 = New System.Windows.Forms.Label()
        Me.UnitLbl12 = New System.Windows.Forms.Label()
        Me.AinValueLbl12 = New System.Windows.Forms.Label()
        Me.AInLbl12 = New System.Windows.Forms.Label()
        Me.UnitLbl14 = New System.Windows.Forms.Label()
        Me.AinValueLbl14 = New System.Windows.Forms.Label()
        Me.AInLbl14 = New System.Windows.Forms.Label()
        Me.UnitLbl13 = New System.Windows.Forms.Label()
        Me.AinValueLbl13 = New System.Windows.Forms.Label()
        Me.AInLbl13 = New System.Windows.Forms.Label()
        Me.UnitLbl24 = New System.Windows.Forms.Label()
        Me.AinValueLbl24 = New System.Windows.Forms.Label()
        Me.AInLbl24 = New System.Windows.Forms.Label()
        Me.UnitLbl23 = New System.Windows.Forms.Label()
        Me.AinValueLbl23 = New System.Windows.Forms.Label()
        Me.AInLbl23 = New System.Windows.Forms.Label()
        Me.UnitLbl22 = New System.Windows.Forms.Label()
        Me.AinValueLbl22 = New System.Windows.Forms.Label()
        Me.AInLbl22 = New System.Windows.Forms.Label()
        Me.UnitLbl21 = New System.Windows.Forms.Label()
        Me.AinValueLbl21 = New System.Windows.Forms.Label()
        Me.AInLbl21 = New System.Windows.Forms.Label()
        Me.UnitLbl34 = New System.Windows.Forms.Label()
        Me.AinValueLbl34 = New System.Windows.Forms.Label()
        Me.AInLbl34 = New System.Windows.Forms.Label()
        Me.UnitLbl33 = New System.Windows.Forms.Label()
        Me.AinValueLbl33 = New System.Windows.Forms.Label()
        Me.AInLbl33 = New System.Windows.Forms.Label()
        Me.UnitLbl32 = New System.Windows.Forms.Label()
        Me.AinValueLbl32 = New System.Windows.Forms.Label()
        Me.AInLbl32 = New System.Windows.Forms.Label()
        Me.UnitLbl31 = New System.Windows.Forms.Label()
        Me.AinValueLbl31 = New System.Windows.Forms.Label()
        Me.AInLbl31 = New System.Windows.Forms.Label()
        Me.UnitLbl44 = New System.Windows.Forms.Label()
        Me.AinValueLbl44 = New System.Windows.Forms.Label()
        Me.AInLbl44 = New System.Windows.Forms.Label()
        Me.UnitLbl43 = New System.Windows.Forms.Label()
        Me.AinValueLbl43 = New System.Windows.Forms.Label()
        Me.AInLbl43 = New System.Windows.Forms.Label()
        Me.UnitLbl42 = New System.Windows.Forms.Label()
        Me.AinValueLbl42 = New System.Windows.Forms.Label()
        Me.AInLbl42 = New System.Windows.Forms.Label()
        Me.UnitLbl41 = New System.Windows.Forms.Label()
        Me.AinValueLbl41 = New System.Windows.Forms.Label()
        Me.AInLbl41 = New System.Windows.Forms.Label()
        Me.UnitLbl54 = New System.Windows.Forms.Label()
        Me.AinValueLbl54 = New System.Windows.Forms.Label()
        Me.AInLbl54 = New System.Windows.Forms.Label()
        Me.UnitLbl53 = New System.Windows.Forms.Label()
        Me.AinValueLbl53 = New System.Windows.Forms.Label()
        Me.AInLbl53 = New System.Windows.Forms.Label()
        Me.UnitLbl52 = New System.Windows.Forms.Label()
        Me.AinValueLbl52 = New System.Windows.Forms.Label()
        Me.AInLbl52 = New System.Windows.Forms.Label()
        Me.UnitLbl51 = New System.Windows.Forms.Label()
        Me.AinValueLbl51 = New System.Windows.Forms.Label()
        Me.AInLbl51 = New System.Windows.Forms.Label()
        Me.UnitLbl64 = New System.Windows.Forms.Label()
        Me.AinValueLbl64 = New System.Windows.Forms.Label()
        Me.AInLbl64 = New System.Windows.Forms.Label()
        Me.UnitLbl63 = New System.Windows.Forms.Label()
        Me.AinValueLbl63 = New System.Windows.Forms.Label()
        Me.AInLbl63 = New System.Windows.Forms.Label()
        Me.UnitLbl62 = New System.Windows.Forms.Label()
        Me.AinValueLbl62 = New System.Windows.Forms.Label()
        Me.AInLbl62 = New System.Windows.Forms.Label()
        Me.UnitLbl61 = New System.Windows.Forms.Label()
        Me.AinValueLbl61 = New System.Windows.Forms.Label()
        Me.AInLbl61 = New System.Windows.Forms.Label()
        Me.F4TNameLbl = New System.Windows.Forms.Label()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeparatorLine = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartupMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'AInLbl11
        '
        Me.AInLbl11.AutoSize = True
        Me.AInLbl11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AInLbl11.Location = New System.Drawing.Point(8, 57)
        Me.AInLbl11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AInLbl11.Name = "AInLbl11"
        Me.AInLbl11.Size = New System.Drawing.Size(92, 15)
        Me.AInLbl11.TabIndex = 0
        Me.AInLbl11.Text = "Slot 1 Input 1"
        Me.AInLbl11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'AinValueLbl11
        '
        Me.AinValueLbl11.AutoSize = True
        Me.AinValueLbl11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AinValueLbl11.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AinValueLbl11.Location = New System.Drawing.Point(107, 58)
        Me.AinValueLbl11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AinValueLbl11.Name = "AinValueLbl11"
        Me.AinValueLbl11.Size = New System.Drawing.Size(61, 15)
        Me.AinValueLbl11.TabIndex = 1
        Me.AinValueLbl11.Text = "XXXXXX"
        Me.AinValueLbl11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UnitLbl11
        '
        Me.UnitLbl11.AutoSize = True
        Me.UnitLbl11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLbl11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UnitLbl11.Location = New System.Drawing.Point(191, 57)
        Me.UnitLbl11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UnitLbl11.Name = "UnitLbl11"
        Me.UnitLbl11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnitLbl11.Size = New System.Drawing.Size(48, 15)
        Me.UnitLbl11.TabIndex = 2
        Me.UnitLbl11.Text = "%RHK"
        Me.UnitLbl11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UnitLbl12
        '
        Me.UnitLbl12.AutoSize = True
        Me.UnitLbl12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLbl12.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UnitLbl12.Location = New System.Drawing.Point(191, 79)
        Me.UnitLbl12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UnitLbl12.Name = "UnitLbl12"
        Me.UnitLbl12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnitLbl12.Size = New System.Drawing.Size(48, 15)
        Me.UnitLbl12.TabIndex = 5
        Me.UnitLbl12.Text = "%RHK"
        Me.UnitLbl12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AinValueLbl12
        '
        Me.AinValueLbl12.AutoSize = True
        Me.AinValueLbl12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AinValueLbl12.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AinValueLbl12.Location = New System.Drawing.Point(107, 80)
        Me.AinValueLbl12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AinValueLbl12.Name = "AinValueLbl12"
        Me.AinValueLbl12.Size = New System.Drawing.Size(61, 15)
        Me.AinValueLbl12.TabIndex = 4
        Me.AinValueLbl12.Text = "XXXXXX"
        Me.AinValueLbl12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AInLbl12
        '
        Me.AInLbl12.AutoSize = True
        Me.AInLbl12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AInLbl12.Location = New System.Drawing.Point(8, 79)
        Me.AInLbl12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AInLbl12.Name = "AInLbl12"
        Me.AInLbl12.Size = New System.Drawing.Size(92, 15)
        Me.AInLbl12.TabIndex = 3
        Me.AInLbl12.Text = "Slot 1 Input 1"
        Me.AInLbl12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UnitLbl14
        '
        Me.UnitLbl14.AutoSize = True
        Me.UnitLbl14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLbl14.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UnitLbl14.Location = New System.Drawing.Point(191, 123)
        Me.UnitLbl14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UnitLbl14.Name = "UnitLbl14"
        Me.UnitLbl14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnitLbl14.Size = New System.Drawing.Size(48, 15)
        Me.UnitLbl14.TabIndex = 11
        Me.UnitLbl14.Text = "%RHK"
        Me.UnitLbl14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AinValueLbl14
        '
        Me.AinValueLbl14.AutoSize = True
        Me.AinValueLbl14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AinValueLbl14.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AinValueLbl14.Location = New System.Drawing.Point(107, 124)
        Me.AinValueLbl14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AinValueLbl14.Name = "AinValueLbl14"
        Me.AinValueLbl14.Size = New System.Drawing.Size(61, 15)
        Me.AinValueLbl14.TabIndex = 10
        Me.AinValueLbl14.Text = "XXXXXX"
        Me.AinValueLbl14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AInLbl14
        '
        Me.AInLbl14.AutoSize = True
        Me.AInLbl14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AInLbl14.Location = New System.Drawing.Point(8, 123)
        Me.AInLbl14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AInLbl14.Name = "AInLbl14"
        Me.AInLbl14.Size = New System.Drawing.Size(92, 15)
        Me.AInLbl14.TabIndex = 9
        Me.AInLbl14.Text = "Slot 1 Input 1"
        Me.AInLbl14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UnitLbl13
        '
        Me.UnitLbl13.AutoSize = True
        Me.UnitLbl13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLbl13.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UnitLbl13.Location = New System.Drawing.Point(191, 101)
        Me.UnitLbl13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UnitLbl13.Name = "UnitLbl13"
        Me.UnitLbl13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnitLbl13.Size = New System.Drawing.Size(48, 15)
        Me.UnitLbl13.TabIndex = 8
        Me.UnitLbl13.Text = "%RHK"
        Me.UnitLbl13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AinValueLbl13
        '
        Me.AinValueLbl13.AutoSize = True
        Me.AinValueLbl13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AinValueLbl13.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AinValueLbl13.Location = New System.Drawing.Point(107, 102)
        Me.AinValueLbl13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AinValueLbl13.Name = "AinValueLbl13"
        Me.AinValueLbl13.Size = New System.Drawing.Size(61, 15)
        Me.AinValueLbl13.TabIndex = 7
        Me.AinValueLbl13.Text = "XXXXXX"
        Me.AinValueLbl13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AInLbl13
        '
        Me.AInLbl13.AutoSize = True
        Me.AInLbl13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AInLbl13.Location = New System.Drawing.Point(8, 101)
        Me.AInLbl13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AInLbl13.Name = "AInLbl13"
        Me.AInLbl13.Size = New System.Drawing.Size(92, 15)
        Me.AInLbl13.TabIndex = 6
        Me.AInLbl13.Text = "Slot 1 Input 1"
        Me.AInLbl13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UnitLbl24
        '
        Me.UnitLbl24.AutoSize = True
        Me.UnitLbl24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLbl24.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UnitLbl24.Location = New System.Drawing.Point(191, 211)
        Me.UnitLbl24.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UnitLbl24.Name = "UnitLbl24"
        Me.UnitLbl24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnitLbl24.Size = New System.Drawing.Size(48, 15)
        Me.UnitLbl24.TabIndex = 23
        Me.UnitLbl24.Text = "%RHK"
        Me.UnitLbl24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AinValueLbl24
        '
        Me.AinValueLbl24.AutoSize = True
        Me.AinValueLbl24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AinValueLbl24.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AinValueLbl24.Location = New System.Drawing.Point(107, 212)
        Me.AinValueLbl24.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AinValueLbl24.Name = "AinValueLbl24"
        Me.AinValueLbl24.Size = New System.Drawing.Size(61, 15)
        Me.AinValueLbl24.TabIndex = 22
        Me.AinValueLbl24.Text = "XXXXXX"
        Me.AinValueLbl24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AInLbl24
        '
        Me.AInLbl24.AutoSize = True
        Me.AInLbl24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AInLbl24.Location = New System.Drawing.Point(8, 210)
        Me.AInLbl24.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AInLbl24.Name = "AInLbl24"
        Me.AInLbl24.Size = New System.Drawing.Size(92, 15)
        Me.AInLbl24.TabIndex = 21
        Me.AInLbl24.Text = "Slot 1 Input 1"
        Me.AInLbl24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UnitLbl23
        '
        Me.UnitLbl23.AutoSize = True
        Me.UnitLbl23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLbl23.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UnitLbl23.Location = New System.Drawing.Point(191, 189)
        Me.UnitLbl23.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UnitLbl23.Name = "UnitLbl23"
        Me.UnitLbl23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnitLbl23.Size = New System.Drawing.Size(48, 15)
        Me.UnitLbl23.TabIndex = 20
        Me.UnitLbl23.Text = "%RHK"
        Me.UnitLbl23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AinValueLbl23
        '
        Me.AinValueLbl23.AutoSize = True
        Me.AinValueLbl23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AinValueLbl23.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AinValueLbl23.Location = New System.Drawing.Point(107, 190)
        Me.AinValueLbl23.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AinValueLbl23.Name = "AinValueLbl23"
        Me.AinValueLbl23.Size = New System.Drawing.Size(61, 15)
        Me.AinValueLbl23.TabIndex = 19
        Me.AinValueLbl23.Text = "XXXXXX"
        Me.AinValueLbl23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AInLbl23
        '
        Me.AInLbl23.AutoSize = True
        Me.AInLbl23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AInLbl23.Location = New System.Drawing.Point(8, 188)
        Me.AInLbl23.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AInLbl23.Name = "AInLbl23"
        Me.AInLbl23.Size = New System.Drawing.Size(92, 15)
        Me.AInLbl23.TabIndex = 18
        Me.AInLbl23.Text = "Slot 1 Input 1"
        Me.AInLbl23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UnitLbl22
        '
        Me.UnitLbl22.AutoSize = True
        Me.UnitLbl22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLbl22.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UnitLbl22.Location = New System.Drawing.Point(191, 167)
        Me.UnitLbl22.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UnitLbl22.Name = "UnitLbl22"
        Me.UnitLbl22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnitLbl22.Size = New System.Drawing.Size(48, 15)
        Me.UnitLbl22.TabIndex = 17
        Me.UnitLbl22.Text = "%RHK"
        Me.UnitLbl22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AinValueLbl22
        '
        Me.AinValueLbl22.AutoSize = True
        Me.AinValueLbl22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AinValueLbl22.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AinValueLbl22.Location = New System.Drawing.Point(107, 168)
        Me.AinValueLbl22.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AinValueLbl22.Name = "AinValueLbl22"
        Me.AinValueLbl22.Size = New System.Drawing.Size(61, 15)
        Me.AinValueLbl22.TabIndex = 16
        Me.AinValueLbl22.Text = "XXXXXX"
        Me.AinValueLbl22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AInLbl22
        '
        Me.AInLbl22.AutoSize = True
        Me.AInLbl22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AInLbl22.Location = New System.Drawing.Point(8, 166)
        Me.AInLbl22.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AInLbl22.Name = "AInLbl22"
        Me.AInLbl22.Size = New System.Drawing.Size(92, 15)
        Me.AInLbl22.TabIndex = 15
        Me.AInLbl22.Text = "Slot 1 Input 1"
        Me.AInLbl22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UnitLbl21
        '
        Me.UnitLbl21.AutoSize = True
        Me.UnitLbl21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLbl21.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UnitLbl21.Location = New System.Drawing.Point(191, 145)
        Me.UnitLbl21.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UnitLbl21.Name = "UnitLbl21"
        Me.UnitLbl21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnitLbl21.Size = New System.Drawing.Size(48, 15)
        Me.UnitLbl21.TabIndex = 14
        Me.UnitLbl21.Text = "%RHK"
        Me.UnitLbl21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AinValueLbl21
        '
        Me.AinValueLbl21.AutoSize = True
        Me.AinValueLbl21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AinValueLbl21.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AinValueLbl21.Location = New System.Drawing.Point(107, 146)
        Me.AinValueLbl21.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AinValueLbl21.Name = "AinValueLbl21"
        Me.AinValueLbl21.Size = New System.Drawing.Size(61, 15)
        Me.AinValueLbl21.TabIndex = 13
        Me.AinValueLbl21.Text = "XXXXXX"
        Me.AinValueLbl21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AInLbl21
        '
        Me.AInLbl21.AutoSize = True
        Me.AInLbl21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AInLbl21.Location = New System.Drawing.Point(8, 144)
        Me.AInLbl21.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AInLbl21.Name = "AInLbl21"
        Me.AInLbl21.Size = New System.Drawing.Size(92, 15)
        Me.AInLbl21.TabIndex = 12
        Me.AInLbl21.Text = "Slot 1 Input 1"
        Me.AInLbl21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UnitLbl34
        '
        Me.UnitLbl34.AutoSize = True
        Me.UnitLbl34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLbl34.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UnitLbl34.Location = New System.Drawing.Point(191, 299)
        Me.UnitLbl34.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UnitLbl34.Name = "UnitLbl34"
        Me.UnitLbl34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnitLbl34.Size = New System.Drawing.Size(48, 15)
        Me.UnitLbl34.TabIndex = 35
        Me.UnitLbl34.Text = "%RHK"
        Me.UnitLbl34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AinValueLbl34
        '
        Me.AinValueLbl34.AutoSize = True
        Me.AinValueLbl34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AinValueLbl34.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AinValueLbl34.Location = New System.Drawing.Point(107, 300)
        Me.AinValueLbl34.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AinValueLbl34.Name = "AinValueLbl34"
        Me.AinValueLbl34.Size = New System.Drawing.Size(61, 15)
        Me.AinValueLbl34.TabIndex = 34
        Me.AinValueLbl34.Text = "XXXXXX"
        Me.AinValueLbl34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AInLbl34
        '
        Me.AInLbl34.AutoSize = True
        Me.AInLbl34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AInLbl34.Location = New System.Drawing.Point(8, 298)
        Me.AInLbl34.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AInLbl34.Name = "AInLbl34"
        Me.AInLbl34.Size = New System.Drawing.Size(92, 15)
        Me.AInLbl34.TabIndex = 33
        Me.AInLbl34.Text = "Slot 1 Input 1"
        Me.AInLbl34.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UnitLbl33
        '
        Me.UnitLbl33.AutoSize = True
        Me.UnitLbl33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLbl33.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UnitLbl33.Location = New System.Drawing.Point(191, 277)
        Me.UnitLbl33.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UnitLbl33.Name = "UnitLbl33"
        Me.UnitLbl33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnitLbl33.Size = New System.Drawing.Size(48, 15)
        Me.UnitLbl33.TabIndex = 32
        Me.UnitLbl33.Text = "%RHK"
        Me.UnitLbl33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AinValueLbl33
        '
        Me.AinValueLbl33.AutoSize = True
        Me.AinValueLbl33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AinValueLbl33.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AinValueLbl33.Location = New System.Drawing.Point(107, 278)
        Me.AinValueLbl33.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AinValueLbl33.Name = "AinValueLbl33"
        Me.AinValueLbl33.Size = New System.Drawing.Size(61, 15)
        Me.AinValueLbl33.TabIndex = 31
        Me.AinValueLbl33.Text = "XXXXXX"
        Me.AinValueLbl33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AInLbl33
        '
        Me.AInLbl33.AutoSize = True
        Me.AInLbl33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AInLbl33.Location = New System.Drawing.Point(8, 276)
        Me.AInLbl33.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AInLbl33.Name = "AInLbl33"
        Me.AInLbl33.Size = New System.Drawing.Size(92, 15)
        Me.AInLbl33.TabIndex = 30
        Me.AInLbl33.Text = "Slot 1 Input 1"
        Me.AInLbl33.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UnitLbl32
        '
        Me.UnitLbl32.AutoSize = True
        Me.UnitLbl32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLbl32.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UnitLbl32.Location = New System.Drawing.Point(191, 255)
        Me.UnitLbl32.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UnitLbl32.Name = "UnitLbl32"
        Me.UnitLbl32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnitLbl32.Size = New System.Drawing.Size(48, 15)
        Me.UnitLbl32.TabIndex = 29
        Me.UnitLbl32.Text = "%RHK"
        Me.UnitLbl32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AinValueLbl32
        '
        Me.AinValueLbl32.AutoSize = True
        Me.AinValueLbl32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AinValueLbl32.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AinValueLbl32.Location = New System.Drawing.Point(107, 256)
        Me.AinValueLbl32.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AinValueLbl32.Name = "AinValueLbl32"
        Me.AinValueLbl32.Size = New System.Drawing.Size(61, 15)
        Me.AinValueLbl32.TabIndex = 28
        Me.AinValueLbl32.Text = "XXXXXX"
        Me.AinValueLbl32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AInLbl32
        '
        Me.AInLbl32.AutoSize = True
        Me.AInLbl32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AInLbl32.Location = New System.Drawing.Point(8, 254)
        Me.AInLbl32.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AInLbl32.Name = "AInLbl32"
        Me.AInLbl32.Size = New System.Drawing.Size(92, 15)
        Me.AInLbl32.TabIndex = 27
        Me.AInLbl32.Text = "Slot 1 Input 1"
        Me.AInLbl32.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UnitLbl31
        '
        Me.UnitLbl31.AutoSize = True
        Me.UnitLbl31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLbl31.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UnitLbl31.Location = New System.Drawing.Point(191, 233)
        Me.UnitLbl31.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UnitLbl31.Name = "UnitLbl31"
        Me.UnitLbl31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnitLbl31.Size = New System.Drawing.Size(48, 15)
        Me.UnitLbl31.TabIndex = 26
        Me.UnitLbl31.Text = "%RHK"
        Me.UnitLbl31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AinValueLbl31
        '
        Me.AinValueLbl31.AutoSize = True
        Me.AinValueLbl31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AinValueLbl31.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AinValueLbl31.Location = New System.Drawing.Point(107, 234)
        Me.AinValueLbl31.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AinValueLbl31.Name = "AinValueLbl31"
        Me.AinValueLbl31.Size = New System.Drawing.Size(61, 15)
        Me.AinValueLbl31.TabIndex = 25
        Me.AinValueLbl31.Text = "XXXXXX"
        Me.AinValueLbl31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AInLbl31
        '
        Me.AInLbl31.AutoSize = True
        Me.AInLbl31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AInLbl31.Location = New System.Drawing.Point(8, 232)
        Me.AInLbl31.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AInLbl31.Name = "AInLbl31"
        Me.AInLbl31.Size = New System.Drawing.Size(92, 15)
        Me.AInLbl31.TabIndex = 24
        Me.AInLbl31.Text = "Slot 1 Input 1"
        Me.AInLbl31.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UnitLbl44
        '
        Me.UnitLbl44.AutoSize = True
        Me.UnitLbl44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLbl44.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UnitLbl44.Location = New System.Drawing.Point(444, 124)
        Me.UnitLbl44.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UnitLbl44.Name = "UnitLbl44"
        Me.UnitLbl44.Size = New System.Drawing.Size(48, 15)
        Me.UnitLbl44.TabIndex = 47
        Me.UnitLbl44.Text = "%RHK"
        Me.UnitLbl44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AinValueLbl44
        '
        Me.AinValueLbl44.AutoSize = True
        Me.AinValueLbl44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AinValueLbl44.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AinValueLbl44.Location = New System.Drawing.Point(359, 124)
        Me.AinValueLbl44.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AinValueLbl44.Name = "AinValueLbl44"
        Me.AinValueLbl44.Size = New System.Drawing.Size(61, 15)
        Me.AinValueLbl44.TabIndex = 46
        Me.AinValueLbl44.Text = "XXXXXX"
        Me.AinValueLbl44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AInLbl44
        '
        Me.AInLbl44.AutoSize = True
        Me.AInLbl44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AInLbl44.Location = New System.Drawing.Point(261, 123)
        Me.AInLbl44.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AInLbl44.Name = "AInLbl44"
        Me.AInLbl44.Size = New System.Drawing.Size(92, 15)
        Me.AInLbl44.TabIndex = 45
        Me.AInLbl44.Text = "Slot 1 Input 1"
        Me.AInLbl44.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UnitLbl43
        '
        Me.UnitLbl43.AutoSize = True
        Me.UnitLbl43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLbl43.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UnitLbl43.Location = New System.Drawing.Point(444, 102)
        Me.UnitLbl43.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UnitLbl43.Name = "UnitLbl43"
        Me.UnitLbl43.Size = New System.Drawing.Size(48, 15)
        Me.UnitLbl43.TabIndex = 44
        Me.UnitLbl43.Text = "%RHK"
        Me.UnitLbl43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AinValueLbl43
        '
        Me.AinValueLbl43.AutoSize = True
        Me.AinValueLbl43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AinValueLbl43.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AinValueLbl43.Location = New System.Drawing.Point(359, 102)
        Me.AinValueLbl43.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AinValueLbl43.Name = "AinValueLbl43"
        Me.AinValueLbl43.Size = New System.Drawing.Size(61, 15)
        Me.AinValueLbl43.TabIndex = 43
        Me.AinValueLbl43.Text = "XXXXXX"
        Me.AinValueLbl43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AInLbl43
        '
        Me.AInLbl43.AutoSize = True
        Me.AInLbl43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AInLbl43.Location = New System.Drawing.Point(261, 101)
        Me.AInLbl43.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AInLbl43.Name = "AInLbl43"
        Me.AInLbl43.Size = New System.Drawing.Size(92, 15)
        Me.AInLbl43.TabIndex = 42
        Me.AInLbl43.Text = "Slot 1 Input 1"
        Me.AInLbl43.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UnitLbl42
        '
        Me.UnitLbl42.AutoSize = True
        Me.UnitLbl42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLbl42.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UnitLbl42.Location = New System.Drawing.Point(444, 80)
        Me.UnitLbl42.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UnitLbl42.Name = "UnitLbl42"
        Me.UnitLbl42.Size = New System.Drawing.Size(48, 15)
        Me.UnitLbl42.TabIndex = 41
        Me.UnitLbl42.Text = "%RHK"
        Me.UnitLbl42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AinValueLbl42
        '
        Me.AinValueLbl42.AutoSize = True
        Me.AinValueLbl42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AinValueLbl42.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AinValueLbl42.Location = New System.Drawing.Point(359, 80)
        Me.AinValueLbl42.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AinValueLbl42.Name = "AinValueLbl42"
        Me.AinValueLbl42.Size = New System.Drawing.Size(61, 15)
        Me.AinValueLbl42.TabIndex = 40
        Me.AinValueLbl42.Text = "XXXXXX"
        Me.AinValueLbl42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AInLbl42
        '
        Me.AInLbl42.AutoSize = True
        Me.AInLbl42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AInLbl42.Location = New System.Drawing.Point(261, 79)
        Me.AInLbl42.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AInLbl42.Name = "AInLbl42"
        Me.AInLbl42.Size = New System.Drawing.Size(92, 15)
        Me.AInLbl42.TabIndex = 39
        Me.AInLbl42.Text = "Slot 1 Input 1"
        Me.AInLbl42.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UnitLbl41
        '
        Me.UnitLbl41.AutoSize = True
        Me.UnitLbl41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLbl41.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UnitLbl41.Location = New System.Drawing.Point(444, 58)
        Me.UnitLbl41.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UnitLbl41.Name = "UnitLbl41"
        Me.UnitLbl41.Size = New System.Drawing.Size(48, 15)
        Me.UnitLbl41.TabIndex = 38
        Me.UnitLbl41.Text = "%RHK"
        Me.UnitLbl41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AinValueLbl41
        '
        Me.AinValueLbl41.AutoSize = True
        Me.AinValueLbl41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AinValueLbl41.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AinValueLbl41.Location = New System.Drawing.Point(359, 58)
        Me.AinValueLbl41.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AinValueLbl41.Name = "AinValueLbl41"
        Me.AinValueLbl41.Size = New System.Drawing.Size(61, 15)
        Me.AinValueLbl41.TabIndex = 37
        Me.AinValueLbl41.Text = "XXXXXX"
        Me.AinValueLbl41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AInLbl41
        '
        Me.AInLbl41.AutoSize = True
        Me.AInLbl41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AInLbl41.Location = New System.Drawing.Point(261, 57)
        Me.AInLbl41.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AInLbl41.Name = "AInLbl41"
        Me.AInLbl41.Size = New System.Drawing.Size(92, 15)
        Me.AInLbl41.TabIndex = 36
        Me.AInLbl41.Text = "Slot 1 Input 1"
        Me.AInLbl41.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UnitLbl54
        '
        Me.UnitLbl54.AutoSize = True
        Me.UnitLbl54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLbl54.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UnitLbl54.Location = New System.Drawing.Point(444, 212)
        Me.UnitLbl54.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UnitLbl54.Name = "UnitLbl54"
        Me.UnitLbl54.Size = New System.Drawing.Size(48, 15)
        Me.UnitLbl54.TabIndex = 59
        Me.UnitLbl54.Text = "%RHK"
        Me.UnitLbl54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AinValueLbl54
        '
        Me.AinValueLbl54.AutoSize = True
        Me.AinValueLbl54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AinValueLbl54.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AinValueLbl54.Location = New System.Drawing.Point(359, 212)
        Me.AinValueLbl54.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AinValueLbl54.Name = "AinValueLbl54"
        Me.AinValueLbl54.Size = New System.Drawing.Size(61, 15)
        Me.AinValueLbl54.TabIndex = 58
        Me.AinValueLbl54.Text = "XXXXXX"
        Me.AinValueLbl54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AInLbl54
        '
        Me.AInLbl54.AutoSize = True
        Me.AInLbl54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AInLbl54.Location = New System.Drawing.Point(261, 210)
        Me.AInLbl54.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AInLbl54.Name = "AInLbl54"
        Me.AInLbl54.Size = New System.Drawing.Size(92, 15)
        Me.AInLbl54.TabIndex = 57
        Me.AInLbl54.Text = "Slot 1 Input 1"
        Me.AInLbl54.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UnitLbl53
        '
        Me.UnitLbl53.AutoSize = True
        Me.UnitLbl53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLbl53.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UnitLbl53.Location = New System.Drawing.Point(444, 190)
        Me.UnitLbl53.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UnitLbl53.Name = "UnitLbl53"
        Me.UnitLbl53.Size = New System.Drawing.Size(48, 15)
        Me.UnitLbl53.TabIndex = 56
        Me.UnitLbl53.Text = "%RHK"
        Me.UnitLbl53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AinValueLbl53
        '
        Me.AinValueLbl53.AutoSize = True
        Me.AinValueLbl53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AinValueLbl53.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AinValueLbl53.Location = New System.Drawing.Point(359, 190)
        Me.AinValueLbl53.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AinValueLbl53.Name = "AinValueLbl53"
        Me.AinValueLbl53.Size = New System.Drawing.Size(61, 15)
        Me.AinValueLbl53.TabIndex = 55
        Me.AinValueLbl53.Text = "XXXXXX"
        Me.AinValueLbl53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AInLbl53
        '
        Me.AInLbl53.AutoSize = True
        Me.AInLbl53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AInLbl53.Location = New System.Drawing.Point(261, 188)
        Me.AInLbl53.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AInLbl53.Name = "AInLbl53"
        Me.AInLbl53.Size = New System.Drawing.Size(92, 15)
        Me.AInLbl53.TabIndex = 54
        Me.AInLbl53.Text = "Slot 1 Input 1"
        Me.AInLbl53.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UnitLbl52
        '
        Me.UnitLbl52.AutoSize = True
        Me.UnitLbl52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLbl52.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UnitLbl52.Location = New System.Drawing.Point(444, 168)
        Me.UnitLbl52.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UnitLbl52.Name = "UnitLbl52"
        Me.UnitLbl52.Size = New System.Drawing.Size(48, 15)
        Me.UnitLbl52.TabIndex = 53
        Me.UnitLbl52.Text = "%RHK"
        Me.UnitLbl52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AinValueLbl52
        '
        Me.AinValueLbl52.AutoSize = True
        Me.AinValueLbl52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AinValueLbl52.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AinValueLbl52.Location = New System.Drawing.Point(359, 168)
        Me.AinValueLbl52.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AinValueLbl52.Name = "AinValueLbl52"
        Me.AinValueLbl52.Size = New System.Drawing.Size(61, 15)
        Me.AinValueLbl52.TabIndex = 52
        Me.AinValueLbl52.Text = "XXXXXX"
        Me.AinValueLbl52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AInLbl52
        '
        Me.AInLbl52.AutoSize = True
        Me.AInLbl52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AInLbl52.Location = New System.Drawing.Point(261, 166)
        Me.AInLbl52.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AInLbl52.Name = "AInLbl52"
        Me.AInLbl52.Size = New System.Drawing.Size(92, 15)
        Me.AInLbl52.TabIndex = 51
        Me.AInLbl52.Text = "Slot 1 Input 1"
        Me.AInLbl52.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UnitLbl51
        '
        Me.UnitLbl51.AutoSize = True
        Me.UnitLbl51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLbl51.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UnitLbl51.Location = New System.Drawing.Point(444, 146)
        Me.UnitLbl51.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UnitLbl51.Name = "UnitLbl51"
        Me.UnitLbl51.Size = New System.Drawing.Size(48, 15)
        Me.UnitLbl51.TabIndex = 50
        Me.UnitLbl51.Text = "%RHK"
        Me.UnitLbl51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AinValueLbl51
        '
        Me.AinValueLbl51.AutoSize = True
        Me.AinValueLbl51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AinValueLbl51.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AinValueLbl51.Location = New System.Drawing.Point(359, 146)
        Me.AinValueLbl51.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AinValueLbl51.Name = "AinValueLbl51"
        Me.AinValueLbl51.Size = New System.Drawing.Size(61, 15)
        Me.AinValueLbl51.TabIndex = 49
        Me.AinValueLbl51.Text = "XXXXXX"
        Me.AinValueLbl51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AInLbl51
        '
        Me.AInLbl51.AutoSize = True
        Me.AInLbl51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AInLbl51.Location = New System.Drawing.Point(261, 144)
        Me.AInLbl51.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AInLbl51.Name = "AInLbl51"
        Me.AInLbl51.Size = New System.Drawing.Size(92, 15)
        Me.AInLbl51.TabIndex = 48
        Me.AInLbl51.Text = "Slot 1 Input 1"
        Me.AInLbl51.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UnitLbl64
        '
        Me.UnitLbl64.AutoSize = True
        Me.UnitLbl64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLbl64.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UnitLbl64.Location = New System.Drawing.Point(444, 300)
        Me.UnitLbl64.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UnitLbl64.Name = "UnitLbl64"
        Me.UnitLbl64.Size = New System.Drawing.Size(48, 15)
        Me.UnitLbl64.TabIndex = 71
        Me.UnitLbl64.Text = "%RHK"
        Me.UnitLbl64.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AinValueLbl64
        '
        Me.AinValueLbl64.AutoSize = True
        Me.AinValueLbl64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AinValueLbl64.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AinValueLbl64.Location = New System.Drawing.Point(359, 300)
        Me.AinValueLbl64.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AinValueLbl64.Name = "AinValueLbl64"
        Me.AinValueLbl64.Size = New System.Drawing.Size(61, 15)
        Me.AinValueLbl64.TabIndex = 70
        Me.AinValueLbl64.Text = "XXXXXX"
        Me.AinValueLbl64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AInLbl64
        '
        Me.AInLbl64.AutoSize = True
        Me.AInLbl64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AInLbl64.Location = New System.Drawing.Point(261, 298)
        Me.AInLbl64.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AInLbl64.Name = "AInLbl64"
        Me.AInLbl64.Size = New System.Drawing.Size(92, 15)
        Me.AInLbl64.TabIndex = 69
        Me.AInLbl64.Text = "Slot 1 Input 1"
        Me.AInLbl64.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UnitLbl63
        '
        Me.UnitLbl63.AutoSize = True
        Me.UnitLbl63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLbl63.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UnitLbl63.Location = New System.Drawing.Point(444, 278)
        Me.UnitLbl63.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UnitLbl63.Name = "UnitLbl63"
        Me.UnitLbl63.Size = New System.Drawing.Size(48, 15)
        Me.UnitLbl63.TabIndex = 68
        Me.UnitLbl63.Text = "%RHK"
        Me.UnitLbl63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AinValueLbl63
        '
        Me.AinValueLbl63.AutoSize = True
        Me.AinValueLbl63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AinValueLbl63.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AinValueLbl63.Location = New System.Drawing.Point(359, 278)
        Me.AinValueLbl63.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AinValueLbl63.Name = "AinValueLbl63"
        Me.AinValueLbl63.Size = New System.Drawing.Size(61, 15)
        Me.AinValueLbl63.TabIndex = 67
        Me.AinValueLbl63.Text = "XXXXXX"
        Me.AinValueLbl63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AInLbl63
        '
        Me.AInLbl63.AutoSize = True
        Me.AInLbl63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AInLbl63.Location = New System.Drawing.Point(261, 276)
        Me.AInLbl63.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AInLbl63.Name = "AInLbl63"
        Me.AInLbl63.Size = New System.Drawing.Size(92, 15)
        Me.AInLbl63.TabIndex = 66
        Me.AInLbl63.Text = "Slot 1 Input 1"
        Me.AInLbl63.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UnitLbl62
        '
        Me.UnitLbl62.AutoSize = True
        Me.UnitLbl62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLbl62.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UnitLbl62.Location = New System.Drawing.Point(444, 256)
        Me.UnitLbl62.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UnitLbl62.Name = "UnitLbl62"
        Me.UnitLbl62.Size = New System.Drawing.Size(48, 15)
        Me.UnitLbl62.TabIndex = 65
        Me.UnitLbl62.Text = "%RHK"
        Me.UnitLbl62.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AinValueLbl62
        '
        Me.AinValueLbl62.AutoSize = True
        Me.AinValueLbl62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AinValueLbl62.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AinValueLbl62.Location = New System.Drawing.Point(359, 256)
        Me.AinValueLbl62.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AinValueLbl62.Name = "AinValueLbl62"
        Me.AinValueLbl62.Size = New System.Drawing.Size(61, 15)
        Me.AinValueLbl62.TabIndex = 64
        Me.AinValueLbl62.Text = "XXXXXX"
        Me.AinValueLbl62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AInLbl62
        '
        Me.AInLbl62.AutoSize = True
        Me.AInLbl62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AInLbl62.Location = New System.Drawing.Point(261, 254)
        Me.AInLbl62.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AInLbl62.Name = "AInLbl62"
        Me.AInLbl62.Size = New System.Drawing.Size(92, 15)
        Me.AInLbl62.TabIndex = 63
        Me.AInLbl62.Text = "Slot 1 Input 1"
        Me.AInLbl62.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UnitLbl61
        '
        Me.UnitLbl61.AutoSize = True
        Me.UnitLbl61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLbl61.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UnitLbl61.Location = New System.Drawing.Point(444, 234)
        Me.UnitLbl61.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UnitLbl61.Name = "UnitLbl61"
        Me.UnitLbl61.Size = New System.Drawing.Size(48, 15)
        Me.UnitLbl61.TabIndex = 62
        Me.UnitLbl61.Text = "%RHK"
        Me.UnitLbl61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AinValueLbl61
        '
        Me.AinValueLbl61.AutoSize = True
        Me.AinValueLbl61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AinValueLbl61.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AinValueLbl61.Location = New System.Drawing.Point(359, 234)
        Me.AinValueLbl61.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AinValueLbl61.Name = "AinValueLbl61"
        Me.AinValueLbl61.Size = New System.Drawing.Size(61, 15)
        Me.AinValueLbl61.TabIndex = 61
        Me.AinValueLbl61.Text = "XXXXXX"
        Me.AinValueLbl61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AInLbl61
        '
        Me.AInLbl61.AutoSize = True
        Me.AInLbl61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AInLbl61.Location = New System.Drawing.Point(261, 232)
        Me.AInLbl61.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.AInLbl61.Name = "AInLbl61"
        Me.AInLbl61.Size = New System.Drawing.Size(92, 15)
        Me.AInLbl61.TabIndex = 60
        Me.AInLbl61.Text = "Slot 1 Input 1"
        Me.AInLbl61.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'F4TNameLbl
        '
        Me.F4TNameLbl.AutoSize = True
        Me.F4TNameLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.F4TNameLbl.Location = New System.Drawing.Point(185, 13)
        Me.F4TNameLbl.Name = "F4TNameLbl"
        Me.F4TNameLbl.Size = New System.Drawing.Size(82, 20)
        Me.F4TNameLbl.TabIndex = 75
        Me.F4TNameLbl.Text = "Control 1"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditMenu, Me.FontMenu, Me.SeparatorLine, Me.SaveMenu, Me.StartupMenu})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(181, 136)
        '
        'EditMenu
        '
        Me.EditMenu.CheckOnClick = True
        Me.EditMenu.Name = "EditMenu"
        Me.EditMenu.Size = New System.Drawing.Size(180, 22)
        Me.EditMenu.Text = "Edit Mode (toggle)"
        '
        'FontMenu
        '
        Me.FontMenu.Name = "FontMenu"
        Me.FontMenu.Size = New System.Drawing.Size(180, 22)
        Me.FontMenu.Text = "Change Font..."
        '
        'SeparatorLine
        '
        Me.SeparatorLine.Name = "SeparatorLine"
        Me.SeparatorLine.Size = New System.Drawing.Size(180, 22)
        Me.SeparatorLine.Text = "------------"
        '
        'SaveMenu
        '
        Me.SaveMenu.Name = "SaveMenu"
        Me.SaveMenu.Size = New System.Drawing.Size(180, 22)
        Me.SaveMenu.Text = "Save Layout"
        '
        'StartupMenu
        '
        Me.StartupMenu.CheckOnClick = True
        Me.StartupMenu.Name = "StartupMenu"
        Me.StartupMenu.Size = New System.Drawing.Size(180, 22)
        Me.StartupMenu.Text = "Load at Start Up"
        '
        'Analog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(512, 338)
        Me.Controls.Add(Me.F4TNameLbl)
        Me.Controls.Add(Me.UnitLbl64)
        Me.Controls.Add(Me.AinValueLbl64)
        Me.Controls.Add(Me.AInLbl64)
        Me.Controls.Add(Me.UnitLbl63)
        Me.Controls.Add(Me.AinValueLbl63)
        Me.Controls.Add(Me.AInLbl63)
        Me.Controls.Add(Me.UnitLbl62)
        Me.Controls.Add(Me.AinValueLbl62)
        Me.Controls.Add(Me.AInLbl62)
        Me.Controls.Add(Me.UnitLbl61)
        Me.Controls.Add(Me.AinValueLbl61)
        Me.Controls.Add(Me.AInLbl61)
        Me.Controls.Add(Me.UnitLbl54)
        Me.Controls.Add(Me.AinValueLbl54)
        Me.Controls.Add(Me.AInLbl54)
        Me.Controls.Add(Me.UnitLbl53)
        Me.Controls.Add(Me.AinValueLbl53)
        Me.Controls.Add(Me.AInLbl53)
        Me.Controls.Add(Me.UnitLbl52)
        Me.Controls.Add(Me.AinValueLbl52)
        Me.Controls.Add(Me.AInLbl52)
        Me.Controls.Add(Me.UnitLbl51)
        Me.Controls.Add(Me.AinValueLbl51)
        Me.Controls.Add(Me.AInLbl51)
        Me.Controls.Add(Me.UnitLbl44)
        Me.Controls.Add(Me.AinValueLbl44)
        Me.Controls.Add(Me.AInLbl44)
        Me.Controls.Add(Me.UnitLbl43)
        Me.Controls.Add(Me.AinValueLbl43)
        Me.Controls.Add(Me.AInLbl43)
        Me.Controls.Add(Me.UnitLbl42)
        Me.Controls.Add(Me.AinValueLbl42)
        Me.Controls.Add(Me.AInLbl42)
        Me.Controls.Add(Me.UnitLbl41)
        Me.Controls.Add(Me.AinValueLbl41)
        Me.Controls.Add(Me.AInLbl41)
        Me.Controls.Add(Me.UnitLbl34)
        Me.Controls.Add(Me.AinValueLbl34)
        Me.Controls.Add(Me.AInLbl34)
        Me.Controls.Add(Me.UnitLbl33)
        Me.Controls.Add(Me.AinValueLbl33)
        Me.Controls.Add(Me.AInLbl33)
        Me.Controls.Add(Me.UnitLbl32)
        Me.Controls.Add(Me.AinValueLbl32)
        Me.Controls.Add(Me.AInLbl32)
        Me.Controls.Add(Me.UnitLbl31)
        Me.Controls.Add(Me.AinValueLbl31)
        Me.Controls.Add(Me.AInLbl31)
        Me.Controls.Add(Me.UnitLbl24)
        Me.Controls.Add(Me.AinValueLbl24)
        Me.Controls.Add(Me.AInLbl24)
        Me.Controls.Add(Me.UnitLbl23)
        Me.Controls.Add(Me.AinValueLbl23)
        Me.Controls.Add(Me.AInLbl23)
        Me.Controls.Add(Me.UnitLbl22)
        Me.Controls.Add(Me.AinValueLbl22)
        Me.Controls.Add(Me.AInLbl22)
        Me.Controls.Add(Me.UnitLbl21)
        Me.Controls.Add(Me.AinValueLbl21)
        Me.Controls.Add(Me.AInLbl21)
        Me.Controls.Add(Me.UnitLbl14)
        Me.Controls.Add(Me.AinValueLbl14)
        Me.Controls.Add(Me.AInLbl14)
        Me.Controls.Add(Me.UnitLbl13)
        Me.Controls.Add(Me.AinValueLbl13)
        Me.Controls.Add(Me.AInLbl13)
        Me.Controls.Add(Me.UnitLbl12)
        Me.Controls.Add(Me.AinValueLbl12)
        Me.Controls.Add(Me.AInLbl12)
        Me.Controls.Add(Me.UnitLbl11)
        Me.Controls.Add(Me.AinValueLbl11)
        Me.Controls.Add(Me.AInLbl11)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "Analog"
        Me.Text = "Analog Inputs"
        Me.TopMost = True
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
