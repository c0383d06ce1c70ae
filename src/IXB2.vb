' Drives a device over a serial link. It frames requests with a table-driven two-byte check value,
' sends them with retries and timeouts, and collects each reply into RecBin. Action_Comm is a
' step-numbered state machine built on these. It reads the device header, stops the mainline,
' resets the device, and uploads an Intel HEX-style file, comparing it against the Flash cache.
' Each send stores the step to resume in Snd.Action. Serial_Receive or Serial_Timeout later hands
' that step, with a success flag, to the form's ActionReceive. InitComm must run first because it
' fills CRC_Table and Get2 and sizes Snd's buffers.
Imports System.Net.Sockets
Imports System.Net

Public Module IXB2

    ''' <summary>
    ''' BootNew is declared with this as its upper bound, so it holds 4097 bytes indexed by device
    ''' address.
    ''' </summary>
    Const MAXHB As Short = 4096
    ''' <summary>
    ''' Flash therefore spans indexes 0 to 131071, which are device addresses computed as page * 256
    ''' + offset.
    ''' </summary>
    Public Const MAXHF = 131071
    Public Const MAXRQS As Short = 15

    ''' <summary>
    ''' Holds the file's bytes for pages below DevHdr.TopBoot, filled in step 352 and compared with
    ''' device readback in step 356.
    ''' </summary>
    Private BootNew(MAXHB) As Byte

    ''' <summary>
    ''' Adelay counts timer ticks since the indicator last changed; ShowCommTick ages it and turns
    ''' the colour red or gray at fixed counts.
    ''' </summary>
    Public Structure ActivityIndicator
        Dim Acolor As System.Drawing.Color
        Dim Adelay As Integer
    End Structure
    ''' <summary>
    ''' Indexed by the AI_ constants below, so it has four entries.
    ''' </summary>
    Public ActValue(3) As ActivityIndicator

    Public Const AI_P As Integer = 0
    Public Const AI_C As Integer = 1
    Public Const AI_S As Integer = 2
    Public Const AI_R As Integer = 3

    Private Const UDP_PORT_LOCAL As Integer = 8755
    Private Const UDP_PORT_REMOTE As Integer = 26482

    Private ActCount As Integer
    Private ActDelay As Double

    Public Break_Sync As Boolean
    Public CurBaud As String
    Public CurMode As Integer
    Public CurPort As Integer
    Public cNone(1) As Byte
    ''' <summary>
    ''' Only rows 0 and 1 and columns 0 to 255 are filled, by the CRCs calls in InitComm; CalcCRC
    ''' and Serial_Receive both read it.
    ''' </summary>
    Private CRC_Table(2, 256) As Byte
    Public DevCode As Byte
    Public DevCstr As String
    Public Dev_IP As String
    Public DevPort As Integer
    ''' <summary>
    ''' Filled from the reply to command 80 in step 301; InitComm puts defaults in any field that is
    ''' still zero.
    ''' </summary>
    Public Structure JRHheader
        Dim TopBoot As Integer
        Dim TopEEP As Integer
        Dim TopRAM As Integer
        Dim TopROM As Integer
        Dim TopMEM As Integer
        Dim DBlock As Integer
    End Structure
    Public DevHdr As JRHheader
    Public ErrorCount As Integer
    Private FlashClr As Boolean
    ''' <summary>
    ''' Host copy of device memory. Steps 356 and 372 write it and step 378 patches it, so step 366
    ''' can skip records whose bytes already match.
    ''' </summary>
    Private Flash(MAXHF) As Byte
    ''' <summary>
    ''' Five-byte payload set in InitComm: a count of 2 followed by four address bytes. SendG1 and
    ''' SendG3 send it as a command 82 request.
    ''' </summary>
    Private Get2(16) As Byte
    Private Host_IP As String
    Public NewFile As String
    Public Const M_TTY As Integer = 0
    Public Const M_DEBUG As Integer = 1
    Public Const MODE_STOP As String = "sw0"
    Public Const Mn_AutoU As Integer = 5
    Public Const Mn_PgmA As Integer = 6
    Public Const Mn_AutoC As Integer = 7
    Public Const Mn_F_Req As Integer = 8
    Public Const Mn_SN As Integer = 9
    Public Const Mn_Vfy As Integer = 10
    Public Const Mn_Verb As Integer = 11
    Public Const Mn_Lind As Integer = 12
    Public Const Mn_Rest As Integer = 13
    ''' <summary>
    ''' Indexed by the Mn_ constants, so only entries 5 to 13 are used here.
    ''' </summary>
    Public Opts(13) As Boolean
    Public ProtectPage As Integer
    ''' <summary>
    ''' Reply buffer: byte 3 holds the payload length and payload bytes start at 4. Read replies
    ''' carry their data from index 8.
    ''' </summary>
    Public RecBin(512) As Byte
    ''' <summary>
    ''' Debug trace of raw bytes sent and received. Byte 0 is the fill count, capped at 255, and is
    ''' reset after ErrorCom dumps it or a frame completes.
    ''' </summary>
    Private RecLoss(256) As Byte
    Public RecQget As Integer
    Public RecQput As Integer
    ''' <summary>
    ''' Ring of received packets with each row's byte 0 as its length; RecQget and RecQput index it
    ''' when Ser1en is 17.
    ''' </summary>
    Public RecQueue(MAXRQS, 256) As Byte
    Public RecTime As Integer
    Public RecTTY As Boolean
    ''' <summary>
    ''' Reset_Next, Reset_ErrC and Reset_Text are saved by SendReset and restored in step 321 once
    ''' polling ends.
    ''' </summary>
    Public Reset_Next As Integer
    Private Reset_ErrC As Integer
    Private Reset_Text As String
    Public RX_Bytes As Double
    Public Ser1en As Integer
    Private SerCRC_H As Integer
    Private SerCRC_L As Integer
    Public SerNum As String
    Public Snd As SendTaskData
    Public StatDat(8) As String
    Public StatLbl(8) As String
    ''' <summary>
    ''' Stop_Next and Stop_ErrC are saved by StopMainline and restored in step 310.
    ''' </summary>
    Public Stop_Next As Integer
    Private Stop_ErrC As Integer
    Public TimeKill As Boolean
    Public UDP_hdr(32) As Byte
    Public UDPlast As String
    Public UDP_RecIt As New AsyncCallback(AddressOf UDP_Receive)
    Public UDPSocket As Socket = Nothing
    Public UPS As UploadData
    Public UpStat As String
    Public UsrAbort As Boolean
    Public xTrace As String

    ''' <summary>
    ''' Shared across the upload steps 352 to 380. The steps use FP as the file position, FE as the
    ''' end-of-file flag, EC as the mismatch count, and AA and SL as the start and length of the
    ''' last record sent.
    ''' </summary>
    Public Structure UploadData
        Dim AA As Integer
        Dim AH As Integer
        Dim AL As Integer
        Dim BP As Boolean
        Dim EC As Integer
        Dim EM As Integer
        Dim FC As Boolean
        Dim FE As Boolean
        Dim FN As String
        Dim FP As Integer
        Dim FS As System.IO.FileStream
        Dim PA As Boolean
        Dim SL As Integer
        Dim SS As String
        Dim VL As Integer
    End Structure

    ''' <summary>
    ''' Describes the single outstanding request. Action is the step to resume, and 0 means idle.
    ''' Out keeps the framed packet for resends. RecLen and RecPtr carry a partly received reply
    ''' across calls. Retry holds the sends still allowed.
    ''' </summary>
    Public Structure SendTaskData
        Dim Action As Integer
        Dim AltPak As Boolean
        Dim Break As Boolean
        Dim Cmd As Integer
        Dim Debug As Boolean
        Dim Delay As Integer
        Dim Out() As Byte
        Dim RecLen As Integer
        Dim RecLID() As Byte
        Dim RecMSC As Boolean
        Dim RecPtr As Integer
        Dim Retry As Integer
        Dim Vfy1 As Integer
        Dim Vfy2 As Integer
    End Structure


#Region "UDP"

#End Region


    ''' <summary>
    ''' cStep picks the case and ResFlag tells whether the previous exchange succeeded. Most cases
    ''' send one request naming the follow-up step and then exit, and the reply arrives later. Other
    ''' cases jump straight to another step by calling themselves.
    ''' </summary>
    Public Sub Action_Comm(ByRef ComW As System.IO.Ports.SerialPort, ByVal cStep As Integer, ByVal ResFlag As Boolean, _
                      ByVal nStep As Integer)
        ' Static, so the return step stored by a nonzero nStep survives until steps 300 to 302
        ' hand control back to Action_Main.
        Static cNext As Integer
        Dim cMask As Byte
        Dim CT2, VC As Boolean
        Dim CRC_Out(63) As Byte
        ' Static because step 366 fills it while a later call of steps 368 and 372 reads it.
        Static VfyBuf(64) As Byte
        Dim cChr, cLen, cLo, AB, AE, AP, AV As Integer
        Dim L5 As String = ""
        Dim S1 As String

        If TimeKill Then Exit Sub

        If nStep > 0 Then cNext = nStep

        ' Keeps only the last 3000 characters of the trace.
        If Len(xTrace) > 3000 Then xTrace = Right(xTrace, 3000)

        Select Case cStep

            ' If StatLbl(0) is empty, the header has not been read yet, so command 80 is sent with
            ' an empty payload and the reply goes to step 301. Otherwise the code returns to cNext
            ' with a failure flag.
            Case 300       'Get Data from Device
                RecTTY = False
                If StatLbl(0) = "" Then
                    SendB3(ComW, 80, cNone, 301)
                    Exit Sub
                End If
                RecTTY = CurMode = M_TTY
                Action_False(ComW, cNext)
                Exit Sub

            Case 301
                If Not ResFlag Then
                    Action_False(ComW, cNext)
                    ActValue(AI_C).Acolor = Color.Red
                    ZCB1.ShowActivity()
                    Exit Sub
                End If
                ' Header words are big-endian. For example, bytes 8 and 9 of 0 and 2 give TopROM =
                ' 2 * 64 = 128, and a zero word gives 32. A byte 14 of 1 gives TopMEM = 65536 +
                ' 65536 = 131072.
                cLen = SumUp(RecBin(6), RecBin(7))
                DevHdr.DBlock = cLen
                cLen = SumUp(RecBin(8), RecBin(9))
                If cLen = 0 Then
                    cLen = 32
                Else
                    cLen = cLen * 64
                End If
                DevHdr.TopROM = cLen
                DevHdr.TopBoot = RecBin(10)
                AV = RecBin(11)
                DevHdr.TopEEP = 61440 + AV
                AV = SumUp(RecBin(12), RecBin(13))
                DevHdr.TopRAM = 57344 + AV
                AV = RecBin(14) * 65536
                DevHdr.TopMEM = 65536 + AV

                ' Six characters from bytes 24 to 29 plus the revision character at byte 31 make
                ' StatDat(0); bytes 16 to 23 make StatDat(1).
                For AV = 24 To 29
                    L5 = L5 & Chr(RecBin(AV))
                Next
                StatDat(0) = L5 & " rev " & Chr(RecBin(31))

                ProtectPage = RecBin(30)

                L5 = ""
                For AV = 16 To 23
                    L5 = L5 & Chr(RecBin(AV))
                Next
                StatDat(1) = L5

                ' Reads 4 bytes at offset 0 of page TopBoot; the answer goes to step 302.
                SendD3(ComW, 4, DevHdr.TopBoot, 0, 302)
                Exit Sub

            Case 302
                If ResFlag Then
                    AB = RecBin(8)
                    AE = RecBin(9)
                    AP = RecBin(10)
                    ' Raising values below 48 to 48 makes them print as the character "0".
                    If AB < 48 Then AB = 48
                    If AE < 48 Then AE = 48
                    L5 = Chr(AB) & Chr(AE)
                    L5 = L5 & "." & Hex8(AP)
                    StatDat(2) = L5
                End If

                ' Returns to the caller's saved step even when the read failed, leaving StatDat(2)
                ' unchanged.
                ZCB1.Action_Main(ComW, cNext, ResFlag)
                Exit Sub

            ' StopMainline sets ActCount to 20. Each pass spends one count on a single-try Get2
            ' read, so a write in step 312 has up to 20 chances. Once the count runs out or the
            ' user aborts, the code queues MODE_STOP, restores the saved error count and resumes
            ' Stop_Next.
            Case 310
                If ActCount > 0 And Not UsrAbort Then
                    ActCount = ActCount - 1
                    ZCB1.InfoMsg("Stopping Mainline")
                    SendG1(ComW, 311)
                    Exit Sub
                End If
                ZCB1.ActionQueue(MODE_STOP)
                If Not ResFlag Then Beep()
                ZCB1.InfoClr()
                BF1.ShowBusy(False)
                ErrorCount = Stop_ErrC
                ZCB1.Action_Main(ComW, Stop_Next, ResFlag)
                Exit Sub

            Case 311
                If ResFlag Then
                    ' Writes one byte back to the second location read by Get2 (same address
                    ' bytes, offset 1), using the value just read with bit 7 set. The write goes
                    ' out as command 83.
                    CRC_Out(0) = 6
                    CRC_Out(1) = 1
                    CRC_Out(2) = 0
                    CRC_Out(3) = &HE0
                    CRC_Out(4) = 0
                    CRC_Out(5) = 1
                    CRC_Out(6) = RecBin(9) Or &H80
                    SendB3(ComW, 83, CRC_Out, 312)
                Else
                    ' A failed read is retried with three tries and loops back to step 310, which
                    ' spends another count.
                    SendG3(ComW, 310)
                End If
                Exit Sub

            Case 312
                ' A successful write ends the loop by zeroing ActCount. A failed one leaves the
                ' count, so step 310 polls again.
                If ResFlag Then ActCount = 0
                Action_Comm(ComW, 310, ResFlag, 0)
                Exit Sub

            ' Reached after SendReset's command 81. While the reset is unacknowledged and the
            ' ActDelay window is open, the code keeps polling. DateAndTime.Timer counts seconds
            ' since midnight, so the 0.5 guard stops the wait right after it wraps.
            Case 320
                If UsrAbort Then
                    Action_Comm(ComW, 321, False, 0)
                    Exit Sub
                ElseIf DateAndTime.Timer > 0.5 And DateAndTime.Timer < ActDelay And Not ResFlag Then
                    SendG1(ComW, 320)
                    Exit Sub
                End If
                ' Opens a fresh half-second window with up to 20 polls for step 321.
                ActDelay = DateAndTime.Timer + 0.5
                ActCount = 20
                Action_Comm(ComW, 321, ResFlag, 0)
                Exit Sub

            Case 321
                ' An ErrorCount above 10 ends the polling.
                If UsrAbort Or ErrorCount > 10 Then ActCount = 0
                If ActCount > 0 Then
                    ActCount = ActCount - 1
                    ZCB1.InfoMsg(Reset_Text)
                    SendG1(ComW, 322)
                    Exit Sub
                End If
                ZCB1.InfoClr()
                RecTTY = CurMode = 0
                BF1.ShowBusy(False)
                ErrorCount = Reset_ErrC
                ZCB1.Action_Main(ComW, Reset_Next, ResFlag)
                Exit Sub

            Case 322
                If ResFlag Then
                    ' A successful poll only keeps polling while still inside ActDelay. For
                    ' example, with ActDelay at T+0.5, a reply at T+0.2 sets one more poll and a
                    ' reply at T+0.6 ends the wait.
                    If DateAndTime.Timer > 0.5 And DateAndTime.Timer < ActDelay Then ActCount = 1 Else ActCount = 0
                    Action_Comm(ComW, 321, True, 0)
                Else
                    ' A failed poll retries through step 321, which spends one more count.
                    SendG3(ComW, 321)
                End If
                Exit Sub

            Case 340
                If Ser1en < 1 Then

                End If
                Exit Sub

            Case 350 ' Check Descriptor Block
                UpStat = "Descriptor Block not found"
                ' DBlock is set only by step 301, so a zero here means the header never supplied a
                ' descriptor address.
                If DevHdr.DBlock = 0 Then
                    Act_UpLoad_Kill(ComW)
                    Exit Sub
                End If
                StopMainline(ComW, 352)
                Exit Sub

            ' Scans the file from the start, storing every data record below page TopBoot into
            ' BootNew and comparing it with Flash. VC starts true only when ErrorCount is below 3
            ' and Mn_SN is set, and any differing byte clears it.
            Case 352 ' Verify AutoU Block (Bootstrap Count)

                If Not ResFlag Then
                    Act_UpLoad_Kill(ComW)
                    Exit Sub
                End If

                ' Set aside Bootstrap block to compare
                UPS.AA = 0 : UPS.AH = 0 : UPS.AL = 0
                UPS.FC = False : UPS.FE = False : UPS.FP = 0
                UPS.BP = False : UPS.EC = 0
                Try
                    UPS.FS = New System.IO.FileStream(UPS.FN, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                Catch ex As System.IO.IOException
                    UpStat = UpStat & " - " & ex.Message
                    Act_UpLoad_Kill(ComW)
                    Exit Sub
                End Try
                CT2 = True
                VC = ErrorCount < 3 And Opts(Mn_SN)

                Do While CT2 And Not (UPS.FE Or UsrAbort)

                    ' Reads one character at a time into CRC_Out(1) until a ":" record start is
                    ' found. At end of file the old byte stays there, but FE ends the loop.
                    If UPS.FS.Read(CRC_Out, 1, 1) = 1 _
                        Then UPS.FP = UPS.FP + 1 Else UPS.FE = True
                    If CRC_Out(1) = Asc(":") Then
                        AB = UpConv(2)
                        AE = UpConv(4)
                        AP = UpConv(2)
                        Select Case AP
                            Case 0
                                ' AE \ 256 is the page. For example, with TopBoot = 4, the address
                                ' 0x0400 gives page 4 and stops the scan there.
                                CT2 = (AE \ 256) < DevHdr.TopBoot
                                If CT2 Then
                                    For AP = 1 To AB
                                        AV = UpConv(2)
                                        BootNew(AE) = AV
                                        If AV <> Flash(AE) Then VC = False
                                        AE = AE + 1
                                    Next
                                Else
                                    ' Rewinds the saved position to before this record's header,
                                    ' so that the Seek in step 364 starts the upload with it.
                                    UPS.FP = UPS.FP - 10
                                End If
                            Case 4
                                ' A type-4 record lets the scan continue only when its address
                                ' field is zero.
                                CT2 = AE = 0
                        End Select

                    ElseIf CRC_Out(1) = Asc("P") Then
                        ' A "P" followed by four more bytes is compared with a fixed hex dump. On
                        ' a match, the next two characters are read as a decimal limit into EM and
                        ' BP is set for step 358.
                        If UPS.FS.Read(CRC_Out, 2, 4) = 4 _
                            Then UPS.FP = UPS.FP + 4 Else UPS.FE = True
                        CRC_Out(0) = 5
                        If UCase(BF1.XdumpB(CRC_Out)) = "50 41 54 43 48" Then
                            If UPS.FS.Read(CRC_Out, 0, 2) = 2 _
                                Then UPS.FP = UPS.FP + 2 Else UPS.FE = True
                            L5 = Chr(CRC_Out(0)) & Chr(CRC_Out(1))
                            UPS.EM = Val(L5)
                            UPS.BP = True
                        End If
                    End If
                Loop

                AV = 354
                ' Goes to step 358 only when every bootstrap byte already matched the cache;
                ' otherwise step 354 reads the device.
                If VC Then AV = 358
                Action_Comm(ComW, AV, True, 0)
                Exit Sub

            Case 354 ' Verify OS
                If UsrAbort Then
                    Act_UpLoad_Kill(ComW)
                    Exit Sub
                End If
                ' Steps AL by 32 bytes inside a page. For example, AL = 224 becomes 256, which
                ' wraps to AL = 0 and moves to the next page; reading stops at page TopBoot.
                If UPS.AL > 255 Then
                    UPS.AL = 0 : UPS.AH = UPS.AH + 1
                    If UPS.AH >= DevHdr.TopBoot Then
                        Action_Comm(ComW, 358, True, 0)
                        Exit Sub
                    End If
                End If
                ZCB1.InfoMsg("Verifying OS  " & Str(UPS.AH))
                SendD3(ComW, 32, UPS.AH, UPS.AL, 356)
                Exit Sub

            Case 356 '  Verify OS
                If ResFlag Then
                    CT2 = Opts(Mn_Vfy)
                    ' Compares the 32 returned bytes (RecBin 8 to 39) with BootNew from the
                    ' running index UPS.AA, which step 352 started at 0. Mismatches at DBlock+7 to
                    ' DBlock+15 are not counted, and the first 39 counted ones are logged unless
                    ' Mn_Vfy is set.
                    AV = DevHdr.DBlock
                    ' AB is the end of the 32-byte chunk holding the descriptor. For example,
                    ' DBlock = 0x150 gives AB = 0x160, AE = 0x157 and AP = 0x15F.
                    AB = (AV And &HFFE0&) + 32
                    AP = AV + 15
                    AE = AV + 7
                    cLo = UPS.AA
                    For cChr = 8 To 39
                        If RecBin(cChr) <> BootNew(cLo) Then
                            If cLo < AE Or cLo > AP Then UPS.EC = UPS.EC + 1
                            If UPS.EC > 0 And UPS.EC < 40 And Not CT2 Then
                                S1 = Hex16((cLo)) & " " & Hex8(RecBin(cChr)) & " "
                                BF1.ErrorLog(S1 & Hex8(BootNew(cLo)))
                            End If
                        End If
                        ' The cache takes the device's byte whether or not it matched the file.
                        Flash(cLo) = RecBin(cChr)
                        cLo = cLo + 1
                    Next
                    UPS.AA = cLo
                    If cLo = AB Then     ' Get Stop Bits when done
                        ' RecBin(k) holds address cLo - 40 + k, so this index picks the address AE
                        ' + 1 = DBlock + 8. For example, cLo = 0x160 and AE = 0x157 give index 32.
                        ' FC is set when the bytes at DBlock+8 and +9 are both 48.
                        cChr = AE - cLo + 41
                        UPS.FC = RecBin(cChr) = 48 And RecBin(cChr + 1) = 48
                    End If
                Else
                    UpStat = "Error reading OS"
                    Act_UpLoad_Kill(ComW)
                    Exit Sub
                End If
                UPS.AL = UPS.AL + 32
                Action_Comm(ComW, 354, True, 0)
                Exit Sub

            Case 358 ' Verify Bootstrap Count
                ' The mismatch limit is 40, or the EM value from the file's marker when BP is set.
                cChr = 40
                If UPS.BP Then cChr = UPS.EM


                ' Too many mismatches, or any mismatch without FC, ends the upload unless Mn_Vfy
                ' lets it continue with serial programming disabled.
                If (UPS.EC > cChr) OrElse (UPS.EC > 0 And Not UPS.FC) Then
                    UpStat = "OS does not match. Chip must be reprogrammed.  " & Str(UPS.EC)
                    If Not Opts(Mn_Vfy) Then
                        Act_UpLoad_Kill(ComW)
                        Exit Sub
                    End If
                    UPS.FC = False

                ElseIf UPS.BP Then
                    ' With the marker present, serial-number programming is skipped.
                    UPS.FC = 0

                ElseIf UPS.EC > 0 Then     ' Possible bad boot block read.
                    ' Give operator chance to KILL corrupt block
                    If Opts(Mn_Verb) Then
                        S1 = "The Bootstrap contains minor changes. Should I continue?"
                        S1 = S1 & "   " & Str(UPS.EC)
                        cChr = MsgBox(S1, vbExclamation Or vbYesNo Or vbDefaultButton2 Or vbSystemModal Or _
                                vbMsgBoxSetForeground, MTITLE)
                        UpStat = "Cancelled"
                        If cChr = vbNo Then
                            Act_UpLoad_Kill(ComW)
                            Exit Sub
                        End If
                    End If
                    ' Continuing here restarts the upload from file position 0, so bootstrap
                    ' records are sent again.
                    UPS.FP = 0
                    UPS.FC = False

                ElseIf Opts(Mn_SN) Then
                    UPS.FC = False
                End If

                ' Only a fully matching bootstrap with FC still set leads to the serial-number
                ' question.
                If UPS.EC = 0 And UPS.FC Then
                    S1 = "Should I program the Serial Number?"
                    cChr = MsgBox(S1, vbQuestion Or vbYesNo Or vbSystemModal Or vbExclamation Or _
                                vbDefaultButton2 Or vbMsgBoxSetForeground, MTITLE)
                    UPS.FC = cChr = vbYes

                End If

                If UPS.FC Then
                    S1 = "Programming Serial Number:  " & SerNum
                    ZCB1.InfoMsg(S1)
                    UPS.SS = S1
                    ' Reads 10 bytes starting at DBlock+6 so step 360 can rewrite them.
                    cChr = DevHdr.DBlock + 6
                    CRC_Out(0) = 5 : CRC_Out(1) = 10 : CRC_Out(2) = 0
                    CRC_Out(3) = 0 : CRC_Out(4) = cChr \ 256
                    CRC_Out(5) = cChr And 255
                    SendB3(ComW, 82, CRC_Out, 360)
                Else
                    SendG3(ComW, 364)
                End If
                Exit Sub

            Case 360 ' Read SerNum data 
                UpStat = "Device Read Error"
                If Not ResFlag Then
                    Act_UpLoad_Kill(ComW)
                    Exit Sub
                End If
                ' Writes 10 bytes at DBlock+6: the old byte at +6, an adjusted byte at +7, and 8
                ' new serial characters. Byte +7 absorbs the old-minus-new differences, so the low
                ' byte of the sum of the 10 bytes stays unchanged. The 2^30 offset keeps cLo
                ' positive before the And 255.
                cChr = DevHdr.DBlock + 6
                CRC_Out(0) = 15 : CRC_Out(1) = 10 : CRC_Out(2) = 0
                CRC_Out(3) = 0 : CRC_Out(4) = cChr \ 256
                CRC_Out(5) = cChr And 255
                CRC_Out(6) = RecBin(8)
                cChr = 8 : AE = 10
                cLo = 1073741824 + RecBin(9)
                For AP = 1 To 8
                    AB = CvalB(SerNum, AP)
                    ' For example, an old byte +7 of 0x10, old characters summing to 384 and new
                    ' ones summing to 392 give a new byte +7 of 0x08.
                    cLo = cLo + (RecBin(AE) - AB)
                    CRC_Out(cChr) = AB
                    cChr = cChr + 1 : AE = AE + 1
                Next
                CRC_Out(7) = cLo And 255
                SendB3(ComW, 83, CRC_Out, 362)
                Exit Sub

            Case 362 ' Write Serial Number
                If Not ResFlag Then
                    Act_UpLoad_Kill(ComW)
                    Exit Sub
                End If
                ' Increments the serial number as an 8-digit decimal string and saves the
                ' configuration before resetting, which continues at step 364.
                SerNum = Format(Val(SerNum) + 1, "00000000")
                ZCB1.WriteCFG()
                SendReset(ComW, UPS.SS, 364)
                Exit Sub

            Case 364 ' Reset before upload
                If Not ResFlag Then
                    Act_UpLoad_Kill(ComW)
                    Exit Sub
                End If
                VC = Opts(Mn_PgmA)
                ' The whole-part question is asked only when reply byte 6 is nonzero, Mn_PgmA is
                ' off and the cache was not just cleared.
                If RecBin(6) <> 0 And Not VC And Not FlashClr Then
                    S1 = "Should I program the entire Part?"
                    cChr = MsgBox(S1, vbQuestion Or vbYesNo Or vbSystemModal Or vbExclamation Or _
                                vbDefaultButton2 Or vbMsgBoxSetForeground, MTITLE)
                    If cChr = vbYes Then VC = True
                End If
                UPS.PA = VC Or Opts(Mn_Vfy)
                ' Rewinds the file to where step 352 stopped, or to 0 if step 358 reset FP. AH
                ' starts at page offset 0.
                UPS.AH = 0 : UPS.FS.Seek(UPS.FP, IO.SeekOrigin.Begin)
                UpStat = "Communication Error"
                Action_Comm(ComW, 366, True, 0)
                Exit Sub

            ' Each data record that is handled sends one write or verify request and exits. Steps
            ' 368 or 370 then pass through step 372 back here, so the loop resumes at the next
            ' record.
            Case 366 '  Read next UpLoad Line
                Do While Not UPS.FE
                    If UsrAbort Then
                        Act_UpLoad_Kill(ComW)
                        Exit Sub
                    End If
                    If UPS.FS.Read(CRC_Out, 1, 1) = 1 _
                        Then UPS.FP = UPS.FP + 1 Else UPS.FE = True
                    If CRC_Out(1) = Asc(":") Then
                        cLen = UpConv(2)
                        AE = UpConv(2)
                        AP = UpConv(2)
                        Select Case UpConv(2)
                            Case 0
                                S1 = "UpLoad"
                                If Opts(Mn_Vfy) Then S1 = "Verify"
                                ZCB1.InfoMsg(S1 & "  " & Hex8(AE) & Hex8(AP))
                                ' AE becomes a page: the record's high address byte plus AH. For
                                ' example, a type-4 value of 1 sets AH = 256, so a record address
                                ' of 0x1234 gives page 0x112.
                                AE = AE + UPS.AH
                                CT2 = (AE And &HFFE000) = &HE000
                                ' FC marks records inside ROM (below TopROM), or below TopBoot
                                ' when the file carries the marker.
                                UPS.FC = UPS.BP And AE < DevHdr.TopBoot
                                UPS.FC = UPS.FC Or AE < DevHdr.TopROM
                                UPS.VL = cLen
                                If CT2 Or UPS.FC Then  ' Can Write the data to Rom
                                    ' Without PA, a record inside ROM is sent only if some byte
                                    ' differs from the Flash cache. Records outside ROM are always
                                    ' handled.
                                    VC = UPS.PA Or Not UPS.FC
                                    If Opts(Mn_PgmA) And Not VC Then VC = True
                                    ' Request layout: payload length, byte count, three
                                    ' page/address bytes and the offset, followed by the data from
                                    ' index 6.
                                    CRC_Out(0) = cLen + 5 : CRC_Out(1) = cLen
                                    CRC_Out(2) = 0 : CRC_Out(3) = AE \ 256
                                    CRC_Out(4) = AE And 255
                                    CRC_Out(5) = AP
                                    If UPS.FC Then
                                        ' AV is the Flash index page * 256 + offset. AA and SL
                                        ' keep the start and length so step 372 can update the
                                        ' cache after the reply.
                                        AV = SumUp(AE, AP)
                                        UPS.AA = AV
                                        UPS.SL = cLen
                                    End If
                                    AB = 0
                                    cLen = cLen + 5
                                    For cChr = 6 To cLen
                                        cMask = UpConv(2)
                                        CRC_Out(cChr) = cMask
                                        If UPS.FC Then
                                            VfyBuf(AB) = cMask
                                            If cMask <> Flash(AV) Then VC = True
                                            AV = AV + 1 : AB = AB + 1
                                        End If
                                    Next
                                    ' When no byte differs and PA is off, nothing is sent and the
                                    ' loop moves on. The ProtectPage branch neither writes nor
                                    ' waits, and it logs once at offset 0.
                                    If VC Then
                                        If Opts(Mn_Vfy) Then
                                            If CT2 Or UPS.FC Then
                                                SendD3(ComW, UPS.VL, AE, AP, 368)
                                                Exit Sub
                                            End If
                                        ElseIf AE = ProtectPage And Not UPS.BP Then
                                            If AP = 0 Then
                                                S1 = Format(ProtectPage, "") & "!"
                                                BF1.ErrorLog("Flash-Write Lock Page-" & S1)
                                            End If
                                        Else
                                            SendB3(ComW, 83, CRC_Out, 370)
                                            Exit Sub
                                        End If
                                    End If
                                Else
                                    ' Skips an unhandled record's data digits, checksum digits and
                                    ' one more character. For example, 16 data bytes skip 35
                                    ' characters.
                                    cLen = cLen * 2 + 3
                                    If UPS.FS.Read(New Byte(cLen) {}, 1, cLen) = cLen _
                                        Then UPS.FP = UPS.FP + cLen Else UPS.FE = True
                                End If
                            Case 1      ' End Of File
                                UPS.FE = True
                            Case 4        ' Set High Address
                                ' A type-4 record moves every following record up by its value *
                                ' 256 pages.
                                UPS.AH = UpConv(4) * 256
                        End Select
                    End If
                Loop
                UPS.FS.Close()
                ' Verify mode reports the mismatch count and ends. A write run resets the device
                ' and checks the checksum in step 374.
                If Opts(Mn_Vfy) Then
                    UpStat = "ROM Read OK, changes:" & Str(UPS.EC)
                    Action_Comm(ComW, 399, True, 0)
                    Exit Sub
                End If
                SendReset(ComW, "Verifying Checksum", 374)
                Exit Sub

            Case 368
                If ResFlag Then
                    ' Adds each readback byte that differs from the bytes sent to EC. A failed
                    ' read adds nothing and the loop still continues.
                    AB = 0
                    AV = UPS.EC
                    AE = UPS.VL + 7
                    For cChr = 8 To AE
                        If RecBin(cChr) <> VfyBuf(AB) Then AV = AV + 1
                        AB = AB + 1
                    Next
                    UPS.EC = AV
                End If
                Action_Comm(ComW, 372, True, 0)
                Exit Sub

            Case 370
                If Not ResFlag Then
                    Act_UpLoad_Kill(ComW)
                    Exit Sub
                End If
                Action_Comm(ComW, 372, True, 0)
                Exit Sub

            Case 372
                ' Copies the record just sent or verified into the cache at its address and clears
                ' FlashClr, so later runs may ask the whole-part question again.
                If UPS.FC Then
                    AE = 0
                    AB = UPS.AA
                    AP = UPS.SL
                    For cChr = 1 To AP
                        Flash(AB) = VfyBuf(AE)
                        AE = AE + 1
                        AB = AB + 1
                    Next
                    FlashClr = False
                End If
                Action_Comm(ComW, 366, True, 0)
                Exit Sub

            Case 374 ' Update Checksum with Reset
                If Not ResFlag Then
                    Act_UpLoad_Kill(ComW)
                    Exit Sub
                End If
                AB = RecBin(8)
                ' A zero in reply byte 8 means there is nothing to fix. Otherwise the code reads 2
                ' bytes at offset 2 of page TopBoot.
                If AB = 0 Then
                    Action_Comm(ComW, 380, True, 0)
                    Exit Sub
                End If
                UPS.VL = 16384 - AB
                SendD3(ComW, 2, DevHdr.TopBoot, 2, 376)
                Exit Sub

            Case 376
                If Not ResFlag Then
                    Act_UpLoad_Kill(ComW)
                    Exit Sub
                End If
                ' The result is (16384 - bad + byte at offset 3) And 255, which is the old byte
                ' minus the bad value modulo 256. For example, a bad value of 0x05 and an old byte
                ' of 0x20 give 0x1B.
                AB = (UPS.VL + RecBin(9)) And 255
                UPS.VL = AB
                ' Mn_AutoC fixes the checksum without asking. Without the verbose option, the fix is
                ' declined.
                If Opts(Mn_AutoC) Then
                    AE = vbYes
                ElseIf Opts(Mn_Verb) Then
                    S1 = "Checksum = " & Hex8(AB) & vbCrLf & "Should I fix it?"
                    AE = MsgBox(S1, vbQuestion Or vbYesNo Or vbSystemModal Or vbExclamation Or _
                               vbDefaultButton2 Or vbMsgBoxSetForeground, MTITLE)
                Else
                    AE = vbNo
                End If

                If AE = vbYes Then
                    S1 = "Updating Checksum"
                    ZCB1.InfoMsg(S1)
                    UPS.SS = S1
                    cLo = DevHdr.TopBoot
                    CRC_Out(0) = 7 : CRC_Out(1) = 2 : CRC_Out(2) = 0
                    ' Writes 2 bytes at offset 2 of page TopBoot, keeping the byte at offset 2 and
                    ' replacing the one at offset 3.
                    CRC_Out(3) = 0 : CRC_Out(4) = cLo : CRC_Out(5) = 2
                    CRC_Out(6) = RecBin(8) : CRC_Out(7) = AB
                    SendB3(ComW, 83, CRC_Out, 378)
                    Exit Sub
                End If

                Action_Comm(ComW, 380, True, 0)
                Exit Sub

            Case 378
                If ResFlag Then
                    ' Mirrors the fixed byte into the cache at page TopBoot, offset 3.
                    cLo = DevHdr.TopBoot * 256 + 3
                    Flash(cLo) = UPS.VL
                    SendReset(ComW, UPS.SS, 380)
                Else
                    Act_UpLoad_Kill(ComW)
                End If
                Exit Sub

            Case 380
                ' Success requires both the reset reply and a zero byte 8. Clearing StatLbl(0)
                ' forces the next data request to reread the header.
                If ResFlag And RecBin(8) = 0 Then
                    UpStat = "Successful" : StatLbl(0) = ""
                Else
                    UpStat = "Checksum Error"
                End If
                Action_Comm(ComW, 399, True, 0)
                Exit Sub

            Case 399
                ' Restores the current mode, reports the outcome and returns to Action_Main at
                ' step 269 with a failure flag.
                ZCB1.ActionQueue("sw" & Chr(CurMode + 48))
                If UsrAbort Then UpStat = "Aborted"
                S1 = "UpLoad - " & UpStat
                ZCB1.InfoMsg(S1) : StatLbl(0) = ""
                Beep()
                RecTTY = CurMode = 0
                BF1.ShowBusy(False)
                Action_False(ComW, 269)

        End Select

    End Sub

    Public Sub Action_False(ByRef ComW As System.IO.Ports.SerialPort, ByVal nStep As Integer)

        ZCB1.Action_Main(ComW, nStep, False)

    End Sub

    Public Sub Action_True(ByRef ComW As System.IO.Ports.SerialPort, ByVal nStep As Integer)

        ZCB1.Action_Main(ComW, nStep, True)

    End Sub

    ''' <summary>
    ''' Err.Number comes from the VB Err object. A user abort overrides the message, and the file is
    ''' closed before the final step.
    ''' </summary>
    Public Sub Act_UpLoad_Kill(ByRef ComW As System.IO.Ports.SerialPort)

        If Err.Number > 0 Then UpStat = "Upload Write Error - " & Err.Description
        If UsrAbort Then UpStat = "Upload Aborted"
        BF1.ErrorLog(UpStat)
        If UPS.FS IsNot Nothing Then UPS.FS.Close()
        Action_Comm(ComW, 399, False, 0)

    End Sub

    ''' <summary>
    ''' C1(0) gives the count of data bytes in 1..n. Two check bytes, high then low, are appended at
    ''' n+1 and n+2, starting from 255/255 and updated from both table rows. For example, C1(0) = 9
    ''' puts them at 10 and 11 and sets C1(0) to 11, so C1 needs room for them.
    ''' </summary>
    Public Sub CalcCRC(ByRef C1() As Byte)

        Dim cCRCH As Integer = 255
        Dim cCRCL As Integer = 255
        Dim cNext As Integer
        Dim cIndx As Integer = C1(0)
        For VC As Integer = 1 To cIndx
            cNext = cCRCH Xor C1(VC)
            cCRCH = cCRCL Xor CRC_Table(0, cNext)
            cCRCL = CRC_Table(1, cNext)
        Next
        C1(cIndx + 1) = cCRCH
        C1(cIndx + 2) = cCRCL
        C1(0) = cIndx + 2

    End Sub

    ''' <summary>
    ''' Fills the 16 entries L2-15 to L2 of table row L1 from a pipe-separated list read through
    ''' XtractVal; InitComm calls it once per block of 16.
    ''' </summary>
    Private Sub CRCs(ByVal L1 As Integer, ByVal L2 As Integer, ByVal S1 As String)

        Dim cVal As Integer
        Dim cLen As Integer = L2 - 15
        Dim cDat As BF1.Xtractdata = BF1.XtractLoad(S1)
        For cVal = cLen To L2
            CRC_Table(L1, cVal) = BF1.XtractVal(cDat)
        Next

    End Sub

    ''' <summary>
    ''' Builds a hex string from the high-byte part of L1, its low byte and a trailing "00".
    ''' </summary>
    Public Function CalWord(ByVal L1 As Integer) As String

        CalWord = Hex16(L1 And &HFF00) & Hex8(L1 And 255) & "00"

    End Function

    ''' <summary>
    ''' Fills the first 4096 cache bytes with a repeating four-byte pattern. FlashClr stops this
    ''' from repeating, and while it is set step 364 does not ask about programming the whole part.
    ''' </summary>
    Public Sub ClearROM()

        If FlashClr Then Exit Sub
        Dim C1, C2 As Integer
        C1 = 0
        For C2 = 1 To 1024
            Flash(C1) = &HA5
            C1 = C1 + 1
            Flash(C1) = &HAA
            C1 = C1 + 1
            Flash(C1) = &H5A
            C1 = C1 + 1
            Flash(C1) = &H55
            C1 = C1 + 1
        Next
        FlashClr = True

    End Sub

    Public Function DumpA(ByVal L1 As Integer, ByVal L2 As Integer) As Char

        ' Characters below 32, or any position past 15, show as the character 46.
        If L2 > 15 Or L1 < 32 Then L1 = 46
        DumpA = Chr(L1)

    End Function

    Public Sub ErrorCom()

        ErrorCount = ErrorCount + 1
        Beep()
        xTrace = xTrace & " E"

        ' In debug mode, logs the baud rate and the RecLoss trace, then empties the trace.
        If Snd.Debug Then
            BF1.ErrorLog(Format(CurBaud, "") & ",N,8,1.." & BF1.XdumpB(RecLoss))
            RecLoss(0) = 0
        End If
    End Sub

    Public Function Julian_Date() As String

        Dim S1 As DateTime = Now
        ' Gives the two-digit year since 2000 followed by the three-digit day of the year.
        Julian_Date = Format(Year(Now) - 2000, "00") & Format(S1.DayOfYear, "000")

    End Function

    Public Sub InitComm(ByRef ComW As System.IO.Ports.SerialPort)

        BF1.ShowBusy(True)
        Snd.Debug = True
        ReDim Snd.Out(256)
        ReDim Snd.RecLID(16)
        ' Get2 asks for a count of 2 at address bytes 0, E0, 0 and offset 0. RecBin(0) is set here
        ' because Serial_Receive never writes index 0.
        cNone(0) = 0 : Get2(0) = 5 : Get2(1) = 2 : Get2(2) = 0 : Get2(3) = &HE0
        Get2(4) = 0 : Get2(5) = 0
        RecBin(0) = 29
        ' A zero device code is treated as unset and replaced by 255.
        If DevCode = 0 Then DevCode = 255
        If DevHdr.TopBoot = 0 Then DevHdr.TopBoot = 4
        If DevHdr.TopROM = 0 Then DevHdr.TopROM = 128
        If DevHdr.TopRAM = 0 Then DevHdr.TopRAM = &HE010&
        If DevHdr.TopEEP = 0 Then DevHdr.TopEEP = &HF001&
        If DevHdr.TopMEM = 0 Then DevHdr.TopMEM = &H10000

        SetDevCode(DevCode)
        CRCs(0, 15, "0|193|129|64|1|192|128|65|1|192|128|65|0|193|129|64|")
        CRCs(0, 31, "1|192|128|65|0|193|129|64|0|193|129|64|1|192|128|65|")
        CRCs(0, 47, "1|192|128|65|0|193|129|64|0|193|129|64|1|192|128|65|")
        CRCs(0, 63, "0|193|129|64|1|192|128|65|1|192|128|65|0|193|129|64|")
        CRCs(0, 79, "1|192|128|65|0|193|129|64|0|193|129|64|1|192|128|65|")
        CRCs(0, 95, "0|193|129|64|1|192|128|65|1|192|128|65|0|193|129|64|")
        CRCs(0, 111, "0|193|129|64|1|192|128|65|1|192|128|65|0|193|129|64|")
        CRCs(0, 127, "1|192|128|65|0|193|129|64|0|193|129|64|1|192|128|65|")
        CRCs(0, 143, "1|192|128|65|0|193|129|64|0|193|129|64|1|192|128|65|")
        CRCs(0, 159, "0|193|129|64|1|192|128|65|1|192|128|65|0|193|129|64|")
        CRCs(0, 175, "0|193|129|64|1|192|128|65|1|192|128|65|0|193|129|64|")
        CRCs(0, 191, "1|192|128|65|0|193|129|64|0|193|129|64|1|192|128|65|")
        CRCs(0, 207, "0|193|129|64|1|192|128|65|1|192|128|65|0|193|129|64|")
        CRCs(0, 223, "1|192|128|65|0|193|129|64|0|193|129|64|1|192|128|65|")
        CRCs(0, 239, "1|192|128|65|0|193|129|64|0|193|129|64|1|192|128|65|")
        CRCs(0, 255, "0|193|129|64|1|192|128|65|1|192|128|65|0|193|129|64|")

        CRCs(1, 15, "0|192|193|1|195|3|2|194|198|6|7|199|5|197|196|4|")
        CRCs(1, 31, "204|12|13|205|15|207|206|14|10|202|203|11|201|9|8|200|")
        CRCs(1, 47, "216|24|25|217|27|219|218|26|30|222|223|31|221|29|28|220|")
        CRCs(1, 63, "20|212|213|21|215|23|22|214|210|18|19|211|17|209|208|16|")
        CRCs(1, 79, "240|48|49|241|51|243|242|50|54|246|247|55|245|53|52|244|")
        CRCs(1, 95, "60|252|253|61|255|63|62|254|250|58|59|251|57|249|248|56|")
        CRCs(1, 111, "40|232|233|41|235|43|42|234|238|46|47|239|45|237|236|44|")
        CRCs(1, 127, "228|36|37|229|39|231|230|38|34|226|227|35|225|33|32|224|")
        CRCs(1, 143, "160|96|97|161|99|163|162|98|102|166|167|103|165|101|100|164|")
        CRCs(1, 159, "108|172|173|109|175|111|110|174|170|106|107|171|105|169|168|104|")
        CRCs(1, 175, "120|184|185|121|187|123|122|186|190|126|127|191|125|189|188|124|")
        CRCs(1, 191, "180|116|117|181|119|183|182|118|114|178|179|115|177|113|112|176|")
        CRCs(1, 207, "80|144|145|81|147|83|82|146|150|86|87|151|85|149|148|84|")
        CRCs(1, 223, "156|92|93|157|95|159|158|94|90|154|155|91|153|89|88|152|")
        CRCs(1, 239, "136|72|73|137|75|139|138|74|78|142|143|79|141|77|76|140|")
        CRCs(1, 255, "68|132|133|69|135|71|70|134|130|66|67|131|65|129|128|64|")
        ClearROM()

        ' The tick timer starts only after the tables and buffers are ready.
        F1.Tmr_Tic.Enabled = True
        ActValue(AI_C).Adelay = 0
        ActValue(AI_S).Adelay = 0 : ActValue(AI_R).Adelay = 0
        BF1.ShowBusy(False)

    End Sub

    ''' <summary>
    ''' Frame layout: total length, 29, DevCode, Cmd, then Dat(0) to Dat(Dat(0)) including Dat's own
    ''' length byte, then two check bytes. For example, Get2 (Dat(0) = 5) gives cLen = 9 and check
    ''' bytes at 10 and 11.
    ''' </summary>
    Public Sub SendBoot(ByRef ComW As System.IO.Ports.SerialPort, ByVal Cmd As Byte, ByRef Dat() As Byte, _
                        ByVal Retry As Integer, ByVal nStep As Integer)

        Dim CRC_Out(255) As Byte
        Dim cChr, cLen As Integer
        Dim AV As Integer
        F1.Tmr_STO.Enabled = False
        ' With no port selected, nothing is sent and no step is resumed.
        If Ser1en < 1 Then Exit Sub

        cLen = Dat(0) + 4
        CRC_Out(0) = cLen
        CRC_Out(1) = 29
        CRC_Out(2) = DevCode
        CRC_Out(3) = Cmd
        AV = 4
        For cChr = 0 To Dat(0)
            CRC_Out(AV) = Dat(cChr)
            AV = AV + 1
        Next

        CalcCRC(CRC_Out)
        ' Appends the sent bytes to the debug trace, capped at 255 bytes.
        If Snd.Debug Then
            cChr = RecLoss(0)
            If cChr + cLen > 255 Then cLen = 255 - cChr
            For AV = 1 To cLen
                cChr = cChr + 1 : RecLoss(cChr) = CRC_Out(AV)
            Next
            RecLoss(0) = cChr
        End If

        ' Arms the receive state: a new frame starts at RecPtr 0 with RecLen 6, and Retry sets how
        ' many sends are allowed in total.
        Snd.Action = nStep : Snd.AltPak = False : Snd.Break = Break_Sync
        Snd.Cmd = Cmd + 16 : Snd.Out = CRC_Out : Snd.RecLen = 6
        Snd.RecMSC = False : Snd.RecPtr = 0 : Snd.Retry = Retry
        ActValue(AI_S).Acolor = Color.Lime : ActValue(AI_S).Adelay = 1
        ActValue(AI_R).Adelay = 1 : ZCB1.ShowActivity()

        ' The base wait is 200 ms, or 500 ms for command 83 writes.
        AV = 200
        If Cmd = 83 Then AV = 500

        ' In break mode only the break is raised here. Serial_Receive sends the packet when the
        ' device first answers.
        If Break_Sync Then
            ComW.BreakState = True : F1.Tmr_STO.Interval = 500 : F1.Tmr_STO.Enabled = True
        ElseIf Ser1en = 17 Then
            UDPsend(CRC_Out)
            F1.Tmr_STO.Interval = AV + 300 : F1.Tmr_STO.Enabled = True
        ElseIf Ser1en > 17 Then
            F1.Tmr_STO.Interval = AV + 1000 : F1.Tmr_STO.Enabled = True
        Else
            ' The wait is (cLen + 4) * Snd.Delay + AV. For example, at 9600 baud, Delay = 31, so a
            ' 9-byte frame waits 13 * 31 + 200 = 603.
            Serial_Output(ComW, CRC_Out, ((cLen + 4) * Snd.Delay + AV))
        End If
    End Sub

    Public Sub SendB3(ByRef ComW As System.IO.Ports.SerialPort, ByVal Cmd As Byte, ByRef Dat() As Byte, _
                ByVal nStep As Integer)

        SendBoot(ComW, Cmd, Dat, 3, nStep)

    End Sub

    ''' <summary>
    ''' dHi is split into bytes by bits 16+, 8 to 15 and 0 to 7, followed by dLo. For example, dHi =
    ''' 0x0104 and dLo = 32 give 0, 1, 4, 32. A dHi of 2^24 or more overflows the Byte.
    ''' </summary>
    Public Sub SendD3(ByRef ComW As System.IO.Ports.SerialPort, ByVal dLen As Integer, ByVal dHi As Integer, _
                    ByVal dLo As Integer, ByVal dNS As Integer)

        Dim CRC_Out(6) As Byte
        Dim cBump As Integer = dHi \ 65536
        Dim cLo As Integer = (dHi And 65280) \ 256
        CRC_Out(0) = 5 : CRC_Out(1) = dLen : CRC_Out(2) = cBump : CRC_Out(3) = cLo
        CRC_Out(4) = dHi And 255 : CRC_Out(5) = dLo
        SendBoot(ComW, 82, CRC_Out, 3, dNS)

    End Sub

    Public Sub SendG1(ByRef ComW As System.IO.Ports.SerialPort, ByVal nStep As Integer)

        ' SendG1 allows a single send, while SendG3 allows up to three.
        SendBoot(ComW, 82, Get2, 1, nStep)

    End Sub

    Public Sub SendG3(ByRef ComW As System.IO.Ports.SerialPort, ByVal nStep As Integer)

        SendBoot(ComW, 82, Get2, 3, nStep)

    End Sub

    Public Function SendBusy() As Boolean

        Return Snd.Action > 0 Or MouseB > 0

    End Function

    ''' <summary>
    ''' Saves the error count, resume step and text for step 321, then clears ErrorCount so the poll
    ''' limit counts only this reset's errors.
    ''' </summary>
    Public Sub SendReset(ByRef ComW As System.IO.Ports.SerialPort, ByVal S1 As String, _
                    ByVal nStep As Integer)

        Dim cDat(1) As Byte

        Reset_ErrC = ErrorCount : Reset_Next = nStep : Reset_Text = S1
        BF1.ShowBusy(True)
        ZCB1.InfoMsg(S1)
        RecTTY = False : ErrorCount = 0
        SendBoot(ComW, 81, cNone, 1, 320)
        ' For example, Delay = 31 gives a window of 0.5 + 0.31 seconds after the reset command is
        ' sent.
        ActDelay = DateAndTime.Timer + 0.5 + 10 * Snd.Delay / 1000

    End Sub

    ''' <summary>
    ''' Returns the open port number, or 0 on failure. Asking again for the already-open port and
    ''' baud does nothing. IO and access errors are swallowed, leaving CurPort at 0 and the
    ''' indicator red.
    ''' </summary>
    Public Function Serial_OpenPort(ByRef ComW As System.IO.Ports.SerialPort, ByVal PortX As Integer, _
                        ByVal BaudX As String) As Integer
        Dim IntBaud As Integer

        Try
            IntBaud = CInt(BaudX)
            If ComW.BaudRate = IntBaud And CurPort = PortX And ComW.IsOpen Then
                Return CurPort
            End If

            CurPort = 0 : BF1.ShowBusy(True)
            ActValue(AI_C).Acolor = Color.Gray : ActValue(AI_C).Adelay = 0
            ActValue(AI_R).Adelay = 1 : ActValue(AI_S).Adelay = 1

            If ComW.IsOpen Then ComW.Close()
            ' Waits until the close has taken effect before the port is reconfigured.
            While ComW.IsOpen
                Sleep(10)
            End While

            NewFile = "COM" & Format(PortX, "")

            If PortX > 0 And PortX < 17 Then ' Standard ComPort
                UDP_hdr(0) = 0

                With ComW                                   ' Standard ComPort Open
                    .PortName = NewFile
                    .ReadBufferSize = 2048
                    .ReadTimeout = System.IO.Ports.SerialPort.InfiniteTimeout
                    .StopBits = IO.Ports.StopBits.One
                    .WriteBufferSize = 512
                    .WriteTimeout = System.IO.Ports.SerialPort.InfiniteTimeout
                    .Open()
                    .BaudRate = IntBaud
                    .BreakState = False
                    .DataBits = 8
                    .Handshake = IO.Ports.Handshake.None
                    .DtrEnable = True
                    .Parity = IO.Ports.Parity.None
                    .RtsEnable = True
                End With

                If ComW.IsOpen Then CurPort = PortX
                If IntBaud > 0 Then
                    RecTime = 30
                    ' Estimates milliseconds per character as 10000 \ baud plus RecTime. For
                    ' example, 9600 baud gives 1 + 30 = 31.
                    Snd.Delay = (10000 \ IntBaud) + RecTime
                Else
                    Snd.Delay = 1

                End If

            ElseIf 0 And PortX >= 17 Then   ' Special Mode
                Snd.Delay = 31

                CurPort = PortX
            End If


        Catch ex As System.IO.IOException

        Catch ex As System.UnauthorizedAccessException

        End Try
        If CurPort > 0 Then
            ActValue(AI_P).Acolor = Color.Lime
            ZCB1.ActionQueue("sw" & Chr(CurMode + 48))
            ZCB1.SetBaud(ComW, BaudX)
            ZCB1.SetPort(ComW, PortX)
        Else
            ActValue(AI_P).Acolor = Color.Red
        End If

        ZCB1.ShowActivity()
        BF1.ShowBusy(False)
        Return CurPort
    End Function

    Public Sub Serial_Output(ByRef ComW As System.IO.Ports.SerialPort, ByRef C1() As Byte, ByRef L1 As Integer)

        ' Runs the form's output routine on the form's thread through Invoke; retries pass -1 as
        ' the third value.
        ZCB1.F01.Invoke(ZCB1.F01.ComX_Output, ComW, C1, L1)

    End Sub

    ''' <summary>
    ''' Called when bytes may be waiting. It reads up to 256 of them and either finishes the break
    ''' handshake, passes unsolicited data to step 200, or adds the bytes to the reply frame.
    ''' Progress is saved in Snd, so a frame may span several calls.
    ''' </summary>
    Public Sub Serial_Receive(ByRef ComW As System.IO.Ports.SerialPort)
        F1.Tmr_STO.Enabled = False
        Dim CRC_In(256) As Byte
        Dim vChar, vCount, AV, cChr As Integer
        vCount = 0
        If Ser1en < 1 Then Exit Sub
        If Ser1en = 17 Then
            If RecQput <> RecQget Then
                vCount = RecQueue(RecQget, 0)
                For vChar = 1 To vCount
                    CRC_In(vChar) = RecQueue(RecQget, vChar)
                Next
            End If
        ElseIf ComW.IsOpen Then
            vCount = 0
            Try
                ' Bytes past the 256 that CRC_In holds wait for the next call.
                While ComW.BytesToRead > 0 And vCount < 256
                    vCount = vCount + 1
                    CRC_In(vCount) = ComW.ReadByte()
                End While
            Catch ex As Exception
                ZCB1.F01.Invoke(ZCB1.F01.ComX_Close, ComW)
                vCount = 0
            End Try
        End If

        If vCount = 0 Then
            F1.Tmr_STO.Enabled = True
            Exit Sub
        End If
        RX_Bytes = RX_Bytes + vCount

        ' The first answer after a break releases the break, flushes the input and sends the saved
        ' packet with a fresh wait.
        If ComW.IsOpen And Snd.Break Then
            Snd.Break = False : ComW.BreakState = False : ComW.DiscardInBuffer()
            Serial_Output(ComW, Snd.Out, ((Snd.Out(0) + 5) * Snd.Delay + 10))
            ShowCommOK() : Exit Sub
        End If

        ' Data arriving with no request pending goes to step 200.
        If Snd.Action = 0 And Not Snd.AltPak Then
            ZCB1.F01.Invoke(ZCB1.F01.ActionReceive, ComW, 200, True)
            ShowCommOK()
            Exit Sub
        End If

        Dim Bytes_To_Read As Integer = Snd.RecLen
        Dim RecPtr As Integer = Snd.RecPtr
        Dim RecDone As Boolean

        For vChar = 1 To vCount
            AV = CRC_In(vChar)
            If Snd.Debug Then
                cChr = RecLoss(0) + 1
                If cChr < 256 Then
                    RecLoss(cChr) = AV : RecLoss(0) = cChr
                End If
            End If
            If Snd.AltPak Then
                RecDone = ZCB1.Alt_Recv(Bytes_To_Read, RecPtr, AV)

            ElseIf RecPtr = 0 Then
                ' Bytes before the 29 start byte are dropped. The check state is seeded with fixed
                ' values that stand in for that byte.
                If AV = 29 Then RecPtr = 1 : SerCRC_H = 127 : SerCRC_L = 73
                Continue For
            ElseIf RecPtr = 3 Then
                ' Byte 3 gives the payload length. Payload plus two check bytes remain, and the
                ' wait is stretched to cover them.
                Bytes_To_Read = AV + 2 : RecBin(3) = AV : RecPtr = 4
                AV = AV Xor SerCRC_H : SerCRC_H = SerCRC_L Xor CRC_Table(0, AV)
                SerCRC_L = CRC_Table(1, AV)
                F1.Tmr_STO.Interval = ((Bytes_To_Read + 2) * Snd.Delay) + 1000
                Continue For

            ElseIf Bytes_To_Read > 0 Then
                ' Bytes 1, 2 and the payload are stored, but the two check bytes are not. A zero
                ' check state after the last byte means the frame is intact.
                If Bytes_To_Read > 2 Then RecBin(RecPtr) = AV : RecPtr = RecPtr + 1
                Bytes_To_Read = Bytes_To_Read - 1
                AV = AV Xor SerCRC_H : SerCRC_H = SerCRC_L Xor CRC_Table(0, AV)
                SerCRC_L = CRC_Table(1, AV)
                If Bytes_To_Read = 0 AndAlso (SerCRC_L Or SerCRC_H) = 0 Then
                    ' An intact frame whose status byte fails this bit test is handled as a
                    ' timeout, so it is retried.
                    If (RecBin(2) And &H74) = &H60 Then
                        RecDone = True : RecLoss(0) = 0 : Snd.Retry = 0
                    Else
                        Serial_Timeout(ComW)
                        Exit Sub
                    End If

                End If
            End If
        Next

        Snd.RecLen = Bytes_To_Read : Snd.RecPtr = RecPtr

        If RecDone Then
            ' Action is cleared before ActionReceive runs, so the next step may send a new
            ' request.
            vCount = Snd.Action : Snd.Action = 0 : F1.Tmr_STO.Interval = 300 : ShowCommOK()
            ZCB1.F01.Invoke(ZCB1.F01.ActionReceive, ComW, vCount, True)
        Else
            ' An incomplete frame, or one whose check failed, re-arms the timer and lets
            ' Serial_Timeout retry.
            F1.Tmr_STO.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Handles an expired wait. If bytes are waiting they are processed; otherwise the request is
    ''' resent or given up. With Retry = 3, the counts 3 to 2 and 2 to 1 each resend and log an
    ''' error, and 1 to 0 gives up, so there are three sends in all.
    ''' </summary>
    Public Sub Serial_Timeout(ByRef ComW As System.IO.Ports.SerialPort)

        Dim BTR As Boolean
        Dim bVal As Integer
        If Ser1en = 17 Then
            BTR = RecQput <> RecQget
        Else
            Try
                BTR = ComW.BytesToRead > 0
            Catch ex As Exception
                BTR = False
                ZCB1.F01.Invoke(ZCB1.F01.ComX_Close, ComW)
                Snd.Retry = 0
            End Try

        End If

        If Snd.Action > 0 Then
            If BTR Then
                Serial_Receive(ComW)
                Exit Sub
            End If
            bVal = Snd.Retry
            If bVal > 0 Then ErrorCom()

            bVal = bVal - 1
            If UsrAbort Then bVal = 0
            Snd.Retry = bVal

            If bVal > 0 Then
                If Snd.AltPak Then
                    ZCB1.Alt_Send(Snd.Out, bVal, Snd.Action)
                Else
                    Serial_Output(ComW, Snd.Out, -1)
                End If
            Else
                ' On giving up, the pending step is cleared and resumed with a failure flag.
                bVal = Snd.Action : Snd.Action = 0
                F1.Tmr_STO.Interval = 100 : F1.Tmr_STO.Enabled = True
                ZCB1.F01.Invoke(ZCB1.F01.ActionReceive, ComW, bVal, False)
            End If
            ActValue(AI_R).Acolor = Color.Red : ActValue(AI_R).Adelay = 0
            ZCB1.ShowActivity()
        Else
            ' With nothing pending, waiting bytes are handed to step 200.
            If BTR Then
                ZCB1.F01.Invoke(ZCB1.F01.ActionReceive, ComW, 200, True)
                F1.Tmr_STO.Enabled = True
            End If

        End If

    End Sub

    Public Sub SetDevCode(ByVal C1 As Byte)

        ' A new device code also resets the error count and the trace.
        DevCode = C1 : DevCstr = Hex8(C1) : StatDat(3) = DevCstr : ErrorCount = 0
        xTrace = ""

    End Sub

    Private Sub ShowCommOK()

        ActValue(AI_C).Acolor = Color.Lime : ActValue(AI_R).Acolor = Color.Lime
        ActValue(AI_C).Adelay = 0 : ActValue(AI_R).Adelay = 0
        ZCB1.F01.Invoke(ZCB1.F01.MnScon_Doit)

    End Sub

    ''' <summary>
    ''' The link light turns red after 12 ticks. The send and receive lights go gray after 3 ticks.
    ''' </summary>
    Public Sub ShowCommTick()

        Dim AV As Integer = ActValue(AI_C).Adelay + 1
        ' In TTY mode the link counter stays at 0, so the link light is not turned red.
        If CurMode = M_TTY Then AV = 0
        ActValue(AI_C).Adelay = AV
        If AV = 12 Then ActValue(AI_C).Acolor = Color.Red

        AV = ActValue(AI_S).Adelay + 1
        ActValue(AI_S).Adelay = AV
        If AV = 3 Then ActValue(AI_S).Acolor = Color.Gray

        AV = ActValue(AI_R).Adelay + 1
        ActValue(AI_R).Adelay = AV
        If AV = 3 Then ActValue(AI_R).Acolor = Color.Gray

        ZCB1.ShowActivity()

    End Sub

    Public Sub StopMainline(ByRef ComW As System.IO.Ports.SerialPort, ByVal nStep As Integer)

        ' Saves the error count and resume step, then runs step 310 with up to 20 read-and-write
        ' attempts.
        Stop_ErrC = ErrorCount : Stop_Next = nStep

        BF1.ShowBusy(True)
        RecTTY = False : ActCount = 20
        Action_Comm(ComW, 310, True, 0)

    End Sub

    Public Function SumUp(ByVal L1 As Integer, ByVal L2 As Integer) As Integer

        ' Combines two bytes big-endian; for example, 1 and 0x40 give 320.
        SumUp = L1 * 256 + L2

    End Function

    ''' <summary>
    ''' Reads L1 ASCII hex digits (1 to 8) from the upload file. For example, "1F" gives 31.
    ''' Lowercase letters, a bad count or a short read set FE and return the value parsed so far, or
    ''' 0.
    ''' </summary>
    Private Function UpConv(ByVal L1 As Integer) As Integer
        Dim T1(8) As Byte
        Dim vCount As Integer = 0
        Dim Accum, Chval, rVal As Integer
        Accum = -1
        Try
            If L1 < 1 Or L1 > 8 Then Err.Raise(1)
            If UPS.FS.Read(T1, 0, L1) = L1 Then
                UPS.FP = UPS.FP + L1 : Accum = L1 - 1
                For Chval = 0 To Accum
                    rVal = T1(Chval) - 48
                    If rVal > 9 Then rVal = rVal - 7
                    If rVal < 0 Or rVal > 15 Then Err.Raise(1)
                    vCount = (vCount * 16) + rVal
                Next
            Else
                UPS.FE = True
            End If

        Catch ex As Exception
            UPS.FE = True
        End Try

        Return vCount

    End Function

    Public Sub UDP_Receive(ByVal R1 As IAsyncResult)


    End Sub

    Public Sub UDPsend(ByVal Dat() As Byte)

    End Sub

    Public Sub UpLoad(ByRef ComW As System.IO.Ports.SerialPort)

        ' A new upload is refused while a request or the mouse flag is active.
        If SendBusy() Then Exit Sub

        UpStat = "No Serial Port selected"

        If Ser1en > 0 Then
            UpStat = "No Upload file found"

            If My.Computer.FileSystem.FileExists(UPS.FN) Then
                BF1.ShowBusy(True)

                ' Without a descriptor address, the header is read first (step 300), and control
                ' then continues at step 350.
                If DevHdr.DBlock = 0 Then
                    ' Set StopMainline to Initialize the Device
                    Action_Comm(ComW, 300, False, 350)
                Else
                    StopMainline(ComW, 352)
                End If
                Exit Sub

            End If

        End If
        ' Reached only when the port or the file is missing.
        BF1.ErrorLog("UpLoad - " & UpStat)
        Action_Comm(ComW, 399, False, 0)

    End Sub

    Public Sub wROM(ByRef L1 As Integer, ByVal L2 As Integer)

        ' Stores one byte in the cache and advances the caller's index.
        Flash(L1) = L2 : L1 = L1 + 1

    End Sub

    Public Function xROM(ByRef L1 As Integer) As Integer

        ' Returns the cache byte at the caller's index and advances it; for example, L1 = 5
        ' returns Flash(5) and leaves L1 at 6.
        L1 = L1 + 1
        xROM = Flash(L1 - 1)

    End Function

End Module
