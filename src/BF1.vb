' Shared helpers for a Windows Forms program: a field-by-field reader for comma and
' quote-delimited text files, hex and binary conversions, a nested busy cursor, an error log and
' an open/save dialog wrapper. OpenFN creates a ParseINI record that is passed ByRef, LineGet
' loads each line and resets InpPos, and LineStr, LineVal, LineHex, GetHex and LineRadix take
' fields left to right by moving InpPos. On a failure ErrorExit shows the record's label, line and
' error, closes the reader and calls F1.Close. File_Box reads its settings from a '|'-separated
' string through the Xtract functions.
Option Strict On
Option Explicit On
Imports System.IO



Module BF1
    ''' <summary>
    ''' Input and output of File_Box: Params holds title|flag number|default extension|filter, and
    ''' File and Path come back as the chosen file and its folder.
    ''' </summary>
    Public Structure FileBoxData
        Public Ftype As Integer
        Public Params As String
        Public File As String
        Public Path As String
    End Structure
    Public Structure Xtractdata
        Public Xpos As Integer
        Public Xstr As String
    End Structure

    ''' <summary>
    ''' InpPos is the 1-based read position in InpStr; InpRef labels the item being parsed and
    ''' InpNxt holds the error text that ErrorExit shows.
    ''' </summary>
    Public Structure ParseINI
        Public FN As System.IO.StreamReader
        Public LineNum As Integer
        Public InpPos As Integer
        Public InpRef As String
        Public InpStr As String
        Public InpNxt As String
        Public FileName As String
    End Structure

    Public IconName As String
    Public MasterName As String
    Public MasterPath As String
    Private Zbox As String
    Public Net_Sucks As Boolean
    ''' <summary>
    ''' Count of ShowBusy(True) calls not yet matched by a False; MouseL is the cursor to restore
    ''' when the count returns to 0.
    ''' </summary>
    Public MouseB As Integer
    Public MouseL As System.Windows.Forms.Cursor
    Public Const fbOPEN As Integer = 1
    Public Const fbSAVE As Integer = 2
    Public Const MBYESNO As MsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground, MsgBoxStyle)
    Public Const BSLASH As String = "\"
    Public Const SBAR As String = "|"
    Public Const SP1 As String = " "
    Public Const SP2 As String = "  "
    Public Const SP3 As String = "   "
    Public Const DOT As String = "."
    Public Const DQ As String = """"
    Public Const COMMA As String = ","
    Public Const xNULL As String = ""


#Region "Numeric Functions"
    Private iWork1, iWork2, iWork3 As Integer

    ''' <summary>
    ''' Reads two digits at L1 without moving InpPos; the leading 0 makes an empty read give 0, and
    ''' the trailing &amp; keeps the value a Long, so "1F" gives 31.
    ''' </summary>
    Public Function AHconv(ByRef P1 As ParseINI, ByVal L1 As Integer) As Integer
        'convert 2-digit hex to integer
        AHconv = CInt(Val("&H0" & Mid(P1.InpStr, L1, 2) & "&"))
    End Function

    ''' <summary>
    ''' An Err.Number of 1 shows a blank error line instead of the number and text.
    ''' </summary>
    Public Sub ErrorExit(ByRef P1 As ParseINI)
        'load/save failed mid-stream, so show error and exit
        Zbox = "  " & vbCrLf & "  "

        Cursor.Current = Cursors.Default
        If Err.Number = 1 Then
            P1.InpNxt = SP2
        Else
            P1.InpNxt = Str(Err.Number) & SP2 & Err.Description
        End If
        MsgBox("  Loading Error  " & Zbox & P1.InpRef & Zbox & P1.InpStr & Zbox & Zbox & P1.InpNxt & Zbox & P1.FileName & Zbox, MsgBoxStyle.SystemModal)

        If P1.FN IsNot Nothing Then
            P1.FN.Close()
        End If
        F1.Close()
    End Sub
    ''' <summary>
    ''' The file name is IconName with "log" appended directly; a failure to open or write is
    ''' ignored, and the writer is closed whenever it was opened.
    ''' </summary>
    Public Sub ErrorLog(ByVal S1 As String)
        'log errors to file
        Dim datout As StreamWriter = Nothing
        Try
            datout = My.Computer.FileSystem.OpenTextFileWriter(IconName & "log", True, System.Text.Encoding.ASCII)
            datout.WriteLine(Format(Now, "MM/dd/yyyy HH:mm:ss ") & S1)
        Catch ex As Exception
        End Try
        If datout IsNot Nothing Then datout.Close()
    End Sub


    ''' <summary>
    ''' A field that is blank after Trim reaches LineRadix as empty, so LineRadix then reads the
    ''' following field.
    ''' </summary>
    Public Function GetHex(ByRef P1 As ParseINI) As Integer
        'convert trimmed input to hexadecimal value, using getline to get new line
        GetHex = LineRadix(P1, Trim(LineStr(P1)))
    End Function

    ''' <summary>
    ''' Must run before any field parsing, because OpenFN leaves InpPos at 0. At end of file, or once
    ''' ErrorExit has closed the reader, it returns False, sets InpStr to Nothing and still advances
    ''' LineNum.
    ''' </summary>
    Public Function LineGet(ByRef P1 As ParseINI) As Boolean
        'read file until new line is present
        P1.LineNum = P1.LineNum + 1
        P1.InpPos = 1
        P1.InpStr = If(P1.FN.BaseStream Is Nothing, Nothing, P1.FN.ReadLine)
        Return P1.InpStr IsNot Nothing
    End Function

    ''' <summary>
    ''' Reads four uppercase hex digits and skips one separator, so "1A2F," gives 6703; a lowercase
    ''' letter or a line that ends early returns -9999 and leaves InpPos on that character.
    ''' </summary>
    Public Function LineHex(ByRef P1 As ParseINI) As Integer
        'convert four digit hex to integer
        iWork2 = 0
        For iWork1 = 1 To 4
            iWork3 = CvalB(P1.InpStr, P1.InpPos) - Asc("0")
            If iWork3 > 9 Then
                iWork3 = iWork3 - 7
            End If
            If iWork3 >= 0 And iWork3 < 16 And iWork2 < 4096 Then
                iWork2 = iWork2 * 16 + iWork3
            Else
                Return -9999
            End If
            P1.InpPos = P1.InpPos + 1
        Next
        P1.InpPos = P1.InpPos + 1
        Return iWork2
    End Function


    ''' <summary>
    ''' A leading B means binary and H means hex; anything else goes through Val, so "12abc" gives
    ''' 12. An empty S2 takes the next field from the line.
    ''' </summary>
    Public Function LineRadix(ByRef P1 As ParseINI, ByVal S2 As String) As Integer
        'convert input to appropriate value based on radix code (B, H, or none)
        Dim S1, Zdat As String
        Dim I1, I2, I3 As Integer

        Zdat = New String("0"c, 32)
        S1 = S2
        If S1 = xNULL Then
            S1 = LineStr(P1)
        End If

        ' And 95 clears the lowercase bit, so "b" and "h" also count as radix letters. The space
        ' added lets an empty field read as 0.
        I1 = Asc(S1 & SP1) And 95
        If I1 = AscW("B"c) Or I1 = AscW("H"c) Then
            ' I3 is the number of digits after the radix letter, because S1 normally holds one
            ' field with no comma.
            I3 = InStr(S1 & COMMA, COMMA) - 2
            If I1 = AscW("B"c) Then
                ' Pads to 32 characters, then writes each group of four bits as a hex digit at
                ' positions 2 to 9, always behind the read position. Any character but '1', the B
                ' included, counts as 0, so "B101" becomes 00000005 and gives 5.
                S1 = Strings.Right(Zdat & S1, 32)
                I2 = 1
                For I1 = 2 To 9
                    LineRadix = 0
                    For I3 = 1 To 4
                        LineRadix = LineRadix + LineRadix
                        If CvalB(S1, I2) = AscW("1"c) Then
                            LineRadix = LineRadix + 1
                        End If
                        I2 = I2 + 1
                    Next
                    Mid(S1, I1) = Hex(LineRadix)
                Next
                I3 = 8
            End If
            ' Skips the radix letter and keeps at most the last eight digits: "H1F" reads "1F",
            ' and nine digits drop the first one.
            I1 = I3 - 6
            If I1 < 2 Then I1 = 2
            LineRadix = CInt(Val("&H0" & Mid(S1, I1, I3) & "&"))
        Else
            LineRadix = CInt(Val(S1))
        End If
    End Function

    ''' <summary>
    ''' InpRef reads "Invalid String" during the call so that ErrorExit shows that label; the
    ''' caller's label is put back afterwards.
    ''' </summary>
    Public Function LineStr(ByRef P1 As ParseINI) As String
        'get a quote-delimited (or comma-delimited) string from input
        Dim I1 As Integer
        Dim I2 As Integer
        Dim Z4 As String
        Dim Zinp As String
        Zinp = P1.InpRef
        P1.InpRef = "Invalid String"
        ' The quote search runs to the end of the line, so an unquoted field is read as quoted if
        ' a later field has a quote.
        I1 = InStr(P1.InpPos, P1.InpStr, DQ) + 1
        If I1 = 1 Then
            'no quote marks, so fall back on comma marks
            I1 = P1.InpPos
            ' The added comma ends the last field at the line end. Once LineVal has set InpPos to
            ' 200, a shorter line gives a negative length here.
            I2 = InStr(I1, P1.InpStr & COMMA, COMMA) - I1
        Else
            'gotta close the quotes
            I2 = InStr(I1, P1.InpStr, DQ) - I1
        End If
        ' A missing closing quote leaves I2 negative: the error is shown and the field is empty.
        If I2 < 0 Then ErrorExit(P1) : Return xNULL
        Z4 = Mid(P1.InpStr, I1, I2)
        P1.InpPos = I1 + I2
        ' Called only to move InpPos past the next comma, and its value is dropped: for "abc" in
        ' quotes followed by ",5", the field is abc and InpPos ends on the 5.
        I1 = LineVal(P1)
        P1.InpRef = Zinp
        Return Z4
    End Function

    Public Function LineVal(ByRef P1 As ParseINI) As Integer
        'get a number from the input line
        Dim J5 As Integer
        ' Val stops at the comma, so "12,7" gives 12; past the line end Mid gives "" and the value
        ' is 0.
        J5 = CInt(Val(Mid(P1.InpStr, P1.InpPos)))
        P1.InpPos = InStr(P1.InpPos, P1.InpStr, COMMA) + 1
        ' 200 marks that no comma is left, so later fields read as 0 here or fail in LineStr.
        If P1.InpPos = 1 Then P1.InpPos = 200
        Return J5
    End Function

    ''' <summary>
    ''' If the open fails, a message and ErrorExit follow, and the record is still returned with FN
    ''' set to Nothing.
    ''' </summary>
    Public Function OpenFN(ByVal InFile As String) As ParseINI
        'open an ini-type file
        Dim P1 As New ParseINI
        P1.FN = Nothing
        P1.LineNum = 0
        P1.InpPos = 0
        P1.InpRef = ""
        P1.InpStr = ""
        P1.InpNxt = ""
        P1.FileName = InFile

        P1.LineNum = 0
        Try
            P1.FN = My.Computer.FileSystem.OpenTextFileReader(InFile, System.Text.Encoding.ASCII)
        Catch ex As Exception
            MessageBox.Show("NETsucks. Original error: " & ex.Message)
            ErrorExit(P1)
        End Try
        Return P1
    End Function


#End Region

#Region "String Functions"

    Public Sub Sleep(ByVal dwMilliseconds As Integer)
        System.Threading.Thread.Sleep(dwMilliseconds)
    End Sub


    ''' <summary>
    ''' True, True, False keeps the wait cursor, and a second False restores the cursor saved when
    ''' the count left 0; a False at 0 changes nothing.
    ''' </summary>
    Public Sub ShowBusy(ByVal B1 As Boolean)
        'manage busy/not-busy cursor
        If MouseB = 0 Then
            MouseL = System.Windows.Forms.Cursor.Current
        End If
        MouseB = MouseB + CInt(IIf(B1, 1, -1))
        If MouseB <= 0 Then
            MouseB = 0
            System.Windows.Forms.Cursor.Current = MouseL
        Else
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        End If
    End Sub

    ''' <summary>
    ''' Negative values print as two's complement, so -1 gives HFFFFFFFF.
    ''' </summary>
    Public Function WriteHex(ByVal L1 As Integer) As String
        'writes value as hex string (for bug testing)
        WriteHex = "H" & Strings.Right("00000000" & Hex(L1), 8)
    End Function
#End Region

#Region "Character and Byte Functions"

    ''' <summary>
    ''' Puts the high byte first: 4660 (&amp;H1234) gives Chr(18) &amp; Chr(52).
    ''' </summary>
    Public Function Cstr2(ByVal L1 As Integer) As String
        'convert integer to 2-byte string
        Cstr2 = Chr(L1 \ 256) & Chr(L1 And 255)
    End Function

    ''' <summary>
    ''' A position past the end beeps and gives 0, which LineHex rejects as a digit.
    ''' </summary>
    Public Function CvalB(ByVal S1 As String, ByVal L1 As Integer) As Integer
        'convert byte into integer
        If L1 > Len(S1) Then
            Beep()
            Return 0
        End If
        Return Asc(Mid(S1, L1, 1))
    End Function

    ''' <summary>
    ''' Only the low two digits are kept, so 511 gives FF.
    ''' </summary>
    Public Function Hex8(ByVal L1 As Integer) As String
        'convert integer to 2-digit uppercase hex string
        Hex8 = Strings.Right("00" & Hex(L1), 2)
    End Function
    Public Function Hex16(ByVal L1 As Integer) As String
        'convert integer to 4-digit uppercase hex string
        Hex16 = Strings.Right("0000" & Hex(L1), 4)
    End Function
    ''' <summary>
    ''' 74565 (&amp;H12345) gives 0123.45: the bits above the low byte, then a dot, then the low
    ''' byte.
    ''' </summary>
    Public Function Hex24(ByVal L1 As Integer) As String
        'convert integer to 6-digit uppercase hex string
        Hex24 = Hex16(L1 \ 256) & DOT & Hex8(L1)
    End Function

#End Region

#Region "File Functions"

    ''' <summary>
    ''' Returns False on cancel or on a dialog error; an Ftype other than fbOPEN or fbSAVE shows no
    ''' dialog and returns True.
    ''' </summary>
    Public Function File_Box(ByRef A1 As FileBoxData) As Boolean
        'Publish OpenBox and SaveBox functionality
        Dim B1 As String = xNULL, B2 As String = xNULL, B3 As String = xNULL, F1 As String = xNULL, F2 As String = xNULL
        Dim I1 As Integer
        Dim I2 As Integer
        Dim Xopen As OpenFileDialog
        Dim Xsave As SaveFileDialog
        Dim Xok As Boolean
        Dim X1 As Xtractdata

        Xopen = New OpenFileDialog
        Xsave = New SaveFileDialog
        Xok = True
        If A1.Ftype <= fbSAVE Then
            Try
                B1 = A1.File
                B2 = My.Computer.FileSystem.GetName(B1)
                B3 = GetPath(B1)
                If B3 = xNULL And A1.Path <> xNULL Then
                    B3 = A1.Path
                End If
            Catch ex As Exception
            End Try
            X1 = XtractLoad(A1.Params)
            With X1
                B1 = XtractNext(X1)
                I1 = CInt(XtractNext(X1))
                F2 = XtractNext(X1)
                ' The filter is the text after the third field, less its final character.
                I2 = Len(.Xstr) - .Xpos
                F1 = Mid(.Xstr, .Xpos, I2)
            End With
        End If
        Select Case A1.Ftype
            Case fbOPEN
                With Xopen
                    .AddExtension = True
                    .AutoUpgradeEnabled = False
                    ' Flag bits: &H1000 means the file must exist, &H800 the path must exist, &H20
                    ' links are not resolved, &H200 multiselect, &H1 read-only ticked, &H10 help
                    ' button, and &H4 hides the read-only box.
                    .CheckFileExists = (I1 And &H1000) > 0
                    .CheckPathExists = (I1 And &H800) > 0
                    .DefaultExt = F2
                    .DereferenceLinks = (I1 And &H20) = 0
                    .FileName = B2
                    .Filter = F1
                    .FilterIndex = 1
                    .InitialDirectory = B3
                    .Multiselect = (I1 And &H200) > 0
                    .ReadOnlyChecked = (I1 And &H1) > 0
                    .RestoreDirectory = True
                    .ShowHelp = (I1 And &H10) > 0
                    .ShowReadOnly = (I1 And &H4) = 0
                    .SupportMultiDottedExtensions = False
                    .Title = B1
                    .ValidateNames = True
                End With
                Try
                    Xok = Xopen.ShowDialog() = DialogResult.OK
                    If Xok Then
                        A1.File = Xopen.FileName
                    End If
                Catch ex As Exception
                    MessageBox.Show("Cannot read file from disk. Original error: " & ex.Message)
                    ' An Ftype of 0 tells the caller that the dialog failed rather than was
                    ' cancelled.
                    A1.Ftype = 0
                    Xok = False
                End Try
            Case fbSAVE
                ' The same title serves both dialogs, with its first "Open" changed to "Save".
                I2 = InStr(B1, "Open")
                If I2 > 0 Then Mid(B1, I2, 4) = "Save"
                With Xsave
                    .AddExtension = True
                    .AutoUpgradeEnabled = False
                    .CheckFileExists = (I1 And &H1000) > 0
                    .CheckPathExists = (I1 And &H800) > 0
                    .DefaultExt = F2
                    .DereferenceLinks = (I1 And &H20) = 0
                    .FileName = A1.File
                    .Filter = F1
                    .FilterIndex = 1
                    .InitialDirectory = A1.Path
                    .RestoreDirectory = True
                    .ShowHelp = (I1 And &H10) > 0
                    .SupportMultiDottedExtensions = False
                    .Title = B1
                    .ValidateNames = True
                End With
                Try
                    Xok = Xsave.ShowDialog() = DialogResult.OK
                    If Xok Then
                        A1.File = Xsave.FileName
                    End If
                Catch ex As Exception
                    MessageBox.Show("Cannot read file from disk. Original error: " & ex.Message)
                    A1.Ftype = 0
                    Xok = False
                End Try
        End Select
        If Xok Then
            Try
                B1 = GetPath(A1.File)
                ' An empty parent folder leaves the previous Path in place.
                If B1 <> xNULL Then
                    A1.Path = B1
                End If
            Catch ex As Exception
            End Try
        End If
        Return Xok
    End Function

    Public Function GetPath(ByRef S1 As String) As String
        GetPath = xNULL
        If S1 IsNot Nothing And S1 <> xNULL Then
            GetPath = My.Computer.FileSystem.GetParentPath(S1)
        End If
    End Function

#End Region

#Region "Xstring functions"

    Public Function XdumpS(ByVal S1 As String) As String
        'dump string to stream
        Dim L1 As Integer
        Dim L2 As Integer
        Dim S2 As String
        L2 = Len(S1)
        S2 = ""
        For L1 = 1 To L2
            S2 = S2 & Hex8(CvalB(S1, L1)) & " "
        Next
        Return S2
    End Function

    Public Function XdumpB(ByVal C1() As Byte) As String
        'dump byte array to stream
        Dim L1 As Integer
        Dim L2 As Integer
        Dim S2 As String
        ' C1(0) holds the count and is not itself dumped: {2, 10, 255} gives "0A FF ".
        L2 = C1(0)
        S2 = ""
        For L1 = 1 To L2
            S2 = S2 & Hex8(C1(L1)) & " "
        Next
        Return S2
    End Function

    Public Function XtractLoad(ByVal S1 As String) As Xtractdata
        Dim X1 As New Xtractdata
        X1.Xstr = S1
        X1.Xpos = 1
        Return X1
    End Function

    ''' <summary>
    ''' Returns the text up to the next '|', so "a||b" yields "a" and then an empty field. With no
    ''' bar left, or with Xpos on the last character, it returns "" and Xpos does not move.
    ''' </summary>
    Public Function XtractNext(ByRef Z1 As Xtractdata) As String
        'get next field
        Dim I As Integer
        XtractNext = xNULL
        With Z1
            If .Xpos < Len(.Xstr) Then
                I = InStr(.Xpos, .Xstr, SBAR)
                If I >= .Xpos Then
                    XtractNext = Mid(.Xstr, .Xpos, I - .Xpos)
                    .Xpos = I + 1
                End If
            End If
        End With
    End Function

    ''' <summary>
    ''' Val reads the field's leading digits, so an empty or non-numeric field gives 0.
    ''' </summary>
    Public Function XtractVal(ByRef Z1 As Xtractdata) As Integer
        'get next field as value
        XtractVal = CInt(Val(XtractNext(Z1) & SP1))
    End Function
#End Region


End Module
