' The window as the program makes it, shown over the shipped TroubleCodes.dtc (43 rows, B0001 to
' U0121) beside the program. The tests share the module's browse position, so they stay in this
' one class, which xunit runs one test at a time.
Public Class DTCeXPTests

    ''' <summary>
    ''' Form.Show raises the form's Load event, so the table is read and the labels are filled
    ''' before any test asserts on them; constructing the form alone would not do that.
    ''' </summary>
    Private Shared Function Shown() As DTCeXP
        Dim f As New DTCeXP
        f.Show()
        Return f
    End Function

    Private Shared Sub Search(ByVal f As DTCeXP, ByVal Code As String)
        f.dtc.Text = Code
        ' Typing into the code box and then calling PerformClick on Button1 raises the same Click
        ' handler a user's click would, so each search goes through the program's own path.
        f.Button1.PerformClick()
    End Sub

    Private Shared Sub Wheel(ByVal f As DTCeXP, ByVal Delta As Integer)
        ' OnMouseWheel is protected on Control, so it is invoked through reflection on the dtc
        ' box. The delta counts 120 per notch, so -240 is two notches down.
        GetType(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(f.dtc, New Object() {New MouseEventArgs(MouseButtons.None, 0, 0, 0, Delta)})
    End Sub

    <Fact> Public Sub StartShowsTheTable()
        Using f As DTCeXP = Shown()
            Assert.Equal("Insert DTC here..", f.dtc.Text)
            Assert.Equal("Welcome!", f.desc.Text)
            Assert.Equal("43 DTC in database.", f.dtcsum.Text)
            Assert.Equal(43, f.dtc.AutoCompleteCustomSource.Count)
            Assert.True(f.dtc.AutoCompleteCustomSource.Contains("P0301"))
        End Using
    End Sub

    <Fact> Public Sub SearchShowsStructureAndDescriptionThenBrowsesOn()
        Using f As DTCeXP = Shown()
            Search(f, "P0301")
            ' The structure text is the code followed by three indented levels: the system, then
            ' generic or manufacturer, then the subsystem.
            Assert.Equal("P0301" & vbCrLf & "Powertrain" & vbCrLf & "  '-Generic" & vbCrLf & "     '-Ignition or Misfire", f.codesynt.Text)
            Assert.Equal("Cylinder 1 Misfire Detected", f.desc.Text)
            f.Button3.PerformClick()
            Assert.Equal("P0302", f.dtc.Text)
            Assert.Equal("Cylinder 2 Misfire Detected", f.desc.Text)
            Search(f, "P0606")
            Assert.EndsWith("'-Computer and Output Circuits", f.codesynt.Text)
        End Using
    End Sub

    <Fact> Public Sub SearchAnswersMistakes()
        Using f As DTCeXP = Shown()
            Search(f, "")
            Assert.Equal("Please insert DTC here..", f.dtc.Text)
            Assert.Equal("Insert the code before please..", f.desc.Text)
            Search(f, "P030")
            Assert.Equal("DTC syntax error!", f.codesynt.Text)
            Assert.Equal("", f.desc.Text)
            ' A code not in the table leaves the browse position at the last code found.
            Search(f, "P0420")
            ' U1999 is not in the table, but the structure is still built from its characters, so
            ' the description stays empty.
            Search(f, "U1999")
            Assert.Equal("U1999" & vbCrLf & "Network" & vbCrLf & "  '-Enhanced (manufacturer specific)" & vbCrLf & "     '-SAE Reserved", f.codesynt.Text)
            Assert.Equal("", f.desc.Text)
            ' Next steps from P0420, one row past the last code found, and so lands on P0430.
            f.Button3.PerformClick()
            Assert.Equal("P0430", f.dtc.Text)
        End Using
    End Sub

    <Fact> Public Sub BrowseShowsEachRowAndStopsAtTheFirst()
        Using f As DTCeXP = Shown()
            Search(f, "B0001")
            ' Previous at row 0 stays on B0001, so the index shown is still 0.
            f.Button2.PerformClick()
            Assert.Equal("DTC(0) B0001", f.dtcsum2.Text)
            f.Button3.PerformClick()
            Assert.Equal("C0035", f.dtc.Text)
            Assert.StartsWith("C0035" & vbCrLf & "Chassis", f.codesynt.Text)
            Assert.Equal("Left Front Wheel Speed Sensor Circuit", f.desc.Text)
            Assert.Equal("DTC(1) C0035", f.dtcsum2.Text)
        End Using
    End Sub

    <Fact> Public Sub BrowseStopsAtTheLastRow()
        Using f As DTCeXP = Shown()
            Search(f, "U0121")
            ' Next at the last row stays on row 42 of the 43 rows (0 to 42).
            f.Button3.PerformClick()
            Assert.Equal("DTC(42) U0121", f.dtcsum2.Text)
            f.Button2.PerformClick()
            Assert.Equal("DTC(41) U0101", f.dtcsum2.Text)
            Assert.Equal("Lost Communication With TCM", f.desc.Text)
        End Using
    End Sub

    <Fact> Public Sub MouseWheelStepsRowsWithinTheTable()
        Using f As DTCeXP = Shown()
            Search(f, "U0121")
            ' From row 42, -240 steps back two rows to 40. Then 1200 would be ten rows forward,
            ' but the position stops at 42. Then -12000 would be a hundred rows back, and it stops
            ' at 0.
            Wheel(f, -240)
            Assert.Equal("DTC(40) U0100", f.dtcsum2.Text)
            Assert.Equal("Lost Communication With ECM/PCM ""A""", f.desc.Text)
            Wheel(f, 1200)
            Assert.Equal("DTC(42) U0121", f.dtcsum2.Text)
            Wheel(f, -12000)
            Assert.Equal("DTC(0) B0001", f.dtcsum2.Text)
        End Using
    End Sub

    <Fact> Public Sub NoTableFileGivesNoRows()
        Dim Table As String = My.Application.Info.DirectoryPath & "/TroubleCodes.dtc"
        ' The shipped table is moved aside. The Finally block moves it back even when an assertion
        ' fails, because the other tests expect all 43 rows.
        File.Move(Table, Table & ".away")
        Try
            Using f As DTCeXP = Shown()
                Assert.Equal("0 DTC in database.", f.dtcsum.Text)
                Search(f, "P0301")
                Assert.Equal("", f.desc.Text)
            End Using
        Finally
            File.Move(Table & ".away", Table)
        End Try
    End Sub

    <Fact> Public Sub FileEncWritesATableThatDecryptsLineForLine()
        Dim Folder As String = My.Application.Info.DirectoryPath
        Dim Rows As String() = {"Test table", "P0301#Cylinder 1 # misfire", "B0001#Airbag " & ChrW(&HE8), "P0302#after a blank line"}
        ' The first three rows are written, then a blank line, then the last row. Code page 1252
        ' keeps the è as a single byte.
        File.WriteAllLines(Folder & "/plain.txt", Rows.Take(3).Concat({""}).Concat(Rows.Skip(3)), System.Text.Encoding.GetEncoding(1252))
        FileEnc("plain.txt", "test.dtc")
        Dim Lines As String() = File.ReadAllLines(Folder & "/test.dtc")
        ' The decrypted output must be a header line and then exactly the rows, so the blank line
        ' must be dropped.
        Assert.Equal({"#DEC2001 DTC Module"}.Concat(Rows), Lines.Select(Function(Line) DecryptString(Line)))
        ' Every encrypted line must be non-empty printable ASCII.
        Assert.All(Lines, Sub(Line) Assert.Matches("^[ -~]+$", Line))
    End Sub

    <Fact> Public Sub EncryGreetsTheNameFromTheConsole()
        Dim Output As New StringWriter, OldOut As TextWriter = Console.Out, OldIn As TextReader = Console.In
        ' Console input supplies the name that the ENCRY search reads. Both console streams are
        ' restored in Finally so that later tests keep the real console.
        Console.SetIn(New StringReader("Anna" & vbLf))
        Console.SetOut(Output)
        Try
            Using f As DTCeXP = Shown()
                Search(f, "ENCRY")
            End Using
        Finally
            Console.SetOut(OldOut)
            Console.SetIn(OldIn)
        End Try
        Assert.Contains("Ciao Anna, come va?", Output.ToString())
    End Sub
End Class
