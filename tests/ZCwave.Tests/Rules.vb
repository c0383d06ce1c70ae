' The rules the jobs rest on: frames and their CRC, request addresses, scaling and the parsers.
Imports ZCwave.Tests.Program

Partial Public Class ZCwaveTests

    <Fact>
    Public Sub Rule_CalcCRC_AppendsTheFramesCRC()
        Started()
        Dim C() As Byte = {4, &H1D, &HFF, &H50, 0, 0, 0}
        OnUI(Sub() CalcCRC(C))
        Assert.Equal(New Byte() {6, &H1D, &HFF, &H50, 0, &HA, &H78}, C)
    End Sub

    ''' <summary>
    ''' A reply is taken when its CRC checks and its command byte is a reply's; a bad CRC leaves the
    ''' request waiting, and a wrong command byte ends it as a timeout would.
    ''' </summary>
    <Fact>
    Public Sub Rule_SerialReceive_TakesOnlyAGoodReply()
        Started()
        Using L As New Line()
            Assert.Equal("taken", L.Reply(&H1D, &HFF, &H62, 4, 0, &HE0, 0, &H30, &H77, &HF1))
            Assert.Equal(New Byte() {0, &HE0, 0, &H30}, RecBin.Skip(4).Take(4).ToArray())
            Assert.Equal("waiting", L.Reply(&H1D, &HFF, &H62, 4, 0, &HE0, 0, &H30, &H77, &HF2))
            Assert.Equal("timed out", L.Reply(&H1D, &HFF, &H12, 4, 0, &HE0, 0, &H30, &H7C, &HC1))
            ' More bytes than one call reads: the reply at their head is still taken.
            Assert.Equal("taken", L.Reply(New Byte() {&H1D, &HFF, &H62, 4, 0, &HE0, 0, &H30, &H77, &HF1}.Concat(New Byte(289) {}).ToArray()))
        End Using
    End Sub

    <Fact>
    Public Sub Rule_SendD6AndSendD3_SplitTheAddress()
        Dim F As F1 = Started()
        OnUI(Sub() SendD6(F.ComX, 32, &HE003, 32, 299))
        Assert.Equal(New Byte() {&H1D, &HFF, 82, 5, 32, 0, &HE0, 3, 32}, Snd.Out.Skip(1).Take(9).ToArray())
        Assert.True(Wait(Function() Not SendBusy(), 5))
        OnUI(Sub() SendD3(F.ComX, 4, 4, 0, 299))
        Assert.Equal(New Byte() {&H1D, &HFF, 82, 5, 4, 0, 0, 4, 0}, Snd.Out.Skip(1).Take(9).ToArray())
        Assert.True(Wait(Function() Not SendBusy(), 5))
    End Sub

    <Fact>
    Public Sub Rule_Setup_OpensOnlyWithOptionBit64()
        Dim F As F1 = Started()
        Dim Options As Byte = DevData(12)
        OnUI(Sub()
                 F04.Visible = False
                 DevData(12) = 255 - 64
                 Action_Main(F.ComX, 216, True)
             End Sub)
        Assert.Equal("Load-Break Parameter adjustment not supported", OnUI(Function() F.InfoBoxZC.Text.Trim()))
        Assert.False(OnUI(Function() F04.Visible))
        OnUI(Sub()
                 DevData(12) = 64
                 Action_Main(F.ComX, 216, True)
             End Sub)
        Assert.True(OnUI(Function() F04.Visible And F.InfoBoxZC.Text.Trim() = "OK"))
        OnUI(Sub() F04.Visible = False)
        DevData(12) = Options
    End Sub

    <Fact>
    Public Sub Rule_Dscale_PutsPositiveSamplesAboveTheCentre()
        Dim Keep() As Double = {DataCenter, DataScale, DataOffset}
        DataCenter = 100 : DataScale = 0.777 : DataOffset = 0
        Assert.Equal({50, 150, 100}, {Dscale(64), Dscale(-64), Dscale(0)})
        DataOffset = 10
        Assert.Equal(50, Dscale(74))
        DataCenter = CInt(Keep(0)) : DataScale = Keep(1) : DataOffset = CInt(Keep(2))
    End Sub

    ''' <summary>
    ''' Also: empty hex fields read as 0, and a quote with no end is reported (ErrorExit's box, shut
    ''' here) and read as empty, after which the reader that ErrorExit closed reads as the file's end.
    ''' </summary>
    <Fact>
    Public Sub Rule_Parsers_ReadQuotedPlainHexAndRadixFields()
        Dim P As ParseINI
        P.InpStr = """C:\Data\"",12,H1A2F,B1010,42,1A2F,x,1a2f"
        P.InpPos = 1
        Assert.Equal("C:\Data\", LineStr(P))
        Assert.Equal(12, LineVal(P))
        Assert.Equal({6703, 10, 42}, {LineRadix(P, ""), LineRadix(P, ""), LineRadix(P, "")})
        Assert.Equal(6703, LineHex(P))
        Assert.Equal("x", LineStr(P))
        Assert.Equal(-9999, LineHex(P))
        P.InpStr = ",," : P.InpPos = 1
        Assert.Equal(0, GetHex(P))
        P = OpenFN(IO.Path.Combine(Dir, "ZCwave.ini"))
        P.InpStr = DQ & "pole 7" : P.InpPos = 1
        Dim Field As String = Nothing, More As Boolean = True
        Dim T As New Threading.Thread(Sub()
                                          Field = LineStr(P)
                                          More = LineGet(P)
                                      End Sub)
        T.SetApartmentState(Threading.ApartmentState.STA)
        T.Start()
        Dim Box As Form = Modal()
        Box.Invoke(New Action(AddressOf Box.Close))
        Assert.True(T.Join(10000))
        Assert.Equal("", Field)
        Assert.False(More)
    End Sub
End Class
