Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Globalization
Imports System.Reflection
Imports gcalp.My

Public Class PrintTests

    ''' <summary>
    ''' Each inner array becomes one VEVENT whose lines are joined with CRLF; Ics({"A", "B"}) gives
    ''' BEGIN:VCALENDAR, BEGIN:VEVENT, A, B, END:VEVENT, END:VCALENDAR, each ending in CRLF.
    ''' </summary>
    Private Shared Function Ics(ByVal ParamArray events()() As String) As String
        Return "BEGIN:VCALENDAR" & vbCrLf &
            String.Concat(events.Select(Function(e) "BEGIN:VEVENT" & vbCrLf & String.Join(vbCrLf, e) & vbCrLf & "END:VEVENT" & vbCrLf)) &
            "END:VCALENDAR" & vbCrLf
    End Function

    <Fact>
    Public Sub PrintExpandsRepeatsConvertsTimesMarksHolidaysAndSavesTheIni()
        Dim dir As String = StartTests.NewFolder("", "", "", "", "")
        Using dialogs As New Dialogs, form As New gcalp.Form1
            form.Show()
            ' sunday is the start of the current week with the time dropped, and day(n) formats
            ' sunday + n days as yyyyMMdd, so events land at fixed grid positions whatever day the
            ' test runs.
            Dim sunday As Date = form.FirstDayOfThisWeek(Date.Now).Date
            Dim day As Func(Of Integer, String) = Function(n) sunday.AddDays(n).ToString("yyyyMMdd", CultureInfo.InvariantCulture)
            ' The expectations show UTC times moved nine hours: T050000Z on day 0 becomes 14:00,
            ' and T230000Z on day -1 becomes 08:00 on day 0.
            File.WriteAllText("cal.ics", Ics(
                {"DTSTART:" & day(0) & "T050000Z", "SUMMARY:遅番"},
                {"DTSTART:" & day(0) & "T000000Z", "SUMMARY:早番"},
                {"DTSTART:" & day(-1) & "T230000Z", "SUMMARY:朝一"},
                {"DTSTART;VALUE=DATE:" & day(1), "SUMMARY:終日"},
                {"DTSTART;TZID=Asia/Tokyo:" & day(3) & "T083000", "SUMMARY:東京"},
                {"DTSTART:" & day(5) & "T160000Z", "SUMMARY:夜行"},
                {"DTSTART:" & day(100) & "T160000Z", "SUMMARY:遠い先"},
                {"DTSTART:20200107T020000Z", "RRULE:FREQ=WEEKLY;BYDAY=TU", "SUMMARY:週次"},
                {"DTSTART;VALUE=DATE:20200101", "RRULE:FREQ=MONTHLY;BYMONTHDAY=" & sunday.AddDays(10).Day, "SUMMARY:月次"},
                {"DTSTART;VALUE=DATE:2000" & day(12).Substring(4), "RRULE:FREQ=YEARLY", "SUMMARY:年次"},
                {"DTSTART;TZID=Asia/Tokyo:20200102T080000", "RRULE:FREQ=WEEKLY;BYDAY=TH", "SUMMARY:朝会"},
                {"DTSTART;TZID=Asia/Tokyo:20200101T070000", "RRULE:FREQ=MONTHLY;BYMONTHDAY=" & sunday.AddDays(17).Day, "SUMMARY:月例"}))
            ' The day(-1) holiday falls before the grid; only the day(4) one is expected in
            ' holiday.
            File.WriteAllText("hol.ics", Ics({"DTSTART;VALUE=DATE:" & day(-1), "SUMMARY:前日"}, {"DTSTART;VALUE=DATE:" & day(4), "SUMMARY:祝日"}))
            form.TextBox1.Text = Path.Combine(dir, "cal.ics")
            form.TextBox2.Text = Path.Combine(dir, "hol.ics")

            form.カレンダーからデータを取り込みA4印刷PToolStripMenuItem.PerformClick()

            ' The message checked here is the invalid-address one; its absence means both files
            ' were read.
            Assert.DoesNotContain("無効なアドレスです。", dialogs.Messages)
            ' 7 single events, 2 × (1 + 12) weekly, 2 × (1 + 4) monthly and 1 + 2 yearly slots
            Assert.Equal("正常に読み込み完了しました。イベント数は 46です。", form.ToolStripStatusLabel2.Text)
            ' Column 0 holds the day's entry count and later columns hold entries in time order
            ' with full-width digits; 遅番 is listed first in the file but ends up last.
            Assert.Equal({"3", "０８：００　朝一", "０９：００　早番", "１４：００　遅番"}, {form.matrix(0, 0), form.matrix(0, 1), form.matrix(0, 2), form.matrix(0, 3)})
            Assert.Equal("終日", form.matrix(1, 1))
            Assert.Equal("１１：００　週次", form.matrix(2, 1))
            Assert.Equal({"1", "０８：３０　東京"}, {form.matrix(3, 0), form.matrix(3, 1)})
            Assert.Equal("１１：００　週次", form.matrix(9, 1))
            ' T160000Z on day 5 becomes 01:00 on day 6 after the nine-hour shift.
            Assert.Equal("０１：００　夜行", form.matrix(6, 1))
            Assert.Equal("月次", form.matrix(10, 1))
            Assert.Equal("年次", form.matrix(12, 1))
            ' The Thursday rule starts long before the grid yet still appears on days 4 and 11,
            ' both Thursdays because day 0 is a Sunday.
            Assert.Equal({"０８：００　朝会", "０８：００　朝会", "０７：００　月例"}, {form.matrix(4, 1), form.matrix(11, 1), form.matrix(17, 1)})
            Assert.Equal("祝日", form.holiday(4))
            ' A day with no holiday stays Nothing rather than empty.
            Assert.Null(form.holiday(3))
            ' Empty offset lines in the ini come back saved as "0".
            Assert.Equal({Path.Combine(dir, "cal.ics"), Path.Combine(dir, "hol.ics"), "", "0", "0"}, File.ReadAllLines("gcalp.ini"))
        End Using
    End Sub

    <Fact>
    Public Sub UnreadableAddressSaysInvalidAndPrintsNothing()
        Dim dir As String = StartTests.NewFolder("", "", "", "", "")
        Using dialogs As New Dialogs, form As New gcalp.Form1
            form.TextBox1.Text = Path.Combine(dir, "missing.ics")
            form.カレンダーからデータを取り込みA4印刷PToolStripMenuItem.PerformClick()
            ' A missing file yields exactly this one message, and the ini text stays as written,
            ' so nothing is saved.
            Assert.Equal({"無効なアドレスです。"}, dialogs.Messages)
            Assert.Equal(String.Join(vbCrLf, {"", "", "", "", ""}), File.ReadAllText("gcalp.ini"))
        End Using
    End Sub

    ''' <summary>
    ''' Counts pixels in area for which ink returns true; Right and Bottom are exclusive, so a 70 ×
    ''' 14 rectangle checks 980 pixels.
    ''' </summary>
    Private Shared Function Painted(ByVal page As Bitmap, ByVal area As Rectangle, ByVal ink As Func(Of Color, Boolean)) As Integer
        Dim n As Integer = 0
        For x As Integer = area.Left To area.Right - 1
            For y As Integer = area.Top To area.Bottom - 1
                If ink(page.GetPixel(x, y)) Then n += 1
            Next
        Next
        Return n
    End Function

    <Fact>
    Public Sub PageShowsSampleMemoAndOffsets()
        ' Graphics.FromImage lets PrintPage draw into an 850 × 1170 bitmap that the asserts can
        ' inspect.
        Using form As New gcalp.Form1, page As New Bitmap(850, 1170)
            MyProject.Forms.Form2.memo.Text = "MEMO"
            form.ox = 20
            form.oy = 30
            Using g As Graphics = Graphics.FromImage(page)
                g.Clear(Color.White)
                ' PrintPage is private, so it is called through reflection with empty bounds and
                ' no page settings.
                GetType(gcalp.Form1).GetMethod("PrintDocument1_PrintPage", BindingFlags.NonPublic Or BindingFlags.Instance).
                    Invoke(form, {form.PrintDocument1, New PrintPageEventArgs(g, Rectangle.Empty, Rectangle.Empty, Nothing)})
            End Using
            ' Dark means brightness below one half; red means R above 200 with G and B below 150;
            ' tan means R exceeds G and G exceeds B, each by more than 10.
            Dim dark As Func(Of Color, Boolean) = Function(c) c.GetBrightness() < 0.5
            Dim red As Func(Of Color, Boolean) = Function(c) c.R > 200 AndAlso c.G < 150 AndAlso c.B < 150
            Dim tan As Func(Of Color, Boolean) = Function(c) c.R > c.G + 10 AndAlso c.G > c.B + 10
            ' SAMPLE (trial mode) between two ruled lines of the third week
            Assert.True(Painted(page, New Rectangle(255, 692, 70, 14), tan) > 30)
            ' the memo's first line and the mini calendar's "Sun" move with the offsets
            Assert.True(Painted(page, New Rectangle(706, 60, 30, 12), dark) > 10)
            ' With ox 20 and oy 30 the ink sits in the shifted box, while the box 20 left and 30
            ' up (706 - 20 = 686, 60 - 30 = 30) stays blank.
            Assert.Equal(0, Painted(page, New Rectangle(686, 30, 14, 12), dark))
            Assert.True(Painted(page, New Rectangle(705, 525, 14, 10), red) > 5)
            ' The red check moves only vertically: 525 - 30 = 495 at the same x.
            Assert.Equal(0, Painted(page, New Rectangle(705, 495, 14, 10), red))
        End Using
    End Sub
End Class
