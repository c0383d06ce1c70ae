' Stand-in for the ZeroClose controller, a device that cannot be had here. It reads ZCwave's
' request frames on stdin and answers on stdout; socat joins it to a pty (see stubs/start).
' Frames: 29, device code, command, a count byte and that many bytes, then the CRC (16-bit, the
' reflected polynomial A001 from FFFF, low byte first), as IXB2.SendBoot and Serial_Receive have it.
' Commands: 80 identify, 82 read and 83 write memory at a 4-byte big-endian address.
Imports System.IO

Module Controller
    Private Mem(&HFFFFFF) As Byte

    Sub Main()
        Dim Inp As Stream = Console.OpenStandardInput()
        Dim Out As Stream = Console.OpenStandardOutput()
        Dim Req As List(Of Byte), Body As List(Of Byte)
        LoadMemory()
        Do
            Req = ReadFrame(Inp)
            If Req Is Nothing Then Exit Do
            If Req.Count = 0 Then Continue Do
            Body = Answer(Req)
            If Body Is Nothing Then Continue Do
            Dim Rep As New List(Of Byte) From {29, Req(1), CByte(Req(2) + 16), CByte(Body.Count)}
            Rep.AddRange(Body)
            Rep.AddRange(CRC(Rep))
            Out.Write(Rep.ToArray(), 0, Rep.Count)
            Out.Flush()
        Loop
    End Sub

    ''' <summary>
    ''' A three-phase sine capture at &amp;HE00300 (phase after phase, 512 big-endian words of
    ''' (sample + 512) * 64), A/D bytes at &amp;HE00030, the 16 parameter bytes at &amp;HF00010 and
    ''' their copy at &amp;HE00010, the model at &amp;HF00080 and the revision at page 4.
    ''' </summary>
    Private Sub LoadMemory()
        Dim A As Integer = &HE00300
        For P As Integer = 0 To 2
            For I As Integer = 0 To 511
                Dim W As Integer = (Sample(P, I) + 512) * 64
                Mem(A) = CByte(W \ 256) : Mem(A + 1) = CByte(W And 255)
                A += 2
            Next
        Next
        Mem(&HE00030) = 211 ' volts: 211 * 0.569 is 120 vAC
        Mem(&HE00036) = 100 ' temperature: 35 c
        Dim Parms() As Byte = {1, 44, 0, 200, 0, 0, 96, 10, 80, 0, 0, 0, 160, 0, 0, 0}
        Parms.CopyTo(Mem, &HF00010)
        Parms.CopyTo(Mem, &HE00010)
        Dim Model() As Byte = {&H20, &H31, &H5, &H0}
        Model.CopyTo(Mem, &HF00080)
        Dim Rev() As Byte = {Asc("1"), Asc("2"), &H5, 0}
        Rev.CopyTo(Mem, &H400)
    End Sub

    ''' <summary>
    ''' Each phase is captured from 32 samples before its own zero crossing, 512 samples a cycle; the
    ''' peaks are 300, 280 and 260 counts.
    ''' </summary>
    Private Function Sample(ByVal P As Integer, ByVal I As Integer) As Integer
        Return CInt((300 - 20 * P) * Math.Sin(2 * Math.PI * (I - 32) / 512))
    End Function

    ''' <summary>
    ''' The next frame without its CRC; an empty list when the CRC does not check, Nothing at the
    ''' end of the input.
    ''' </summary>
    Private Function ReadFrame(ByVal Inp As Stream) As List(Of Byte)
        Dim B As Integer, Frame As New List(Of Byte)
        Do
            B = Inp.ReadByte()
            If B < 0 Then Return Nothing
        Loop Until B = 29
        Frame.Add(29)
        For N As Integer = 1 To 3
            B = Inp.ReadByte()
            If B < 0 Then Return Nothing
            Frame.Add(CByte(B))
        Next
        For N As Integer = 1 To Frame(3) + 2
            B = Inp.ReadByte()
            If B < 0 Then Return Nothing
            Frame.Add(CByte(B))
        Next
        Dim Sent As List(Of Byte) = Frame.GetRange(Frame.Count - 2, 2)
        Frame.RemoveRange(Frame.Count - 2, 2)
        Dim Want() As Byte = CRC(Frame)
        If Sent(0) <> Want(0) Or Sent(1) <> Want(1) Then Frame.Clear()
        Return Frame
    End Function

    ''' <summary>
    ''' The reply body for a request, or Nothing for a command it does not know.
    ''' </summary>
    Private Function Answer(ByVal Req As List(Of Byte)) As List(Of Byte)
        Dim Body As New List(Of Byte)
        Select Case Req(2)
            Case 80
                ' From the third byte: descriptor block, ROM size in 64-page blocks, top boot page,
                ' EEP and RAM sizes, banks, spare, serial number, project name, protect page,
                ' revision letter.
                Body.AddRange(New Byte() {0, 0, &H1, &H50, 0, 2, 4, 1, 0, &H10, 0, 0})
                Body.AddRange(Text.Encoding.ASCII.GetBytes("00012345ZCTRL1"))
                Body.AddRange(New Byte() {3, Asc("C")})
            Case 82
                Body.AddRange(Req.GetRange(5, 4))
                For N As Integer = 0 To Req(4) - 1
                    Body.Add(Mem(Address(Req) + N))
                Next
            Case 83
                Body.AddRange(Req.GetRange(5, 4))
                For N As Integer = 0 To Req(4) - 1
                    Mem(Address(Req) + N) = Req(9 + N)
                Next
            Case Else
                Return Nothing
        End Select
        Return Body
    End Function

    Private Function Address(ByVal Req As List(Of Byte)) As Integer
        Return (Req(6) * 256 + Req(7)) * 256 + Req(8)
    End Function

    Private Function CRC(ByVal Bytes As List(Of Byte)) As Byte()
        Dim C As Integer = &HFFFF
        For Each B As Byte In Bytes
            C = C Xor B
            For N As Integer = 1 To 8
                If (C And 1) = 1 Then C = (C >> 1) Xor &HA001 Else C >>= 1
            Next
        Next
        Return New Byte() {CByte(C And 255), CByte(C >> 8)}
    End Function
End Module
