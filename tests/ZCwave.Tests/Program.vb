' Runs ZCwave as its start does (My.Application.Run on one thread that owns the forms), beside the
' controller stand-in that stubs/start joins to COM3, and lets the tests work on that thread.
Imports System.Reflection
Imports System.Threading

<Assembly: TestCaseOrderer("ZCwave.Tests.Program", "ZCwave.Tests")>

Friend Class Program
    Implements Xunit.Sdk.ITestCaseOrderer

    Private Shared UI As Thread
    Public Shared ReadOnly Dir As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>
    ''' Tests run by name, and quitting ends the program, so that test runs last.
    ''' </summary>
    Public Function OrderTestCases(Of T As Xunit.Abstractions.ITestCase)(Cases As IEnumerable(Of T)) As IEnumerable(Of T) Implements Xunit.Sdk.ITestCaseOrderer.OrderTestCases
        Return Cases.OrderBy(Function(c) c.TestMethod.Method.Name.Contains("Quit")).ThenBy(Function(c) c.TestMethod.Method.Name)
    End Function

    ''' <summary>
    ''' Starts the program once, from a folder without ZCwave.dat or Data, whose ZCwave.ini holds a
    ''' setting and a line the program does not know.
    ''' </summary>
    Public Shared Function Started() As F1
        If UI Is Nothing Then
            IO.File.Delete(IO.Path.Combine(Dir, "ZCwave.dat"))
            IO.File.WriteAllText(IO.Path.Combine(Dir, "ZCwave.ini"), "ANIMATE" & vbTab & "= 100" & vbCrLf & "BOGUS" & vbTab & "= 1" & vbCrLf)
            If IO.Directory.Exists(IO.Path.Combine(Dir, "Data")) Then IO.Directory.Delete(IO.Path.Combine(Dir, "Data"), True)
            UI = New Thread(Sub() ZCwave.My.MyProject.Application.Run(New String() {}))
            UI.SetApartmentState(ApartmentState.STA)
            UI.IsBackground = True
            UI.Start()
            Assert.True(Wait(Function() ZCB1.F01 IsNot Nothing AndAlso ZCB1.F01.IsHandleCreated, 20, False))
            ' Loading ends with the identification request; the rest of the start runs from it.
            Assert.True(Wait(Function() ZCB1.F01.CtlBut_0.Enabled And StatLbl(0) <> "" And Not SendBusy(), 20))
        End If
        Return ZCB1.F01
    End Function

    Public Shared Function Ended(Seconds As Integer) As Boolean
        Return UI.Join(Seconds * 1000)
    End Function

    Public Shared Function OnUI(Of T)(F As Func(Of T)) As T
        Return CType(ZCB1.F01.Invoke(F), T)
    End Function

    Public Shared Sub OnUI(A As Action)
        ZCB1.F01.Invoke(A)
    End Sub

    ''' <summary>
    ''' Polls a condition on the program's thread until it holds or the time is up.
    ''' </summary>
    Public Shared Function Wait(Cond As Func(Of Boolean), Seconds As Integer, Optional Invoked As Boolean = True) As Boolean
        Dim Until As Date = Now.AddSeconds(Seconds)
        Do
            If If(Invoked, OnUI(Cond), Cond()) Then Return True
            Thread.Sleep(100)
        Loop While Now < Until
        Return False
    End Function

    ''' <summary>
    ''' Raises a control's protected event method, as a key press or mouse release would.
    ''' </summary>
    Public Shared Sub Raise(C As Control, Name As String, e As EventArgs)
        OnUI(Sub() GetType(Control).GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(C, {e}))
    End Sub

    ''' <summary>
    ''' Clicks a menu item whose work opens a file dialog, types the file's name there and presses
    ''' Open.
    ''' </summary>
    Public Shared Sub OpenWith(Item As ToolStripMenuItem, File As String)
        ZCB1.F01.BeginInvoke(New Action(Sub() Item.PerformClick()))
        Dim Dialog As Form = Modal()
        OnUI(Sub()
                 Dim All As New List(Of Control) From {Dialog}
                 For I As Integer = 0 To Integer.MaxValue
                     If I >= All.Count Then Exit For
                     All.AddRange(All(I).Controls.Cast(Of Control))
                 Next
                 All.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) And c.DropDownStyle = ComboBoxStyle.DropDown).Text = File
                 All.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
             End Sub)
    End Sub

    ''' <summary>
    ''' Waits for a modal form (a file dialog or a message box), on whichever thread it runs.
    ''' </summary>
    Public Shared Function Modal() As Form
        Dim Dialog As Form = Nothing
        Assert.True(Wait(Function()
                             Dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal)
                             Return Dialog IsNot Nothing
                         End Function, 10, False))
        Return Dialog
    End Function

    Public Shared Sub LeftClick(B As Button)
        Raise(B, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
    End Sub
End Class
