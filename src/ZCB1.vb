' Drives a serial-connected device through a numbered-step state machine, turns its sampled
' waveform into graph coordinates, and reads and writes waveform CSV files and an .ini settings
' file. User actions are queued as one-letter codes and consumed by Action_Time on a timer. Each
' request sent with SendD6 or SendB3 carries the step number that Action_Main runs when the reply
' arrives, and ResFlag tells success from failure. Download steps fill DataBuf block by block,
' then scale it through Dscale into DataG1 and DataG2, which GraphWaves repaints and Wave_Write
' saves; Wave_Read loads the same arrays back from disk. LoadArrays must run first, because it
' sets F01 and GraphHigh, which the drawing, messaging and scaling routines use.
Option Strict On
Imports System.IO
Imports System.IO.Ports
Imports System.Collections.ObjectModel

Module ZCB1
    '------------------------------------------------------------//
    Public Const HAVEUDP As Boolean = False
    Public Const MAXCOMM As Short = 15
    Public Const UDPCOMM As Integer = 17
    ''' <summary>
    ''' SendD6 takes an address as a high part plus one low byte. Waveform blocks start at BOTDAT,
    ''' so DatAddr.AH minus BOTDAT counts whole 256-byte pages read so far.
    ''' </summary>
    Public Const BOTRAM As Integer = &HE000
    Public Const BOTEEP As Integer = &HF000
    Public Const BOTMEM As Integer = &H10000
    Public Const BOTDAT As Integer = &HE003
    Private Const APPNAME As String = "ZCwave."
    Private Const CFGSUFFIX As String = "ini"
    Private Const DATSUFFIX As String = ".csv"
    Public Const MTITLE As String = "ZeroClose Waveform Display"
    Public Const FIXMS1 As String = "PGUP PGDN END  HOME LEFT UP   RIGHTDOWN"
    Public Const RERR1 As String = "Device Reading Failure, please check connections"
    Public Const WAVELEN As Short = 380
    Public Const GrayDk As Integer = -8355712
    Public Const GrayLt As Integer = -4144960

    ''' <summary>
    ''' Ring indices into the 16-slot ActQueue; both wrap with And &amp;HF, and equal values mean
    ''' the queue is empty.
    ''' </summary>
    Private ActQget As Integer
    Private ActQput As Integer
    Private AddrMax As Integer
    Public AnimSpeed As Integer
    Public AutoVsDl As Boolean
    Public Chigh As Integer
    Public Cwide As Integer
    Public CurFile As String
    Public CurPath As String
    ''' <summary>
    ''' Address of the next waveform block: AH is the page and AL the byte offset within it, stepped
    ''' by 32.
    ''' </summary>
    Public DatAddr As Huge
    Public DataMaxA As Integer
    Public DataMinA As Integer
    Public DataMaxZ As Integer
    Public DataCenter As Integer
    Public DataOffset As Integer
    Public DataScale As Double
    Public DatNum As Integer
    Public DevModelS As String
    Public DumpBusy As Boolean
    ''' <summary>
    ''' A DateAndTime.Timer value (seconds since midnight) that must pass before Action_Time polls
    ''' status again; Ctl_Buttons pushes it 0.1 s ahead.
    ''' </summary>
    Public DumpTime As Double
    ''' <summary>
    ''' Step that step 212 hands control to once a parameter read finishes; Action_Time sets 216 for
    ''' "f", and GetDeviceData takes it from its caller.
    ''' </summary>
    Public EEP_Next As Integer
    Public GraphHigh As Integer
    Public GotData As Boolean
    Public GotFile As Boolean
    Public GotParms As Boolean
    ''' <summary>
    ''' Two coordinates read from the WSTATUS ini line, AH first and AL second.
    ''' </summary>
    Public F3_Pos As Huge
    Public FileCount As Integer
    Public FilePtr As Integer
    Public FirstPort As Integer
    Private IconLock As Boolean
    Public ModFlag As Boolean
    Public NewPage As Boolean
    Public Next_Status As Integer
    Public PCB_Temp As Integer
    Public PCB_Volts As Integer
    Public ReadPath As String
    Public SavePath As String
    Public SaveListPtr As Integer
    Public UP1 As ParseINI

    Private ActQueue(15) As String
    ''' <summary>
    ''' 256-entry table indexed by a byte value, filled 16 entries at a time by LoadTempTable.
    ''' </summary>
    Public ConvertTemp(255) As Integer
    ''' <summary>
    ''' Three consecutive runs of 512 samples, one run per phase, filled by step 206 with values
    ''' from -512 to 511.
    ''' </summary>
    Public DataBuf(1536) As Integer
    ''' <summary>
    ''' Pixel rows per phase: 64 points in DataG1 and 458 in DataG2, both written by step 206 or
    ''' Wave_Read.
    ''' </summary>
    Public DataG1(2, 63) As Integer
    Public DataG2(2, 457) As Integer
    ''' <summary>
    ''' Image of a write packet. Bytes 0..5 are the header set in LoadArrays, and bytes 6..21 come
    ''' from the step 210 reply. The first byte is 5 plus the data length: 21 here, 9 in DevModelB
    ''' and 5 in read requests.
    ''' </summary>
    Public DevData(21) As Byte
    Public DevModelB(9) As Byte
    Public Dev_Temp(21) As Byte
    Public F01 As F1 = Nothing
    Public F03 As F3 = Nothing
    Public F04 As F4 = Nothing
    Public FileComments As String = ""
    Public FileList(250) As String
    Public SaveList As New List(Of String)
    Public WaveA(2) As Integer
    Public WaveC(2, 1) As Color
    Public WaveX(2, 4) As Integer
    Public WaveY(2, 3) As Integer

    Public Structure Huge
        Dim AH As Integer
        Dim AL As Integer
    End Structure

    ''' <summary>
    ''' Adds a code at ActQput; Action_Time removes codes in the same order from ActQget.
    ''' </summary>
    Public Sub ActionQueue(ByRef S1 As String)
        ActQueue(ActQput) = S1
        ActQput = (ActQput + 1) And &HF
    End Sub

    ''' <summary>
    ''' Steps below 200 are reported and dropped, and 300-399 go to Action_Comm. Every other step is
    ''' appended to xTrace and dispatched below.
    ''' </summary>
    Public Sub Action_Main(ByRef ComW As SerialPort, ByVal cStep As Integer, ByVal ResFlag As Boolean)
        Dim btx(9) As Byte
        Dim Ix1 As Boolean
        Dim Df1 As Double
        Dim D1 As Integer, Di2 As Integer, D3 As Integer
        Dim Ss1 As String
        If cStep < 200 Then
            ErrorMsg("Trying to execute Step: " & Format(cStep, ""))
            Exit Sub
        ElseIf (cStep > 299 And cStep < 400) Then
            Action_Comm(ComW, cStep, ResFlag, 0)
            Exit Sub
        End If
        xTrace &= Str(cStep)
Select Case cStep
    Case 200  '-------------------|  Ready
    ' Status reply: a byte 2 equal to "b" marks the control as connected and enables downloading.
    ' Without a reply, the message appears only while CurMode is 1.
    Case 201 'Get controller data
        If ResFlag Then
            StatLbl(0) = "Project: "
            If RecBin(2) = Asc("b") Then
                InfoMsg("Connected to Control")
                DownloadEnable(True)
                CurMode = 0
            Else
                InfoMsg("Control not connected")
                DownloadEnable(False)
            End If
        Else
            If CurMode = 1 Then
                InfoMsg("Control not connected")
                DownloadEnable(False)
            End If
        End If
        ' AltPak becomes True only when auto-download is both enabled and checked and no send is
        ' pending.
        Snd.AltPak = DownloadAuto() And Not SendBusy()

    Case 202
        CurMode = 0
    Case 206 '--------------------|   looking for Data
        If ResFlag Then
            ' Index of the first sample in this block. For example, AH = BOTDAT+1 and AL = 64 give
            ' (256+64)\2 = 160.
            D3 = ((DatAddr.AH - BOTDAT) * 256 + DatAddr.AL) \ 2
            D1 = 8
            Do
                Dim Sample As Integer
                ' Reply bytes 8..39 hold 16 big-endian 16-bit samples.
                Sample = RecBin(D1) * 256 + RecBin(D1 + 1)

                ' Out-of-range raw values become 32768, which maps to 0. Otherwise \64 - 512 keeps
                ' the top 10 bits centred on zero: 65472 gives 511 and 1 gives -512.
                If Sample < 1 Or Sample > 65472 Then
                    Sample = 32768
                End If
                Sample = Sample \ 64 - 512
                DataBuf(D3) = Sample
                D3 += 1
                D1 += 2
            Loop While D1 <= 39
            ' 1536 samples take 96 blocks. Each block advances AL by 32 bytes, and AL rolls into
            ' AH at 256.
            If D3 < 1536 Then
                DatNum += 1
                DatAddr.AL += 32
                If DatAddr.AL > 255 Then
                    DatAddr.AH += 1
                    DatAddr.AL = 0
                End If
                InfoMsg("Fetching Data Block #" & Format(DatNum, ""))
                SendD6(ComW, 32, DatAddr.AH, DatAddr.AL, 206)
            Else
                D3 = 0
                Do
                    D1 = DataBuf(D3)
                    Di2 = -DataBuf(D3 + 511)
                    If D1 > DataMaxZ Then DataMaxZ = D1
                    If Di2 > DataMaxZ Then DataMaxZ = Di2
                    D3 += 512
                Loop While D3 <= 1024
                DataMaxZ = 256
                Df1 = DataMaxZ
                If Df1 < 10 Then Df1 = 10
                ' With DataMaxZ at 256 and GraphHigh 201, DataCenter is 100 and DataScale is
                ' 200/256. Dscale(128) is then 0 and Dscale(-128) is 200, so samples beyond ±128
                ' fall outside the box.
                DataCenter = GraphHigh \ 2
                DataOffset = 0
                DataScale = (GraphHigh - 1) / Df1
                D3 = 0
                ' DataG1 takes the first 64 samples of each phase; the added 448 moves D3 from 64
                ' to the next phase at 512.
                For D1 = 0 To 2
                    For Di2 = 0 To 63
                        DataG1(D1, Di2) = Dscale(DataBuf(D3))
                        D3 += 1
                    Next Di2
                    D3 += 448
                Next D1
                ' The second scale spreads the full -512..511 range over GraphHigh-2 rows.
                Df1 = 1024
                DataScale = (GraphHigh - 2) / Df1
                ' DataG2 points 0..9 resample samples 31..63 of each phase, blending neighbour
                ' pairs in 1:3, 1:1 or 3:1 ratios; point 2, for example, is (s36 + 3·s37)\4.
                ' Points 10..457 copy samples 64..511 one for one, and the final +32 takes D3 from
                ' 511 to 543, offset 31 of the next phase.
                D3 = 31
                For D1 = 0 To 2
                    Di2 = DataBuf(D3)
                    DataG2(D1, 0) = Dscale(Di2)
                    D3 += 2
                    Di2 = DataBuf(D3)
                    DataG2(D1, 1) = Dscale(Di2)

                    D3 += 3
                    Di2 = DataBuf(D3) + 3 * DataBuf(D3 + 1)
                    DataG2(D1, 2) = Dscale(Di2 \ 4)
                    D3 += 4
                    Di2 = DataBuf(D3) + DataBuf(D3 + 1)
                    DataG2(D1, 3) = Dscale(Di2 \ 2)

                    D3 += 4
                    Di2 = DataBuf(D3) * 3 + DataBuf(D3 + 1)
                    DataG2(D1, 4) = Dscale(Di2 \ 4)
                    D3 += 4
                    Di2 = DataBuf(D3)
                    DataG2(D1, 5) = Dscale(Di2)
                    D3 += 3
                    Di2 = DataBuf(D3) + 3 * DataBuf(D3 + 1)
                    DataG2(D1, 6) = Dscale(Di2 \ 4)

                    D3 += 4
                    Di2 = DataBuf(D3) + DataBuf(D3 + 1)
                    DataG2(D1, 7) = Dscale(Di2 \ 2)
                    D3 += 4
                    Di2 = DataBuf(D3) * 3 + DataBuf(D3 + 1)
                    DataG2(D1, 8) = Dscale(Di2 \ 4)
                    D3 += 4
                    Di2 = DataBuf(D3)
                    DataG2(D1, 9) = Dscale(Di2)

                    For Di2 = 10 To 457
                        D3 += 1
                        DataG2(D1, Di2) = Dscale(DataBuf(D3))
                    Next Di2
                    D3 += 32
                Next D1
                GotData = True
                GraphWaves()

                ' The name pattern ZCwave_yyyy-MM-dd_HHmm.csv has fixed character positions that
                ' Wave_Write reads the date and time from.
                CurFile = "ZCwave_" & Format(Now, "yyyy-MM-dd") & "_" & Format(Now, "HHmm") & DATSUFFIX
                InfoMsg("Fetching A/D values")
                ' Next, 8 bytes at BOTRAM offset 48 are requested, and their reply runs step 207.
                SendD6(ComW, 8, BOTRAM, 48, 207)
            End If
        Else
            Action_False(ComW, 296)
        End If
    Case 207 'Get Model Number
        If ResFlag Then
            ' Single bytes 8 and 14 of the 207 reply are stored; the model read that follows runs
            ' step 208.
            PCB_Volts = RecBin(8)
            PCB_Temp = RecBin(14)
            InfoMsg("Fetching Model#")
            SendD6(ComW, 4, BOTEEP, 128, 208)
        Else
            Action_False(ComW, 296)
        End If
    Case 208 'Parse
        If ResFlag Then
            ParseModel()
            GotFile = False
            Action_True(ComW, 295)
        Else
            Action_False(ComW, 296)
        End If

    Case 210 'Get Parameters
        If ResFlag Then
            ' Reply bytes 8..23 land in DevData 6..21, which leaves DevData a complete write
            ' packet under its fixed header.
            D3 = 8
            For D1 = 6 To 21
                DevData(D1) = RecBin(D3)
                D3 += 1
            Next D1
            InfoMsg("Fetching Model#")
            SendD6(ComW, 4, BOTEEP, 128, 212)
        Else
            ActValue(AI_C).Acolor = Color.Red
            ShowActivity()
            InfoMsg(RERR1)
            ' On failure, Action_False continues the chain at the step saved in EEP_Next.
            Action_False(ComW, EEP_Next)
        End If
    Case 212 'Parse
        If ResFlag Then
            ParseModel()
        End If
        ' Passes both control and the success flag on to whichever step started the read.
        Action_Main(ComW, EEP_Next, ResFlag)
    Case 216 'Setup
        If ResFlag Then
            ' DevData(12) holds reply byte 14; bit 6 (value 64) decides whether the parameter form
            ' opens.
            Ix1 = (DevData(12) And 64) > 0
            If Ix1 Then
                GotParms = True
                F01.Invoke(F04.Setup_Showit)
                Ss1 = "OK"
            Else
                Ss1 = "Load-Break Parameter adjustment not supported"
            End If
        Else
            Ss1 = RERR1
        End If
        SendLock(False, Ss1)
    Case 220
        If ResFlag Then
            ErrorLog(XdumpB(Snd.Out))
            ' Resends the same 16 bytes with address byte 3 changed to &HE0. Dev_Temp is a copy,
            ' so DevData keeps its &HF0 header.
            Dev_Temp(3) = &HE0
            SendB3(ComW, 83, Dev_Temp, 222)
        Else : Action_Main(ComW, 296, False)
        End If
    Case 222
        If ResFlag Then
            ErrorLog(XdumpB(Snd.Out))
            ' Writes the model bytes back using the packet that ParseModel assembled.
            btx = DevModelB
            SendB3(ComW, 83, btx, 224)
        Else : Action_Main(ComW, 296, False)
        End If
    Case 224
        If ResFlag Then
            WriteLog()
            UPS.SS = "Device Parameter update successful"
        Else : UPS.SS = RERR1
        End If
        Action_True(ComW, 297)
    Case 269
        UPS.SS = "Device Parameter update successful"
        Action_True(ComW, 297)
    Case 295 ' We just finished reading via comm
        ShowDeviceData(CurFile <> "")
        If CurFile <> "" Then
            UPS.SS = "Waveform Download Complete"
        Else
            UPS.SS = "Device Read OK"
        End If
        Action_True(ComW, 297)
    ' 296 sets an error text and joins 297, the exit that clears DumpBusy, shows UPS.SS and drops
    ' the busy state.
    Case 296 ' Come here anytime there is an I/O error
        UPS.SS = "Communications error"
        Action_False(ComW, 297)
    Case 297 ' Any exit comes here
        DumpBusy = False
        InfoMsg(UPS.SS)
        ShowBusy(False)
        CurMode = 0
    Case 298
        ErrorCount = 0
        xTrace = ""
        NewPage = True
        DumpBusy = False
    Case 299
        If ResFlag Then InfoClr()
        ErrorCount = 0
        NewPage = True
        DumpBusy = False
End Select
End Sub

Public Sub Action_Time(ByRef ComW As SerialPort)
    ' Runs each queued code in order. "g" starts a waveform download at BOTDAT block 0, "f" starts
    ' a parameter read, and "w" sends parameters only after they have been read.
    Do Until ActQget = ActQput
        Select Case ActQueue(ActQget)
        Case "g" ' DOWNLOAD via COMM
            DownloadEnable(True)
            UsrAbort = False
            NewPage = False
            With DatAddr
                .AH = BOTDAT
                .AL = 0
            End With
            DatNum = 0
            CurMode = 1
            ShowBusy(True)
            InfoMsg("Fetching Data Block #0")
            SendD6(ComW, 32, DatAddr.AH, DatAddr.AL, 206)

            '-----------------|  Read file
        Case "f"
            If F04.Visible Then F04.Close()
            GotParms = False
            ' Exit Sub returns before ActQget advances, so "f" stays at the head and is retried on
            ' the next call, with later codes waiting behind it.
            If Ser1en = 0 Or SendBusy() Then Exit Sub
            GotData = False
            GraphWaves()
            SendLock(True, "")
            EEP_Next = 216
            ' Reads 16 bytes at the EEP offset 16; the replies run steps 210, then 212, then 216.
            SendD6(ComW, 16, BOTEEP, 16, 210)
        Case "w"
            If GotParms Then
                SendParameters(F01.ComX)
            End If
        End Select
        ActQget = (ActQget + 1) And &HF
    Loop
    If SendBusy() Then Exit Sub
    ' Status is polled only when no send is pending, no download is running and DumpTime has
    ' passed.
    If DateAndTime.Timer > 1 And DateAndTime.Timer > DumpTime And Not DumpBusy Then GetStatus(ComW, 202)
End Sub
''' <summary>
''' Always returns False. When auto-download is on and L3 is 0, it calls the form's CtlBut_Doit on
''' the UI thread with 0 and True.
''' </summary>
Public Function Alt_Recv(ByRef Rlen As Integer, ByRef Rptr As Integer, ByVal L3 As Integer) As Boolean
    If DownloadAuto() And L3 = 0 Then
        F01.Invoke(F01.CtlBut_Doit, 0, True)
    End If
    Return False
End Function

Public Sub Alt_Send(ByRef Cmd() As Byte, ByVal Retry As Integer, ByVal nStep As Integer)
End Sub

''' <summary>
''' Index values understood by Ctl_Buttons; index 0 is the read from the serial port.
''' </summary>
Public Class CtlBut
    Public Const UsrPrvWave As Integer = 1
    Public Const UsrNxtWave As Integer = 2
End Class

''' <summary>
''' Any button unchecks auto-download. Index 0 clears the graphs and queues "g", and indices 1 and 2
''' step through SaveList within its bounds before loading the file.
''' </summary>
Public Sub Ctl_Buttons(ByVal Index As Integer)
    F01.MnFile_4.Checked = False
    Select Case Index
        Case 0 'Read from Comm port
            If SendBusy() Then Exit Sub
            DownloadEnable(False)
            GotFile = False
            GotData = False
            GraphWaves()
            DataMaxA = 0
            DataMinA = 0
            ActionQueue("g")

            '-----------------|  Reading files
        Case CtlBut.UsrPrvWave
            If SaveListPtr > 0 Then SaveListPtr -= 1
            Wave_Read()
        Case CtlBut.UsrNxtWave
            If SaveListPtr < SaveList.Count - 1 Then SaveListPtr += 1
            Wave_Read()
        Case Else
    End Select
    If DumpBusy Then UsrAbort = True
    ' Holds off the next status poll in Action_Time for 0.1 s after a button.
    DumpTime = DateAndTime.Timer + 0.1
End Sub

''' <summary>
''' Disabling also unchecks auto-download and drops GotParms, so "w" cannot send stale parameters.
''' </summary>
Public Sub DownloadEnable(ByVal B1 As Boolean)
    F01.CtlBut_0.Enabled = B1
    F01.MnFile_1.Enabled = B1
    F01.MnFile_4.Enabled = B1
    If B1 Then
        F01.MnHelp_2.Enabled = True
    Else
        F01.MnFile_4.Checked = False
        GotParms = False
    End If
End Sub

Public Function DownloadAuto() As Boolean
    DownloadAuto = F01.MnFile_4.Enabled And F01.MnFile_4.Checked
End Function

''' <summary>
''' Maps a sample to a pixel row, with larger values higher up. For example, DataCenter 100,
''' DataOffset 0 and DataScale 0.5 turn 40 into row 80.
''' </summary>
Public Function Dscale(ByVal Dval As Integer) As Integer
    Return CInt(DataCenter - (Dval - DataOffset) * DataScale)
End Function

Public Sub ErrorMsg(ByRef S1 As String)
    ErrorLog(S1)
    InfoMsg(S1)
End Sub


''' <summary>
''' Right-aligns the formatted number to the width of the format string: 3.5 with "##0.0" gives "
''' 3.5". Results wider than the format keep only their rightmost characters.
''' </summary>
Public Function FFmt(ByRef D1 As Double, ByRef S1 As String) As String
    Return Right("   " & Format(D1, S1), Len(S1))
End Function
''' <summary>
''' Stores the step in Next_Status and sends status request 300 through Action_Comm, whose reply
''' runs step 201.
''' </summary>
Private Sub GetStatus(ByRef ComW As SerialPort, ByVal nStep As Integer)
    Next_Status = nStep
    If StatDat(0) = "" Then
        For rc As Integer = 0 To 2 : StatDat(rc) = "" : Next
    End If
    Action_Comm(ComW, 300, False, 201)
End Sub
''' <summary>
''' Requests the same 16 EEP bytes as "f". The header matches DevData except for the leading 5 of a
''' read, and L1 becomes the step that runs after 212.
''' </summary>
Public Sub GetDeviceData(ByRef ComW As SerialPort, ByVal L1 As Integer)
    Dim bb(5) As Byte
    If Ser1en = 0 Then Exit Sub
    If Not SendBusy() Then SendLock(True, "")
    bb(0) = 5 : bb(1) = 16 : bb(2) = &H0 : bb(3) = &HF0 : bb(4) = 0 : bb(5) = 16
    EEP_Next = L1
    SendB3(ComW, 82, bb, 210)
End Sub
''' <summary>
''' Invalidate followed by Update makes each box repaint at once instead of when the message loop
''' gets to it.
''' </summary>
Public Sub GraphWaves()
    F01.GraphBoxZC_0.Invalidate()
    F01.GraphBoxZC_0.Update()
    F01.GraphBoxZC_1.Invalidate()
    F01.GraphBoxZC_1.Update()
    F01.GraphBoxZC_2.Invalidate()
    F01.GraphBoxZC_2.Update()
    F01.GraphBoxPW_0.Invalidate()
    F01.GraphBoxPW_0.Update()
    F01.GraphBoxPW_1.Invalidate()
    F01.GraphBoxPW_1.Update()
    F01.GraphBoxPW_2.Invalidate()
    F01.GraphBoxPW_2.Update()
    F01.OverviewBox.Invalidate()
    F01.OverviewBox.Update()
End Sub
Public Sub InfoClr()
    InfoMsg("")
End Sub
Public Sub InfoMsg(ByRef S1 As String)
    ' Disabling the timer first makes re-enabling restart the full 12-second interval for each new
    ' message.
    F01.Tmr_Clr.Enabled = False
    If S1 = "" Then
        F01.InfoBoxZC.Visible = False
        F01.Tmr_Clr.Enabled = False
    Else : F01.InfoBoxZC.Text = "   " & S1 & "   "
        F01.InfoBoxZC.Visible = True
        F01.Tmr_Clr.Interval = 12000
        F01.Tmr_Clr.Enabled = True
    End If
    F01.InfoBoxZC.Invalidate()   'MUCH cleaner than F01.Refresh()
    F01.InfoBoxZC.Update()
End Sub
''' <summary>
''' Startup: binds F01, builds the colour, position and temperature tables, and applies the ini
''' settings (or writes defaults). It then opens the serial port from the ini or the first one
''' found.
''' </summary>
Public Sub LoadArrays(ByRef Fx As Form, ByRef ComW As SerialPort)
    Dim D1 As Integer, D2 As Integer
    Dim RawInp As Integer
    Dim Ust1 As Xtractdata
    Dim FN1 As String, Ss1 As String
    Dim FN2 As StreamWriter
    Dim UPI As ParseINI
    ' InpRef names the current phase so that ErrorExit can report where a failure happened.
    UPI.FN = Nothing : UPI.LineNum = 0 : UPI.InpPos = 0 : UPI.InpRef = "Windows Setup" : UPI.InpStr = "" : UPI.InpNxt = ""
    UPI.FileName = "" : UPI.LineNum = 0
    DevData(0) = 21 : DevData(1) = 16 : DevData(2) = &H0 : DevData(3) = &HF0 : DevData(4) = 0 : DevData(5) = 16

    Try
        F01 = CType(Fx, F1)
        ShowBusy(True)
        F01.Show()
        With F01
            .Text = MTITLE & "  rev " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & Format(My.Application.Info.Version.Revision, "00")
            ' Places the window at the top-right corner of the primary screen; the ini WINDOW line
            ' can move it later.
            .SetBounds(Screen.PrimaryScreen.Bounds.Width - F01.Width, 0, 0, 0, BoundsSpecified.Location)
        End With
        F3.Visible = True : F4.Visible = True
        GraphHigh = F01.GraphBoxZC_0.ClientRectangle.Height
        WaveA(0) = 0 : WaveA(1) = 48 : WaveA(2) = 24

        ' Six values fill WaveC(phase, 0..1), two per phase, read in order.
        Ust1 = XtractLoad("&HFF800000&|&HFFff4040&|&HFF008000&|&HFF40FF40&|&HFF000080&|&HFF6060FF&|")

        For D1 = 0 To 2
            For D2 = 0 To 1
                WaveC(D1, D2) = Color.FromArgb(XtractVal(Ust1))
            Next D2
        Next D1
        ' Twelve values fill WaveX(phase, 0..3); index 4 of each row is not set here.
        Ust1 = XtractLoad("33|36|40|252|345|348|352|564|657|660|664|876|")
        For D1 = 0 To 2
            For D2 = 0 To 3
                WaveX(D1, D2) = XtractVal(Ust1)
            Next D2
        Next D1
        ' Each row loads 16 consecutive entries, so the 16 calls cover indices 0..255.
        LoadTempTable(0, "125|125|125|125|125|125|125|125|125|123|119|115|112|109|106|103|")
        LoadTempTable(16, "101| 99| 97| 95| 93| 91| 89| 88| 86| 85| 83| 82| 81| 80| 78| 77|")
        LoadTempTable(32, " 76| 75| 74| 73| 72| 71| 70| 69| 68| 67| 67| 66| 65| 64| 63| 63|")
        LoadTempTable(48, " 62| 61| 60| 60| 59| 58| 58| 57| 56| 56| 55| 55| 54| 53| 53| 52|")
        LoadTempTable(64, " 52| 51| 51| 50| 49| 49| 48| 48| 47| 47| 46| 46| 45| 45| 44| 44|")
        LoadTempTable(80, " 43| 43| 43| 42| 42| 41| 41| 40| 40| 39| 39| 39| 38| 38| 37| 37|")
        LoadTempTable(96, " 36| 36| 36| 35| 35| 34| 34| 34| 33| 33| 32| 32| 32| 31| 31| 30|")
        LoadTempTable(112, " 30| 30| 29| 29| 28| 28| 28| 27| 27| 27| 26| 26| 25| 25| 25| 24|")
        LoadTempTable(128, " 24| 24| 23| 23| 23| 22| 22| 21| 21| 21| 20| 20| 20| 19| 19| 19|")
        LoadTempTable(144, " 18| 18| 17| 17| 17| 16| 16| 16| 15| 15| 15| 14| 14| 13| 13| 13|")
        LoadTempTable(160, " 12| 12| 12| 11| 11| 10| 10| 10|  9|  9|  8|  8|  8|  7|  7|  7|")
        LoadTempTable(176, "  6|  6|  5|  5|  5|  4|  4|  3|  3|  2|  2|  2|  1|  1|  0|  0|")
        LoadTempTable(192, " -1| -1| -2| -2| -2| -3| -3| -4| -4| -5| -5| -6| -6| -7| -7| -8|")
        LoadTempTable(208, " -9| -9|-10|-10|-11|-11|-12|-13|-13|-14|-15|-15|-16|-17|-18|-18|")
        LoadTempTable(224, "-19|-20|-21|-22|-23|-23|-25|-25|-27|-28|-29|-30|-31|-33|-35|-36|")
        LoadTempTable(240, "-38|-40|-40|-40|-40|-40|-40|-40|-40|-40|-40|-40|-40|-40|-40|-40|")

        CurPath = My.Application.Info.DirectoryPath & "\"
        MasterName = CurPath & APPNAME
        MasterPath = CurPath
        IconName = MasterName
        SavePath = CurPath & "Data"
        If Not My.Computer.FileSystem.DirectoryExists(SavePath) Then
            My.Computer.FileSystem.CreateDirectory(SavePath)
        End If
        SavePath &= "\"
        ReadPath = SavePath

        FN1 = MasterName & CFGSUFFIX
        UPI.InpRef = "Loading .ini File"
        If FN1 <> "" And My.Computer.FileSystem.FileExists(FN1) Then
            UPI = OpenFN(FN1)
            Do While LineGet(UPI)
                '-----
                Ss1 = LCase(Mid(UPI.InpStr, 1, 4)) & "|"
                ' The first four letters plus "|" are found in the key list, and dividing by 5
                ' gives the key number. For example, "WINDOW" gives "wind|" at position 20, so
                ' 20\5 = 4; an unknown key gives 0.
                D1 = InStr("....anim|port|r_pa|wind|wsta|", Ss1) \ 5
                ' InpPos points just past "= ". When "= " is missing, InStr gives 0 and InpPos is
                ' 2.
                UPI.InpPos = InStr(UPI.InpStr, "= ") + 2
                If UPI.InpPos > 2 Then Ss1 = Mid(UPI.InpStr, UPI.InpPos)
                Select Case D1
                    Case 1
                        AnimSpeed = LineVal(UPI)
                    Case 2
                        ' PORT holds a port number and a baud string, matching what WriteCFG
                        ' prints.
                        RawInp = LineVal(UPI)
                        Ss1 = LineStr(UPI)
                        D1 = CInt(Val(Ss1))
                        CurBaud = Format(D1, "")
                    Case 3 : ReadPath = LineStr(UPI)
                    Case 4 : D1 = LineVal(UPI) : D2 = LineVal(UPI)
                        F01.SetBounds(D1, D2, 0, 0, BoundsSpecified.Location)

                    Case 5
                        F3_Pos.AH = LineVal(UPI) : F3_Pos.AL = LineVal(UPI)
                    Case Else
                        ' An unrecognised line makes WriteCFG rewrite the file from current
                        ' settings, and reading restarts from its first line. WriteCFG leaves a
                        ' read-only file as it is, so there the line is passed over.
                        If (GetAttr(FN1) And FileAttribute.ReadOnly) = 0 Then UPI.FN.Close() : WriteCFG() : UPI = OpenFN(FN1)
                End Select
            Loop
            If UPI.FN IsNot Nothing Then UPI.FN.Close()
        Else ' Didn't find existing .ini file
            UPI.FN = Nothing : UPI.LineNum = 0 : UPI.InpPos = 0 : UPI.InpRef = "Dummy.ini" : UPI.InpStr = "" : UPI.InpNxt = ""
            UPI.FileName = "" : UPI.LineNum = 0


            ' With no ini present, a placeholder file is created and then overwritten with the
            ' current settings.
            FN2 = My.Computer.FileSystem.OpenTextFileWriter(FN1, False, System.Text.Encoding.ASCII)
            FN2.WriteLine("x")
            FN2.Close()
            WriteCFG()
        End If

        ' Out-of-range animation delays fall back to 60.
        If AnimSpeed < 10 Or AnimSpeed > 1000 Then AnimSpeed = 60
        F03.Close() : F04.Close()

        UPI.InpRef = "Serial Setup"


        SetReadPath(ReadPath)
        ' SaveList is name-sorted, so its last entry is the latest file whose name follows the
        ' ZCwave_ date pattern.
        D1 = SaveList.Count - 1
        If D1 >= 0 Then SaveListPtr = D1

        CurMode = 1
        DevCode = 255
        SetDevCode(DevCode)
        StatLbl(0) = "  "
        GetStatus(ComW, 200)
        StatLbl(0) = ""
        InitComm(ComW)  ' Will load "fixed" serial settings
        ScanPorts()
        ' Below 300 baud, including an empty setting, the rate falls back to 38400.
        If CInt(Val(CurBaud)) < 300 Then CurBaud = "38400"
        SetBaud(ComW, CurBaud)
        ' The ini port is tried first, then the first port ScanPorts found if nothing opened.
        If RawInp > 0 Then SetPort(ComW, RawInp)
        If Ser1en = 0 And FirstPort > 0 Then SetPort(ComW, FirstPort)

        UPI.InpRef = "Startup"
        F1.Tmr_Act.Enabled = True
        ShowBusy(False)

        GetStatus(ComW, 200)
    Catch ex As Exception
        ' Any failure closes the secondary forms, and ErrorExit reports it with UPI, whose InpRef
        ' names the failing phase.
        F3.Close() : F4.Close()
        ErrorExit(UPI)
    End Try
End Sub
''' <summary>
''' Parses 16 "|"-separated numbers from S1 into ConvertTemp, starting at Index.
''' </summary>
Public Sub LoadTempTable(ByRef Index As Integer, ByRef S1 As String)
    Dim D1 As Integer
    Dim Ust1 As Xtractdata
    Ust1 = XtractLoad(S1)
    For D1 = 0 To 15
        ConvertTemp(Index + D1) = XtractVal(Ust1)
    Next D1
End Sub
''' <summary>
''' Builds a 4-byte write packet for the EEP offset &amp;H80 from reply bytes 8..11 and appends
''' their Hex8 text to DevModelS.
''' </summary>
Public Sub ParseModel()
    Dim D1 As Integer, D2 As Integer
    DevModelB(0) = 9 : DevModelB(1) = 4 : DevModelB(2) = 0 : DevModelB(3) = &HF0 : DevModelB(4) = 0 : DevModelB(5) = &H80
    DevModelS = ""
    D2 = 6
    For D1 = 8 To 11
        DevModelB(D2) = RecBin(D1)
        DevModelS &= Hex8(RecBin(D1))
        D2 += 1
    Next D1
End Sub

''' <summary>
''' Skips the block download and starts at step 207. With CurFile empty, step 295 reports "Device
''' Read OK".
''' </summary>
Public Sub ReadCtrl(ByRef ComW As SerialPort)
    CurFile = ""
    GotData = True
    InfoMsg("Fetching A/D values")
    SendD6(ComW, 8, BOTRAM, 48, 207)
End Sub

''' <summary>
''' Enables each port menu item whose text is a present port. FirstPort takes the number after the
''' first three characters of the first match, so "COM3" gives 3.
''' </summary>
Public Sub ScanPorts()
    Dim D1 As Integer
    Dim S1 As String, Dtx As String
    Dim MI As ToolStripMenuItem
    Dtx = "|" 'our separator
    For Each S1 In My.Computer.Ports.SerialPortNames
        Dtx &= UCase(S1) & "|"
    Next
    FirstPort = 0
    D1 = 1
    For Each MI In F01.MnPort.DropDownItems
        S1 = UCase(MI.Text)
        If InStr(Dtx, S1 & "|") > 0 Then
            MI.Enabled = True
            If FirstPort = 0 Then FirstPort = CInt(Val(Mid(S1, 4)))
        Else
            MI.Enabled = False
        End If
        D1 += 1
    Next
End Sub
''' <summary>
''' While locked, CurMode is 1; unlocking sets AltPak again and shows S1 if it is not empty.
''' </summary>
Public Sub SendLock(ByVal B1 As Boolean, ByRef S1 As String)
    ShowBusy(B1)
    CurMode = CInt(IIf(B1, 1, 0))
    If Not B1 Then Snd.AltPak = True
    If S1 <> "" Then InfoMsg(S1)
End Sub
''' <summary>
''' Packs dHi·256 + dLo big-endian into bytes 2..5 after a 5 and the length. For example, dHi =
''' &amp;HE003 and dLo = 64 give 5, len, 0, &amp;HE0, 3, 64.
''' </summary>
Public Sub SendD6(ByRef ComW As SerialPort, ByVal dLen As Integer, ByVal dHi As Integer, ByVal dLo As Integer, ByVal dNS As Integer)
    Dim bx(6) As Byte
    Dim H1 As Integer, H2 As Integer
    H1 = dHi \ BOTMEM
    H2 = (dHi And &HFF00) \ &H100
    bx(0) = 5 : bx(1) = CByte(dLen) : bx(2) = CByte(H1) : bx(3) = CByte(H2) : bx(4) = CByte(dHi And &HFF) : bx(5) = CByte(dLo)
    SendBoot(ComW, 82, bx, 6, dNS)
End Sub

Public ParmSendIdle As Boolean = True
Public Sub SendParameters(ByRef ComW As SerialPort)
    Dim D1 As Integer
    If SendBusy() Then Exit Sub
    If Ser1en = 0 Then Exit Sub
    ' ParmSendIdle keeps a second call from starting while this one runs.
    If Not ParmSendIdle Then Exit Sub
    ParmSendIdle = False
    SendLock(True, "")
    ' Sends a copy so that step 220 can change the address byte without touching DevData.
    For D1 = 0 To 21
        Dev_Temp(D1) = DevData(D1)
    Next
    SendB3(ComW, 83, Dev_Temp, 220)
    ParmSendIdle = True
End Sub
''' <summary>
''' Checks only the enabled item that matches S1. A change disables downloading until the next
''' status reply, and it applies to the port only when one is open.
''' </summary>
Public Sub SetBaud(ByRef ComW As SerialPort, ByRef S1 As String)
    Dim MI As ToolStripMenuItem
    For Each MI In F01.MnBaud.DropDownItems
        MI.Checked = False
        If MI.Enabled And MI.Text = S1 Then
            MI.Checked = True
            CurBaud = S1
            CurMode = 1 : DownloadEnable(False)
            StatLbl(0) = ""
            If Ser1en > 0 Then ComW.BaudRate = CInt(Val(S1))
        End If
    Next
End Sub
''' <summary>
''' L1 is matched against the 1-based position of each menu item. The item stays checked only if
''' Serial_OpenPort returns a value above 0.
''' </summary>
Public Sub SetPort(ByRef ComW As SerialPort, ByVal L1 As Integer)
    Dim MI As ToolStripMenuItem
    Dim D1 As Integer
    If L1 = CurPort Then Exit Sub
    D1 = 1
    For Each MI In F01.MnPort.DropDownItems
        MI.Checked = False
        If MI.Enabled And L1 = D1 Then
            Ser1en = Serial_OpenPort(ComW, L1, CurBaud)
            If Ser1en > 0 Then
                MI.Checked = True
                CurMode = 1 : DownloadEnable(False)
                StatLbl(0) = ""
            End If
        End If
        D1 += 1
    Next
End Sub
''' <summary>
''' GetFiles runs before Clear, so when the folder cannot be read, SaveList keeps its previous
''' contents; ReadPath changes either way.
''' </summary>
Public Sub SetReadPath(ByVal S1 As String)
    Dim ListX As ReadOnlyCollection(Of String)
    Dim S2 As String
    Try
        ReadPath = S1
        ListX = My.Computer.FileSystem.GetFiles(S1, FileIO.SearchOption.SearchTopLevelOnly, "*.csv")
        SaveList.Clear()
        For Each S2 In ListX
            SaveList.Add(S2)
        Next
        SaveList.Sort()
    Catch ex As Exception
    End Try
End Sub
Public Sub ShowActivity()
    F01.Invoke(F01.MnScon_Doit)
End Sub

Public Sub ShowDeviceData(ByVal Buts As Boolean)
    F01.Invoke(F03.Device_Showit, Buts)
End Sub

''' <summary>
''' Past the shutdown check and a minimized window, the rest runs on every sixth call: it repaints
''' after NewPage and shows Dauto according to AltPak.
''' </summary>
Public Sub TimerTick()
    Static TicPtr As Integer
    If TimeKill Then
        UsrAbort = True
        F1.Tmr_Act.Enabled = False : F1.Tmr_STO.Enabled = False
        F1.Tmr_Clr.Enabled = False : F1.Tmr_Tic.Enabled = False
        F3.Close() : F2.Close() : F1.Close()
        Exit Sub
    End If
    If F01.WindowState = FormWindowState.Minimized Then Exit Sub
    TicPtr += 1
    If TicPtr <= 5 Then Exit Sub
    TicPtr = 0
    If NewPage Then
        GraphWaves() : NewPage = False
    End If
    F01.Dauto.Visible = Snd.AltPak
End Sub

''' <summary>
''' Loads the file at SaveListPtr back into DataG1 and DataG2, using the inverse of the scale in
''' Wave_Write, then redraws.
''' </summary>
Public Sub Wave_Read()
    Dim FN1 As ParseINI
    Dim D1 As Integer, D2 As Integer
    Dim Dxn As Double, Pxn As Double
    Dim Fs1 As String, Gs1 As String
    Dim FC As Integer
    FC = SaveList.Count
    If FC < 1 Then Exit Sub
    D1 = SaveListPtr
    If D1 < 0 And FC >= 0 Then D1 = 0
    If D1 < 0 Then Exit Sub
    Gs1 = SaveList(D1)
    CurFile = My.Computer.FileSystem.GetName(Gs1)
    InfoMsg("Reading File: " & CurFile)
    If Not My.Computer.FileSystem.FileExists(Gs1) Then
        Exit Sub
    End If
    FN1 = OpenFN(Gs1)
    If LineGet(FN1) Then
        Gs1 = LineStr(FN1)
        Fs1 = LineStr(FN1)
        Fs1 = LineStr(FN1)
        Pxn = Val(LineStr(FN1))
        ' A full-scale value below 1000 is replaced by 35000.
        If Pxn < 1000 Then Pxn = 35000
        ' The test uses the last four characters of the first field: a field ending "1.2.03" gives
        ' 2.03, which is above 1.14, so the model, status and comment fields are read.
        If Val(Right(Gs1, 4)) > 1.14 Then
            DevModelS = LineStr(FN1)
            StatDat(1) = LineStr(FN1)
            FileComments = LineStr(FN1)

        Else
            DevModelS = ""
            StatDat(1) = ""
            FileComments = ""
        End If
    End If
    ' Skips the column-heading line before each table.
    LineGet(FN1)
    D1 = GraphHigh \ 2
    ' For GraphHigh 201, D1 is 100. With Pxn 35000, Dxn is then 35000·256/12700 for DataG1 and 350
    ' for DataG2, so a stored 17500 comes back as row 50.
    Dxn = Pxn * 256 / (D1 * 127)
    For D2 = 0 To 63
        If LineGet(FN1) Then
            FC = CInt(Val(LineStr(FN1))) - 1
            DataG1(0, D2) = D1 - CInt(Val(LineStr(FN1)) / Dxn)
            DataG1(1, D2) = D1 - CInt(Val(LineStr(FN1)) / Dxn)
            DataG1(2, D2) = D1 - CInt(Val(LineStr(FN1)) / Dxn)
        End If
    Next D2
    LineGet(FN1)

    Dxn = Pxn / D1
    For D2 = 0 To 457
        If LineGet(FN1) Then
            FC = CInt(Val(LineStr(FN1))) - 1
            DataG2(0, D2) = D1 - CInt(Val(LineStr(FN1)) / Dxn)
            DataG2(1, D2) = D1 - CInt(Val(LineStr(FN1)) / Dxn)
            DataG2(2, D2) = D1 - CInt(Val(LineStr(FN1)) / Dxn)
        End If
    Next D2
    FN1.FN.Close()
    GotFile = True : GotData = True
    GraphWaves()
    ShowDeviceData(False)
    Sleep(AnimSpeed)
End Sub
''' <summary>
''' Writes the displayed waveform to SavePath under S1, then reloads SaveList and points at its last
''' entry.
''' </summary>
Public Sub Wave_Write(ByRef S1 As String)
    Dim FX As Integer, D1 As Integer, D2 As Integer
    Dim Dxn As Double
    Dim Ss1 As String, Sb1 As String, Bs1 As String, Ls1 As String
    Dim Lx1 As String, Lx2 As String, Lx3 As String, Lx4 As String

    If CurFile = "" Then Exit Sub

    FX = FreeFile()
    Ss1 = F01.Text
    D1 = InStr(Ss1, "  rev") + 1
    ' Turns a title ending "  rev 1.2.03" into "ZCwave rev 1.2.03", the version field that
    ' Wave_Read tests.
    Ss1 = "ZCwave" & RTrim(Mid(Ss1, D1))
    Sb1 = DevModelS
    Bs1 = StatDat(1)
    Ls1 = FileComments

    FileOpen(FX, SavePath & S1, OpenMode.Output)
    ' Takes the date from characters 8..17 of the file name and HH:mm from characters 19..22,
    ' matching the name built in step 206.
    WriteLine(FX, Ss1, Mid(S1, 8, 10), Mid(S1, 19, 2) & ":" & Mid(S1, 21, 2), "35000", Sb1, Bs1, Ls1)
    WriteLine(FX, "Zero-Crossing Point", "Phase-1", "Phase-2", "Phase-3")
    D1 = GraphHigh \ 2
    ' With DataMaxZ at 256, this equals the factor Wave_Read uses when Pxn is 35000, so the values
    ' round-trip.
    Dxn = 35000 * DataMaxZ / (D1 * 127)
    For D2 = 0 To 63
        Lx1 = Format(D2 + 1, "")
        Lx2 = Format((D1 - DataG1(0, D2)) * Dxn, "#####0")
        Lx3 = Format((D1 - DataG1(1, D2)) * Dxn, "#####0")
        Lx4 = Format((D1 - DataG1(2, D2)) * Dxn, "#####0")
        WriteLine(FX, Lx1, Lx2, Lx3, Lx4)
    Next D2
    WriteLine(FX, "Post-Wave Point", "Phase-1", "Phase-2", "Phase-3")
    Dxn = 35000 / D1
    For D2 = 0 To 457
        Lx1 = Format(D2 + 1, "")
        Lx2 = Format((D1 - DataG2(0, D2)) * Dxn, "#####0")
        Lx3 = Format((D1 - DataG2(1, D2)) * Dxn, "#####0")
        Lx4 = Format((D1 - DataG2(2, D2)) * Dxn, "#####0")
        WriteLine(FX, Lx1, Lx2, Lx3, Lx4)
    Next D2
    FileClose(FX)
    SetReadPath(SavePath)
    SaveListPtr = SaveList.Count - 1
End Sub

''' <summary>
''' Rewrites the ini unless it is read-only. Each key is followed by a tab and "= ", and its first
''' four letters are what LoadArrays matches.
''' </summary>
Public Sub WriteCFG()
    Dim Fst As String
    Dim FN1 As String
    Dim FN2 As Integer
    FN1 = MasterName & CFGSUFFIX
    If FN1 <> "" And My.Computer.FileSystem.FileExists(FN1) AndAlso (GetAttr(FN1) And FileAttribute.ReadOnly) > 0 Then
        Exit Sub ' Don't write, this file should not be write protected
    End If
    FN2 = FreeFile()
    Fst = vbTab & "= "
    FileOpen(FN2, FN1, OpenMode.Output)
    PrintLine(FN2, "ANIMATE" & Fst & Format(AnimSpeed, ""))
    PrintLine(FN2, "PORT" & Fst & Format(Ser1en, "") & ",""" & CurBaud & """")
    PrintLine(FN2, "R_Path" & Fst & """" & Format(ReadPath, "") & """")
    PrintLine(FN2, "WINDOW" & Fst & Format(F01.Left, "") & "," & Format(F01.Top, ""))
    PrintLine(FN2, "WSTATUS" & Fst & Format(F03.Left, "") & "," & Format(F03.Top, ""))
    FileClose(FN2)
End Sub
''' <summary>
''' Appends one quoted CSV line with StatDat(1), the model text and the 16 parameter bytes joined by
''' "|" to the file named IconName plus "dat".
''' </summary>
Public Sub WriteLog()
    Dim D1 As Integer
    Dim Ss1 As String
    NewFile = IconName & "dat"
    Dim Fxx As New FileInfo(NewFile)
    Dim FN2 As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(NewFile, True, System.Text.Encoding.ASCII)
    Ss1 = """" & StatDat(1) & ""","
    Ss1 &= """" & DevModelS & """,""" 
    For D1 = 6 To 21
        Ss1 &= BF1.Hex8(DevData(D1)) & "|"
    Next
    FN2.WriteLine(Ss1 & """")
    FN2.Close()
End Sub
End Module
