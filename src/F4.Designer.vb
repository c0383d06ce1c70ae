<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F4
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.F4_Layout = New System.Windows.Forms.TableLayoutPanel()
        Me.ParmLbl1 = New System.Windows.Forms.Label()
        Me.ParmLbl2 = New System.Windows.Forms.Label()
        Me.ParmLbl3 = New System.Windows.Forms.Label()
        Me.ParmLbl4 = New System.Windows.Forms.Label()
        Me.ParmLbl5 = New System.Windows.Forms.Label()
        Me.ParmLbl6 = New System.Windows.Forms.Label()
        Me.Freq_Box = New System.Windows.Forms.Panel()
        Me.Freq6 = New System.Windows.Forms.RadioButton()
        Me.Freq5 = New System.Windows.Forms.RadioButton()
        Me.ParmTxt1 = New System.Windows.Forms.TextBox()
        Me.ParmTxt2 = New System.Windows.Forms.TextBox()
        Me.ParmTxt3 = New System.Windows.Forms.TextBox()
        Me.Opts_Box = New System.Windows.Forms.Panel()
        Me.Opts_Tbl = New System.Windows.Forms.TableLayoutPanel()
        Me.Opts_Chk1 = New System.Windows.Forms.CheckBox()
        Me.Opts_Chk2 = New System.Windows.Forms.CheckBox()
        Me.Opts_Chk3 = New System.Windows.Forms.CheckBox()
        Me.Opts_Chk4 = New System.Windows.Forms.CheckBox()
        Me.Opts_Chk5 = New System.Windows.Forms.CheckBox()
        Me.Opts_Chk6 = New System.Windows.Forms.CheckBox()
        Me.ParmLbl7 = New System.Windows.Forms.Label()
        Me.ParmLbl8 = New System.Windows.Forms.Label()
        Me.ParmLbl9 = New System.Windows.Forms.Label()
        Me.DevPutBut = New System.Windows.Forms.Button()
        Me.Parm_MN = New System.Windows.Forms.Label()
        Me.Parm_SN = New System.Windows.Forms.Label()
        Me.Parm_RV = New System.Windows.Forms.Label()
        Me.F4_Layout.SuspendLayout()
        Me.Freq_Box.SuspendLayout()
        Me.Opts_Box.SuspendLayout()
        Me.Opts_Tbl.SuspendLayout()
        Me.SuspendLayout()
        '
        'F4_Layout
        '
        Me.F4_Layout.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.F4_Layout.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.F4_Layout.ColumnCount = 5
        Me.F4_Layout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 170.0!))
        Me.F4_Layout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 160.0!))
        Me.F4_Layout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.F4_Layout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 158.0!))
        Me.F4_Layout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.F4_Layout.Controls.Add(Me.ParmLbl1, 0, 0)
        Me.F4_Layout.Controls.Add(Me.ParmLbl2, 0, 1)
        Me.F4_Layout.Controls.Add(Me.ParmLbl3, 0, 2)
        Me.F4_Layout.Controls.Add(Me.ParmLbl4, 0, 3)
        Me.F4_Layout.Controls.Add(Me.ParmLbl5, 0, 4)
        Me.F4_Layout.Controls.Add(Me.ParmLbl6, 0, 5)
        Me.F4_Layout.Controls.Add(Me.Freq_Box, 1, 0)
        Me.F4_Layout.Controls.Add(Me.ParmTxt1, 1, 1)
        Me.F4_Layout.Controls.Add(Me.ParmTxt2, 1, 2)
        Me.F4_Layout.Controls.Add(Me.ParmTxt3, 1, 3)
        Me.F4_Layout.Controls.Add(Me.Opts_Box, 1, 4)
        Me.F4_Layout.Controls.Add(Me.ParmLbl7, 2, 0)
        Me.F4_Layout.Controls.Add(Me.ParmLbl8, 2, 1)
        Me.F4_Layout.Controls.Add(Me.ParmLbl9, 2, 2)
        Me.F4_Layout.Controls.Add(Me.DevPutBut, 2, 3)
        Me.F4_Layout.Controls.Add(Me.Parm_MN, 3, 0)
        Me.F4_Layout.Controls.Add(Me.Parm_SN, 3, 1)
        Me.F4_Layout.Controls.Add(Me.Parm_RV, 3, 2)
        Me.F4_Layout.ForeColor = System.Drawing.Color.Black
        Me.F4_Layout.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.FixedSize
        Me.F4_Layout.Location = New System.Drawing.Point(0, 0)
        Me.F4_Layout.Margin = New System.Windows.Forms.Padding(6, 5, 6, 0)
        Me.F4_Layout.Name = "F4_Layout"
        Me.F4_Layout.RowCount = 6
        Me.F4_Layout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.F4_Layout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.F4_Layout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.F4_Layout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.F4_Layout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.F4_Layout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.F4_Layout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.F4_Layout.Size = New System.Drawing.Size(655, 199)
        Me.F4_Layout.TabIndex = 0
        '
        'ParmLbl1
        '
        Me.ParmLbl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ParmLbl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParmLbl1.Location = New System.Drawing.Point(6, 3)
        Me.ParmLbl1.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.ParmLbl1.Name = "ParmLbl1"
        Me.ParmLbl1.Size = New System.Drawing.Size(161, 27)
        Me.ParmLbl1.TabIndex = 1
        Me.ParmLbl1.Text = "Line Frequency:"
        Me.ParmLbl1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ParmLbl2
        '
        Me.ParmLbl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ParmLbl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParmLbl2.Location = New System.Drawing.Point(6, 33)
        Me.ParmLbl2.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.ParmLbl2.Name = "ParmLbl2"
        Me.ParmLbl2.Size = New System.Drawing.Size(161, 27)
        Me.ParmLbl2.TabIndex = 2
        Me.ParmLbl2.Text = "Parm4:"
        Me.ParmLbl2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ParmLbl2.Visible = False
        '
        'ParmLbl3
        '
        Me.ParmLbl3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ParmLbl3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParmLbl3.Location = New System.Drawing.Point(6, 63)
        Me.ParmLbl3.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.ParmLbl3.Name = "ParmLbl3"
        Me.ParmLbl3.Size = New System.Drawing.Size(161, 27)
        Me.ParmLbl3.TabIndex = 3
        Me.ParmLbl3.Text = "Open-to-Close Delay"
        Me.ParmLbl3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ParmLbl4
        '
        Me.ParmLbl4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ParmLbl4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParmLbl4.Location = New System.Drawing.Point(6, 93)
        Me.ParmLbl4.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.ParmLbl4.Name = "ParmLbl4"
        Me.ParmLbl4.Size = New System.Drawing.Size(161, 27)
        Me.ParmLbl4.TabIndex = 4
        Me.ParmLbl4.Text = "Phase-Phase Delay"
        Me.ParmLbl4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ParmLbl5
        '
        Me.ParmLbl5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ParmLbl5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParmLbl5.Location = New System.Drawing.Point(6, 123)
        Me.ParmLbl5.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.ParmLbl5.Name = "ParmLbl5"
        Me.ParmLbl5.Size = New System.Drawing.Size(161, 27)
        Me.ParmLbl5.TabIndex = 5
        Me.ParmLbl5.Text = "Options:"
        Me.ParmLbl5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ParmLbl6
        '
        Me.ParmLbl6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ParmLbl6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParmLbl6.Location = New System.Drawing.Point(6, 150)
        Me.ParmLbl6.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.ParmLbl6.Name = "ParmLbl6"
        Me.ParmLbl6.Size = New System.Drawing.Size(161, 27)
        Me.ParmLbl6.TabIndex = 6
        Me.ParmLbl6.Text = "Bits: ........"
        Me.ParmLbl6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Freq_Box
        '
        Me.Freq_Box.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Freq_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Freq_Box.Controls.Add(Me.Freq6)
        Me.Freq_Box.Controls.Add(Me.Freq5)
        Me.Freq_Box.Location = New System.Drawing.Point(174, 0)
        Me.Freq_Box.Margin = New System.Windows.Forms.Padding(4, 0, 6, 0)
        Me.Freq_Box.Name = "Freq_Box"
        Me.Freq_Box.Size = New System.Drawing.Size(150, 30)
        Me.Freq_Box.TabIndex = 7
        '
        'Freq6
        '
        Me.Freq6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Freq6.Checked = True
        Me.Freq6.Location = New System.Drawing.Point(3, 5)
        Me.Freq6.Margin = New System.Windows.Forms.Padding(0)
        Me.Freq6.Name = "Freq6"
        Me.Freq6.Size = New System.Drawing.Size(60, 20)
        Me.Freq6.TabIndex = 0
        Me.Freq6.TabStop = True
        Me.Freq6.Tag = "80"
        Me.Freq6.Text = "60Hz"
        Me.Freq6.UseVisualStyleBackColor = True
        '
        'Freq5
        '
        Me.Freq5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Freq5.Location = New System.Drawing.Point(69, 5)
        Me.Freq5.Margin = New System.Windows.Forms.Padding(0)
        Me.Freq5.Name = "Freq5"
        Me.Freq5.Size = New System.Drawing.Size(60, 20)
        Me.Freq5.TabIndex = 1
        Me.Freq5.Tag = "96"
        Me.Freq5.Text = "50Hz"
        Me.Freq5.UseVisualStyleBackColor = True
        '
        'ParmTxt1
        '
        Me.ParmTxt1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ParmTxt1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ParmTxt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParmTxt1.Location = New System.Drawing.Point(174, 35)
        Me.ParmTxt1.Margin = New System.Windows.Forms.Padding(4, 5, 6, 5)
        Me.ParmTxt1.MaxLength = 5
        Me.ParmTxt1.Name = "ParmTxt1"
        Me.ParmTxt1.Size = New System.Drawing.Size(150, 22)
        Me.ParmTxt1.TabIndex = 8
        Me.ParmTxt1.Text = "241"
        Me.ParmTxt1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ParmTxt1.Visible = False
        Me.ParmTxt1.WordWrap = False
        '
        'ParmTxt2
        '
        Me.ParmTxt2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ParmTxt2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ParmTxt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParmTxt2.Location = New System.Drawing.Point(174, 65)
        Me.ParmTxt2.Margin = New System.Windows.Forms.Padding(4, 5, 6, 5)
        Me.ParmTxt2.MaxLength = 3
        Me.ParmTxt2.Name = "ParmTxt2"
        Me.ParmTxt2.Size = New System.Drawing.Size(150, 22)
        Me.ParmTxt2.TabIndex = 9
        Me.ParmTxt2.Text = "20 Seconds"
        Me.ParmTxt2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ParmTxt2.WordWrap = False
        '
        'ParmTxt3
        '
        Me.ParmTxt3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ParmTxt3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ParmTxt3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParmTxt3.Location = New System.Drawing.Point(174, 95)
        Me.ParmTxt3.Margin = New System.Windows.Forms.Padding(4, 5, 6, 5)
        Me.ParmTxt3.MaxLength = 3
        Me.ParmTxt3.Name = "ParmTxt3"
        Me.ParmTxt3.Size = New System.Drawing.Size(150, 22)
        Me.ParmTxt3.TabIndex = 10
        Me.ParmTxt3.Text = "164 milliSeconds"
        Me.ParmTxt3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ParmTxt3.WordWrap = False
        '
        'Opts_Box
        '
        Me.Opts_Box.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Opts_Box.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.F4_Layout.SetColumnSpan(Me.Opts_Box, 3)
        Me.Opts_Box.Controls.Add(Me.Opts_Tbl)
        Me.Opts_Box.Location = New System.Drawing.Point(170, 120)
        Me.Opts_Box.Margin = New System.Windows.Forms.Padding(0)
        Me.Opts_Box.Name = "Opts_Box"
        Me.F4_Layout.SetRowSpan(Me.Opts_Box, 2)
        Me.Opts_Box.Size = New System.Drawing.Size(465, 66)
        Me.Opts_Box.TabIndex = 11
        '
        'Opts_Tbl
        '
        Me.Opts_Tbl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Opts_Tbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Opts_Tbl.ColumnCount = 3
        Me.Opts_Tbl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.Opts_Tbl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.Opts_Tbl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Opts_Tbl.Controls.Add(Me.Opts_Chk1, 0, 0)
        Me.Opts_Tbl.Controls.Add(Me.Opts_Chk2, 0, 1)
        Me.Opts_Tbl.Controls.Add(Me.Opts_Chk3, 1, 0)
        Me.Opts_Tbl.Controls.Add(Me.Opts_Chk4, 1, 1)
        Me.Opts_Tbl.Controls.Add(Me.Opts_Chk5, 2, 0)
        Me.Opts_Tbl.Controls.Add(Me.Opts_Chk6, 2, 1)
        Me.Opts_Tbl.Location = New System.Drawing.Point(2, 2)
        Me.Opts_Tbl.Margin = New System.Windows.Forms.Padding(2)
        Me.Opts_Tbl.Name = "Opts_Tbl"
        Me.Opts_Tbl.RowCount = 2
        Me.Opts_Tbl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.Opts_Tbl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.Opts_Tbl.Size = New System.Drawing.Size(459, 60)
        Me.Opts_Tbl.TabIndex = 12
        '
        'Opts_Chk1
        '
        Me.Opts_Chk1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Opts_Chk1.Location = New System.Drawing.Point(3, 3)
        Me.Opts_Chk1.Name = "Opts_Chk1"
        Me.Opts_Chk1.Size = New System.Drawing.Size(144, 24)
        Me.Opts_Chk1.TabIndex = 0
        Me.Opts_Chk1.Tag = "32"
        Me.Opts_Chk1.Text = "3 Phase"
        Me.Opts_Chk1.UseVisualStyleBackColor = True
        Me.Opts_Chk1.Visible = False
        '
        'Opts_Chk2
        '
        Me.Opts_Chk2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Opts_Chk2.Location = New System.Drawing.Point(3, 33)
        Me.Opts_Chk2.Name = "Opts_Chk2"
        Me.Opts_Chk2.Size = New System.Drawing.Size(144, 24)
        Me.Opts_Chk2.TabIndex = 1
        Me.Opts_Chk2.Tag = "128"
        Me.Opts_Chk2.Text = "Open on PwrFail"
        Me.Opts_Chk2.UseVisualStyleBackColor = True
        '
        'Opts_Chk3
        '
        Me.Opts_Chk3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Opts_Chk3.Location = New System.Drawing.Point(153, 3)
        Me.Opts_Chk3.Name = "Opts_Chk3"
        Me.Opts_Chk3.Size = New System.Drawing.Size(144, 24)
        Me.Opts_Chk3.TabIndex = 2
        Me.Opts_Chk3.Tag = "16"
        Me.Opts_Chk3.Text = "Option 3"
        Me.Opts_Chk3.UseVisualStyleBackColor = True
        Me.Opts_Chk3.Visible = False
        '
        'Opts_Chk4
        '
        Me.Opts_Chk4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Opts_Chk4.Location = New System.Drawing.Point(153, 33)
        Me.Opts_Chk4.Name = "Opts_Chk4"
        Me.Opts_Chk4.Size = New System.Drawing.Size(144, 24)
        Me.Opts_Chk4.TabIndex = 3
        Me.Opts_Chk4.Tag = "8"
        Me.Opts_Chk4.Text = "Option 4"
        Me.Opts_Chk4.UseVisualStyleBackColor = True
        Me.Opts_Chk4.Visible = False
        '
        'Opts_Chk5
        '
        Me.Opts_Chk5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Opts_Chk5.Location = New System.Drawing.Point(303, 3)
        Me.Opts_Chk5.Name = "Opts_Chk5"
        Me.Opts_Chk5.Size = New System.Drawing.Size(153, 24)
        Me.Opts_Chk5.TabIndex = 4
        Me.Opts_Chk5.Tag = "4"
        Me.Opts_Chk5.Text = "Option 5"
        Me.Opts_Chk5.UseVisualStyleBackColor = True
        Me.Opts_Chk5.Visible = False
        '
        'Opts_Chk6
        '
        Me.Opts_Chk6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Opts_Chk6.Location = New System.Drawing.Point(303, 33)
        Me.Opts_Chk6.Name = "Opts_Chk6"
        Me.Opts_Chk6.Size = New System.Drawing.Size(153, 24)
        Me.Opts_Chk6.TabIndex = 5
        Me.Opts_Chk6.Tag = "2"
        Me.Opts_Chk6.Text = "Option 6"
        Me.Opts_Chk6.UseVisualStyleBackColor = True
        Me.Opts_Chk6.Visible = False
        '
        'ParmLbl7
        '
        Me.ParmLbl7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ParmLbl7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParmLbl7.Location = New System.Drawing.Point(336, 3)
        Me.ParmLbl7.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.ParmLbl7.Name = "ParmLbl7"
        Me.ParmLbl7.Size = New System.Drawing.Size(138, 27)
        Me.ParmLbl7.TabIndex = 13
        Me.ParmLbl7.Text = "Device Model:"
        Me.ParmLbl7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ParmLbl8
        '
        Me.ParmLbl8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ParmLbl8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParmLbl8.Location = New System.Drawing.Point(336, 33)
        Me.ParmLbl8.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.ParmLbl8.Name = "ParmLbl8"
        Me.ParmLbl8.Size = New System.Drawing.Size(138, 27)
        Me.ParmLbl8.TabIndex = 14
        Me.ParmLbl8.Text = "Serial Number:"
        Me.ParmLbl8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ParmLbl9
        '
        Me.ParmLbl9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ParmLbl9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParmLbl9.Location = New System.Drawing.Point(336, 63)
        Me.ParmLbl9.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.ParmLbl9.Name = "ParmLbl9"
        Me.ParmLbl9.Size = New System.Drawing.Size(138, 27)
        Me.ParmLbl9.TabIndex = 15
        Me.ParmLbl9.Text = "Firmware Rev:"
        Me.ParmLbl9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DevPutBut
        '
        Me.DevPutBut.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DevPutBut.Location = New System.Drawing.Point(334, 93)
        Me.DevPutBut.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.DevPutBut.Name = "DevPutBut"
        Me.DevPutBut.Size = New System.Drawing.Size(139, 24)
        Me.DevPutBut.TabIndex = 16
        Me.DevPutBut.Text = "Update Device"
        Me.DevPutBut.UseVisualStyleBackColor = True
        '
        'Parm_MN
        '
        Me.Parm_MN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Parm_MN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Parm_MN.Location = New System.Drawing.Point(483, 3)
        Me.Parm_MN.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.Parm_MN.Name = "Parm_MN"
        Me.Parm_MN.Size = New System.Drawing.Size(149, 27)
        Me.Parm_MN.TabIndex = 17
        Me.Parm_MN.Text = "????????"
        Me.Parm_MN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Parm_SN
        '
        Me.Parm_SN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Parm_SN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Parm_SN.Location = New System.Drawing.Point(483, 33)
        Me.Parm_SN.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.Parm_SN.Name = "Parm_SN"
        Me.Parm_SN.Size = New System.Drawing.Size(149, 27)
        Me.Parm_SN.TabIndex = 18
        Me.Parm_SN.Text = "????????"
        Me.Parm_SN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Parm_RV
        '
        Me.Parm_RV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Parm_RV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Parm_RV.Location = New System.Drawing.Point(483, 33)
        Me.Parm_RV.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.Parm_RV.Name = "Parm_RV"
        Me.Parm_RV.Size = New System.Drawing.Size(149, 27)
        Me.Parm_RV.TabIndex = 18
        Me.Parm_RV.Text = "????????"
        Me.Parm_RV.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'F4
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(655, 195)
        Me.Controls.Add(Me.F4_Layout)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.Name = "F4"
        Me.Text = "ZeroClose Parameters"
        Me.F4_Layout.ResumeLayout(False)
        Me.F4_Layout.PerformLayout()
        Me.Freq_Box.ResumeLayout(False)
        Me.Opts_Box.ResumeLayout(False)
        Me.Opts_Tbl.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents F4_Layout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ParmLbl1 As System.Windows.Forms.Label
    Friend WithEvents ParmLbl2 As System.Windows.Forms.Label
    Friend WithEvents ParmLbl3 As System.Windows.Forms.Label
    Friend WithEvents ParmLbl4 As System.Windows.Forms.Label
    Friend WithEvents ParmLbl5 As System.Windows.Forms.Label
    Friend WithEvents ParmLbl6 As System.Windows.Forms.Label
    Friend WithEvents ParmLbl7 As System.Windows.Forms.Label
    Friend WithEvents ParmLbl8 As System.Windows.Forms.Label
    Friend WithEvents ParmLbl9 As System.Windows.Forms.Label
    Friend WithEvents Freq_Box As System.Windows.Forms.Panel
    Friend WithEvents Freq6 As System.Windows.Forms.RadioButton
    Friend WithEvents Freq5 As System.Windows.Forms.RadioButton
    Friend WithEvents ParmTxt1 As System.Windows.Forms.TextBox
    Friend WithEvents ParmTxt2 As System.Windows.Forms.TextBox
    Friend WithEvents ParmTxt3 As System.Windows.Forms.TextBox
    Friend WithEvents Parm_MN As System.Windows.Forms.Label
    Friend WithEvents Parm_SN As System.Windows.Forms.Label
    Friend WithEvents Parm_RV As System.Windows.Forms.Label
    Friend WithEvents Opts_Box As System.Windows.Forms.Panel
    Friend WithEvents Opts_Tbl As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Opts_Chk1 As System.Windows.Forms.CheckBox
    Friend WithEvents Opts_Chk2 As System.Windows.Forms.CheckBox
    Friend WithEvents Opts_Chk3 As System.Windows.Forms.CheckBox
    Friend WithEvents Opts_Chk4 As System.Windows.Forms.CheckBox
    Friend WithEvents Opts_Chk5 As System.Windows.Forms.CheckBox
    Friend WithEvents Opts_Chk6 As System.Windows.Forms.CheckBox
    Friend WithEvents DevPutBut As System.Windows.Forms.Button
End Class
