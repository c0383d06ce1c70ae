''' <summary>
''' Shows the readings for a device or loaded file and lets the user save them. Show_DeviceData
''' fills the labels from shared state (GotData, PCB_Volts, PCB_Temp, CurFile, FileComments) and
''' chooses which rows and buttons appear. It then either writes CurFile at once or makes the form
''' visible. A user close only hides the form, edits to DevText are copied back into FileComments,
''' and the Up and Down keys are passed to F01.CtlBut_Doit.
''' </summary>
Friend Class F3
    Inherits System.Windows.Forms.Form
    Public Delegate Sub DevShow_Del(ByRef B1 As Boolean)
    Public Device_Showit As New DevShow_Del(AddressOf Show_DeviceData)

    Private Sub DevCmd0_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles DevCmd_0.Click

        Wave_Write(CurFile)
        Me.Visible = False
    End Sub
    Private Sub DevCmd1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles DevCmd_1.Click

        Me.Visible = False
    End Sub
    Private Sub DevCmd2_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles DevCmd_2.Click

        ReadCtrl(F1.ComX)
    End Sub

    Public Sub Show_DeviceData(ByRef Buts As Boolean)
        Dim x As Double
        Dim Temp As Integer
        Dim Tmp As String
        Dim Enab As Boolean

        If GotData Then
            ' For example, a PCB_Volts of 400 gives 227.57, which the "000" format on the last
            ' label shows as "228vAC".
            x = PCB_Volts * 0.56893649
            Temp = ConvertTemp(PCB_Temp)
            Tmp = Format(Temp, "") & "c  (" & "0x" & Hex8(PCB_Temp) & ")"
            DevData_0.Text = CurFile
            DevData_1.Text = DevModelS
            DevData_2.Text = IXB2.StatDat(1)
            DevData_3.Text = IXB2.StatDat(2)
            DevData_4.Text = Tmp
            DevData_5.Text = Format(x, "000") & "vAC"


            DevText.Text = FileComments
            ' When a file is loaded (GotFile), rows 3 to 6 are hidden, so only live device data
            ' shows those readings.
            Enab = Not GotFile
            DevData_3.Visible = Enab
            DevData_4.Visible = Enab
            DevData_5.Visible = Enab
            DevData_6.Visible = Enab
            DevLbl_3.Visible = Enab
            DevLbl_4.Visible = Enab
            DevLbl_5.Visible = Enab
            DevLbl_6.Visible = Enab
        End If

        Enab = Not Buts
        DevLbl_8.Visible = Enab
        'buttons
        DevCmd_0.Visible = Buts
        DevCmd_1.Visible = Buts
        ' The read button, which calls ReadCtrl on F1.ComX, appears only when Buts is False and no
        ' file is loaded.
        DevCmd_2.Visible = Enab And Not GotFile
        If AutoVsDl Then Enab = 0
        ' If data arrived, DownloadAuto() is true and a file name is set, the file is written
        ' without showing the form. Otherwise the form is made visible.
        If GotData And DownloadAuto() And (CurFile <> vbNullString) Then
            Wave_Write(CurFile)
        Else
            If Not Me.Visible Then Me.Visible = True
        End If

        ' Invalidate followed by Update repaints the form right away instead of waiting for the
        ' message loop.
        Me.Invalidate()
        Me.Update()

    End Sub
    '
    Private Sub F3_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Me.Invoke(F01.CtlBut_Doit, New Object() {CtlBut.UsrNxtWave, True})
                e.Handled = True
            Case Keys.Down
                Me.Invoke(F01.CtlBut_Doit, New Object() {CtlBut.UsrPrvWave, True})
                e.Handled = True

        End Select


    End Sub


    Private Sub F3_Load(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        F03 = Me

        If F3_Pos.AH > 0 Then
            Me.SetBounds(F3_Pos.AH, F3_Pos.AL, 0, 0, BoundsSpecified.Location)
            ' Clearing AH means the saved position is applied only on the first load after it is
            ' set.
            F3_Pos.AH = 0
        End If
    End Sub

    Private Sub F3_FormClosing(ByVal Sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A user close is cancelled and the form only hides, so F03 keeps pointing at a live form.
        ' Closes for other reasons go ahead.
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Visible = False
            e.Cancel = True
        End If
    End Sub

    Private Sub DevText_TextChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles DevText.TextChanged
        FileComments = CType(Sender, TextBox).Text
    End Sub
End Class
