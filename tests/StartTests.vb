Imports gcalp.My

Public Class StartTests

    ''' <summary>Makes a new empty folder the current one, with gcalp.ini holding the given lines.</summary>
    Friend Shared Function NewFolder(ByVal ParamArray ini() As String) As String
        ' A GUID in "N" format gives each call its own folder, so tests never share files.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "gcalp-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        ' Changing CurrentDirectory is process-wide and makes every relative "gcalp.ini" path
        ' point into the new folder.
        Environment.CurrentDirectory = dir
        ' Lines are joined with CRLF and no trailing newline, the exact text later asserts compare
        ' against.
        File.WriteAllText("gcalp.ini", String.Join(vbCrLf, ini))
        Return dir
    End Function

    <Fact>
    Public Sub StartReadsTheFiveLinesOfGcalpIniInTrialMode()
        ' The ini holds the calendar address, the holiday address, an empty third line, and then
        ' 12 and 34.
        NewFolder("http://127.0.0.1:8000/calendar.ics", "http://127.0.0.1:8000/holidays.ics", "", "12", "34")
        Using dialogs As New Dialogs, form As New gcalp.Form1
            form.Show()
            Assert.Equal("http://127.0.0.1:8000/calendar.ics", form.TextBox1.Text)
            Assert.Equal("http://127.0.0.1:8000/holidays.ics", form.TextBox2.Text)
            Assert.Equal("12", MyProject.Forms.Form3.TextBox3.Text)
            Assert.Equal("34", MyProject.Forms.Form3.TextBox1.Text)
            ' A predicate match is used because showing the form may capture other dialogs too.
            Assert.Contains(dialogs.Messages, Function(m) m.StartsWith("試用モードで起動します。"))
        End Using
    End Sub

    <Fact>
    Public Sub MemoLinesReachThe45PrintLines()
        Dim memo As gcalp.Form2 = MyProject.Forms.Form2
        memo.memo.Text = String.Join(vbCrLf, Enumerable.Range(1, 47).Select(Function(n) "line" & n))
        memo.yomikomi()
        Assert.Equal("line1", memo.TextBox1.Text)
        Assert.Equal("line2", memo.TextBox2.Text)
        Assert.Equal("line45", memo.TextBox45.Text)
        ' The second pass with a single line checks that text left from the first pass is cleared.
        memo.memo.Text = "only"
        memo.yomikomi()
        Assert.Equal("only", memo.TextBox1.Text)
        Assert.Equal("", memo.TextBox2.Text)
    End Sub

    <Fact>
    Public Sub OffsetsTypedIntoForm3AreSavedByThePrint()
        Dim dir As String = NewFolder("", "", "", "", "")
        File.WriteAllText("empty.ics", "BEGIN:VCALENDAR" & vbCrLf & "END:VCALENDAR" & vbCrLf)
        Using dialogs As New Dialogs, form As New gcalp.Form1
            form.Show()
            form.TextBox1.Text = Path.Combine(dir, "empty.ics")
            ' TextBox3's "15" becomes ox and TextBox1's "-20" becomes oy, so a negative offset is
            ' accepted.
            MyProject.Forms.Form3.TextBox3.Text = "15"
            MyProject.Forms.Form3.TextBox1.Text = "-20"
            form.カレンダーからデータを取り込みA4印刷PToolStripMenuItem.PerformClick()
            Assert.Equal(15, form.ox)
            Assert.Equal(-20, form.oy)
            ' The saved ini keeps the order calendar, holidays, third line, TextBox3, TextBox1.
            Assert.Equal({Path.Combine(dir, "empty.ics"), "", "", "15", "-20"}, File.ReadAllLines("gcalp.ini"))
        End Using
    End Sub
End Class
