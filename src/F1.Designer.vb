<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F1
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
	Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Friend WithEvents MnFile As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnPort As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnBaud As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnHelp As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnFile_0 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnFile_1 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnFile_2 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnFile_3 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents MnFile_4 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnFile_5 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents MnFile_6 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnPort_0 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnPort_1 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnPort_2 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnPort_3 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnPort_4 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnPort_5 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnPort_6 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnPort_7 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnPort_8 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnPort_9 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnPort_10 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnPort_11 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnPort_12 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnPort_13 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnPort_14 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnPort_15 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnBaud_0 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnBaud_1 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnBaud_2 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnBaud_3 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnBaud_4 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnHelp_0 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnHelp_1 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnHelp_2 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MnScon_P As System.Windows.Forms.ToolStripTextBox
	Friend WithEvents MnScon_C As System.Windows.Forms.ToolStripTextBox
	Friend WithEvents MnScon_S As System.Windows.Forms.ToolStripTextBox
	Friend WithEvents MnScon_R As System.Windows.Forms.ToolStripTextBox
	Public WithEvents ComX As System.IO.Ports.SerialPort
	Friend WithEvents Tmr_Tic As System.Windows.Forms.Timer
	Friend WithEvents Tmr_Act As System.Windows.Forms.Timer
	Friend WithEvents Tmr_STO As System.Windows.Forms.Timer
	Friend WithEvents Tmr_Clr As System.Windows.Forms.Timer
	Friend WithEvents Dauto As System.Windows.Forms.Label
	Friend WithEvents GraphBoxZC_0 As System.Windows.Forms.PictureBox
	Friend WithEvents GraphBoxZC_1 As System.Windows.Forms.PictureBox
	Friend WithEvents GraphBoxZC_2 As System.Windows.Forms.PictureBox
	Friend WithEvents GraphBoxPW_0 As System.Windows.Forms.PictureBox
	Friend WithEvents GraphBoxPW_1 As System.Windows.Forms.PictureBox
	Friend WithEvents GraphBoxPW_2 As System.Windows.Forms.PictureBox
	Friend WithEvents OverviewBox As System.Windows.Forms.PictureBox
	Friend WithEvents CtlBut_0 As System.Windows.Forms.Button
	Friend WithEvents CtlBut_1 As System.Windows.Forms.Button
	Friend WithEvents CtlBut_2 As System.Windows.Forms.Button
	Friend WithEvents CtlBut_3 As System.Windows.Forms.Button
	Friend WithEvents CtlBut_4 As System.Windows.Forms.Button
	Friend WithEvents PW_Lbl As System.Windows.Forms.Label
	Friend WithEvents ZC_Lbl As System.Windows.Forms.Label
	Friend WithEvents _PhaseLbl_0 As System.Windows.Forms.Label
	Friend WithEvents _PhaseLbl_1 As System.Windows.Forms.Label
	Friend WithEvents _PhaseLbl_2 As System.Windows.Forms.Label
	Friend WithEvents _DataVal_0 As System.Windows.Forms.Label
	Friend WithEvents _DataVal_1 As System.Windows.Forms.Label
	Friend WithEvents _DataVal_2 As System.Windows.Forms.Label
	Friend WithEvents _DataVal_3 As System.Windows.Forms.Label
	Friend WithEvents _DataVal_4 As System.Windows.Forms.Label
	Friend WithEvents _DataVal_5 As System.Windows.Forms.Label
	Friend WithEvents _DataVal_6 As System.Windows.Forms.Label
	Friend WithEvents _DataVal_7 As System.Windows.Forms.Label
	Friend WithEvents _DataVal_8 As System.Windows.Forms.Label
	Friend WithEvents _DataVal_9 As System.Windows.Forms.Label
	Friend WithEvents _DataVal_10 As System.Windows.Forms.Label
	Friend WithEvents _DataVal_11 As System.Windows.Forms.Label
	Friend WithEvents _DataVal_12 As System.Windows.Forms.Label
	Friend WithEvents _DataVal_13 As System.Windows.Forms.Label
	Friend WithEvents _DataVal_14 As System.Windows.Forms.Label
	Friend WithEvents _ValLbl_0 As System.Windows.Forms.Label
	Friend WithEvents _ValLbl_1 As System.Windows.Forms.Label
	Friend WithEvents _ValLbl_2 As System.Windows.Forms.Label
	Friend WithEvents _ValLbl_3 As System.Windows.Forms.Label
	Friend WithEvents _ValLbl_4 As System.Windows.Forms.Label
	Friend WithEvents _ValLbl_5 As System.Windows.Forms.Label
	Friend WithEvents _ValLbl_6 As System.Windows.Forms.Label
	Friend WithEvents _ValLbl_7 As System.Windows.Forms.Label
	Friend WithEvents _ValLbl_8 As System.Windows.Forms.Label
	Friend WithEvents _ValLbl_9 As System.Windows.Forms.Label
	Friend WithEvents _ValLbl_10 As System.Windows.Forms.Label
	Friend WithEvents _ValLbl_11 As System.Windows.Forms.Label
	Friend WithEvents _ValLbl_12 As System.Windows.Forms.Label
	Friend WithEvents _ValLbl_13 As System.Windows.Forms.Label
	Friend WithEvents _ValLbl_14 As System.Windows.Forms.Label
	Friend WithEvents OverviewLbl As System.Windows.Forms.Label
	Friend WithEvents InfoBoxZC As System.Windows.Forms.Label
#End Region
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F1))
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip
		Me.MnFile = New System.Windows.Forms.ToolStripMenuItem
		Me.MnFile_0 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnFile_1 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnFile_2 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnFile_3 = New System.Windows.Forms.ToolStripSeparator
		Me.MnFile_4 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnFile_5 = New System.Windows.Forms.ToolStripSeparator
		Me.MnFile_6 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnPort = New System.Windows.Forms.ToolStripMenuItem
		Me.MnPort_0 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnPort_1 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnPort_2 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnPort_3 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnPort_4 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnPort_5 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnPort_6 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnPort_7 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnPort_8 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnPort_9 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnPort_10 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnPort_11 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnPort_12 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnPort_13 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnPort_14 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnPort_15 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnBaud = New System.Windows.Forms.ToolStripMenuItem
		Me.MnBaud_0 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnBaud_1 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnBaud_2 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnBaud_3 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnBaud_4 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnHelp = New System.Windows.Forms.ToolStripMenuItem
		Me.MnHelp_0 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnHelp_1 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnHelp_2 = New System.Windows.Forms.ToolStripMenuItem
		Me.MnScon_P = New System.Windows.Forms.ToolStripTextBox
		Me.MnScon_C = New System.Windows.Forms.ToolStripTextBox
		Me.MnScon_S = New System.Windows.Forms.ToolStripTextBox
		Me.MnScon_R = New System.Windows.Forms.ToolStripTextBox
		Me.ComX = New System.IO.Ports.SerialPort(Me.components)
		Me.Tmr_Tic = New System.Windows.Forms.Timer(Me.components)
		Me.Tmr_Act = New System.Windows.Forms.Timer(Me.components)
		Me.Tmr_STO = New System.Windows.Forms.Timer(Me.components)
		Me.Tmr_Clr = New System.Windows.Forms.Timer(Me.components)
		Me.Dauto = New System.Windows.Forms.Label
		Me.GraphBoxZC_0 = New System.Windows.Forms.PictureBox
		Me.GraphBoxZC_1 = New System.Windows.Forms.PictureBox
		Me.GraphBoxZC_2 = New System.Windows.Forms.PictureBox
		Me.GraphBoxPW_0 = New System.Windows.Forms.PictureBox
		Me.GraphBoxPW_1 = New System.Windows.Forms.PictureBox
		Me.GraphBoxPW_2 = New System.Windows.Forms.PictureBox
		Me.OverviewBox = New System.Windows.Forms.PictureBox
		Me.CtlBut_0 = New System.Windows.Forms.Button
		Me.CtlBut_1 = New System.Windows.Forms.Button
		Me.CtlBut_2 = New System.Windows.Forms.Button
		Me.CtlBut_3 = New System.Windows.Forms.Button
		Me.CtlBut_4 = New System.Windows.Forms.Button
		Me.PW_Lbl = New System.Windows.Forms.Label
		Me.ZC_Lbl = New System.Windows.Forms.Label
		Me._PhaseLbl_0 = New System.Windows.Forms.Label
		Me._PhaseLbl_1 = New System.Windows.Forms.Label
		Me._PhaseLbl_2 = New System.Windows.Forms.Label
		Me._DataVal_0 = New System.Windows.Forms.Label
		Me._DataVal_1 = New System.Windows.Forms.Label
		Me._DataVal_2 = New System.Windows.Forms.Label
		Me._DataVal_3 = New System.Windows.Forms.Label
		Me._DataVal_4 = New System.Windows.Forms.Label
		Me._DataVal_5 = New System.Windows.Forms.Label
		Me._DataVal_6 = New System.Windows.Forms.Label
		Me._DataVal_7 = New System.Windows.Forms.Label
		Me._DataVal_8 = New System.Windows.Forms.Label
		Me._DataVal_9 = New System.Windows.Forms.Label
		Me._DataVal_10 = New System.Windows.Forms.Label
		Me._DataVal_11 = New System.Windows.Forms.Label
		Me._DataVal_12 = New System.Windows.Forms.Label
		Me._DataVal_13 = New System.Windows.Forms.Label
		Me._DataVal_14 = New System.Windows.Forms.Label
		Me._ValLbl_0 = New System.Windows.Forms.Label
		Me._ValLbl_1 = New System.Windows.Forms.Label
		Me._ValLbl_2 = New System.Windows.Forms.Label
		Me._ValLbl_3 = New System.Windows.Forms.Label
		Me._ValLbl_4 = New System.Windows.Forms.Label
		Me._ValLbl_5 = New System.Windows.Forms.Label
		Me._ValLbl_6 = New System.Windows.Forms.Label
		Me._ValLbl_7 = New System.Windows.Forms.Label
		Me._ValLbl_8 = New System.Windows.Forms.Label
		Me._ValLbl_9 = New System.Windows.Forms.Label
		Me._ValLbl_10 = New System.Windows.Forms.Label
		Me._ValLbl_11 = New System.Windows.Forms.Label
		Me._ValLbl_12 = New System.Windows.Forms.Label
		Me._ValLbl_13 = New System.Windows.Forms.Label
		Me._ValLbl_14 = New System.Windows.Forms.Label
		Me.OverviewLbl = New System.Windows.Forms.Label
		Me.InfoBoxZC = New System.Windows.Forms.Label
		Me.MainMenu1.SuspendLayout()
		Me.SuspendLayout()
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnFile, Me.MnPort, Me.MnBaud, Me.MnHelp, Me.MnScon_P, Me.MnScon_C, Me.MnScon_S, Me.MnScon_R})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
		Me.MainMenu1.Size = New System.Drawing.Size(850, 31)
		Me.MainMenu1.TabIndex = 0
		'
		'MnFile
		'
		Me.MnFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnFile_0, Me.MnFile_1, Me.MnFile_2, Me.MnFile_3, Me.MnFile_4, Me.MnFile_5, Me.MnFile_6})
		Me.MnFile.Name = "MnFile"
		Me.MnFile.Size = New System.Drawing.Size(35, 27)
		Me.MnFile.Text = "File"
		'
		'MnFile_0
		'
		Me.MnFile_0.Name = "MnFile_0"
		Me.MnFile_0.Size = New System.Drawing.Size(174, 22)
		Me.MnFile_0.Text = "Open"
		'
		'MnFile_1
		'
		Me.MnFile_1.Name = "MnFile_1"
		Me.MnFile_1.Size = New System.Drawing.Size(174, 22)
		Me.MnFile_1.Text = "Modify Parameters"
		'
		'MnFile_2
		'
		Me.MnFile_2.Enabled = False
		Me.MnFile_2.Name = "MnFile_2"
		Me.MnFile_2.Size = New System.Drawing.Size(174, 22)
		'
		'MnFile_3
		'
		Me.MnFile_3.Name = "MnFile_3"
		Me.MnFile_3.Size = New System.Drawing.Size(171, 6)
		'
		'MnFile_4
		'
		Me.MnFile_4.Name = "MnFile_4"
		Me.MnFile_4.Size = New System.Drawing.Size(174, 22)
		Me.MnFile_4.Text = "Auto-Upload Mode"
		'
		'MnFile_5
		'
		Me.MnFile_5.Name = "MnFile_5"
		Me.MnFile_5.Size = New System.Drawing.Size(171, 6)
		Me.MnFile_5.Visible = False
		'
		'MnFile_6
		'
		Me.MnFile_6.Name = "MnFile_6"
		Me.MnFile_6.Size = New System.Drawing.Size(174, 22)
		Me.MnFile_6.Text = "Quit"
		'
		'MnPort
		'
		Me.MnPort.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnPort_0, Me.MnPort_1, Me.MnPort_2, Me.MnPort_3, Me.MnPort_4, Me.MnPort_5, Me.MnPort_6, Me.MnPort_7, Me.MnPort_8, Me.MnPort_9, Me.MnPort_10, Me.MnPort_11, Me.MnPort_12, Me.MnPort_13, Me.MnPort_14, Me.MnPort_15})
		Me.MnPort.Name = "MnPort"
		Me.MnPort.Size = New System.Drawing.Size(39, 27)
		Me.MnPort.Text = "Port"
		'
		'MnPort_0
		'
		Me.MnPort_0.Name = "MnPort_0"
		Me.MnPort_0.Size = New System.Drawing.Size(118, 22)
		Me.MnPort_0.Text = "Com1"
		'
		'MnPort_1
		'
		Me.MnPort_1.Name = "MnPort_1"
		Me.MnPort_1.Size = New System.Drawing.Size(118, 22)
		Me.MnPort_1.Text = "Com2"
		'
		'MnPort_2
		'
		Me.MnPort_2.Name = "MnPort_2"
		Me.MnPort_2.Size = New System.Drawing.Size(118, 22)
		Me.MnPort_2.Text = "Com3"
		'
		'MnPort_3
		'
		Me.MnPort_3.Name = "MnPort_3"
		Me.MnPort_3.Size = New System.Drawing.Size(118, 22)
		Me.MnPort_3.Text = "Com4"
		'
		'MnPort_4
		'
		Me.MnPort_4.Name = "MnPort_4"
		Me.MnPort_4.Size = New System.Drawing.Size(118, 22)
		Me.MnPort_4.Text = "Com5"
		'
		'MnPort_5
		'
		Me.MnPort_5.Name = "MnPort_5"
		Me.MnPort_5.Size = New System.Drawing.Size(118, 22)
		Me.MnPort_5.Text = "Com6"
		'
		'MnPort_6
		'
		Me.MnPort_6.Name = "MnPort_6"
		Me.MnPort_6.Size = New System.Drawing.Size(118, 22)
		Me.MnPort_6.Text = "Com7"
		'
		'MnPort_7
		'
		Me.MnPort_7.Name = "MnPort_7"
		Me.MnPort_7.Size = New System.Drawing.Size(118, 22)
		Me.MnPort_7.Text = "Com8"
		'
		'MnPort_8
		'
		Me.MnPort_8.Name = "MnPort_8"
		Me.MnPort_8.Size = New System.Drawing.Size(118, 22)
		Me.MnPort_8.Text = "Com9"
		'
		'MnPort_9
		'
		Me.MnPort_9.Name = "MnPort_9"
		Me.MnPort_9.Size = New System.Drawing.Size(118, 22)
		Me.MnPort_9.Text = "Com10"
		'
		'MnPort_10
		'
		Me.MnPort_10.Name = "MnPort_10"
		Me.MnPort_10.Size = New System.Drawing.Size(118, 22)
		Me.MnPort_10.Text = "Com11"
		'
		'MnPort_11
		'
		Me.MnPort_11.Name = "MnPort_11"
		Me.MnPort_11.Size = New System.Drawing.Size(118, 22)
		Me.MnPort_11.Text = "Com12"
		'
		'MnPort_12
		'
		Me.MnPort_12.Name = "MnPort_12"
		Me.MnPort_12.Size = New System.Drawing.Size(118, 22)
		Me.MnPort_12.Text = "Com13"
		'
		'MnPort_13
		'
		Me.MnPort_13.Name = "MnPort_13"
		Me.MnPort_13.Size = New System.Drawing.Size(118, 22)
		Me.MnPort_13.Text = "Com14"
		'
		'MnPort_14
		'
		Me.MnPort_14.Name = "MnPort_14"
		Me.MnPort_14.Size = New System.Drawing.Size(118, 22)
		Me.MnPort_14.Text = "Com15"
		'
		'MnPort_15
		'
		Me.MnPort_15.Name = "MnPort_15"
		Me.MnPort_15.Size = New System.Drawing.Size(118, 22)
		Me.MnPort_15.Text = "Com16"
		'
		'MnBaud
		'
		Me.MnBaud.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnBaud_0, Me.MnBaud_1, Me.MnBaud_2, Me.MnBaud_3, Me.MnBaud_4})
		Me.MnBaud.Name = "MnBaud"
		Me.MnBaud.Size = New System.Drawing.Size(63, 27)
		Me.MnBaud.Text = "Baudrate"
		'
		'MnBaud_0
		'
		Me.MnBaud_0.Name = "MnBaud_0"
		Me.MnBaud_0.Size = New System.Drawing.Size(115, 22)
		Me.MnBaud_0.Text = "2400"
		'
		'MnBaud_1
		'
		Me.MnBaud_1.Name = "MnBaud_1"
		Me.MnBaud_1.Size = New System.Drawing.Size(115, 22)
		Me.MnBaud_1.Text = "4800"
		'
		'MnBaud_2
		'
		Me.MnBaud_2.Name = "MnBaud_2"
		Me.MnBaud_2.Size = New System.Drawing.Size(115, 22)
		Me.MnBaud_2.Text = "9600"
		'
		'MnBaud_3
		'
		Me.MnBaud_3.Name = "MnBaud_3"
		Me.MnBaud_3.Size = New System.Drawing.Size(115, 22)
		Me.MnBaud_3.Text = "19200"
		'
		'MnBaud_4
		'
		Me.MnBaud_4.Name = "MnBaud_4"
		Me.MnBaud_4.Size = New System.Drawing.Size(115, 22)
		Me.MnBaud_4.Text = "38400"
		'
		'MnHelp
		'
		Me.MnHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnHelp_0, Me.MnHelp_1, Me.MnHelp_2})
		Me.MnHelp.Name = "MnHelp"
		Me.MnHelp.Size = New System.Drawing.Size(40, 27)
		Me.MnHelp.Text = "Help"
		'
		'MnHelp_0
		'
		Me.MnHelp_0.Enabled = False
		Me.MnHelp_0.Name = "MnHelp_0"
		Me.MnHelp_0.ShortcutKeys = System.Windows.Forms.Keys.F1
		Me.MnHelp_0.Size = New System.Drawing.Size(194, 22)
		Me.MnHelp_0.Text = "Contents"
		'
		'MnHelp_1
		'
		Me.MnHelp_1.Name = "MnHelp_1"
		Me.MnHelp_1.Size = New System.Drawing.Size(194, 22)
		Me.MnHelp_1.Text = "About ZCwave"
		'
		'MnHelp_2
		'
		Me.MnHelp_2.Enabled = False
		Me.MnHelp_2.Name = "MnHelp_2"
		Me.MnHelp_2.Size = New System.Drawing.Size(194, 22)
		Me.MnHelp_2.Text = "ZeroClose Control Info"
		'
		'MnScon_P
		'
		Me.MnScon_P.AutoSize = False
		Me.MnScon_P.BackColor = System.Drawing.Color.Red
		Me.MnScon_P.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.MnScon_P.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MnScon_P.ForeColor = System.Drawing.Color.Black
		Me.MnScon_P.Margin = New System.Windows.Forms.Padding(1, 2, 1, 2)
		Me.MnScon_P.Name = "MnScon_P"
		Me.MnScon_P.ReadOnly = True
		Me.MnScon_P.Size = New System.Drawing.Size(18, 23)
		Me.MnScon_P.Text = "P"
		Me.MnScon_P.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'MnScon_C
		'
		Me.MnScon_C.AutoSize = False
		Me.MnScon_C.BackColor = System.Drawing.Color.Red
		Me.MnScon_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.MnScon_C.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MnScon_C.Name = "MnScon_C"
		Me.MnScon_C.ReadOnly = True
		Me.MnScon_C.Size = New System.Drawing.Size(18, 23)
		Me.MnScon_C.Text = "C"
		Me.MnScon_C.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'MnScon_S
		'
		Me.MnScon_S.AutoSize = False
		Me.MnScon_S.BackColor = System.Drawing.Color.Gray
		Me.MnScon_S.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.MnScon_S.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MnScon_S.Name = "MnScon_S"
		Me.MnScon_S.ReadOnly = True
		Me.MnScon_S.Size = New System.Drawing.Size(18, 23)
		Me.MnScon_S.Text = "S"
		Me.MnScon_S.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'MnScon_R
		'
		Me.MnScon_R.AutoSize = False
		Me.MnScon_R.BackColor = System.Drawing.Color.Gray
		Me.MnScon_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.MnScon_R.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MnScon_R.Name = "MnScon_R"
		Me.MnScon_R.ReadOnly = True
		Me.MnScon_R.Size = New System.Drawing.Size(18, 23)
		Me.MnScon_R.Text = "R"
		Me.MnScon_R.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'ComX
		'
		Me.ComX.BaudRate = 4800
		Me.ComX.DtrEnable = True
		Me.ComX.PortName = "COM99"
		Me.ComX.RtsEnable = True
		'
		'Tmr_Tic
		'
		Me.Tmr_Tic.Interval = 167
		'
		'Tmr_Act
		'
		Me.Tmr_Act.Interval = 167
		'
		'Tmr_STO
		'
		'
		'Tmr_Clr
		'
		'
		'Dauto
		'
		Me.Dauto.BackColor = System.Drawing.Color.Lime
		Me.Dauto.Cursor = System.Windows.Forms.Cursors.Default
		Me.Dauto.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Dauto.ForeColor = System.Drawing.Color.Black
		Me.Dauto.Location = New System.Drawing.Point(180, 36)
		Me.Dauto.Name = "Dauto"
		Me.Dauto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Dauto.Size = New System.Drawing.Size(125, 17)
		Me.Dauto.TabIndex = 1
		Me.Dauto.Text = "Auto Save Enabled"
		Me.Dauto.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Dauto.Visible = False
		'
		'GraphBoxZC_0
		'
		Me.GraphBoxZC_0.BackColor = System.Drawing.Color.Black
		Me.GraphBoxZC_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.GraphBoxZC_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.GraphBoxZC_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GraphBoxZC_0.ForeColor = System.Drawing.Color.White
		Me.GraphBoxZC_0.Location = New System.Drawing.Point(4, 68)
		Me.GraphBoxZC_0.Name = "GraphBoxZC_0"
		Me.GraphBoxZC_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GraphBoxZC_0.Size = New System.Drawing.Size(159, 137)
		Me.GraphBoxZC_0.TabIndex = 2
		Me.GraphBoxZC_0.Tag = "1"
		Me.GraphBoxZC_0.TabStop = False
		'
		'GraphBoxZC_1
		'
		Me.GraphBoxZC_1.BackColor = System.Drawing.Color.Black
		Me.GraphBoxZC_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.GraphBoxZC_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.GraphBoxZC_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GraphBoxZC_1.ForeColor = System.Drawing.Color.White
		Me.GraphBoxZC_1.Location = New System.Drawing.Point(4, 208)
		Me.GraphBoxZC_1.Name = "GraphBoxZC_1"
		Me.GraphBoxZC_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GraphBoxZC_1.Size = New System.Drawing.Size(159, 137)
		Me.GraphBoxZC_1.TabIndex = 3
		Me.GraphBoxZC_1.Tag = "2"
		Me.GraphBoxZC_1.TabStop = False
		'
		'GraphBoxZC_2
		'
		Me.GraphBoxZC_2.BackColor = System.Drawing.Color.Black
		Me.GraphBoxZC_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.GraphBoxZC_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.GraphBoxZC_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GraphBoxZC_2.ForeColor = System.Drawing.Color.White
		Me.GraphBoxZC_2.Location = New System.Drawing.Point(4, 348)
		Me.GraphBoxZC_2.Name = "GraphBoxZC_2"
		Me.GraphBoxZC_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GraphBoxZC_2.Size = New System.Drawing.Size(159, 137)
		Me.GraphBoxZC_2.TabIndex = 4
		Me.GraphBoxZC_2.Tag = "3"
		Me.GraphBoxZC_2.TabStop = False
		'
		'GraphBoxPW_0
		'
		Me.GraphBoxPW_0.BackColor = System.Drawing.Color.Black
		Me.GraphBoxPW_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.GraphBoxPW_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.GraphBoxPW_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GraphBoxPW_0.ForeColor = System.Drawing.Color.White
		Me.GraphBoxPW_0.Location = New System.Drawing.Point(169, 68)
		Me.GraphBoxPW_0.Name = "GraphBoxPW_0"
		Me.GraphBoxPW_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GraphBoxPW_0.Size = New System.Drawing.Size(505, 137)
		Me.GraphBoxPW_0.TabIndex = 5
		Me.GraphBoxPW_0.Tag = "1"
		Me.GraphBoxPW_0.TabStop = False
		'
		'GraphBoxPW_1
		'
		Me.GraphBoxPW_1.BackColor = System.Drawing.Color.Black
		Me.GraphBoxPW_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.GraphBoxPW_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.GraphBoxPW_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GraphBoxPW_1.ForeColor = System.Drawing.Color.White
		Me.GraphBoxPW_1.Location = New System.Drawing.Point(169, 208)
		Me.GraphBoxPW_1.Name = "GraphBoxPW_1"
		Me.GraphBoxPW_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GraphBoxPW_1.Size = New System.Drawing.Size(505, 137)
		Me.GraphBoxPW_1.TabIndex = 6
		Me.GraphBoxPW_1.Tag = "2"
		Me.GraphBoxPW_1.TabStop = False
		'
		'GraphBoxPW_2
		'
		Me.GraphBoxPW_2.BackColor = System.Drawing.Color.Black
		Me.GraphBoxPW_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.GraphBoxPW_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.GraphBoxPW_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GraphBoxPW_2.ForeColor = System.Drawing.Color.White
		Me.GraphBoxPW_2.Location = New System.Drawing.Point(168, 348)
		Me.GraphBoxPW_2.Name = "GraphBoxPW_2"
		Me.GraphBoxPW_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GraphBoxPW_2.Size = New System.Drawing.Size(505, 137)
		Me.GraphBoxPW_2.TabIndex = 7
		Me.GraphBoxPW_2.Tag = "3"
		Me.GraphBoxPW_2.TabStop = False
		'
		'OverviewBox
		'
		Me.OverviewBox.BackColor = System.Drawing.Color.Black
		Me.OverviewBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.OverviewBox.Cursor = System.Windows.Forms.Cursors.Default
		Me.OverviewBox.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OverviewBox.ForeColor = System.Drawing.Color.White
		Me.OverviewBox.Location = New System.Drawing.Point(168, 508)
		Me.OverviewBox.Name = "OverviewBox"
		Me.OverviewBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OverviewBox.Size = New System.Drawing.Size(681, 137)
		Me.OverviewBox.TabIndex = 8
		Me.OverviewBox.TabStop = False
		'
		'CtlBut_0
		'
		Me.CtlBut_0.BackColor = System.Drawing.Color.LightGray
		Me.CtlBut_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.CtlBut_0.Enabled = False
		Me.CtlBut_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CtlBut_0.ForeColor = System.Drawing.Color.Black
		Me.CtlBut_0.Location = New System.Drawing.Point(4, 496)
		Me.CtlBut_0.Name = "CtlBut_0"
		Me.CtlBut_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CtlBut_0.Size = New System.Drawing.Size(153, 21)
		Me.CtlBut_0.TabIndex = 9
		Me.CtlBut_0.Tag = "1"
		Me.CtlBut_0.Text = "Get ZeroClose Data"
		Me.CtlBut_0.UseVisualStyleBackColor = False
		'
		'CtlBut_1
		'
		Me.CtlBut_1.BackColor = System.Drawing.Color.LightGray
		Me.CtlBut_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.CtlBut_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CtlBut_1.ForeColor = System.Drawing.Color.Black
		Me.CtlBut_1.Location = New System.Drawing.Point(4, 520)
		Me.CtlBut_1.Name = "CtlBut_1"
		Me.CtlBut_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CtlBut_1.Size = New System.Drawing.Size(153, 21)
		Me.CtlBut_1.TabIndex = 10
		Me.CtlBut_1.Tag = "2"
		Me.CtlBut_1.Text = "View previous Dataset"
		Me.CtlBut_1.UseVisualStyleBackColor = False
		'
		'CtlBut_2
		'
		Me.CtlBut_2.BackColor = System.Drawing.Color.LightGray
		Me.CtlBut_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.CtlBut_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CtlBut_2.ForeColor = System.Drawing.Color.Black
		Me.CtlBut_2.Location = New System.Drawing.Point(4, 544)
		Me.CtlBut_2.Name = "CtlBut_2"
		Me.CtlBut_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CtlBut_2.Size = New System.Drawing.Size(153, 21)
		Me.CtlBut_2.TabIndex = 11
		Me.CtlBut_2.TabStop = False
		Me.CtlBut_2.Tag = "3"
		Me.CtlBut_2.Text = "View next Dataset"
		Me.CtlBut_2.UseVisualStyleBackColor = False
		'
		'CtlBut_3
		'
		Me.CtlBut_3.BackColor = System.Drawing.Color.LightGray
		Me.CtlBut_3.Cursor = System.Windows.Forms.Cursors.Default
		Me.CtlBut_3.Enabled = False
		Me.CtlBut_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CtlBut_3.ForeColor = System.Drawing.Color.Black
		Me.CtlBut_3.Location = New System.Drawing.Point(4, 568)
		Me.CtlBut_3.Name = "CtlBut_3"
		Me.CtlBut_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CtlBut_3.Size = New System.Drawing.Size(153, 21)
		Me.CtlBut_3.TabIndex = 12
		Me.CtlBut_3.TabStop = False
		Me.CtlBut_3.Tag = "4"
		Me.CtlBut_3.Text = "Spare-2"
		Me.CtlBut_3.UseVisualStyleBackColor = False
		Me.CtlBut_3.Visible = False
		'
		'CtlBut_4
		'
		Me.CtlBut_4.BackColor = System.Drawing.Color.LightGray
		Me.CtlBut_4.Cursor = System.Windows.Forms.Cursors.Default
		Me.CtlBut_4.Enabled = False
		Me.CtlBut_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CtlBut_4.ForeColor = System.Drawing.Color.Black
		Me.CtlBut_4.Location = New System.Drawing.Point(4, 592)
		Me.CtlBut_4.Name = "CtlBut_4"
		Me.CtlBut_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CtlBut_4.Size = New System.Drawing.Size(153, 21)
		Me.CtlBut_4.TabIndex = 13
		Me.CtlBut_4.TabStop = False
		Me.CtlBut_4.Tag = "5"
		Me.CtlBut_4.Text = "Spare-3"
		Me.CtlBut_4.UseVisualStyleBackColor = False
		Me.CtlBut_4.Visible = False
		'
		'PW_Lbl
		'
		Me.PW_Lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.PW_Lbl.Cursor = System.Windows.Forms.Cursors.Default
		Me.PW_Lbl.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PW_Lbl.ForeColor = System.Drawing.SystemColors.WindowText
		Me.PW_Lbl.Location = New System.Drawing.Point(324, 32)
		Me.PW_Lbl.Name = "PW_Lbl"
		Me.PW_Lbl.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PW_Lbl.Size = New System.Drawing.Size(201, 29)
		Me.PW_Lbl.TabIndex = 14
		Me.PW_Lbl.Text = "Post Zero-Crossing Waveforms  (Large Boxes in Overview)"
		Me.PW_Lbl.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'ZC_Lbl
		'
		Me.ZC_Lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.ZC_Lbl.Cursor = System.Windows.Forms.Cursors.Default
		Me.ZC_Lbl.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ZC_Lbl.ForeColor = System.Drawing.Color.Black
		Me.ZC_Lbl.Location = New System.Drawing.Point(4, 32)
		Me.ZC_Lbl.Name = "ZC_Lbl"
		Me.ZC_Lbl.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ZC_Lbl.Size = New System.Drawing.Size(157, 33)
		Me.ZC_Lbl.TabIndex = 15
		Me.ZC_Lbl.Text = "Zero-Crossing Details  (Small boxes in Overview)"
		Me.ZC_Lbl.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_PhaseLbl_0
		'
		Me._PhaseLbl_0.BackColor = System.Drawing.Color.Black
		Me._PhaseLbl_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._PhaseLbl_0.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._PhaseLbl_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me._PhaseLbl_0.Location = New System.Drawing.Point(696, 72)
		Me._PhaseLbl_0.Name = "_PhaseLbl_0"
		Me._PhaseLbl_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._PhaseLbl_0.Size = New System.Drawing.Size(141, 25)
		Me._PhaseLbl_0.TabIndex = 16
		Me._PhaseLbl_0.Text = "Phase 1"
		Me._PhaseLbl_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_PhaseLbl_1
		'
		Me._PhaseLbl_1.BackColor = System.Drawing.Color.Black
		Me._PhaseLbl_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._PhaseLbl_1.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._PhaseLbl_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(64, Byte), Integer))
		Me._PhaseLbl_1.Location = New System.Drawing.Point(696, 212)
		Me._PhaseLbl_1.Name = "_PhaseLbl_1"
		Me._PhaseLbl_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._PhaseLbl_1.Size = New System.Drawing.Size(141, 25)
		Me._PhaseLbl_1.TabIndex = 17
		Me._PhaseLbl_1.Text = "Phase 2"
		Me._PhaseLbl_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_PhaseLbl_2
		'
		Me._PhaseLbl_2.BackColor = System.Drawing.Color.Black
		Me._PhaseLbl_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._PhaseLbl_2.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._PhaseLbl_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._PhaseLbl_2.Location = New System.Drawing.Point(696, 352)
		Me._PhaseLbl_2.Name = "_PhaseLbl_2"
		Me._PhaseLbl_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._PhaseLbl_2.Size = New System.Drawing.Size(141, 25)
		Me._PhaseLbl_2.TabIndex = 18
		Me._PhaseLbl_2.Text = "Phase 3"
		Me._PhaseLbl_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_DataVal_0
		'
		Me._DataVal_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._DataVal_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._DataVal_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._DataVal_0.ForeColor = System.Drawing.Color.Black
		Me._DataVal_0.Location = New System.Drawing.Point(768, 104)
		Me._DataVal_0.Name = "_DataVal_0"
		Me._DataVal_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._DataVal_0.Size = New System.Drawing.Size(77, 17)
		Me._DataVal_0.TabIndex = 19
		Me._DataVal_0.Text = "13470"
		'
		'_DataVal_1
		'
		Me._DataVal_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._DataVal_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._DataVal_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._DataVal_1.ForeColor = System.Drawing.Color.Black
		Me._DataVal_1.Location = New System.Drawing.Point(768, 124)
		Me._DataVal_1.Name = "_DataVal_1"
		Me._DataVal_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._DataVal_1.Size = New System.Drawing.Size(77, 17)
		Me._DataVal_1.TabIndex = 20
		'
		'_DataVal_2
		'
		Me._DataVal_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._DataVal_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._DataVal_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._DataVal_2.ForeColor = System.Drawing.Color.Black
		Me._DataVal_2.Location = New System.Drawing.Point(768, 144)
		Me._DataVal_2.Name = "_DataVal_2"
		Me._DataVal_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._DataVal_2.Size = New System.Drawing.Size(77, 17)
		Me._DataVal_2.TabIndex = 21
		'
		'_DataVal_3
		'
		Me._DataVal_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._DataVal_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._DataVal_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._DataVal_3.ForeColor = System.Drawing.Color.Black
		Me._DataVal_3.Location = New System.Drawing.Point(768, 164)
		Me._DataVal_3.Name = "_DataVal_3"
		Me._DataVal_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._DataVal_3.Size = New System.Drawing.Size(77, 17)
		Me._DataVal_3.TabIndex = 22
		'
		'_DataVal_4
		'
		Me._DataVal_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._DataVal_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._DataVal_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._DataVal_4.ForeColor = System.Drawing.Color.Black
		Me._DataVal_4.Location = New System.Drawing.Point(768, 184)
		Me._DataVal_4.Name = "_DataVal_4"
		Me._DataVal_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._DataVal_4.Size = New System.Drawing.Size(77, 17)
		Me._DataVal_4.TabIndex = 23
		'
		'_DataVal_5
		'
		Me._DataVal_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._DataVal_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._DataVal_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._DataVal_5.ForeColor = System.Drawing.Color.Black
		Me._DataVal_5.Location = New System.Drawing.Point(768, 244)
		Me._DataVal_5.Name = "_DataVal_5"
		Me._DataVal_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._DataVal_5.Size = New System.Drawing.Size(77, 17)
		Me._DataVal_5.TabIndex = 24
		Me._DataVal_5.Text = "13470"
		'
		'_DataVal_6
		'
		Me._DataVal_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._DataVal_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._DataVal_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._DataVal_6.ForeColor = System.Drawing.Color.Black
		Me._DataVal_6.Location = New System.Drawing.Point(768, 264)
		Me._DataVal_6.Name = "_DataVal_6"
		Me._DataVal_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._DataVal_6.Size = New System.Drawing.Size(77, 17)
		Me._DataVal_6.TabIndex = 25
		'
		'_DataVal_7
		'
		Me._DataVal_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._DataVal_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._DataVal_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._DataVal_7.ForeColor = System.Drawing.Color.Black
		Me._DataVal_7.Location = New System.Drawing.Point(768, 284)
		Me._DataVal_7.Name = "_DataVal_7"
		Me._DataVal_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._DataVal_7.Size = New System.Drawing.Size(77, 17)
		Me._DataVal_7.TabIndex = 26
		'
		'_DataVal_8
		'
		Me._DataVal_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._DataVal_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._DataVal_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._DataVal_8.ForeColor = System.Drawing.Color.Black
		Me._DataVal_8.Location = New System.Drawing.Point(768, 304)
		Me._DataVal_8.Name = "_DataVal_8"
		Me._DataVal_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._DataVal_8.Size = New System.Drawing.Size(77, 17)
		Me._DataVal_8.TabIndex = 27
		'
		'_DataVal_9
		'
		Me._DataVal_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._DataVal_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._DataVal_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._DataVal_9.ForeColor = System.Drawing.Color.Black
		Me._DataVal_9.Location = New System.Drawing.Point(768, 324)
		Me._DataVal_9.Name = "_DataVal_9"
		Me._DataVal_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._DataVal_9.Size = New System.Drawing.Size(77, 17)
		Me._DataVal_9.TabIndex = 28
		'
		'_DataVal_10
		'
		Me._DataVal_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._DataVal_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._DataVal_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._DataVal_10.ForeColor = System.Drawing.Color.Black
		Me._DataVal_10.Location = New System.Drawing.Point(768, 384)
		Me._DataVal_10.Name = "_DataVal_10"
		Me._DataVal_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._DataVal_10.Size = New System.Drawing.Size(77, 17)
		Me._DataVal_10.TabIndex = 29
		Me._DataVal_10.Text = "13470"
		'
		'_DataVal_11
		'
		Me._DataVal_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._DataVal_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._DataVal_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._DataVal_11.ForeColor = System.Drawing.Color.Black
		Me._DataVal_11.Location = New System.Drawing.Point(768, 404)
		Me._DataVal_11.Name = "_DataVal_11"
		Me._DataVal_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._DataVal_11.Size = New System.Drawing.Size(77, 17)
		Me._DataVal_11.TabIndex = 30
		'
		'_DataVal_12
		'
		Me._DataVal_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._DataVal_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._DataVal_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._DataVal_12.ForeColor = System.Drawing.Color.Black
		Me._DataVal_12.Location = New System.Drawing.Point(768, 424)
		Me._DataVal_12.Name = "_DataVal_12"
		Me._DataVal_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._DataVal_12.Size = New System.Drawing.Size(77, 17)
		Me._DataVal_12.TabIndex = 31
		'
		'_DataVal_13
		'
		Me._DataVal_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._DataVal_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._DataVal_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._DataVal_13.ForeColor = System.Drawing.Color.Black
		Me._DataVal_13.Location = New System.Drawing.Point(768, 444)
		Me._DataVal_13.Name = "_DataVal_13"
		Me._DataVal_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._DataVal_13.Size = New System.Drawing.Size(77, 17)
		Me._DataVal_13.TabIndex = 32
		'
		'_DataVal_14
		'
		Me._DataVal_14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._DataVal_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._DataVal_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._DataVal_14.ForeColor = System.Drawing.Color.Black
		Me._DataVal_14.Location = New System.Drawing.Point(768, 464)
		Me._DataVal_14.Name = "_DataVal_14"
		Me._DataVal_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._DataVal_14.Size = New System.Drawing.Size(77, 17)
		Me._DataVal_14.TabIndex = 33
		'
		'_ValLbl_0
		'
		Me._ValLbl_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._ValLbl_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._ValLbl_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ValLbl_0.ForeColor = System.Drawing.Color.Black
		Me._ValLbl_0.Location = New System.Drawing.Point(676, 104)
		Me._ValLbl_0.Name = "_ValLbl_0"
		Me._ValLbl_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ValLbl_0.Size = New System.Drawing.Size(85, 17)
		Me._ValLbl_0.TabIndex = 34
		Me._ValLbl_0.Text = "Volts(Peak):"
		Me._ValLbl_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_ValLbl_1
		'
		Me._ValLbl_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._ValLbl_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._ValLbl_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ValLbl_1.ForeColor = System.Drawing.Color.Black
		Me._ValLbl_1.Location = New System.Drawing.Point(676, 124)
		Me._ValLbl_1.Name = "_ValLbl_1"
		Me._ValLbl_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ValLbl_1.Size = New System.Drawing.Size(85, 17)
		Me._ValLbl_1.TabIndex = 35
		Me._ValLbl_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_ValLbl_2
		'
		Me._ValLbl_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._ValLbl_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._ValLbl_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ValLbl_2.ForeColor = System.Drawing.Color.Black
		Me._ValLbl_2.Location = New System.Drawing.Point(676, 144)
		Me._ValLbl_2.Name = "_ValLbl_2"
		Me._ValLbl_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ValLbl_2.Size = New System.Drawing.Size(85, 17)
		Me._ValLbl_2.TabIndex = 36
		Me._ValLbl_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_ValLbl_3
		'
		Me._ValLbl_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._ValLbl_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._ValLbl_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ValLbl_3.ForeColor = System.Drawing.Color.Black
		Me._ValLbl_3.Location = New System.Drawing.Point(676, 164)
		Me._ValLbl_3.Name = "_ValLbl_3"
		Me._ValLbl_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ValLbl_3.Size = New System.Drawing.Size(85, 17)
		Me._ValLbl_3.TabIndex = 37
		Me._ValLbl_3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_ValLbl_4
		'
		Me._ValLbl_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._ValLbl_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._ValLbl_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ValLbl_4.ForeColor = System.Drawing.Color.Black
		Me._ValLbl_4.Location = New System.Drawing.Point(676, 184)
		Me._ValLbl_4.Name = "_ValLbl_4"
		Me._ValLbl_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ValLbl_4.Size = New System.Drawing.Size(85, 17)
		Me._ValLbl_4.TabIndex = 38
		Me._ValLbl_4.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_ValLbl_5
		'
		Me._ValLbl_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._ValLbl_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._ValLbl_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ValLbl_5.ForeColor = System.Drawing.Color.Black
		Me._ValLbl_5.Location = New System.Drawing.Point(676, 244)
		Me._ValLbl_5.Name = "_ValLbl_5"
		Me._ValLbl_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ValLbl_5.Size = New System.Drawing.Size(85, 17)
		Me._ValLbl_5.TabIndex = 39
		Me._ValLbl_5.Text = "Volts(Peak):"
		Me._ValLbl_5.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_ValLbl_6
		'
		Me._ValLbl_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._ValLbl_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._ValLbl_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ValLbl_6.ForeColor = System.Drawing.Color.Black
		Me._ValLbl_6.Location = New System.Drawing.Point(676, 264)
		Me._ValLbl_6.Name = "_ValLbl_6"
		Me._ValLbl_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ValLbl_6.Size = New System.Drawing.Size(85, 17)
		Me._ValLbl_6.TabIndex = 40
		Me._ValLbl_6.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_ValLbl_7
		'
		Me._ValLbl_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._ValLbl_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._ValLbl_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ValLbl_7.ForeColor = System.Drawing.Color.Black
		Me._ValLbl_7.Location = New System.Drawing.Point(676, 284)
		Me._ValLbl_7.Name = "_ValLbl_7"
		Me._ValLbl_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ValLbl_7.Size = New System.Drawing.Size(85, 17)
		Me._ValLbl_7.TabIndex = 41
		Me._ValLbl_7.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_ValLbl_8
		'
		Me._ValLbl_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._ValLbl_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._ValLbl_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ValLbl_8.ForeColor = System.Drawing.Color.Black
		Me._ValLbl_8.Location = New System.Drawing.Point(676, 304)
		Me._ValLbl_8.Name = "_ValLbl_8"
		Me._ValLbl_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ValLbl_8.Size = New System.Drawing.Size(85, 17)
		Me._ValLbl_8.TabIndex = 42
		Me._ValLbl_8.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_ValLbl_9
		'
		Me._ValLbl_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._ValLbl_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._ValLbl_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ValLbl_9.ForeColor = System.Drawing.Color.Black
		Me._ValLbl_9.Location = New System.Drawing.Point(676, 324)
		Me._ValLbl_9.Name = "_ValLbl_9"
		Me._ValLbl_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ValLbl_9.Size = New System.Drawing.Size(85, 17)
		Me._ValLbl_9.TabIndex = 43
		Me._ValLbl_9.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_ValLbl_10
		'
		Me._ValLbl_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._ValLbl_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._ValLbl_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ValLbl_10.ForeColor = System.Drawing.Color.Black
		Me._ValLbl_10.Location = New System.Drawing.Point(676, 384)
		Me._ValLbl_10.Name = "_ValLbl_10"
		Me._ValLbl_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ValLbl_10.Size = New System.Drawing.Size(85, 17)
		Me._ValLbl_10.TabIndex = 44
		Me._ValLbl_10.Text = "Volts(Peak):"
		Me._ValLbl_10.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_ValLbl_11
		'
		Me._ValLbl_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._ValLbl_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._ValLbl_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ValLbl_11.ForeColor = System.Drawing.Color.Black
		Me._ValLbl_11.Location = New System.Drawing.Point(676, 404)
		Me._ValLbl_11.Name = "_ValLbl_11"
		Me._ValLbl_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ValLbl_11.Size = New System.Drawing.Size(85, 17)
		Me._ValLbl_11.TabIndex = 45
		Me._ValLbl_11.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_ValLbl_12
		'
		Me._ValLbl_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._ValLbl_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._ValLbl_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ValLbl_12.ForeColor = System.Drawing.Color.Black
		Me._ValLbl_12.Location = New System.Drawing.Point(676, 424)
		Me._ValLbl_12.Name = "_ValLbl_12"
		Me._ValLbl_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ValLbl_12.Size = New System.Drawing.Size(85, 17)
		Me._ValLbl_12.TabIndex = 46
		Me._ValLbl_12.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_ValLbl_13
		'
		Me._ValLbl_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._ValLbl_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._ValLbl_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ValLbl_13.ForeColor = System.Drawing.Color.Black
		Me._ValLbl_13.Location = New System.Drawing.Point(676, 444)
		Me._ValLbl_13.Name = "_ValLbl_13"
		Me._ValLbl_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ValLbl_13.Size = New System.Drawing.Size(85, 17)
		Me._ValLbl_13.TabIndex = 47
		Me._ValLbl_13.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_ValLbl_14
		'
		Me._ValLbl_14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._ValLbl_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._ValLbl_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ValLbl_14.ForeColor = System.Drawing.Color.Black
		Me._ValLbl_14.Location = New System.Drawing.Point(676, 464)
		Me._ValLbl_14.Name = "_ValLbl_14"
		Me._ValLbl_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ValLbl_14.Size = New System.Drawing.Size(85, 17)
		Me._ValLbl_14.TabIndex = 48
		Me._ValLbl_14.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'OverviewLbl
		'
		Me.OverviewLbl.BackColor = System.Drawing.Color.Black
		Me.OverviewLbl.Cursor = System.Windows.Forms.Cursors.Default
		Me.OverviewLbl.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OverviewLbl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.OverviewLbl.Location = New System.Drawing.Point(344, 488)
		Me.OverviewLbl.Name = "OverviewLbl"
		Me.OverviewLbl.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OverviewLbl.Size = New System.Drawing.Size(329, 16)
		Me.OverviewLbl.TabIndex = 49
		Me.OverviewLbl.Text = "Overview of Captured Waveforms (Example ONLY)"
		Me.OverviewLbl.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'InfoBoxZC
		'
		Me.InfoBoxZC.AutoSize = True
		Me.InfoBoxZC.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.InfoBoxZC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.InfoBoxZC.Cursor = System.Windows.Forms.Cursors.Default
		Me.InfoBoxZC.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.InfoBoxZC.ForeColor = System.Drawing.Color.Black
		Me.InfoBoxZC.Location = New System.Drawing.Point(8, 648)
		Me.InfoBoxZC.Name = "InfoBoxZC"
		Me.InfoBoxZC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.InfoBoxZC.Size = New System.Drawing.Size(2, 16)
		Me.InfoBoxZC.TabIndex = 50
		Me.InfoBoxZC.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.InfoBoxZC.Visible = False
		'
		'F1
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(850, 672)
		Me.Controls.Add(Me.GraphBoxZC_0)
		Me.Controls.Add(Me.GraphBoxZC_1)
		Me.Controls.Add(Me.GraphBoxZC_2)
		Me.Controls.Add(Me.GraphBoxPW_0)
		Me.Controls.Add(Me.GraphBoxPW_1)
		Me.Controls.Add(Me.GraphBoxPW_2)
		Me.Controls.Add(Me.OverviewBox)
		Me.Controls.Add(Me.CtlBut_0)
		Me.Controls.Add(Me.CtlBut_1)
		Me.Controls.Add(Me.CtlBut_2)
		Me.Controls.Add(Me.CtlBut_3)
		Me.Controls.Add(Me.CtlBut_4)
		Me.Controls.Add(Me.PW_Lbl)
		Me.Controls.Add(Me.ZC_Lbl)
		Me.Controls.Add(Me._PhaseLbl_0)
		Me.Controls.Add(Me._PhaseLbl_1)
		Me.Controls.Add(Me._PhaseLbl_2)
		Me.Controls.Add(Me._DataVal_0)
		Me.Controls.Add(Me._DataVal_1)
		Me.Controls.Add(Me._DataVal_2)
		Me.Controls.Add(Me._DataVal_3)
		Me.Controls.Add(Me._DataVal_4)
		Me.Controls.Add(Me._DataVal_5)
		Me.Controls.Add(Me._DataVal_6)
		Me.Controls.Add(Me._DataVal_7)
		Me.Controls.Add(Me._DataVal_8)
		Me.Controls.Add(Me._DataVal_9)
		Me.Controls.Add(Me._DataVal_10)
		Me.Controls.Add(Me._DataVal_11)
		Me.Controls.Add(Me._DataVal_12)
		Me.Controls.Add(Me._DataVal_13)
		Me.Controls.Add(Me._DataVal_14)
		Me.Controls.Add(Me._ValLbl_0)
		Me.Controls.Add(Me._ValLbl_1)
		Me.Controls.Add(Me._ValLbl_2)
		Me.Controls.Add(Me._ValLbl_3)
		Me.Controls.Add(Me._ValLbl_4)
		Me.Controls.Add(Me._ValLbl_5)
		Me.Controls.Add(Me._ValLbl_6)
		Me.Controls.Add(Me._ValLbl_7)
		Me.Controls.Add(Me._ValLbl_8)
		Me.Controls.Add(Me._ValLbl_9)
		Me.Controls.Add(Me._ValLbl_10)
		Me.Controls.Add(Me._ValLbl_11)
		Me.Controls.Add(Me._ValLbl_12)
		Me.Controls.Add(Me._ValLbl_13)
		Me.Controls.Add(Me._ValLbl_14)
		Me.Controls.Add(Me.OverviewLbl)
		Me.Controls.Add(Me.InfoBoxZC)
		Me.Controls.Add(Me.Dauto)
		Me.Controls.Add(Me.MainMenu1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ForeColor = System.Drawing.Color.Black
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(134, 160)
		Me.MaximizeBox = False
		Me.Name = "F1"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "ZeroClose Controller Waveform Display"
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
End Class
