<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F3
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.DevCmd_0 = New System.Windows.Forms.Button
        Me.DevCmd_1 = New System.Windows.Forms.Button
        Me.DevCmd_2 = New System.Windows.Forms.Button
        Me.DevText = New System.Windows.Forms.TextBox
        Me.DevData_0 = New System.Windows.Forms.Label
        Me.DevData_1 = New System.Windows.Forms.Label
        Me.DevData_2 = New System.Windows.Forms.Label
        Me.DevData_3 = New System.Windows.Forms.Label
        Me.DevData_4 = New System.Windows.Forms.Label
        Me.DevData_5 = New System.Windows.Forms.Label
        Me.DevData_6 = New System.Windows.Forms.Label
        Me.DevLbl_0 = New System.Windows.Forms.Label
        Me.DevLbl_1 = New System.Windows.Forms.Label
        Me.DevLbl_2 = New System.Windows.Forms.Label
        Me.DevLbl_3 = New System.Windows.Forms.Label
        Me.DevLbl_4 = New System.Windows.Forms.Label
        Me.DevLbl_5 = New System.Windows.Forms.Label
        Me.DevLbl_6 = New System.Windows.Forms.Label
        Me.DevLbl_7 = New System.Windows.Forms.Label
        Me.DevLbl_8 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'DevCmd_0
        '
        Me.DevCmd_0.BackColor = System.Drawing.SystemColors.Control
        Me.DevCmd_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.DevCmd_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DevCmd_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DevCmd_0.Location = New System.Drawing.Point(4, 232)
        Me.DevCmd_0.Name = "DevCmd_0"
        Me.DevCmd_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DevCmd_0.Size = New System.Drawing.Size(229, 25)
        Me.DevCmd_0.TabIndex = 0
        Me.DevCmd_0.Text = "save Waveform to File"
        Me.DevCmd_0.UseVisualStyleBackColor = False
        Me.DevCmd_0.Visible = False
        '
        'DevCmd_1
        '
        Me.DevCmd_1.BackColor = System.Drawing.SystemColors.Control
        Me.DevCmd_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.DevCmd_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DevCmd_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DevCmd_1.Location = New System.Drawing.Point(240, 232)
        Me.DevCmd_1.Name = "DevCmd_1"
        Me.DevCmd_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DevCmd_1.Size = New System.Drawing.Size(197, 25)
        Me.DevCmd_1.TabIndex = 1
        Me.DevCmd_1.Text = "Don't Save Waveform"
        Me.DevCmd_1.UseVisualStyleBackColor = False
        Me.DevCmd_1.Visible = False
        '
        'DevCmd_2
        '
        Me.DevCmd_2.BackColor = System.Drawing.SystemColors.Control
        Me.DevCmd_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.DevCmd_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DevCmd_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DevCmd_2.Location = New System.Drawing.Point(4, 200)
        Me.DevCmd_2.Name = "DevCmd_2"
        Me.DevCmd_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DevCmd_2.Size = New System.Drawing.Size(149, 25)
        Me.DevCmd_2.TabIndex = 2
        Me.DevCmd_2.Text = "Update"
        Me.DevCmd_2.UseVisualStyleBackColor = False
        Me.DevCmd_2.Visible = False
        '
        'DevText
        '
        Me.DevText.AcceptsReturn = True
        Me.DevText.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DevText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DevText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DevText.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DevText.ForeColor = System.Drawing.Color.Black
        Me.DevText.Location = New System.Drawing.Point(160, 152)
        Me.DevText.MaxLength = 128
        Me.DevText.Multiline = True
        Me.DevText.Name = "DevText"
        Me.DevText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DevText.Size = New System.Drawing.Size(281, 73)
        Me.DevText.TabIndex = 3
        '
        'DevData_0
        '
        Me.DevData_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DevData_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.DevData_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DevData_0.ForeColor = System.Drawing.Color.Black
        Me.DevData_0.Location = New System.Drawing.Point(156, 4)
        Me.DevData_0.Name = "DevData_0"
        Me.DevData_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DevData_0.Size = New System.Drawing.Size(281, 21)
        Me.DevData_0.TabIndex = 4
        '
        'DevData_1
        '
        Me.DevData_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DevData_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.DevData_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DevData_1.ForeColor = System.Drawing.Color.Black
        Me.DevData_1.Location = New System.Drawing.Point(156, 24)
        Me.DevData_1.Name = "DevData_1"
        Me.DevData_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DevData_1.Size = New System.Drawing.Size(281, 21)
        Me.DevData_1.TabIndex = 5
        '
        'DevData_2
        '
        Me.DevData_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DevData_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.DevData_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DevData_2.ForeColor = System.Drawing.Color.Black
        Me.DevData_2.Location = New System.Drawing.Point(156, 44)
        Me.DevData_2.Name = "DevData_2"
        Me.DevData_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DevData_2.Size = New System.Drawing.Size(281, 21)
        Me.DevData_2.TabIndex = 6
        '
        'DevData_3
        '
        Me.DevData_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DevData_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.DevData_3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DevData_3.ForeColor = System.Drawing.Color.Black
        Me.DevData_3.Location = New System.Drawing.Point(156, 64)
        Me.DevData_3.Name = "DevData_3"
        Me.DevData_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DevData_3.Size = New System.Drawing.Size(281, 21)
        Me.DevData_3.TabIndex = 7
        '
        'DevData_4
        '
        Me.DevData_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DevData_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.DevData_4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DevData_4.ForeColor = System.Drawing.Color.Black
        Me.DevData_4.Location = New System.Drawing.Point(156, 84)
        Me.DevData_4.Name = "DevData_4"
        Me.DevData_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DevData_4.Size = New System.Drawing.Size(281, 21)
        Me.DevData_4.TabIndex = 8
        '
        'DevData_5
        '
        Me.DevData_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DevData_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.DevData_5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DevData_5.ForeColor = System.Drawing.Color.Black
        Me.DevData_5.Location = New System.Drawing.Point(156, 104)
        Me.DevData_5.Name = "DevData_5"
        Me.DevData_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DevData_5.Size = New System.Drawing.Size(281, 21)
        Me.DevData_5.TabIndex = 9
        '
        'DevData_6
        '
        Me.DevData_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DevData_6.Cursor = System.Windows.Forms.Cursors.Default
        Me.DevData_6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DevData_6.ForeColor = System.Drawing.Color.Black
        Me.DevData_6.Location = New System.Drawing.Point(156, 124)
        Me.DevData_6.Name = "DevData_6"
        Me.DevData_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DevData_6.Size = New System.Drawing.Size(281, 21)
        Me.DevData_6.TabIndex = 10
        '
        'DevLbl_0
        '
        Me.DevLbl_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DevLbl_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.DevLbl_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DevLbl_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DevLbl_0.Location = New System.Drawing.Point(8, 4)
        Me.DevLbl_0.Name = "DevLbl_0"
        Me.DevLbl_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DevLbl_0.Size = New System.Drawing.Size(145, 21)
        Me.DevLbl_0.TabIndex = 11
        Me.DevLbl_0.Text = "Filename:"
        Me.DevLbl_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DevLbl_1
        '
        Me.DevLbl_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DevLbl_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.DevLbl_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DevLbl_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DevLbl_1.Location = New System.Drawing.Point(8, 24)
        Me.DevLbl_1.Name = "DevLbl_1"
        Me.DevLbl_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DevLbl_1.Size = New System.Drawing.Size(145, 21)
        Me.DevLbl_1.TabIndex = 12
        Me.DevLbl_1.Text = "Model Number:"
        Me.DevLbl_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DevLbl_2
        '
        Me.DevLbl_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DevLbl_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.DevLbl_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DevLbl_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DevLbl_2.Location = New System.Drawing.Point(8, 44)
        Me.DevLbl_2.Name = "DevLbl_2"
        Me.DevLbl_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DevLbl_2.Size = New System.Drawing.Size(145, 21)
        Me.DevLbl_2.TabIndex = 13
        Me.DevLbl_2.Text = "Serial Number:"
        Me.DevLbl_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DevLbl_3
        '
        Me.DevLbl_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DevLbl_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.DevLbl_3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DevLbl_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DevLbl_3.Location = New System.Drawing.Point(8, 64)
        Me.DevLbl_3.Name = "DevLbl_3"
        Me.DevLbl_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DevLbl_3.Size = New System.Drawing.Size(145, 21)
        Me.DevLbl_3.TabIndex = 14
        Me.DevLbl_3.Text = "Software Revision:"
        Me.DevLbl_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DevLbl_4
        '
        Me.DevLbl_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DevLbl_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.DevLbl_4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DevLbl_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DevLbl_4.Location = New System.Drawing.Point(8, 84)
        Me.DevLbl_4.Name = "DevLbl_4"
        Me.DevLbl_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DevLbl_4.Size = New System.Drawing.Size(145, 21)
        Me.DevLbl_4.TabIndex = 15
        Me.DevLbl_4.Text = "Ctrl Temperature:"
        Me.DevLbl_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DevLbl_5
        '
        Me.DevLbl_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DevLbl_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.DevLbl_5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DevLbl_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DevLbl_5.Location = New System.Drawing.Point(8, 104)
        Me.DevLbl_5.Name = "DevLbl_5"
        Me.DevLbl_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DevLbl_5.Size = New System.Drawing.Size(145, 21)
        Me.DevLbl_5.TabIndex = 16
        Me.DevLbl_5.Text = "Ctrl Voltage:"
        Me.DevLbl_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DevLbl_6
        '
        Me.DevLbl_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DevLbl_6.Cursor = System.Windows.Forms.Cursors.Default
        Me.DevLbl_6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DevLbl_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DevLbl_6.Location = New System.Drawing.Point(8, 124)
        Me.DevLbl_6.Name = "DevLbl_6"
        Me.DevLbl_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DevLbl_6.Size = New System.Drawing.Size(145, 21)
        Me.DevLbl_6.TabIndex = 17
        Me.DevLbl_6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DevLbl_7
        '
        Me.DevLbl_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DevLbl_7.Cursor = System.Windows.Forms.Cursors.Default
        Me.DevLbl_7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DevLbl_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DevLbl_7.Location = New System.Drawing.Point(8, 156)
        Me.DevLbl_7.Name = "DevLbl_7"
        Me.DevLbl_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DevLbl_7.Size = New System.Drawing.Size(145, 21)
        Me.DevLbl_7.TabIndex = 18
        Me.DevLbl_7.Text = "File Comments:"
        Me.DevLbl_7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DevLbl_8
        '
        Me.DevLbl_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DevLbl_8.Cursor = System.Windows.Forms.Cursors.Default
        Me.DevLbl_8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DevLbl_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DevLbl_8.Location = New System.Drawing.Point(4, 232)
        Me.DevLbl_8.Name = "DevLbl_8"
        Me.DevLbl_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DevLbl_8.Size = New System.Drawing.Size(433, 25)
        Me.DevLbl_8.TabIndex = 19
        Me.DevLbl_8.Text = "Use Up && Down Arrow Keys to scan through files"
        Me.DevLbl_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.DevLbl_8.Visible = False
        '
        'F3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(444, 262)
        Me.Controls.Add(Me.DevCmd_0)
        Me.Controls.Add(Me.DevCmd_1)
        Me.Controls.Add(Me.DevCmd_2)
        Me.Controls.Add(Me.DevText)
        Me.Controls.Add(Me.DevData_0)
        Me.Controls.Add(Me.DevData_1)
        Me.Controls.Add(Me.DevData_2)
        Me.Controls.Add(Me.DevData_3)
        Me.Controls.Add(Me.DevData_4)
        Me.Controls.Add(Me.DevData_5)
        Me.Controls.Add(Me.DevData_6)
        Me.Controls.Add(Me.DevLbl_0)
        Me.Controls.Add(Me.DevLbl_1)
        Me.Controls.Add(Me.DevLbl_2)
        Me.Controls.Add(Me.DevLbl_3)
        Me.Controls.Add(Me.DevLbl_4)
        Me.Controls.Add(Me.DevLbl_5)
        Me.Controls.Add(Me.DevLbl_6)
        Me.Controls.Add(Me.DevLbl_7)
        Me.Controls.Add(Me.DevLbl_8)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(330, 266)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F3"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "  ZeroClose Controller Information"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DevCmd_0 As System.Windows.Forms.Button
    Friend WithEvents DevCmd_1 As System.Windows.Forms.Button
    Friend WithEvents DevCmd_2 As System.Windows.Forms.Button
    Friend WithEvents DevText As System.Windows.Forms.TextBox
    Friend WithEvents DevData_0 As System.Windows.Forms.Label
    Friend WithEvents DevData_1 As System.Windows.Forms.Label
    Friend WithEvents DevData_2 As System.Windows.Forms.Label
    Friend WithEvents DevData_3 As System.Windows.Forms.Label
    Friend WithEvents DevData_4 As System.Windows.Forms.Label
    Friend WithEvents DevData_5 As System.Windows.Forms.Label
    Friend WithEvents DevData_6 As System.Windows.Forms.Label
    Friend WithEvents DevLbl_0 As System.Windows.Forms.Label
    Friend WithEvents DevLbl_1 As System.Windows.Forms.Label
    Friend WithEvents DevLbl_2 As System.Windows.Forms.Label
    Friend WithEvents DevLbl_3 As System.Windows.Forms.Label
    Friend WithEvents DevLbl_4 As System.Windows.Forms.Label
    Friend WithEvents DevLbl_5 As System.Windows.Forms.Label
    Friend WithEvents DevLbl_6 As System.Windows.Forms.Label
    Friend WithEvents DevLbl_7 As System.Windows.Forms.Label
    Friend WithEvents DevLbl_8 As System.Windows.Forms.Label
#End Region 
End Class
