''' <summary>
''' Shows and edits a device's setup parameters held in ZCB1.DevData, where parameter J sits at
''' index J + 6. Show_Setup fills the identity labels and calls SetParameters(-1, 0) to render every
''' parameter from that buffer. The check boxes, radio buttons and text boxes each call
''' SetParameters with one parameter number and a new value, which is clamped, redisplayed and
''' written back into the same buffer. The form registers itself as ZCB1.F04 on load and hides
''' rather than closes, so one instance stays in use.
''' </summary>
Public Class F4
    Public Sub New()
        InitializeComponent()
    End Sub
    '
    ' *************************************************************
    ' *                                                           *
    ' *                 Show new Setup Data                       *
    ' *                                                           *
    ' *************************************************************
    '
    Public Delegate Sub SetupShow_Del()
    ''' <summary>
    ''' Binds Show_Setup to a delegate instance that callers can pass to Invoke.
    ''' </summary>
    Public Setup_Showit As New SetupShow_Del(AddressOf Show_Setup)
    '
    Private Sub DevPutBut_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles DevPutBut.Click
        ' Queues action "w" on ZCB1; the edited values are already in ZCB1.DevData, since
        ' SetParameters stores every edit there.
        ZCB1.ActionQueue("w")
    End Sub
    '
    ' *************************************************************
    ' *                                                           *
    ' *                 Previously Generated Events               *
    ' *                                                           *
    ' *************************************************************
    '
    Private Sub F4_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Me.Visible = False
        ' The message goes to F01's info box through Invoke rather than by setting it directly.
        Me.Invoke(New F1.InfoBox_Del(AddressOf ZCB1.F01.InfoBox_Set), "***************  Modify Parameter Box closed  ***************")
    End Sub
    '
    Private Sub F4_FormClosing(ByVal Sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' A user close only hides the form, so the instance held in ZCB1.F04 survives; other close
        ' reasons proceed.
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Visible = False
            e.Cancel = True
        End If
    End Sub
    '
    Private Sub F4_Load(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' SetParameters reaches the controls through ZCB1.F04, so it depends on this assignment.
        ZCB1.F04 = Me
    End Sub
    '
    Private Sub SetParameters(ByVal Num As Integer, ByVal Parm As Integer)
        '
        Dim J As Integer
        Dim K As Integer
        Dim L As Integer
        '
        Dim V As Integer = 0        ' Parm Value received from Device E2 Prom Values
        Dim LowB As Integer = 0     ' lowest parm number to display
        Dim HighB As Integer = 15   ' highest parm number to display
        '
        Dim DevText As String = "Bits: "    ' Option Byte String
        '
        '
        '  Prep for changing a parameter
        If Num >= 0 Then
            V = Num
            LowB = Num
            HighB = Num
        End If
        '
        '  **  Use the E2 data already acquired from device  **
        For J = LowB To HighB
            ' For example, the option byte, parameter 6, is DevData(12).
            K = J + 6
            '
            If J = Num Then
                V = Parm
            ElseIf J < 6 Then
                ' Parameters 0 to 5 pair up as 16-bit values, high byte first: an odd J adds its
                ' byte to the previous byte times 256, so bytes 1 and 44 give 300. The write-back
                ' below keeps only V And 255, which for an odd J is that same byte.
                If (J And 1) > 0 Then
                    V = (V * 256) + ZCB1.DevData(K)
                Else
                    V = ZCB1.DevData(K)
                End If
            Else
                V = ZCB1.DevData(K)
            End If
            '
            '  ** Format Parm for Display **
            Select Case J
                Case 6  ' Option Bits Byte
                    ' Each check box's Tag holds its bit mask within the option byte.
                    ZCB1.F04.Opts_Chk1.Checked = (V And CInt(ZCB1.F04.Opts_Chk1.Tag)) > 0
                    ZCB1.F04.Opts_Chk2.Checked = (V And CInt(ZCB1.F04.Opts_Chk2.Tag)) > 0
                    ZCB1.F04.Opts_Chk3.Checked = (V And CInt(ZCB1.F04.Opts_Chk3.Tag)) > 0
                    ZCB1.F04.Opts_Chk4.Checked = (V And CInt(ZCB1.F04.Opts_Chk4.Tag)) > 0
                    ZCB1.F04.Opts_Chk5.Checked = (V And CInt(ZCB1.F04.Opts_Chk5.Tag)) > 0
                    ZCB1.F04.Opts_Chk6.Checked = (V And CInt(ZCB1.F04.Opts_Chk6.Tag)) > 0
                    ' show status of each option bit
                    L = &H80
                    ' Builds the byte from bit 7 down to bit 0, so 5 gives "Bits: 00000101".
                    Do
                        DevText = DevText & CStr(IIf((V And L) > 0, "1", "0"))
                        L \= 2
                    Loop While L > 0
                    ZCB1.F04.ParmLbl6.Text = DevText
                Case 7  ' Timer OpnCls
                    ' Clamped to 5..255 units of two seconds, so 30 shows as "60 Seconds".
                    If V < 5 Then V = 5
                    If V > 255 Then V = 255
                    ZCB1.F04.ParmTxt2.Text = Format(V * 2, "") & " Seconds"
                Case 8  ' Freqency
                    ' Values outside 78..98 fall back to 80.
                    If V < 78 Or V > 98 Then V = 80
                    ' Only a full refresh sets the radio buttons. Checking one raises
                    ' Freq_Changed, which calls SetParameters(8, Tag); with Num 8 this branch is
                    ' skipped there, so the nested call does not recurse.
                    If Num < 0 Then
                        If V = 96 Then  ' configuration change
                            ZCB1.F04.Freq5.Checked = True
                        Else
                            ZCB1.F04.Freq6.Checked = True
                        End If
                    End If
                Case 12 ' Timer OpnPhi
                    If V < 41 Then V = 41
                    If V > 255 Then V = 255
                    ' Clamped to 41..255 ticks of 1.024 ms, so 100 shows as "102 milliSeconds".
                    ZCB1.F04.ParmTxt3.Text = Format(CInt(V * 1.024), "") & " milliSeconds"
            End Select
            ' Writes the clamped value back, so out-of-range bytes are corrected in DevData even
            ' on a display-only refresh.
            ZCB1.DevData(K) = CByte(V And 255)
        Next
    End Sub
    '
    Public Sub Show_Setup()
        '
        Parm_MN.Text = ZCB1.DevModelS
        Parm_SN.Text = IXB2.StatDat(1)
        Parm_RV.Text = IXB2.StatDat(2)
        SetParameters(-1, 0)
        '
        If Me.Visible = False Then Me.Visible = True
        ' Places the form at an offset of 11, 119 from F01's top-left corner and leaves its size
        ' unchanged.
        Me.SetBounds(ZCB1.F01.Left + 11, ZCB1.F01.Top + 119, 0, 0, BoundsSpecified.Location)
        Me.Invalidate()
        Me.Update()
    End Sub
    '
    '
    ' *************************************************************
    ' *                                                           *
    ' *                 Handle inputs from Form F4                *
    ' *                                                           *
    ' *************************************************************
    '
    Private Sub Freq_Changed(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Freq6.CheckedChanged, Freq5.CheckedChanged
        '
        Dim Rb As RadioButton, V As Integer
        '
        Rb = CType(Sender, RadioButton)
        If Rb.Checked Then
            ' The radio button's Tag carries the frequency code stored as parameter 8.
            V = CInt(Rb.Tag)
            SetParameters(8, V)     ' Freqency
        End If
    End Sub
    '
    Private Sub Opts_Chk_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Opts_Chk6.Click, Opts_Chk5.Click, Opts_Chk4.Click, Opts_Chk3.Click, Opts_Chk2.Click, Opts_Chk1.Click
        '
        Dim Cb As CheckBox, V As Integer, P As Integer
        '
        Cb = CType(Sender, CheckBox)
        V = CInt(Cb.Tag)
        P = ZCB1.DevData(12)
        ' Clears this box's bit and sets it again only if the box is checked. For example, byte 5
        ' with Tag 4 unchecked gives 5 And 251 = 1.
        P = P And (255 - V)
        If Cb.Checked Then P += V
        SetParameters(6, P)
    End Sub
    '
    Private Sub ParmTxt_Enter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles ParmTxt3.Enter, ParmTxt2.Enter, ParmTxt1.Enter
        '
        Dim Tb As TextBox
        '
        Tb = CType(Sender, TextBox)
        ' Selecting all on entry lets typing replace the whole value.
        Tb.SelectionStart = 0           ' select all
        Tb.SelectionLength = Len(Tb.Text)
    End Sub
    '
    Private Sub ParmTxt_MouseUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ParmTxt3.MouseUp, ParmTxt2.MouseUp, ParmTxt1.MouseUp
        '
        Dim Tb As TextBox
        '
        Tb = CType(Sender, TextBox)
        ' Repeated on mouse-up, because the click that focuses the box would otherwise leave a
        ' caret in place of the selection.
        Tb.SelectionStart = 0           ' select all
        Tb.SelectionLength = Len(Tb.Text)
    End Sub
    '
    Private Sub ParmTxt1_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ParmTxt1.Validating
        '
        SetParameters(-1, CInt(Val(ParmTxt1.Text)))   ' Line Frequency
        '
    End Sub

    ''' <summary>
    ''' Val reads the leading number, so "60 Seconds" gives 60, which is halved to 30 and stored.
    ''' </summary>
    Private Sub ParmTxt2_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ParmTxt2.Validating
        '
        SetParameters(7, CInt(Val(ParmTxt2.Text)) \ 2)    ' Timer OpnCls
        '
    End Sub

    ''' <summary>
    ''' Divides by 1.024 and rounds, so "102 milliSeconds" gives 99.6, stored as 100.
    ''' </summary>
    Private Sub ParmTxt3_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ParmTxt3.Validating
        '
        SetParameters(12, CInt(Val(ParmTxt3.Text) / 1.024))   ' Timer OpnPhi
        '
    End Sub

End Class
