<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NotificationForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblAlert = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblPartInfo = New System.Windows.Forms.Label()
        Me.btnSilence = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.OvenTitleLbl = New System.Windows.Forms.Label()
        Me.lblPart = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'lblAlert
        '
        Me.lblAlert.Font = New System.Drawing.Font("Arial", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlert.ForeColor = System.Drawing.Color.Red
        Me.lblAlert.Location = New System.Drawing.Point(12, 70)
        Me.lblAlert.Name = "lblAlert"
        Me.lblAlert.Size = New System.Drawing.Size(100, 80)
        Me.lblAlert.TabIndex = 0
        Me.lblAlert.Text = "⚠"
        Me.lblAlert.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Red
        Me.lblTitle.Location = New System.Drawing.Point(130, 39)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(238, 30)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "TIMER COMPLETED!"
        '
        'lblPartInfo
        '
        Me.lblPartInfo.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartInfo.Location = New System.Drawing.Point(115, 70)
        Me.lblPartInfo.Name = "lblPartInfo"
        Me.lblPartInfo.Size = New System.Drawing.Size(300, 21)
        Me.lblPartInfo.TabIndex = 2
        Me.lblPartInfo.Text = "Please retrieve the following from the oven:"
        '
        'btnSilence
        '
        Me.btnSilence.BackColor = System.Drawing.Color.Orange
        Me.btnSilence.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSilence.Location = New System.Drawing.Point(38, 211)
        Me.btnSilence.Name = "btnSilence"
        Me.btnSilence.Size = New System.Drawing.Size(150, 40)
        Me.btnSilence.TabIndex = 4
        Me.btnSilence.Text = "Silence Alarm"
        Me.btnSilence.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.LightGreen
        Me.btnOK.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(238, 211)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(200, 40)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK - Part Retrieved"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'OvenTitleLbl
        '
        Me.OvenTitleLbl.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OvenTitleLbl.ForeColor = System.Drawing.Color.Red
        Me.OvenTitleLbl.Location = New System.Drawing.Point(130, 5)
        Me.OvenTitleLbl.Name = "OvenTitleLbl"
        Me.OvenTitleLbl.Size = New System.Drawing.Size(238, 30)
        Me.OvenTitleLbl.TabIndex = 6
        Me.OvenTitleLbl.Text = "Chamber 1"
        '
        'lblPart
        '
        Me.lblPart.BackColor = System.Drawing.Color.LemonChiffon
        Me.lblPart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPart.Font = New System.Drawing.Font("Segoe UI Variable Text", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPart.ForeColor = System.Drawing.Color.Navy
        Me.lblPart.Location = New System.Drawing.Point(118, 92)
        Me.lblPart.Name = "lblPart"
        Me.lblPart.Size = New System.Drawing.Size(230, 109)
        Me.lblPart.TabIndex = 7
        Me.lblPart.Text = "test123456" & Global.Microsoft.VisualBasic.ChrW(10) & "test133433" & Global.Microsoft.VisualBasic.ChrW(10) & "test484848" & Global.Microsoft.VisualBasic.ChrW(10) & "444k4k4k4"
        '
        'NotificationForm
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Yellow
        Me.ClientSize = New System.Drawing.Size(450, 259)
        Me.Controls.Add(Me.lblPart)
        Me.Controls.Add(Me.OvenTitleLbl)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnSilence)
        Me.Controls.Add(Me.lblPartInfo)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblAlert)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NotificationForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Timer Completed!"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblAlert As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblPartInfo As System.Windows.Forms.Label
    Friend WithEvents btnSilence As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents OvenTitleLbl As Label
    Friend WithEvents lblPart As RichTextBox
End Class
