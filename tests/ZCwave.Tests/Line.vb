' A serial line of the test's own: socat joins two ptys, the test writes a frame at the far end,
' and ZCwave's Serial_Receive reads it from a port opened on the near end.
Imports ZCwave.Tests.Program

Friend Class Line
    Implements IDisposable

    Private ReadOnly Bridge As Process
    Private ReadOnly Near As IO.Ports.SerialPort
    Private ReadOnly Far As IO.FileStream

    Public Sub New()
        Dim N As String = IO.Path.Combine(Dir, "ttyNear"), F As String = IO.Path.Combine(Dir, "ttyFar")
        IO.File.Delete(N) : IO.File.Delete(F)
        Bridge = Process.Start("socat", String.Format("pty,raw,echo=0,link={0} pty,raw,echo=0,link={1}", N, F))
        Assert.True(Wait(Function() IO.File.Exists(N) And IO.File.Exists(F), 5, False))
        Near = New IO.Ports.SerialPort(N)
        Near.Open()
        Far = New IO.FileStream(F, IO.FileMode.Open, IO.FileAccess.Write)
    End Sub

    ''' <summary>
    ''' Sends a reply to a pending request for step 299 (which clears the message box when its
    ''' request succeeded) and tells what became of it.
    ''' </summary>
    Public Function Reply(ParamArray Frame() As Byte) As String
        Far.Write(Frame, 0, Frame.Length)
        Far.Flush()
        Assert.True(Wait(Function() Near.BytesToRead = Frame.Length, 5, False))
        Return OnUI(Function()
                        InfoMsg("waiting")
                        Snd.Action = 299 : Snd.RecLen = 6 : Snd.RecPtr = 0 : Snd.Retry = 0 : Snd.AltPak = False
                        Serial_Receive(Near)
                        Dim Result As String = If(Snd.Action > 0, "waiting", If(ZCB1.F01.InfoBoxZC.Visible, "timed out", "taken"))
                        Snd.Action = 0 : Snd.RecLen = 6 : Snd.RecPtr = 0
                        Return Result
                    End Function)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Near.Close()
        Far.Close()
        Bridge.Kill()
    End Sub
End Class
