' Main window of a serial-port tool that wires the port's events, menus, buttons, keys, timers and
' paint events to routines defined outside this file, such as Action_Main, Serial_Receive,
' Ctl_Buttons and Action_Time. Public delegate fields bound to this form's methods give other code
' a way to call back into the form. Tmr_Act polls Action_Time. Tmr_STO is a one-shot timeout armed
' after every output. State shared with the rest of the program (TimeKill, GotData, GraphHigh and
' the DataG1, DataG2, WaveA, WaveX, WaveY and WaveC arrays) controls when handlers run and what
' the graph boxes draw. Closing takes two requests: the first saves settings and sets TimeKill,
' which halts receive handling.
Option Strict Off
Option Explicit On
Partial Friend Class F1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Each delegate type is paired with a field already bound via AddressOf to a method of this
    ''' form, so a holder of the field invokes that form method with the same ByRef arguments.
    ''' </summary>
    Public Delegate Sub Action_Del(ByRef ComW As System.IO.Ports.SerialPort, ByRef cStep As Integer, ByVal ResFlag As Boolean)
    Public ActionReceive As Action_Del = AddressOf Action_Receive_Go

    Public Delegate Sub ComX_Close_Del(ByRef ComW As System.IO.Ports.SerialPort)
    Public ComX_Close As ComX_Close_Del = AddressOf ComX_Quit

    Public Delegate Sub ComX_Out_Del(ByRef ComW As System.IO.Ports.SerialPort, ByRef C1() As Byte, ByRef L1 As Integer)
    Public ComX_Output As ComX_Out_Del = AddressOf ComX_OutStr

    Public Delegate Sub CtlBut_Del(ByRef L1 As Integer, ByRef B1 As Boolean)
    Public CtlBut_Doit As CtlBut_Del = AddressOf CtlBut_Go

    Public Delegate Sub InfoBox_Del(ByRef S1 As String)
    Public InfoBox_Doit As InfoBox_Del = AddressOf InfoBox_Set

    Public Delegate Sub MnScon_Show_Del()
    Public MnScon_Doit As MnScon_Show_Del = AddressOf MnScon_Show

    Const WM_KEYDOWN As Integer = &H100 '* Used to bypass Key_Preview
    Const WM_SYSKEYDOWN As Integer = &H104 '* Used to bypass Key_Preview

    ''' <summary>
    ''' Passes its arguments unchanged to Action_Main. It exists so ActionReceive has a method of
    ''' this form to point at.
    ''' </summary>
    Public Sub Action_Receive_Go(ByRef ComW As System.IO.Ports.SerialPort, ByRef cStep As Integer, ByVal ResFlag As Boolean)
        Action_Main(ComW, cStep, ResFlag)
    End Sub

    ''' <summary>
    ''' SerialPort raises DataReceived on a worker thread, not the UI thread. Once closing has set
    ''' TimeKill, incoming data is dropped instead of passed to Serial_Receive.
    ''' </summary>
    Private Sub ComX_DataReceived(ByVal Sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles ComX.DataReceived

        Dim PortX As System.IO.Ports.SerialPort
        If TimeKill Then
            Exit Sub
        End If

        PortX = CType(Sender, System.IO.Ports.SerialPort)
        Serial_Receive(PortX)

    End Sub

    Private Sub ComX_ErrorReceived(ByVal Sender As Object, ByVal e As System.IO.Ports.SerialErrorReceivedEventArgs) Handles ComX.ErrorReceived

        If e.EventType = System.IO.Ports.SerialError.TXFull Then
        End If
        If e.EventType = System.IO.Ports.SerialError.RXOver Then
        End If
        If e.EventType = System.IO.Ports.SerialError.Overrun Then
        End If
        If e.EventType = System.IO.Ports.SerialError.RXParity Then
        End If
        If e.EventType = System.IO.Ports.SerialError.Frame Then
        End If

    End Sub
    ''' <summary>
    ''' C1 is length-prefixed: C1(0) holds the byte count and the payload starts at index 1. For
    ''' example, C1 = {3, a, b, c} writes a, b, c. A count of 0 or 1 writes nothing. C1 must hold at
    ''' least count + 1 bytes.
    ''' </summary>
    Public Sub ComX_OutStr(ByRef ComW As System.IO.Ports.SerialPort, ByRef C1() As Byte, ByRef L1 As Integer)
        Dim Lx As Integer
        Try
            If (ComW.IsOpen = True) Then
                Lx = C1(0)
                If (Lx > 1) Then
                    ComW.Write(C1, 1, Lx)
                End If
            End If
            ' L1 is the timeout in milliseconds. A value of 0 or less keeps Tmr_STO's previous
            ' interval.
            If (L1 > 0) Then
                Tmr_STO.Interval = L1
            End If
        Catch excpt As System.IO.IOException
            ' An I/O failure hands the port to Serial_OpenPort with 0 and the current baud, the
            ' same call ComX_Quit makes, and keeps the result in Ser1en.
            Ser1en = Serial_OpenPort(ComW, 0, CurBaud)
        End Try
        ' The timeout is armed even when the port was closed or nothing was written, so
        ' Serial_Timeout still follows every output call.
        Tmr_STO.Enabled = True
    End Sub
    Private Sub ComX_PinChanged(ByVal Sender As Object, ByVal e As System.IO.Ports.SerialPinChangedEventArgs) Handles ComX.PinChanged

    End Sub

    ''' <summary>
    ''' Does nothing for a closed port. An open one goes through Serial_OpenPort with 0 and the
    ''' current baud, with the result stored in Ser1en.
    ''' </summary>
    Public Sub ComX_Quit(ByRef ComW As System.IO.Ports.SerialPort)

        If (ComW.IsOpen = True) Then
            Ser1en = Serial_OpenPort(ComW, 0, CurBaud)
        End If

    End Sub
    ''' <summary>
    ''' Every code reaches Ctl_Buttons. Codes 0, previous-wave and next-wave also do their own setup
    ''' first.
    ''' </summary>
    Public Sub CtlBut_Go(ByRef L1 As Integer, ByRef B1 As Boolean)

        Select Case L1
            Case 0 '* Get ZeroClose Data
                ' Disabling before re-enabling restarts the countdown, so polling begins 2000 ms
                ' after this call. Tmr_Act_Tick then drops to 167 ms.
                Tmr_Act.Enabled = False
                Tmr_Act.Interval = 2000
                Tmr_Act.Enabled = True
            Case CtlBut.UsrPrvWave '* Show previous data
                CtlBut_1.Focus()
            Case CtlBut.UsrNxtWave '* Show next data
                CtlBut_2.Focus()
        End Select
        Ctl_Buttons(L1)

    End Sub
    Private Sub CtlBut0_MouseUp(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CtlBut_0.MouseUp, CtlBut_1.MouseUp, CtlBut_2.MouseUp, CtlBut_3.MouseUp, CtlBut_4.MouseUp

        Dim Btnum As Integer
        Dim BIdx As Integer

        ' e.Button holds MouseButtons flags, so Btnum is 1 only for a left-button release; right
        ' gives 2 and is ignored.
        Btnum = (e.Button \ MouseButtons.Left)
        ' Each button's Tag holds a 1-based number. A Tag of 0 gives -1 and is skipped below. A
        ' non-numeric Tag would make CInt throw.
        BIdx = CInt(CType(Sender, System.Windows.Forms.Button).Tag) - 1

        If (Btnum = 1) Then
            If (BIdx >= 0) Then
                Ctl_Buttons(BIdx)
            End If
        End If

    End Sub
    ''' <summary>
    ''' True enables CtlBut_0, MnFile_4 and MnHelp_2. False disables the first two and unchecks
    ''' MnFile_4, but leaves MnHelp_2 as it was.
    ''' </summary>
    Public Sub Download_Set(ByRef B1 As Boolean)

        CtlBut_0.Enabled = B1
        MnFile_4.Enabled = B1

        If (B1 = True) Then
            MnHelp_2.Enabled = True
        Else
            MnFile_4.Checked = False
        End If

    End Sub

    Private Sub Me_Load(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadArrays(Me, ComX)

    End Sub

    Private Sub F1_FormClosing(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' On the first close request, settings are written, TimeKill is set and the close is
        ' cancelled. A later request finds TimeKill set and lets the form close. The two lines
        ' below run on both passes.
        If (TimeKill = False) Then
            WriteCFG()
            TimeKill = True
            e.Cancel = True
        End If

        Cursor.Current = System.Windows.Forms.Cursors.Default
        F2.Close()

    End Sub

    Private Sub F1_Resize(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        ' Minimizing or maximizing raises UsrAbort and NewPage.
        If (Me.WindowState <> FormWindowState.Normal) Then

            UsrAbort = True
            NewPage = True

        End If

    End Sub
    Private Sub GraphBoxZC_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _
        GraphBoxZC_0.Paint, GraphBoxZC_1.Paint, GraphBoxZC_2.Paint

        Dim Gfx As System.Drawing.Graphics
        Dim Pen As System.Drawing.Pen = New Pen(Color.White)
        Dim GZidx As Integer
        Dim X1 As Integer
        Dim X2 As Integer
        Dim Y1 As Integer
        Dim GH As Integer
        Dim GW As Integer
        Dim H1 As Single
        Dim W1 As Single
        Dim Y2 As Single
        Dim H2 As Single
        Dim Cntr As Integer
        Dim PicBox As System.Windows.Forms.PictureBox

        '* setup Grid lines

        GZidx = CInt(CType(sender, PictureBox).Tag) - 1
        ' The Tag's 1-based number becomes GZidx, the row used in DataG1 and WaveC.
        PicBox = CType(sender, PictureBox)

        If (GotData = False) Then
            Pen.Dispose()
            Exit Sub
        End If

        Gfx = e.Graphics

        ' GraphHigh is taken from the first box painted and then shared by every graph on the
        ' form, including the PW and overview boxes.
        If (GraphHigh = 0) Then
            GraphHigh = PicBox.ClientRectangle.Height
        End If
        GW = PicBox.ClientRectangle.Width
        GH = GraphHigh

        ' Grid of 8 columns and 8 rows. Lines are drawn at indexes 0 to 7, so the right and bottom
        ' edges get none. For example, width 320 gives lines at x = 0, 40, ..., 280, and index 4
        ' (x = 160) is drawn white as the centre.
        W1 = GW / (8)
        H1 = GH / (8)
        H2 = 0
        Y2 = 0

        Pen.Width = 1

        For Cntr = 0 To 7
            If (Cntr = 4) Then
                Pen.Color = Color.White
            Else
                Pen.Color = Color.FromArgb(GrayDk)
            End If
            X1 = CInt(H2)
            Y1 = CInt(Y2)
            Gfx.DrawLine(Pen, 0, Y1, GW, Y1)
            Gfx.DrawLine(Pen, X1, 0, X1, GH)
            H2 = H2 + W1
            Y2 = Y2 + H1
        Next Cntr

        '* Now overlay Waveform
        W1 = GW / 64
        ' Sixty-four samples span GW / 64 pixels each. With width 320 the step is 5 and the last
        ' point lands at x = 315. Sample values are used directly as pixel rows, so DataG1 must
        ' already be in screen coordinates.
        H2 = 0

        X1 = 0
        Y1 = DataG1(GZidx, 0)

        Pen.Color = WaveC(GZidx, 1)
        Pen.Width = 2
        For Cntr = 1 To 63
            H2 = H2 + W1
            X2 = CInt(H2)
            Y2 = DataG1(GZidx, Cntr)
            Gfx.DrawLine(Pen, X1, Y1, X2, Y2)
            X1 = X2
            Y1 = Y2
        Next Cntr
        Pen.Dispose()

    End Sub
    Private Sub GraphBoxPW_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _
        GraphBoxPW_0.Paint, GraphBoxPW_1.Paint, GraphBoxPW_2.Paint

        Dim Gfx As System.Drawing.Graphics
        Dim Pen As System.Drawing.Pen = New Pen(Color.White)
        Dim GZidx As Integer
        Dim X1 As Integer
        Dim X2 As Integer
        Dim Y1 As Integer
        Dim GH As Integer
        Dim GW As Integer
        Dim H1 As Single
        Dim W1 As Single
        Dim Y2 As Single
        Dim H2 As Single
        Dim Cntr As Integer
        Dim PicBox As System.Windows.Forms.PictureBox
        Dim LastX As Integer
        Dim LastY As Integer

        '* setup Grid lines

        GZidx = CInt(CType(sender, PictureBox).Tag) - 1
        PicBox = CType(sender, PictureBox)

        If (GotData = False) Then
            Pen.Dispose()
            Exit Sub
        End If

        Gfx = e.Graphics
        If (GraphHigh = 0) Then
            GraphHigh = PicBox.ClientRectangle.Height
        End If
        GW = PicBox.ClientRectangle.Width
        GH = GraphHigh

        ' Grid of 12 columns and 8 rows. Column 6 and row 4 are remembered and redrawn white at
        ' width 2 as centre axes. For example, width 360 gives a 30-pixel spacing and a centre
        ' axis at x = 180.
        W1 = GW / (12)
        H1 = GH / (8)
        H2 = 0
        Y2 = 0
        Pen.Color = Color.FromArgb(GrayDk)
        Pen.Width = 1

        For Cntr = 0 To 11
            X1 = CInt(H2)
            Gfx.DrawLine(Pen, X1, 0, X1, GH)
            H2 = H2 + W1
            If (Cntr = 6) Then
                LastX = X1
            End If
        Next Cntr
        For Cntr = 0 To 7
            Y1 = CInt(Y2)
            Gfx.DrawLine(Pen, 0, Y1, GW, Y1)
            Y2 = Y2 + H1
            If (Cntr = 4) Then
                LastY = Y1
            End If
        Next Cntr

        Pen.Color = Color.White
        Pen.Width = 2

        Gfx.DrawLine(Pen, LastX, 0, LastX, GH)
        Gfx.DrawLine(Pen, 0, LastY, GW, LastY)

        ' 381 samples (indexes 0 to 380) at GW / 381 spacing, so the last point falls one step
        ' short of the right edge. Width 2 is carried over from the axes, and DataG2 values are
        ' pixel rows.
        W1 = GW / 381
        H2 = 0

        '* Now overlay Waveform
        X1 = 0
        Y1 = DataG2(GZidx, 0)

        Pen.Color = WaveC(GZidx, 1)

        For Cntr = 1 To 380
            H2 = H2 + W1
            X2 = CInt(H2)
            Y2 = DataG2(GZidx, Cntr)
            Gfx.DrawLine(Pen, X1, Y1, X2, Y2)
            X1 = X2
            Y1 = Y2
        Next Cntr

        Pen.Dispose()

    End Sub
    ''' <summary>
    ''' Forwards to InfoMsg. This is the target of InfoBox_Doit.
    ''' </summary>
    Public Sub InfoBox_Set(ByRef S1 As String)
        InfoMsg(S1)
    End Sub

    ''' <summary>
    ''' Double-clicking the info box clears it, as each Tmr_Clr tick does.
    ''' </summary>
    Private Sub InfoBoxZC_DoubleClick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles InfoBoxZC.DoubleClick

        InfoClr()

    End Sub

    Public Sub MnFile_Click0(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MnFile_0.Click

        Dim UserFile As FileBoxData
        Dim SVEchk As Boolean

        UserFile.Ftype = 1 'dialog type File open
        UserFile.Params = "ZCwave - Open Wave File|6|*.csv|csv Files (*.csv)|*.csv|All Files (*.*)|*.*|"
        UserFile.File = ""
        UserFile.Path = ReadPath

        ' Reset before the dialog, so a cancelled dialog leaves SaveListPtr at -1.
        SaveListPtr = -1

        SVEchk = File_Box(UserFile)
        If (SVEchk = False) Then
            Exit Sub
        End If

        Try
            ' A folder change is stored through SetReadPath before the file is read. Any exception
            ' from here on is reported in a message box.
            If (UserFile.Path <> ReadPath) Then
                SetReadPath(UserFile.Path)
            End If

            SaveListPtr = SaveList.IndexOf(UserFile.File)
            Wave_Read()

        Catch excpt As System.Exception
            MessageBox.Show("Cannot read file from disk. Original error: " & excpt.Message)
        End Try

    End Sub
    Public Sub MnFile_Click1(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MnFile_1.Click

        ' Ignored while SendBusy reports a transfer in progress. Otherwise the "f" action is
        ' queued.
        If (SendBusy() = True) Then
            Exit Sub
        End If

        InfoMsg("Fetching existing ZeroClose Parameters")

        ActionQueue("f")

    End Sub
    Public Sub MnFile_Click2(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MnFile_2.Click


    End Sub
    Public Sub MnFile_Click4(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MnFile_4.Click

        ' Tmr_Act_Tick also sets this check, and Download_Set(False) clears it.
        MnFile_4.Checked = Not MnFile_4.Checked

    End Sub
    Public Sub MnFile_Click6(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MnFile_6.Click

        Me.Close()

    End Sub
    Private Sub MnHelp0_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MnHelp_0.Click

    End Sub
    Private Sub MnHelp1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MnHelp_1.Click


        ' The help window opens offset from this form's top-left corner.
        F2.Top = Me.Top + 55
        F2.Left = Me.Left + 150
        F2.Show()

    End Sub
    Private Sub MnHelp2_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MnHelp_2.Click

        ReadCtrl(ComX)

    End Sub
    Private Sub MnPort_DropDownOpening(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MnPort.DropDownOpening

        ' Ports are rescanned each time the menu opens, so its items match the ports present at
        ' that moment.
        ScanPorts()

    End Sub
    Private Sub MnPortX_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _
                    MnPort_0.Click, MnPort_1.Click, MnPort_2.Click, MnPort_3.Click, _
                    MnPort_4.Click, MnPort_5.Click, MnPort_6.Click, MnPort_7.Click, _
                    MnPort_8.Click, MnPort_9.Click, MnPort_10.Click, MnPort_11.Click, _
                    MnPort_12.Click, MnPort_13.Click, MnPort_14.Click, MnPort_15.Click

        Dim Port2Itm As System.Windows.Forms.ToolStripMenuItem
        Dim ItemText As String
        Dim PortNo As Integer

        ' The clicked item's 1-based position in the drop-down, found by matching its text, is
        ' what SetPort receives. For example, the third item gives 3. Items sharing the same text
        ' would each trigger a SetPort call.
        PortNo = 1
        ItemText = CType(Sender, System.Windows.Forms.ToolStripMenuItem).Text

        For Each Port2Itm In MnPort.DropDownItems

            If (Port2Itm.Text = ItemText) Then
                SetPort(ComX, PortNo)
            End If

            PortNo = PortNo + 1
        Next Port2Itm

    End Sub
    Private Sub MnBaudX_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles _
                    MnBaud_0.Click, MnBaud_1.Click, MnBaud_2.Click, MnBaud_3.Click, MnBaud_4.Click

        ' The menu item's caption text itself is passed as the baud value.
        SetBaud(ComX, CType(Sender, System.Windows.Forms.ToolStripMenuItem).Text)

    End Sub
    Private Sub OverviewBox_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles OverviewBox.Paint

        Dim Gfx As System.Drawing.Graphics
        Dim Pen As System.Drawing.Pen = New Pen(Color.White)
        Dim Cntr As Integer
        Dim Cntr2 As Integer
        Dim Xmax As Integer
        Dim X1 As Integer
        Dim Y1 As Integer
        Dim X2 As Integer
        Dim Y2 As Integer
        Dim Xstp As Integer
        Dim Xend As Integer
        Dim PicBox As System.Windows.Forms.PictureBox

        Dim Xx As Single
        Dim Ss As Single
        Dim Arad As Single

        Dim Wy As Integer
        Dim Wy2 As Integer
        Dim Wymax As Integer
        Dim Wx1 As Integer
        Dim Wx3 As Integer
        Dim Hgt As Integer
        Dim Low As Integer

        PicBox = CType(sender, PictureBox)
        If (GotData = False) Then
            Pen.Dispose()
            Exit Sub
        End If

        Gfx = e.Graphics
        If (GraphHigh = 0) Then
            GraphHigh = PicBox.ClientRectangle.Height
        End If
        ' The width is split into 880 horizontal steps. Arad is 5 degrees in radians, so each step
        ' advances the phase 5 degrees and 72 steps make a cycle. Hgt * (1 - sin) maps a sine of
        ' +1 to row 0 and -1 to row 2 * Hgt.
        Ss = PicBox.ClientRectangle.Width / (879 + 1)
        Arad = 0.08726646F
        Hgt = GraphHigh \ 2
        Pen.Width = 1

        '* Plot all three Waveforms
        For Cntr = 2 To 0 Step -1
            Pen.Color = WaveC(Cntr, 0)
            Xx = 0
            Xmax = WaveA(Cntr)
            X1 = 0
            Y1 = CInt(Hgt * (1 - Math.Sin(Xmax * Arad)))
            Xstp = 0
            Xend = WaveX(Cntr, 0)
            For Cntr2 = 1 To 879
                Xx = Xx + Ss
                Xmax = Xmax + 1
                X2 = CInt(Xx)
                Y2 = CInt(Hgt * (1 - Math.Sin(Xmax * Arad)))
                Gfx.DrawLine(Pen, X1, Y1, X2, Y2)
                X1 = X2
                Y1 = Y2
                ' When the step reaches the next marker in WaveX, its phase is saved in WaveY, so
                ' WaveY(c, k) = WaveA(c) + WaveX(c, k). For example, WaveA = 0 and marker 10 give
                ' phase 10, which is 50 degrees. Markers must be ascending to be caught.
                If (Xend = Cntr2) Then
                    WaveY(Cntr, Xstp) = Xmax
                    Xstp = Xstp + 1
                    Xend = WaveX(Cntr, Xstp)
                End If
            Next Cntr2
        Next Cntr

        '* Overwrite WaveForms with Xzeros
        Pen.Width = 2

        ' Overdraws each wave from marker 0 to marker 3 in its highlight colour, starting from the
        ' phase saved above. This pass relies on the first pass having filled WaveY during this
        ' same paint.
        For Cntr = 0 To 2
            Pen.Color = WaveC(Cntr, 1)
            Xstp = WaveX(Cntr, 0)
            Xend = WaveX(Cntr, 3) - 1
            Xx = Xstp * Ss
            Xmax = WaveY(Cntr, 0)
            X1 = CType(Xx, Integer)
            Y1 = CInt(Hgt * (1 - Math.Sin(Xmax * Arad)))
            For Cntr2 = Xstp To Xend
                Xx = Xx + Ss
                Xmax = Xmax + 1
                X2 = CInt(Xx)
                Y2 = CInt(Hgt * (1 - Math.Sin(Xmax * Arad)))
                Gfx.DrawLine(Pen, X1, Y1, X2, Y2)
                X1 = X2
                Y1 = Y2
            Next Cntr2
        Next Cntr

        '* Redraw Cursors over top of Overlapped Waveforms
        Wymax = GraphHigh - 2
        Low = 1

        For Cntr = 0 To 2
            Pen.Color = Color.White
            ' The box spans markers 0 to 2, widened by 7 pixels on each side. Its height runs from
            ' the wave's row at marker 0 to its row at marker 2. DrawRectangle takes a width and a
            ' height, hence the subtractions.
            Xstp = CInt(WaveX(Cntr, 0) * Ss) - 7
            Xend = CInt(WaveX(Cntr, 2) * Ss) + 7 - Xstp
            Wy = CInt(Hgt * (1 - Math.Sin(WaveY(Cntr, 0) * Arad)))
            Wy2 = CInt(Hgt * (1 - Math.Sin(WaveY(Cntr, 2) * Arad))) - Wy

            Gfx.DrawRectangle(Pen, Xstp, Wy, Xend, Wy2)

            '* Redraw Cursor lines over top of Overlapped Waveforms
            Wx1 = CInt(WaveX(Cntr, 1) * Ss)
            Wx3 = CInt(WaveX(Cntr, 3) * Ss)
            Wy = CInt(Hgt * (1 - Math.Sin(WaveY(Cntr, 0) * Arad)))
            Wy2 = CInt(Hgt * (1 - Math.Sin(WaveY(Cntr, 2) * Arad)))
            ' A bracket runs up from the wave at marker 1 to the top row, across to marker 3, down
            ' to the bottom row, back to marker 1, and up to the wave's row at marker 2.
            Gfx.DrawLine(Pen, Wx1, Wy, Wx1, Low)
            Gfx.DrawLine(Pen, Wx1, Low, Wx3, Low)
            Gfx.DrawLine(Pen, Wx3, Low, Wx3, Wymax)
            Gfx.DrawLine(Pen, Wx3, Wymax, Wx1, Wymax)
            Gfx.DrawLine(Pen, Wx1, Wymax, Wx1, Wy2)
        Next Cntr

        Pen.Dispose()

    End Sub
    Public Sub MnScon_Show()

        ' Each colour is assigned only when it differs, so BackColorChanged and its repaint fire
        ' only on real changes.
        If (MnScon_P.BackColor <> ActValue(AI_P).Acolor) Then
            MnScon_P.BackColor = ActValue(AI_P).Acolor
        End If
        If (MnScon_C.BackColor <> ActValue(AI_C).Acolor) Then
            MnScon_C.BackColor = ActValue(AI_C).Acolor
        End If
        If (MnScon_S.BackColor <> ActValue(AI_S).Acolor) Then
            MnScon_S.BackColor = ActValue(AI_S).Acolor
        End If
        If (MnScon_R.BackColor <> ActValue(AI_R).Acolor) Then
            MnScon_R.BackColor = ActValue(AI_R).Acolor
        End If

    End Sub
    Private Sub MnSconX_BackColorChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MnScon_R.BackColorChanged, MnScon_S.BackColorChanged, MnScon_C.BackColorChanged, MnScon_P.BackColorChanged
        ' Forces the text box to repaint so the new background shows at once.
        CType(Sender, System.Windows.Forms.ToolStripTextBox).Invalidate()
    End Sub
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        '  Bypasses KeyPreview

        If (msg.Msg = WM_KEYDOWN) Or (msg.Msg = WM_SYSKEYDOWN) Then
            ' ProcessCmdKey runs before the focused control sees the key, so Up and Down always
            ' step waves and are consumed. keyData includes modifier flags, so combinations such
            ' as Shift+Up fall through to the base class.
            Select Case keyData
                Case Keys.Up
                    Ctl_Buttons(CtlBut.UsrPrvWave)
                    Return True
                Case Keys.Down
                    Ctl_Buttons(CtlBut.UsrNxtWave)
                    Return True
            End Select
        End If

        Return MyBase.ProcessCmdKey(msg, keyData)

    End Function
    Private Sub Tmr_Tic_Tick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Tmr_Tic.Tick

        ' TimerTick runs on every tick, even during closing. ShowCommTick runs only while TimeKill
        ' is clear.
        TimerTick()
        If (TimeKill = True) Then
            Exit Sub
        End If
        ShowCommTick()

    End Sub
    Private Sub Tmr_Act_Tick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Tmr_Act.Tick

        ' The timer is stopped while Action_Time runs so ticks cannot stack. A poll is skipped
        ' when SendBusy is true. The first 2000 ms tick checks MnFile_4 and switches to 167 ms
        ' polling. The timer is re-enabled either way.
        Tmr_Act.Enabled = False
        If (SendBusy() = False) Then
            Action_Time(ComX)
        End If
        If (Tmr_Act.Interval = 2000) Then
            MnFile_4.Checked = True
            Tmr_Act.Interval = 167
        End If
        Tmr_Act.Enabled = True

    End Sub
    Private Sub Tmr_STO_Tick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Tmr_STO.Tick

        ' One-shot: the timer disables itself before calling Serial_Timeout, and ComX_OutStr
        ' re-arms it.
        Tmr_STO.Enabled = False
        Serial_Timeout(ComX)

    End Sub
    Private Sub Tmr_Clr_Tick(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Tmr_Clr.Tick

        ' Each tick clears the info box.
        InfoClr()

    End Sub

End Class
