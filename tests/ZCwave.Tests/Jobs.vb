' One test a job of shared/jobs.md, through the program as it runs beside the controller stand-in.
' The tests run in the order of their names (see Program), each going on from where the last left.
Imports ZCwave.Tests.Program

Partial Public Class ZCwaveTests

    ''' <summary>
    ''' Program deletes this folder before the start, so finding it in Job01 shows that the program
    ''' made it.
    ''' </summary>
    Private Shared ReadOnly Data As String = IO.Path.Combine(Dir, "Data")
    ''' <summary>
    ''' Job05 sets these and Job06 and Job07 read them; that works only because the tests run in
    ''' name order.
    ''' </summary>
    Private Shared Saved As String
    Private Shared SavedG1(,) As Integer, SavedG2(,) As Integer

    <Fact>
    Public Sub Job01_Start_ReadsSettingsMakesDataAndConnects()
        ' Only the first test's call starts the program; every later call returns the same running
        ' form.
        Dim F As F1 = Started()
        Assert.EndsWith("rev 1.1.15", OnUI(Function() F.Text))
        Assert.True(IO.Directory.Exists(Data))
        ' The settings file that Program left holds an unknown line, so it is written anew.
        Dim Ini As String = IO.File.ReadAllText(IO.Path.Combine(Dir, "ZCwave.ini"))
        ' Program's own ANIMATE line is kept first and its BOGUS line dropped.
        Assert.StartsWith("ANIMATE" & vbTab & "= 100", Ini)
        Assert.DoesNotContain("BOGUS", Ini)
        Assert.Equal(100, AnimSpeed)
        Assert.Equal(Color.Lime, OnUI(Function() F.MnScon_P.BackColor))
        Assert.Equal(Color.Lime, OnUI(Function() F.MnScon_C.BackColor))
        ' Port item 2 is COM3 and baud item 4 is 38400, as Job02 and Job03 show.
        Assert.True(OnUI(Function() F.MnPort_2.Checked And F.MnBaud_4.Checked And F.ComX.IsOpen))
        ' A read-only settings file with an unknown line is left as it is, and the start still ends.
        Dim Path As String = IO.Path.Combine(Dir, "ZCwave.ini"), Done As Boolean = False
        IO.File.WriteAllText(Path, "BOGUS" & vbTab & "= 1" & vbCrLf)
        IO.File.SetAttributes(Path, IO.FileAttributes.ReadOnly)
        ' Queued with BeginInvoke and polled from the test's thread with Invoked False, so the
        ' test never sits inside Invoke while LoadArrays runs.
        F.BeginInvoke(New Action(Sub()
                                     LoadArrays(F, F.ComX)
                                     Done = True
                                 End Sub))
        Assert.True(Wait(Function() Done, 20, False))
        ' Cleared before the read so that Job14 can still delete the file.
        IO.File.SetAttributes(Path, IO.FileAttributes.Normal)
        Assert.Equal("BOGUS" & vbTab & "= 1" & vbCrLf, IO.File.ReadAllText(Path))
        ' Waits out the exchange that the load starts, so the next test finds the port idle.
        Assert.True(Wait(Function() F.CtlBut_0.Enabled And StatLbl(0) <> "" And Not SendBusy(), 20))
    End Sub

    <Fact>
    Public Sub Job02_PortMenu_EnablesPresentPortsAndOpensTheChosenOne()
        Dim F As F1 = Started()
        OnUI(Sub()
                 ' Every item is disabled first, so any item enabled after the drop-down opens was
                 ' enabled by the opening itself.
                 F.ComX_Quit(F.ComX)
                 For Each Item As ToolStripMenuItem In F.MnPort.DropDownItems
                     Item.Enabled = False
                 Next
                 F.MnPort.ShowDropDown()
                 F.MnPort.HideDropDown()
             End Sub)
        Assert.False(OnUI(Function() F.ComX.IsOpen Or F.MnPort_0.Enabled))
        Assert.True(OnUI(Function() F.MnPort_2.Enabled))
        OnUI(Sub() F.MnPort_2.PerformClick())
        Assert.True(OnUI(Function() F.ComX.IsOpen And F.ComX.PortName = "COM3" And F.MnPort_2.Checked))
        Assert.True(Wait(Function() StatLbl(0) <> "" And F.CtlBut_0.Enabled, 10))
    End Sub

    <Fact>
    Public Sub Job03_BaudMenu_SetsTheRate()
        Dim F As F1 = Started()
        OnUI(Sub() F.MnBaud_2.PerformClick())
        Assert.True(OnUI(Function() F.ComX.BaudRate = 9600 And CurBaud = "9600" And F.MnBaud_2.Checked And Not F.MnBaud_4.Checked))
        Assert.True(Wait(Function() StatLbl(0) <> "" And F.CtlBut_0.Enabled, 10))
        ' Set back to 38400, which later exchanges use and which Job14 finds saved as PORT =
        ' 3,"38400".
        OnUI(Sub() F.MnBaud_4.PerformClick())
        Assert.True(Wait(Function() F.ComX.BaudRate = 38400 And StatLbl(0) <> "" And F.CtlBut_0.Enabled, 10))
    End Sub

    <Fact>
    Public Sub Job04_Download_DrawsTheCaptureAndShowsTheController()
        Dim F As F1 = Started()
        ' Raises OnMouseUp, since the buttons act on the mouse release.
        LeftClick(F.CtlBut_0)
        Assert.True(Wait(Function() F03.Visible And Not SendBusy(), 150))
        ' The stand-in's capture: each phase from 32 samples before its zero crossing.
        For P As Integer = 0 To 2
            For I As Integer = 0 To 511
                Assert.Equal(CInt((300 - 20 * P) * Math.Sin(2 * Math.PI * (I - 32) / 512)), DataBuf(P * 512 + I))
            Next
            ' At I = 32 the sample is sin(0) = 0, which is drawn on the centre line.
            Assert.Equal(DataCenter, DataG1(P, 32))
            ' I = 63 gives a positive sample, drawn above the centre (a smaller value), and I = 0
            ' a negative one, drawn below it (see Rule_Dscale).
            Assert.True(DataG1(P, 63) < DataCenter And DataG1(P, 0) > DataCenter)
        Next
        ' At 128 all three samples are positive, and the peaks fall 300, 280, 260, so phase 0 lies
        ' highest and has the smallest value.
        Assert.True(DataG2(0, 128) < DataG2(1, 128) And DataG2(1, 128) < DataG2(2, 128))
        Assert.StartsWith("ZCwave_" & Format(Now, "yyyy-MM-dd"), OnUI(Function() F03.DevData_0.Text))
        ' The model comes from bytes 20 31 05 00 and the revision from "1", "2", 5 at page 4;
        ' temperature byte 100 is 0x64, and volts 211 * 0.569 gives 120.
        Assert.Equal({"20310500", "00012345", "12.05", "35c  (0x64)", "120vAC"},
                     OnUI(Function() {F03.DevData_1.Text, F03.DevData_2.Text, F03.DevData_3.Text, F03.DevData_4.Text, F03.DevData_5.Text}))
        Assert.True(OnUI(Function() F03.DevCmd_0.Visible And F03.DevCmd_1.Visible))
    End Sub

    <Fact>
    Public Sub Job05_SaveWaveform_WritesHeaderRowsAndComment()
        Dim F As F1 = Started()
        OnUI(Sub()
                 F03.DevText.Text = "pole 7"
                 ' The comment typed here becomes the last field of the header row.
                 F03.DevCmd_0.PerformClick()
             End Sub)
        Saved = IO.Path.Combine(Data, CurFile)
        ' Cloned because Job06 clears these arrays and must compare against this capture.
        SavedG1 = CType(DataG1.Clone(), Integer(,)) : SavedG2 = CType(DataG2.Clone(), Integer(,))
        Dim Lines() As String = IO.File.ReadAllLines(Saved)
        ' A header row, a second row, 64 numbered rows, the column-title row at index 66 and then
        ' 458 data rows.
        Assert.Equal(1 + 1 + 64 + 1 + 458, Lines.Length)
        ' In a name such as ZCwave_2000-01-01_0000.csv, the date starts at character 8 and runs
        ' for 10, the hour is at 19 and the minute at 21.
        Assert.Equal(String.Format("""ZCwave rev 1.1.15"",""{0}"",""{1}:{2}"",""35000"",""20310500"",""00012345"",""pole 7""",
                                   Mid(CurFile, 8, 10), Mid(CurFile, 19, 2), Mid(CurFile, 21, 2)), Lines(0))
        Assert.Equal("""33"",""0"",""0"",""0""", Lines(34))
        Assert.Equal("""Post-Wave Point"",""Phase-1"",""Phase-2"",""Phase-3""", Lines(66))
        Assert.False(OnUI(Function() F03.Visible))
        ' Don't Save only hides the box.
        OnUI(Sub() ShowDeviceData(True))
        Dim Count As Integer = IO.Directory.GetFiles(Data).Length
        OnUI(Sub() F03.DevCmd_1.PerformClick())
        Assert.False(OnUI(Function() F03.Visible))
        Assert.Equal(Count, IO.Directory.GetFiles(Data).Length)
    End Sub

    <Fact>
    Public Sub Job06_OpenFile_RedrawsTheSavedCaptureAndShowsItsHeader()
        Dim F As F1 = Started()
        OnUI(Sub()
                 ' Cleared so that every value checked below can only have come from the file.
                 Array.Clear(DataG1, 0, DataG1.Length) : Array.Clear(DataG2, 0, DataG2.Length)
                 DevModelS = "" : StatDat(1) = "" : FileComments = ""
             End Sub)
        OpenWith(F.MnFile_0, Saved)
        Assert.True(Wait(Function() F03.Visible, 10))
        Assert.Equal(SavedG1, DataG1)
        Assert.Equal(SavedG2, DataG2)
        Assert.Equal({"20310500", "00012345", "pole 7"}, OnUI(Function() {F03.DevData_1.Text, F03.DevData_2.Text, F03.DevText.Text}))
        ' A capture opened from a file shows no revision and offers no Save.
        Assert.False(OnUI(Function() F03.DevData_3.Visible Or F03.DevCmd_0.Visible))
    End Sub

    <Fact>
    Public Sub Job07_PreviousNext_StepThroughSavedCapturesToEitherEnd()
        Dim F As F1 = Started()
        Dim Older As String = "ZCwave_2000-01-01_0000.csv", Newer As String = IO.Path.GetFileName(Saved)
        OnUI(Sub() Wave_Write(Older))
        ' Starts at the newest entry, so stepping back reaches Older.
        OnUI(Sub() SaveListPtr = SaveList.Count - 1)
        Dim Steps As New List(Of String)
        Dim Look As Action = Sub() Steps.Add(OnUI(Function() CurFile))
        LeftClick(F.CtlBut_1) : Look()
        LeftClick(F.CtlBut_1) : Look()
        LeftClick(F.CtlBut_2) : Look()
        LeftClick(F.CtlBut_2) : Look()
        ' Each direction stops at its end of the list, so a second press gives the same file
        ' again.
        Assert.Equal({Older, Older, Newer, Newer}, Steps)
        Steps.Clear()
        For Each K As Keys In {Keys.Up, Keys.Down}
            ' &H100 is the Windows key-down message, sent through the main form's key handling;
            ' there Up steps back and Down forward.
            OnUI(Sub() F.PreProcessMessage(Message.Create(F.Handle, &H100, New IntPtr(CInt(K)), IntPtr.Zero))) : Look()
        Next
        For Each K As Keys In {Keys.Down, Keys.Up}
            ' On the device-data box the keys work the other way: Down goes back and Up goes
            ' forward.
            Raise(F03, "OnKeyDown", New KeyEventArgs(K)) : Look()
        Next
        Assert.Equal({Older, Newer, Older, Newer}, Steps)
    End Sub

    <Fact>
    Public Sub Job08_ModifyParameters_ShowsTheControllersValues()
        Dim F As F1 = Started()
        OnUI(Sub() F.MnFile_1.PerformClick())
        Assert.True(Wait(Function() F04.Visible And Not SendBusy(), 10))
        ' Parameter byte 10 shows as 20 Seconds (10 * 2), and byte 160 shows as 164 ms (about 160
        ' * 1.024); option byte 96 is shown bit by bit, highest bit first.
        Assert.Equal({"20 Seconds", "164 milliSeconds", "Bits: 01100000", "20310500", "00012345", "12.05"},
                     OnUI(Function() {F04.ParmTxt2.Text, F04.ParmTxt3.Text, F04.ParmLbl6.Text, F04.Parm_MN.Text, F04.Parm_SN.Text, F04.Parm_RV.Text}))
        Assert.True(OnUI(Function() F04.Freq6.Checked And F04.Opts_Chk1.Checked And Not F04.Opts_Chk2.Checked))
    End Sub

    <Fact>
    Public Sub Job09_EditParameters_ClampsTheEntries()
        Dim F As F1 = Started()
        OnUI(Sub()
                 F04.ParmTxt2.Text = "600"
                 F04.ParmTxt3.Text = "10"
                 F04.ValidateChildren(ValidationConstraints.Visible)
                 F04.Freq5.PerformClick()
             End Sub)
        ' Raised directly to fire the checkbox's click handler.
        Raise(F04.Opts_Chk2, "OnClick", EventArgs.Empty)
        Assert.Equal({"510 Seconds", "42 milliSeconds", "Bits: 11100000"}, OnUI(Function() {F04.ParmTxt2.Text, F04.ParmTxt3.Text, F04.ParmLbl6.Text}))
        ' DevData(12) holds the option byte; 96 becomes 224, which sets bit 128, and 600 is stored
        ' as 255 (shown as 510 s), while 10 is stored as 41 (shown as 42 ms).
        Assert.Equal(New Byte() {224, 255, 96, 0, 0, 0, 41}, DevData.Skip(12).Take(7).ToArray())
    End Sub

    <Fact>
    Public Sub Job10_UpdateDevice_WritesTheParametersAndLogsThem()
        Dim F As F1 = Started()
        OnUI(Sub() F04.DevPutBut.PerformClick())
        Assert.True(Wait(Function() F.InfoBoxZC.Text.Contains("Device Parameter update successful"), 15))
        ' The log line gives the serial number, then the model, then the 16 parameter bytes
        ' DevData(6) to DevData(21) in hex.
        Assert.Equal("""00012345"",""20310500"",""01|2C|00|C8|00|00|E0|FF|60|00|00|00|29|00|00|00|""",
                     IO.File.ReadAllLines(IO.Path.Combine(Dir, "ZCwave.dat")).Last())
        ' A failing last write, that of the model block, is shown as a failure.
        OnUI(Sub() Action_Main(F.ComX, 224, False))
        Assert.Equal(RERR1, OnUI(Function() F.InfoBoxZC.Text.Trim()))
        ' Read back from the controller.
        OnUI(Sub() Array.Clear(DevData, 6, 16))
        OnUI(Sub() F.MnFile_1.PerformClick())
        Assert.True(Wait(Function() F04.Visible And Not SendBusy(), 10))
        Assert.Equal({"510 Seconds", "42 milliSeconds", "Bits: 11100000"}, OnUI(Function() {F04.ParmTxt2.Text, F04.ParmTxt3.Text, F04.ParmLbl6.Text}))
        Assert.True(OnUI(Function() F04.Freq5.Checked))
    End Sub

    <Fact>
    Public Sub Job11_ControlInfo_ReadsRevisionTemperatureAndVoltage()
        Dim F As F1 = Started()
        OnUI(Sub()
                 ' Hidden first so that the wait sees the menu show the box again.
                 F03.Visible = False
                 F.MnHelp_2.PerformClick()
             End Sub)
        Assert.True(Wait(Function() F03.Visible And Not SendBusy(), 10))
        ' Control info has no file name, so the name field stays empty.
        Assert.Equal({"", "12.05", "35c  (0x64)", "120vAC"}, OnUI(Function() {F03.DevData_0.Text, F03.DevData_3.Text, F03.DevData_4.Text, F03.DevData_5.Text}))
        Assert.True(OnUI(Function() F03.DevCmd_2.Visible And Not F03.DevCmd_0.Visible))
        OnUI(Sub() F03.DevData_4.Text = "")
        Raise(F03.DevCmd_2, "OnClick", EventArgs.Empty)
        Assert.True(Wait(Function() F03.DevData_4.Text <> "" And Not SendBusy(), 10), OnUI(Function() F.InfoBoxZC.Text))
        Assert.Equal("35c  (0x64)", OnUI(Function() F03.DevData_4.Text))
    End Sub

    <Fact>
    Public Sub Job12_AutoUpload_ZeroByteDownloadsAndSavesUnasked()
        Dim F As F1 = Started()
        OnUI(Sub() F.MnFile_4.PerformClick())
        Assert.True(Wait(Function() F.MnFile_4.Checked And F.Dauto.Visible, 5))
        ' A second click turns automatic upload off again, and a third turns it back on for the
        ' check below.
        OnUI(Sub() F.MnFile_4.PerformClick())
        Assert.True(Wait(Function() Not F.MnFile_4.Checked And Not F.Dauto.Visible, 5))
        OnUI(Sub() F.MnFile_4.PerformClick())
        OnUI(Sub() F03.Visible = False)
        ' One second back, to allow for the coarse timestamp on the file.
        Dim Since As Date = Now.AddSeconds(-1)
        Assert.False(OnUI(Function() Alt_Recv(0, 0, 0)))
        ' The download starts at once and disables the button while it runs.
        Assert.False(OnUI(Function() F.CtlBut_0.Enabled))
        Assert.True(Wait(Function() SendBusy(), 10))
        Assert.True(Wait(Function() Not SendBusy() And CurFile <> "", 150))
        Assert.True(IO.File.GetLastWriteTime(IO.Path.Combine(Data, CurFile)) >= Since)
        ' An unasked save leaves the device-data box hidden, and automatic upload stays on.
        Assert.False(OnUI(Function() F03.Visible))
        Assert.True(OnUI(Function() F.MnFile_4.Checked))
    End Sub

    <Fact>
    Public Sub Job13_About_ShowsTitleAndVersion()
        Dim F As F1 = Started()
        OnUI(Sub() F.MnHelp_1.PerformClick())
        ' F2 takes the version from the main title, starting at "rev".
        Assert.Equal({MTITLE, "rev 1.1.15"}, OnUI(Function() {ZCwave.My.MyProject.Forms.F2.AboutLbl_0.Text, ZCwave.My.MyProject.Forms.F2.AboutLbl_1.Text}))
        Assert.True(OnUI(Function() ZCwave.My.MyProject.Forms.F2.Visible))
    End Sub

    <Fact>
    Public Sub Job14_Quit_SavesSettingsAndEnds()
        Dim F As F1 = Started()
        ' Deleted so that any settings found afterwards must have been written by quitting.
        IO.File.Delete(IO.Path.Combine(Dir, "ZCwave.ini"))
        OnUI(Sub() F.MnFile_6.PerformClick())
        ' Ended waits for the program's thread to finish; the orderer runs this test last, since
        ' it ends the program.
        Assert.True(Ended(10))
        Assert.Contains("PORT" & vbTab & "= 3,""38400""", IO.File.ReadAllText(IO.Path.Combine(Dir, "ZCwave.ini")))
    End Sub
End Class
