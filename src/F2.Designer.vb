<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F2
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
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.AboutLbl_0 = New System.Windows.Forms.Label
		Me.AboutLbl_1 = New System.Windows.Forms.Label
		Me.AboutOK = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'AboutLbl_0
		'
		Me.AboutLbl_0.Location = New System.Drawing.Point(12, 16)
		Me.AboutLbl_0.Name = "AboutLbl_0"
		Me.AboutLbl_0.Size = New System.Drawing.Size(296, 20)
		Me.AboutLbl_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'AboutLbl_1
		'
		Me.AboutLbl_1.Location = New System.Drawing.Point(12, 40)
		Me.AboutLbl_1.Name = "AboutLbl_1"
		Me.AboutLbl_1.Size = New System.Drawing.Size(296, 20)
		Me.AboutLbl_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'AboutOK
		'
		Me.AboutOK.Location = New System.Drawing.Point(122, 72)
		Me.AboutOK.Name = "AboutOK"
		Me.AboutOK.Size = New System.Drawing.Size(76, 24)
		Me.AboutOK.Text = "OK"
		'
		'F2
		'
		Me.ClientSize = New System.Drawing.Size(320, 108)
		Me.Controls.Add(Me.AboutLbl_0)
		Me.Controls.Add(Me.AboutLbl_1)
		Me.Controls.Add(Me.AboutOK)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "F2"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "About ZCwave"
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents AboutLbl_0 As System.Windows.Forms.Label
	Friend WithEvents AboutLbl_1 As System.Windows.Forms.Label
	Friend WithEvents AboutOK As System.Windows.Forms.Button
#End Region
End Class
