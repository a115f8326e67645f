' Downloads an iCalendar feed from the address in TextBox1, turns its events and their weekly,
' monthly and yearly repeats into per-day lists of text for the 101 days from the Sunday of the
' current week, marks holidays from an optional second feed in TextBox2, and prints the result as
' one notebook-style page. printer fills the shared fields matrix, holiday, ox and oy and then
' starts the print, and PrintDocument1_PrintPage only reads them, so printing relies on printer
' having run first. Timed starts are held nine hours behind the printed time and moved forward
' while matrix is built, and a held hour of 15 or later moves the entry to the next day. Settings
' are kept in gcalp.ini as five lines in a fixed order, read by Form1_Load and written back after
' each print and on registration. Unless the stored code equals key, the page carries a SAMPLE
' watermark.
Imports System.IO                                       ' 入出力
Imports System.Text                                     ' 文字コード
Imports System.Net                                      ' ネットワーク機能
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D

Public Class Form1
    ''' <summary>
    ''' One row per day counted from this week's Sunday, row 0, to row 100. Column 0 holds the entry
    ''' count as text and columns 1 to 50 hold the entry texts in order. printer rebuilds every row
    ''' before each print, and PrintDocument1_PrintPage reads the rows, moved one week on when plus
    ''' is 7.
    ''' </summary>
    Public matrix(100, 50) As String       '配列の宣言：100個
    ''' <summary>
    ''' Holiday name for each day offset from this week's Sunday, empty when there is none. A
    ''' non-empty entry turns that day's number red on the page, and its first seven characters are
    ''' printed beside the number.
    ''' </summary>
    Public holiday(100) As String         '配列の宣言：100個
    ''' <summary>
    ''' Registration code as read from the third line of gcalp.ini; until the file is read it holds
    ''' the text of 0. It is compared with key at start-up, before drawing the watermark and in the
    ''' registration menu.
    ''' </summary>
    Public keycode As String = 0
    ''' <summary>
    ''' The code that keycode has to equal for the program to count as registered; the registration
    ''' box also checks the typed text against it.
    ''' </summary>
    Public key As String = "YOUR-REGISTRATION-KEY"
    ''' <summary>
    ''' Page offsets added to every x and y coordinate drawn in PrintDocument1_PrintPage. printer
    ''' parses them from Form3's TextBox3 and TextBox1 just before printing, so a change in those
    ''' boxes takes effect at the next print.
    ''' </summary>
    Public ox, oy As Integer

    ''' <summary>
    ''' Returns the Sunday of the week that contains d, keeping d's time of day. DayOfWeek counts
    ''' Sunday as 0, so for a Wednesday 3 days are subtracted and for a Sunday none.
    ''' </summary>
    Public Function FirstDayOfThisWeek(ByVal d As DateTime) As DateTime
        Return d.AddDays(-d.DayOfWeek)
    End Function

    ''' <summary>
    ''' Reads the event feed, builds matrix for the 101 days from this week's Sunday, fills holiday
    ''' from the optional second feed, then shows the print dialog and saves the settings. All of it
    ''' runs inside one Try, so a failure at any step before the dialog skips both printing and
    ''' saving.
    ''' </summary>
    Private Sub printer()
        Dim str1 As String                                  'イベントのURL
        Dim str2 As String                                  'カレンダーのデータ
        ' Every line read from the feed, stored at the running line counter j. A line is only
        ' looked at while it is the current one, so the array serves as a buffer for the event
        ' being parsed.
        Dim str(100000) As String                           'カレンダーのデータ
        ' One slot per event or generated copy, starting at slot 1: (k,1,0) is the date as
        ' yyyymmdd, (k,1,1) the start as hhmm or nothing for an all-day event, and (k,2,0) the
        ' summary. Dates and times of timed entries are kept nine hours behind the printed time.
        Dim gcal(10000, 2, 1) As String                     '当月のイベントを抽出
        ' matrix2(k,1) holds the repeat kind (2 for weekly, 3 for monthly, 4 for yearly).
        ' matrix2(k,2) holds the BYDAY list or the month day. matrix2(k,3) is 1 when a Tokyo-zone
        ' start before 09:00 was stored on the day before.
        Dim matrix2(10000, 3) As Object                     '繰り返しの隔週
        Dim week As String
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim p As Integer
        Dim q As Integer
        Dim r As Integer
        Dim word As String

        week = ""
        r = 0
        i = 0
        j = 0
        k = 1
        p = 0
        q = 0

        Dim dt As DateTime = DateTime.Now
        ' Sunday of the current week. Every generated copy and every matrix row is counted in days
        ' from this date, so row n stands for dt1.AddDays(n).
        Dim dt1 As DateTime = FirstDayOfThisWeek(dt)

        '配列の初期化//
        j = 0
        ' All 101 rows are cleared so that counts and texts from an earlier print do not carry
        ' over. Column 0 gets the count 0 and columns 1 to 50 get empty text, which prints as
        ' nothing.
        Do
            matrix(j, 0) = "0"
            For k = 1 To 50                                   '配列の大きさ
                matrix(j, k) = ""
            Next k
            j = j + 1
        Loop Until j > 100                                   '配列の大きさ

        'カレンダーのイベントを這い出す
        ToolStripStatusLabel2.Text = "イベントのデータを読み込み中です。"

        ' Declared before the Try and set to Nothing so the Catch can tell whether a reader was
        ' opened.
        Dim sr As StreamReader = Nothing
        Try

            ' The feed is fetched from the address in TextBox1. A malformed address or a network
            ' failure throws here and goes straight to the Catch at the end.
            Dim WC As New WebClient()      'データを抽出するクラス

            'カレンダーのデータ取得
            Dim stream As Stream = WC.OpenRead(TextBox1.Text)           'アドレスに記載されたカレンダーのデータを読み込む
            sr = New StreamReader(stream)

            Dim Xday As Integer
            Dim Xmonth As Integer
            Dim Xhour As Integer
            Dim Xmin As Integer
            Dim month As String
            Dim day As String
            Dim X As String                                  '月
            Dim Y As String
            Dim W As String
            Dim M As String
            Dim F As Integer
            Dim Dt2 As DateTime


            ' k is the next free gcal slot. Slot 0 is never filled, so it stays empty and never
            ' matches a date in the passes below.
            k = 1
            ' Lines outside an event block are read and dropped. Only a line exactly equal to
            ' BEGIN:VEVENT starts a block, so any other text on that line keeps the block from
            ' being read.
            Do While sr.Peek() <> -1                        '行がある場合

                ' j goes on from 101, where the clearing loop left it, and the block loop below
                ' raises it for every line of a block, so each line lands in its own element.
                str(j) = sr.ReadLine()                      'テキスト読み込み

                ' Each event is parsed into slot k, and any repeat copies it produces follow in
                ' slots k+1 onward.
                If str(j) = "BEGIN:VEVENT" Then             'VEVENTは13行のデータがある

                    'データ配列２を前処理
                    Do Until str(j) = "END:VEVENT"          'VEVENTの終わりまで
                        ' Every line of the block is tested against each prefix below, so when a
                        ' block holds the same property twice the later line wins.
                        j = j + 1
                        p = 0
                        str(j) = sr.ReadLine()

                        ' All-day start: the date follows the 19-character prefix, so it begins at
                        ' position 20. No time is stored, which leaves gcal(k,1,1) empty and makes
                        ' the second pass print the summary without a time.
                        If InStr(str(j), "DTSTART;VALUE=DATE:") = 1 Then
                            gcal(k, 1, 0) = Mid(str(j), 20, 100)        'データ配列２１に開始年月
                        End If

                        ' This form is read as yyyymmddThhmm followed by the rest: the date at 9
                        ' to 16 and hhmm at 18 to 21, skipping the T. The time is taken as UTC, so
                        ' a start ending in T033000Z stores hhmm 0330, which is later printed as
                        ' 12:30.
                        If InStr(str(j), "DTSTART:") = 1 Then              '時間が書いてある場合
                            gcal(k, 1, 0) = Mid(str(j), 9, 8)        'データ配列２１に開始年月日(20110201)
                            gcal(k, 1, 1) = Mid(str(j), 18, 4)            'データ配列２１に開始時間(1230)
                        End If

                        ' The prefix is 24 characters long, so the date is at 25 to 32 and hhmm at
                        ' 34 to 37. That time is already Tokyo time, so it is stored nine hours
                        ' earlier, as UTC like the form above, because the passes below add nine.
                        If InStr(str(j), "DTSTART;TZID=Asia/Tokyo:") = 1 Then     '時間が書いてある場合
                            Dt2 = DateTime.ParseExact(Mid(str(j), 25, 8) & Mid(str(j), 34, 4), "yyyyMMddHHmm", Nothing).AddHours(-9)
                            gcal(k, 1, 0) = Dt2.ToString("yyyyMMdd")        'データ配列２１に開始年月日
                            gcal(k, 1, 1) = Dt2.ToString("HHmm")           'データ配列２１に開始時間
                            ' Example: a Tokyo start of 07:30 on the 8th is stored as 2230 on the
                            ' 7th. Hour 22 is 15 or more, so the flag is set, and the first pass
                            ' below later prints the entry as 07:30 on the row for the 8th.
                            If Dt2.Hour >= 15 Then matrix2(k, 3) = 1
                        End If

                        ' SUMMARY: is eight characters long, so the name starts at position 9, and
                        ' at most 100 characters of it are kept.
                        If InStr(str(j), "SUMMARY") = 1 Then                'イベント名がある場合
                            gcal(k, 2, 0) = Mid(str(j), 9, 100)      'データ配列２２にイベント名
                        End If

                        ' Only the frequency and, for weekly and monthly rules, the BYDAY or
                        ' BYMONTHDAY value are read. INTERVAL, COUNT and UNTIL are not looked at,
                        ' so every repeat is laid out from the current week, as the notice in
                        ' caution tells the user.
                        If InStr(str(j), "RRULE") = 1 Then
                            ' The weekly and monthly branches cut str(j) down to the text after
                            ' their keyword, and the frequency tests that follow them run on that
                            ' shorter text.
                            If InStr(str(j), "FREQ=WEEKLY") <> 0 Then               '毎週は2
                                matrix2(k, 1) = 2
                                ' The RRULE text is cut to what follows "BYDAY=". The weekday list
                                ' ends at the next ";" or at the end of the line, so for example
                                ' "…BYDAY=MO,WE;…" and "…BYDAY=MO,WE" both give "MO,WE".
                                str(j) = Mid(str(j), InStr(str(j), "BYDAY=") + 6, 50)
                                matrix2(k, 2) = Mid(str(j), 1, InStr(str(j) & ";", ";") - 1)
                            End If

                            If InStr(str(j), "FREQ=MONTHLY") <> 0 Then             '毎月は3
                                matrix2(k, 1) = 3
                                ' The month day is what follows "BYMONTHDAY=", up to the next ";"
                                ' or the end of the line, read as the weekday list is read.
                                str(j) = Mid(str(j), InStr(str(j), "BYMONTHDAY=") + 11, 50)
                                matrix2(k, 2) = Mid(str(j), 1, InStr(str(j) & ";", ";") - 1)        '繰り返し日を抽出
                            End If

                            ' Yearly rules need only the kind, because the copies reuse the month
                            ' and day of the event's own stored date.
                            If InStr(str(j), "FREQ=YEARLY") <> 0 Then             '毎年は4
                                matrix2(k, 1) = 4
                            End If
                        End If
                    Loop

                    ' q keeps the event's own slot, because k moves on as copies are added and the
                    ' Tokyo correction below has to walk every copy made after slot q.
                    q = k
                    ' Weekly copies depend only on the BYDAY list and dt1, not on the event's own
                    ' date; the event's own slot keeps its original date beside them.
                    If matrix2(k, 1) = 2 Then           '毎週の場合の処理
                        W = matrix2(k, 2)
                        ' Each weekday code found anywhere in the list adds 12 copies, at dt1 plus
                        ' 0, 7, ..., 77 days plus the weekday's number, SU 0 to SA 6. A rule with
                        ' BYDAY=MO,WE therefore adds 24 copies, from this week's Monday and
                        ' Wednesday to those 11 weeks later.
                        If (InStr(W, "SU") <> 0) Then               '対象の週を判定
                            i = 0
                            Do
                                ' Month and day are padded to two digits so the string matches the
                                ' yyyymmdd form the passes compare with: month 3 and day 7 give
                                ' the year followed by 0307.
                                X = dt1.AddDays(i).Month                       '月を計算
                                If X < 10 Then X = "0" & X                     'Xが１０より小なら0と合成
                                M = dt1.AddDays(i).Day
                                If M < 10 Then M = "0" & M                    'Mが10未満なら0と合成
                                gcal(k + 1, 1, 0) = dt1.AddDays(i).Year & X & M         '７日ずつ増やしgcal２0にデータセット
                                ' Each copy takes its time and summary from the slot just before
                                ' it, which is the event itself or an earlier copy of it, so every
                                ' copy carries the event's values.
                                gcal(k + 1, 1, 1) = gcal(k, 1, 1)
                                gcal(k + 1, 2, 0) = gcal(k, 2, 0)
                                k = k + 1                                               'データ数を１増やす
                                i = i + 7                                               '７日ずつ増やし、１週間後のデータを作成する
                            Loop Until i > 77
                        End If

                        ' Monday is one day after dt1; the blocks below repeat this pattern with
                        ' offsets 2 to 6.
                        If (InStr(W, "MO") <> 0) Then
                            i = 0
                            Do
                                X = dt1.AddDays(i + 1).Month
                                If X < 10 Then X = "0" & X
                                M = dt1.AddDays(i + 1).Day
                                If M < 10 Then M = "0" & M
                                gcal(k + 1, 1, 0) = dt1.AddDays(i + 1).Year & X & M
                                gcal(k + 1, 1, 1) = gcal(k, 1, 1)
                                gcal(k + 1, 2, 0) = gcal(k, 2, 0)
                                k = k + 1
                                i = i + 7
                            Loop Until i > 77
                        End If


                        If (InStr(W, "TU") <> 0) Then                        'スタート日を判定
                            i = 0
                            Do
                                X = dt1.AddDays(i + 2).Month
                                If X < 10 Then X = "0" & X
                                M = dt1.AddDays(i + 2).Day
                                If M < 10 Then M = "0" & M
                                gcal(k + 1, 1, 0) = dt1.AddDays(i + 2).Year & X & M
                                gcal(k + 1, 1, 1) = gcal(k, 1, 1)
                                gcal(k + 1, 2, 0) = gcal(k, 2, 0)
                                k = k + 1
                                i = i + 7                                           '一週間目の予定表データを代入後7日足して2週間目の予定を作成
                            Loop Until i > 77
                        End If

                        If (InStr(W, "WE") <> 0) Then                        'スタート日を判定
                            i = 0
                            Do
                                X = dt1.AddDays(i + 3).Month
                                If X < 10 Then X = "0" & X
                                M = dt1.AddDays(i + 3).Day
                                If M < 10 Then M = "0" & M
                                gcal(k + 1, 1, 0) = dt1.AddDays(i + 3).Year & X & M
                                gcal(k + 1, 1, 1) = gcal(k, 1, 1)
                                gcal(k + 1, 2, 0) = gcal(k, 2, 0)
                                k = k + 1
                                i = i + 7                                           '一週間目の予定表データを代入後7日足して2週間目の予定を作成
                            Loop Until i > 77
                        End If

                        If (InStr(W, "TH") <> 0) Then                        'スタート日を判定
                            i = 0
                            Do
                                X = dt1.AddDays(i + 4).Month
                                If X < 10 Then X = "0" & X
                                M = dt1.AddDays(i + 4).Day
                                If M < 10 Then M = "0" & M
                                gcal(k + 1, 1, 0) = dt1.AddDays(i + 4).Year & X & M
                                gcal(k + 1, 1, 1) = gcal(k, 1, 1)
                                gcal(k + 1, 2, 0) = gcal(k, 2, 0)
                                k = k + 1
                                i = i + 7                                           '一週間目の予定表データを代入後7日足して2週間目の予定を作成
                            Loop Until i > 77
                        End If

                        If (InStr(W, "FR") <> 0) Then                        'スタート日を判定
                            i = 0
                            Do
                                X = dt1.AddDays(i + 5).Month
                                If X < 10 Then X = "0" & X
                                M = dt1.AddDays(i + 5).Day
                                If M < 10 Then M = "0" & M
                                gcal(k + 1, 1, 0) = dt1.AddDays(i + 5).Year & X & M
                                gcal(k + 1, 1, 1) = gcal(k, 1, 1)
                                gcal(k + 1, 2, 0) = gcal(k, 2, 0)
                                k = k + 1
                                i = i + 7                                           '一週間目の予定表データを代入後7日足して2週間目の予定を作成
                            Loop Until i > 77
                        End If

                        ' Saturday uses offset 6, so its last copy falls 83 days after dt1, still
                        ' inside the 101 rows of matrix.
                        If (InStr(W, "SA") <> 0) Then                        'スタート日を判定
                            i = 0
                            Do
                                X = dt1.AddDays(i + 6).Month
                                If X < 10 Then X = "0" & X
                                M = dt1.AddDays(i + 6).Day
                                If M < 10 Then M = "0" & M
                                gcal(k + 1, 1, 0) = dt1.AddDays(i + 6).Year & X & M
                                gcal(k + 1, 1, 1) = gcal(k, 1, 1)
                                gcal(k + 1, 2, 0) = gcal(k, 2, 0)
                                k = k + 1
                                i = i + 7                                           '一週間目の予定表データを代入後7日足して2週間目の予定を作成
                            Loop Until i > 77
                        End If

                    End If

                    'データ配列２を加工し予定表データを作成 (毎月）
                    If matrix2(k, 1) = 3 Then           '毎月の場合
                        'データ配列２１に月月
                        month = dt1.Month               '当月
                        ' The four copies use dt1's month and the three after it, so when this
                        ' week's Sunday is still in the previous month the copies start there.
                        ' BYMONTHDAY=5 with a Sunday in March gives the 5th of March, April, May
                        ' and June.
                        If month < 10 Then month = "0" & month
                        ' day is the BYMONTHDAY text. The test reads it as a number, so 5 is
                        ' padded to 05 while 15 stays as it is.
                        day = matrix2(k, 2)
                        If day < 10 Then day = "0" & day
                        gcal(k + 1, 1, 0) = dt1.Year & month & day   '月毎の年月日
                        gcal(k + 1, 1, 1) = gcal(k, 1, 1)
                        gcal(k + 1, 2, 0) = gcal(k, 2, 0)
                        k = k + 1

                        month = dt1.AddMonths(1).Month                  '翌月
                        If month < 10 Then month = "0" & month
                        ' Year and month come from the same AddMonths result, so a copy that falls
                        ' in January after a December Sunday carries the following year.
                        gcal(k + 1, 1, 0) = dt1.AddMonths(1).Year & month & day
                        gcal(k + 1, 1, 1) = gcal(k, 1, 1)
                        gcal(k + 1, 2, 0) = gcal(k, 2, 0)
                        k = k + 1

                        month = dt1.AddMonths(2).Month                  '翌月
                        If month < 10 Then month = "0" & month
                        gcal(k + 1, 1, 0) = dt1.AddMonths(2).Year & month & day
                        gcal(k + 1, 1, 1) = gcal(k, 1, 1)
                        gcal(k + 1, 2, 0) = gcal(k, 2, 0)
                        k = k + 1

                        ' Copies several months ahead can lie beyond the 101 days covered by
                        ' matrix; such dates simply never match a row.
                        month = dt1.AddMonths(3).Month                  '翌月
                        If month < 10 Then month = "0" & month
                        gcal(k + 1, 1, 0) = dt1.AddMonths(3).Year & month & day
                        gcal(k + 1, 1, 1) = gcal(k, 1, 1)
                        gcal(k + 1, 2, 0) = gcal(k, 2, 0)
                        k = k + 1
                    End If

                    ' Weekly and monthly copies take the rule's Tokyo day, so where the event's
                    ' own date was stored a day earlier (matrix2(q,3)), so are its copies. A day
                    ' that no month has stays as it is and is never matched.
                    If matrix2(q, 3) = 1 Then
                        For p = q + 1 To k
                            ' With the flag set, a copy built for the 5th becomes the 4th, and the
                            ' first pass then prints it on the 5th after adding nine hours.
                            If DateTime.TryParseExact(gcal(p, 1, 0), "yyyyMMdd", Nothing, Globalization.DateTimeStyles.None, Dt2) Then gcal(p, 1, 0) = Dt2.AddDays(-1).ToString("yyyyMMdd")
                        Next p
                    End If

                    'データ配列２を加工し予定表データを作成 (毎年）
                    If matrix2(k, 1) = 4 Then           '毎年の場合
                        '今年のデータがなければデータセット
                        If dt1.Year <> Mid(gcal(k, 1, 0), 1, 4) Then
                            ' Adds this year's date when the stored one is from another year. Mid
                            ' from position 5 keeps the four MMDD characters, so a stored date
                            ' with MMDD 0315 from an earlier year gets dt1's year followed by
                            ' 0315.
                            gcal(k + 1, 1, 0) = dt1.Year & Mid(gcal(k, 1, 0), 5, 8)
                            gcal(k + 1, 1, 1) = gcal(k, 1, 1)
                            gcal(k + 1, 2, 0) = gcal(k, 2, 0)
                            ' Slot k now holds a date in dt1's year. Because these copies are made
                            ' after the Tokyo correction, they start from the event's already
                            ' corrected date; made before it, they would be moved back a second
                            ' day.
                            k = k + 1
                        End If

                        'データ配列２１に来年年月日、配列２２にイベント
                        gcal(k + 1, 1, 0) = dt1.AddYears(1).Year & Mid(gcal(k, 1, 0), 5, 8)
                        ' The next-year copy in the line above uses the last slot's MMDD, so an
                        ' event already stored in dt1's year gets only the following year's copy
                        ' added.
                        gcal(k + 1, 1, 1) = gcal(k, 1, 1)
                        gcal(k + 1, 2, 0) = gcal(k, 2, 0)
                        k = k + 1
                    End If
                    ' Moves past the last used slot, so the next event starts in a free one and no
                    ' copy is overwritten.
                    k = k + 1   'データ配置用の値をを一つ増やす
                End If
                j = j + 1
            Loop '行がある場合

            sr.Close()

            ' k is the next free slot at this point and slots start at 1, so k - 1 entries were
            ' read, all repeat copies included.
            ToolStripStatusLabel2.Text = "正常に読み込み完了しました。イベント数は " & k - 1 & "です。"

            ' Empty offset boxes are set to 0 so the Integer.Parse calls succeed; any other
            ' non-numeric text throws and ends in the Catch with the address message.
            If Form3.TextBox3.Text = "" Then Form3.TextBox3.Text = 0
            If Form3.TextBox1.Text = "" Then Form3.TextBox1.Text = 0
            ox = Integer.Parse(Form3.TextBox3.Text)
            oy = Integer.Parse(Form3.TextBox1.Text)


            For i = -1 To 99

                ' First of two passes over day offsets -1 to 99. An entry whose stored hour is 15
                ' or later moves to the following day, so it is written into row i+1 rather than
                ' row i. Both passes compare against a yyyymmdd string built from the stored date.
                ' Row 100 is the last row, so this pass stops at day 99, and Saturday's late
                ' entries (day -1) go into row 0.
                Dt2 = dt1.AddDays(i)
                ' month and day are padded and joined with the year into str2, the same yyyymmdd
                ' form as gcal(p,1,0).
                month = Dt2.Month           '対象のデータを抽出
                Dt2 = dt1.AddDays(i)
                day = Dt2.Day
                If month < 10 Then month = "0" & month
                If day < 10 Then day = "0" & day
                Dt2 = dt1.AddDays(i)
                str2 = Dt2.Year & month & day

                ' r restarts at 0 for every day. Each target row i+1 is reached only once in this
                ' pass, so this pass is the first to write there.
                r = 0
                For p = 0 To k                                     '配列数 Privateで35しか配置出来ない
                    ' The time text is compared as a number here, so entries with no stored time,
                    ' read as 0, are passed over. A time of 0000 is passed over too, but its hour
                    ' 0 is below 15 and the second pass places it.
                    If gcal(p, 1, 1) <> 0 Then
                        If str2 = gcal(p, 1, 0) And Int(Mid(gcal(p, 1, 1), 1, 2)) >= 15 Then     '対象のデータがあり
                            r = r + 1
                            ' Arithmetic binds before concatenation, so the text is 0, then
                            ' hour+9-24, which is 0 to 8, then the minutes and summary: stored
                            ' 1630 gives 01:30 followed by a space and the summary.
                            matrix(i + 1, r) = "0" & Int(Mid(gcal(p, 1, 1), 1, 2)) + 9 - 24 & ":" & Mid(gcal(p, 1, 1), 3, 2) & " " & gcal(p, 2, 0) '24時間制から時間補正し、予定数を１つ増やす
                            matrix(i + 1, 0) = r                                 '予定数をデータセット
                        End If
                    End If
                Next p

            Next i

            ' Second pass over the same 101 rows from day 0: entries whose hour is below 15 stay
            ' on their own date, and all-day entries are added as bare summaries.
            For i = 0 To 100
                Dt2 = dt1.AddDays(i)
                month = Dt2.Month                                  '対象のデータを抽出
                Dt2 = dt1.AddDays(i)
                day = Dt2.Day
                If month < 10 Then month = "0" & month
                If day < 10 Then day = "0" & day
                Dt2 = dt1.AddDays(i)
                str2 = Dt2.Year & month & day
                ' Starts from the count the first pass left, so next-day entries keep columns 1
                ' onward and these follow them.
                r = Int(matrix(i, 0))
                For p = 0 To k                                     '配列数 Privateで35しか配置出来ない
                    ' Nothing and the empty string count as equal in this comparison, so all-day
                    ' entries, copies included, take the Else branch.
                    If gcal(p, 1, 1) <> "" Then
                        If str2 = gcal(p, 1, 0) And Int(Mid(gcal(p, 1, 1), 1, 2)) < 15 Then     '対象のデータがあり
                            r = r + 1
                            ' Hours 0 to 14 become 9 to 23, so stored 0330 gives 12:30; only hour
                            ' 0 yields a single digit, 9.
                            matrix(i, r) = Int(Mid(gcal(p, 1, 1), 1, 2)) + 9 & ":" & Mid(gcal(p, 1, 1), 3, 2) & " " & gcal(p, 2, 0)  '24時間制から時間補正し、予定数を１つ増やす
                            ' Pads that one case to 09:xx so text order matches time order in the
                            ' sort below.
                            If Mid(matrix(i, r), 1, 1) = "9" Then matrix(i, r) = "0" & matrix(i, r)
                            matrix(i, 0) = r                                 '予定数をデータセット
                        End If
                    Else
                        If str2 = gcal(p, 1, 0) Then
                            r = r + 1
                            ' All-day entries are stored without a time, only the summary.
                            matrix(i, r) = gcal(p, 2, 0)                            '時間が指定していないデータを代入
                            matrix(i, 0) = r
                        End If
                    End If
                Next p
            Next i

            'イベント予定表のプリント(setting)
            For j = 0 To 100
                ' Exchange sort over columns 1 to count of each row, comparing as text.
                ' Zero-padded times therefore end up in chronological order. Row 0, this week's
                ' Sunday, is included here and in the widening below.
                For i = 1 To matrix(j, 0) Step 1
                    For p = 1 To matrix(j, 0) Step 1
                        ' With both indexes over the whole range and a swap whenever column i
                        ' sorts before column p, each round of i leaves columns 1 to i ascending,
                        ' so the whole row ends ascending; 13:00 and 09:30 end up as 09:30, 13:00.
                        ' Entries without a time fall among the timed ones by their first
                        ' characters.
                        If matrix(j, i) < matrix(j, p) Then  '前後を比べ、小さい方を置き換える
                            word = matrix(j, p)
                            matrix(j, p) = matrix(j, i)
                            matrix(j, i) = word
                        End If
                    Next p
                Next i
            Next j

            'イベント予定表のプリント(全角に)
            For j = 0 To 100
                ' Full-width conversion comes after sorting, so the order rests on the narrow
                ' characters. The print step cuts entries by character count, 9 or 10 at a time,
                ' which counts narrow and wide characters alike.
                For i = 1 To matrix(j, 0) Step 1
                    matrix(j, i) = StrConv(matrix(j, i), VbStrConv.Wide)
                Next i
            Next j

            '休日の表示
            ' Holidays from an earlier print are cleared first, as the matrix rows are above.
            ReDim holiday(100)
            ' The holiday feed is optional; with an empty box every holiday entry stays empty and
            ' all day numbers print in black.
            If TextBox2.Text <> "" Then

                Dim W3 As New WebClient()      'データを抽出するクラス

                'カレンダーのデータ取得
                Dim str3(10000) As String                           'カレンダーのデータ予備１
                ' str4(k,0) holds an all-day date as yyyymmdd and str4(k,1) its summary. Only the
                ' all-day DTSTART form is read from this feed, so a timed event here keeps no date
                ' and never matches.
                Dim str4(10000, 1) As String                        'カレンダーのデータ２２


                Dim stream2 As Stream = W3.OpenRead(TextBox2.Text)           'アドレスに記載されたカレンダーのデータを読み込む
                Dim sr2 As New StreamReader(stream2)

                'データ配列２を前処理
                j = 0
                ' k now counts holiday events from 0; the event slot count is not needed once
                ' matrix is built.
                k = 0
                Do While sr2.Peek() <> -1                        '行がある場合

                    str3(j) = sr2.ReadLine()                      'テキスト読み込み

                    If str3(j) = "BEGIN:VEVENT" Then             'VEVENTは13行のデータがある

                        'データ配列２を前処理
                        Do Until str3(j) = "END:VEVENT"          'VEVENTの終わりまで
                            j = j + 1
                            p = 0
                            str3(j) = sr2.ReadLine()

                            ' Read with the same prefix and positions as the all-day form in the
                            ' event feed.
                            If InStr(str3(j), "DTSTART;VALUE=DATE:") = 1 Then
                                str4(k, 0) = Mid(str3(j), 20, 100)        'データ配列２１に開始年月
                            End If

                            If InStr(str3(j), "SUMMARY") = 1 Then                'イベント名がある場合
                                str4(k, 1) = Mid(str3(j), 9, 100)      'データ配列２２にイベント名
                            End If

                        Loop
                        ' One slot per block, even for a block that had no date line.
                        k = k + 1
                    End If
                Loop '行がある場合

                sr2.Close()

                Dim w1 As DateTime = DateTime.Now
                ' Matched from the Sunday of the current week again, so holiday(j) lines up with
                ' matrix row j and with the page's day indexes.
                Dim w2 As DateTime = FirstDayOfThisWeek(w1)       '今日からの日付

                ' Day -1 is formatted and compared but never stored, since only j of 0 or more is
                ' written.
                For j = -1 To 100
                    Dt2 = w2.AddDays(j)
                    month = Dt2.Month           '対象のデータを抽出
                    Dt2 = w2.AddDays(j)
                    day = Dt2.Day
                    If month < 10 Then month = "0" & month
                    If day < 10 Then day = "0" & day
                    Dt2 = w2.AddDays(j)
                    str2 = Dt2.Year & month & day

                    '指定した時間数分のイベント                      'datesetのデータ数回分実行
                    For p = 0 To k
                        If str2 = str4(p, 0) Then           '対象のデータがあり
                            If j >= 0 Then
                                ' When several holiday events share a date, the one read last is
                                ' kept.
                                holiday(j) = str4(p, 1)
                            End If
                        End If
                    Next p
                Next j

            End If
            '***********************************************


            'イベント予定表の印刷
            Dim printDoc = New PrintDocument
            ' The handler reads matrix, holiday, ox and oy, all set above. Print raises PrintPage
            ' before it returns, and the handler never sets HasMorePages, so one page is printed.
            AddHandler printDoc.PrintPage, AddressOf PrintDocument1_PrintPage
            Dim printDlg = New PrintDialog
            printDlg.Document = printDoc
            ' Cancelling the dialog skips printing, but the settings below are still written.
            If (printDlg.ShowDialog = Windows.Forms.DialogResult.OK) Then
                printDoc.Print()
            End If

            'iniファイルにURLを書く
            Try
                Dim sw As StreamWriter
                ' Writes five lines in the order Form1_Load reads them: event address, holiday
                ' address, registration code, the x offset from Form3.TextBox3 and the y offset
                ' from Form3.TextBox1. False replaces the whole file, and code page 932 sets the
                ' text encoding.
                sw = New StreamWriter("gcalp.ini", False, Encoding.GetEncoding(932))
                sw.Write(TextBox1.Text & vbCrLf & TextBox2.Text & vbCrLf & keycode & vbCrLf & Form3.TextBox3.Text & vbCrLf & Form3.TextBox1.Text)
                sw.Close()
            Catch
                ' Any write failure shows this message; the print has already run by then.
                MsgBox("gcalp.iniファイルが見つかりません")
            End Try


        Catch

            ' This Catch covers every step above, including parsing, sorting and the holiday feed,
            ' not only the download. A feed that fails while it is read is closed here.
            If sr IsNot Nothing Then sr.Close()
            ' The message is the same whatever failed, and the settings are not saved on this
            ' path.
            MsgBox("無効なアドレスです。")


        End Try

    End Sub


    ''' <summary>
    ''' Runs the whole read-and-print sequence; the A4 print menu item further down calls the same
    ''' method.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call printer()

    End Sub
    '-------------------------------------------------------------------------------------------------------

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim path As String
        ' Line(1) to Line(10) take the file's lines in order; index 0 is left unused so Line(n) is
        ' the file's nth line.
        Dim Line() As String = New String(10) {}
        Dim i As Integer

        path = My.Computer.FileSystem.CurrentDirectory

        Try

            'iniファイルを開く
            FileOpen(1, "gcalp.ini", OpenMode.Input)
            i = 1
            Do Until EOF(1)
                Line(i) = LineInput(1)
                i = i + 1
            Loop
            FileClose(1)

        Catch
            ' Without a readable gcalp.ini the program shows this message and then stops with End,
            ' so the form never opens.
            MsgBox("gcalp.iniファイルが見つかりません")
            End

        End Try

        'ファイルの内容を処理する
        TextBox1.Text = Line(1)
        ' The first five lines fill the two address boxes, keycode, and Form3's x and y offset
        ' boxes, in the order printer writes them. A file with fewer lines leaves Nothing for the
        ' rest, which shows as empty text.
        TextBox2.Text = Line(2)
        keycode = Line(3)
        Form3.TextBox3.Text = Line(4)
        Form3.TextBox1.Text = Line(5)
        ' Any code other than key, an empty one included, starts trial mode, and the printed page
        ' then carries the watermark.
        If keycode <> key Then
            MsgBox("試用モードで起動します。" & vbCrLf & vbCrLf & _
                   "試し印刷を行い、印刷可能か確かめてください。" & vbCrLf & _
                   "継続して使用する場合は「登録」して下さい。" & vbCrLf & _
                   "登録後、「SAMPLE」の印刷は消えます。")
        End If

    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Draws one page from the shared fields: matrix for the day texts, holiday for red dates and
    ''' names, ox and oy as offsets, and plus as a one-week shift. Seven 92-wide day columns run
    ''' from x 40 to 684; this week fills a tall block from y 40 down to the line at 480, and three
    ''' more weeks follow in 220-high blocks. The strip right of x 684 holds the memo, a nine-week
    ''' mini calendar and a list of later events.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        'データ読み込み

        'メモ帳を表示する ver1.5よりmemoラベルから内容を引き込む
        Call Form2.yomikomi()

        'フォント定義
        Dim font1 As New Font("Arial Black", 9, FontStyle.Bold)
        Dim font2 As New Font("Arial Black", 9, FontStyle.Italic)
        Dim i1 As Integer
        Dim month As Integer
        Dim day As Integer

        Dim font3 As New Font("MSゴシック", 6.7, FontStyle.Italic)
        Dim font4 As New Font("MSゴシック", 6.7, FontStyle.Regular)
        Dim font6 As New Font("MSPゴシック", 5.5, FontStyle.Regular)
        Dim font7 As New Font("Times New Roman", 40, FontStyle.Italic)
        Dim font8 As New Font("Times New Roman", 9, FontStyle.Bold)
        Dim font9 As New Font("Times New Roman", 13, FontStyle.Bold)
        Dim plus As Integer
        Dim j As Integer
        Dim week As String
        Dim r1 As String
        Dim s1 As Integer

        ' plus is 7 when RadioButton2 is checked, so every day index on the page starts from next
        ' Sunday instead of this one. The highest row read is then 94, inside the 101 rows of
        ' matrix.
        If RadioButton2.Checked = True Then
            plus = 7
        Else
            plus = 0
        End If


        'ペン定義
        Dim myPen1 As New Pen(Drawing.Color.Tan, 1)
        Dim myPen1_1 As New Pen(Drawing.Color.Tan, 3)
        Dim myPen2 As New Pen(Drawing.Color.Tan, 2)

        Dim myPen3 As New Pen(Drawing.Color.Tan, 1)
        Dim myPen4 As New Pen(Drawing.Color.Tan, 2)

        Dim myPen5 As New Pen(Drawing.Color.Tan, 1)
        Dim myPen6 As New Pen(Drawing.Color.Tan, 2)


        ' Pens 3 and 4 draw dashed lines and pens 5 and 6 dash-dot lines; the others stay solid.
        myPen3.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        myPen4.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash

        myPen5.DashStyle = DashStyle.DashDot
        myPen6.DashStyle = DashStyle.DashDot

        Dim k As Integer


        'この中に Graphics オブジェクト への参照を格納するための変数定義をする
        Dim gra As Graphics = e.Graphics

        'SAMPLE出力
        If keycode <> key Then
            ' Unregistered copies get a large tan watermark across the middle of the page.
            gra.DrawString("S A M P L E", font7, Brushes.Tan, 200, 680)
        End If

        '日の区切り線（太)
        gra.DrawLine(myPen1_1, 132 + ox, 0 + oy, 132 + ox, 1160 + oy)              'Line1
        ' The heavy lines at 132 and 684 and the medium ones at 224, 316, 408, 500 and 592 split x
        ' 40 to 684 into seven 92-wide day columns, the x values the day texts below start from.
        For k = 224 To 592 Step 92
            gra.DrawLine(myPen2, k + ox, 0 + oy, k + ox, 1160 + oy)           'Line1
        Next k

        gra.DrawLine(myPen1_1, 684 + ox, 0 + oy, 684 + ox, 1160 + oy)              'Line1


        '細罫線（今週)
        gra.DrawLine(myPen2, 40 + ox, 0 + 40 + oy, 684 + ox, 0 + 40 + oy)
        ' Each week block starts with a line at its top and has rules every 20 units below it,
        ' drawn at y+20k-1, one unit above each entry row.
        For k = 1 To 10
            gra.DrawLine(myPen3, 40 + ox, 40 + 20 * k - 1 + oy, 684 + ox, 40 + 20 * k - 1 + oy)
        Next k


        ' The line at 260 sits inside this week's block, whose entries continue below it to about
        ' 450, so it is drawn dash-dot as a fold line and labelled on the left further down.
        gra.DrawLine(myPen6, 70 + ox, 0 + 260 + oy, 684 + ox, 0 + 260 + oy)
        For k = 1 To 10
            gra.DrawLine(myPen3, 40 + ox, 260 + 20 * k - 1 + oy, 684 + ox, 260 + 20 * k - 1 + oy)
        Next k


        ' 480 starts the second week block; the same y is carried on under the right strip to 820,
        ' above the mini calendar.
        gra.DrawLine(myPen4, 70 + ox, 0 + 480 + oy, 684 + ox, 0 + 480 + oy)
        For k = 1 To 10
            gra.DrawLine(myPen3, 40 + ox, 480 + 20 * k - 1 + oy, 684 + ox, 480 + 20 * k - 1 + oy)
        Next k

        '予定日数（番外編)
        gra.DrawLine(myPen2, 684 + ox, 0 + 480 + oy, 820 + ox, 0 + 480 + oy)

        '細罫線（来週)
        gra.DrawLine(myPen6, 70 + ox, 0 + 700 + oy, 820 + ox, 0 + 700 + oy)
        ' The third week block starts at 700 and the fourth at 920; the fourth has eleven rules,
        ' the last at y 1139, and the lines at 700 and 920 run on to 820 across the right strip.
        For k = 1 To 10
            gra.DrawLine(myPen3, 40 + ox, 700 + 20 * k - 1 + oy, 684 + ox, 700 + 20 * k - 1 + oy)
        Next k


        gra.DrawLine(myPen6, 70 + ox, 0 + 920 + oy, 820 + ox, 0 + 920 + oy)
        For k = 1 To 11
            gra.DrawLine(myPen3, 40 + ox, 920 + 20 * k - 1 + oy, 684 + ox, 920 + 20 * k - 1 + oy)
        Next k

        '文字の印刷(左側）
        gra.DrawString("たにおり", font6, Brushes.Black, 40 + ox, 255 + oy)                    'たにおりを位置指定で印刷
        gra.DrawString("やまおり", font6, Brushes.Black, 40 + ox, 475 + oy)                    'やまおり
        gra.DrawString("たにおり", font6, Brushes.Black, 40 + ox, 695 + oy)                    'たにおり
        gra.DrawString("たにおり", font6, Brushes.Black, 40 + ox, 915 + oy)                    'たにおり


        '日付の演算
        Dim dt1 As DateTime = DateTime.Now
        ' dt2 is counted the same way as in printer, so dt2.AddDays(n) is the date of matrix row n
        ' and of holiday(n).
        Dim dt2 As DateTime = FirstDayOfThisWeek(dt1)
        '曜日のテキスト出力
        gra.DrawString(" S", font9, Brushes.Red, 40 + ox, 20 + oy)                         'Sを指定した座標に表示する
        gra.DrawString(" M", font9, Brushes.Black, 132 + ox, 20 + oy)                       'MをSの右に表示する
        gra.DrawString(" T", font9, Brushes.Black, 224 + ox, 20 + oy)                       'TをMの右に表示する
        gra.DrawString(" W", font9, Brushes.Black, 316 + ox, 20 + oy)                       'WをTの右に表示する
        gra.DrawString(" T", font9, Brushes.Black, 408 + ox, 20 + oy)                       'TをWの右に表示する
        gra.DrawString(" F", font9, Brushes.Black, 500 + ox, 20 + oy)                        'FをTの右に表示する
        gra.DrawString(" S", font9, Brushes.Blue, 596 + ox, 20 + oy)                        'SをFの右に表示する

        gra.DrawString("     unday", font8, Brushes.Red, 40 + ox, 24 + oy)
        gra.DrawString("       onday", font8, Brushes.Black, 132 + ox, 24 + oy)
        gra.DrawString("     uesday", font8, Brushes.Black, 224 + ox, 24 + oy)
        gra.DrawString("       ednesday", font8, Brushes.Black, 316 + ox, 24 + oy)
        gra.DrawString("     hursday", font8, Brushes.Black, 408 + ox, 24 + oy)
        gra.DrawString("     riday", font8, Brushes.Black, 500 + ox, 24 + oy)
        gra.DrawString("     aturday", font8, Brushes.Blue, 596 + ox, 24 + oy)

        ' Notice and caption printed just above the line at 480, at the foot of this week's block.
        gra.DrawString("※手書きの予定が、ＰＣのカレンダーへ反映されているか再確認して下さい。", font4, Brushes.Black, 140 + ox, 460 + oy)

        gra.DrawString("カレンダーを印刷", font4, Brushes.Black, 592 + ox, 460 + oy)

        '日付指定のプリント（今週）
        For i1 = 0 To 3
            ' Day numbers for four weeks: k is each block's top y, and the index i1*7 + column +
            ' plus picks both the date and its holiday entry; with plus 7, the second week's
            ' Tuesday is 2 + 7 + 7 = 16.
            If i1 = 0 Then k = 40
            If i1 = 1 Then k = 480
            If i1 = 2 Then k = 700
            If i1 = 3 Then k = 920

            ' A holiday prints the day number in red italics, any other day in bold black.
            If holiday(0 + i1 * 7 + plus) <> "" Then
                gra.DrawString(dt2.AddDays(0 + i1 * 7 + plus).Day, font2, Brushes.Red, 40 + ox, k + oy)                          '指定した座標に印刷
            Else
                gra.DrawString(dt2.AddDays(0 + i1 * 7 + plus).Day, font1, Brushes.Black, 40 + ox, k + oy)
            End If

            If holiday(1 + i1 * 7 + plus) <> "" Then
                gra.DrawString(dt2.AddDays(1 + i1 * 7 + plus).Day, font2, Brushes.Red, 132 + ox, k + oy)
            Else
                gra.DrawString(dt2.AddDays(1 + i1 * 7 + plus).Day, font1, Brushes.Black, 132 + ox, k + oy)
            End If

            If holiday(2 + i1 * 7 + plus) <> "" Then
                gra.DrawString(dt2.AddDays(2 + i1 * 7 + plus).Day, font2, Brushes.Red, 224 + ox, k + oy)
            Else
                gra.DrawString(dt2.AddDays(2 + i1 * 7 + plus).Day, font1, Brushes.Black, 224 + ox, k + oy)
            End If

            If holiday(3 + i1 * 7 + plus) <> "" Then
                gra.DrawString(dt2.AddDays(3 + i1 * 7 + plus).Day, font2, Brushes.Red, 316 + ox, k + oy)
            Else
                gra.DrawString(dt2.AddDays(3 + i1 * 7 + plus).Day, font1, Brushes.Black, 316 + ox, k + oy)
            End If

            If holiday(4 + i1 * 7 + plus) <> "" Then
                gra.DrawString(dt2.AddDays(4 + i1 * 7 + plus).Day, font2, Brushes.Red, 408 + ox, k + oy)
            Else
                gra.DrawString(dt2.AddDays(4 + i1 * 7 + plus).Day, font1, Brushes.Black, 408 + ox, k + oy)
            End If

            If holiday(5 + i1 * 7 + plus) <> "" Then
                gra.DrawString(dt2.AddDays(5 + i1 * 7 + plus).Day, font2, Brushes.Red, 500 + ox, k + oy)
            Else
                gra.DrawString(dt2.AddDays(5 + i1 * 7 + plus).Day, font1, Brushes.Black, 500 + ox, k + oy)
            End If

            If holiday(6 + i1 * 7 + plus) <> "" Then
                gra.DrawString(dt2.AddDays(6 + i1 * 7 + plus).Day, font2, Brushes.Red, 592 + ox, k + oy)
            Else
                gra.DrawString(dt2.AddDays(6 + i1 * 7 + plus).Day, font1, Brushes.Black, 592 + ox, k + oy)
            End If

        Next i1

        '休日
        For i1 = 0 To 3
            ' Holiday names sit 5 units below each block's top and 20 to the right of the day
            ' number, cut to their first 7 characters.
            If i1 = 0 Then k = 45
            If i1 = 1 Then k = 485
            If i1 = 2 Then k = 705
            If i1 = 3 Then k = 925

            '隙間指定のプリント（今週）
            gra.DrawString(Mid(holiday(0 + i1 * 7 + plus), 1, 7), font4, Brushes.Red, 60 + ox, k + oy)                     '指定した座標に印刷
            gra.DrawString(Mid(holiday(1 + i1 * 7 + plus), 1, 7), font4, Brushes.Red, 152 + ox, k + oy)                    '指定した座標に印刷
            gra.DrawString(Mid(holiday(2 + i1 * 7 + plus), 1, 7), font4, Brushes.Red, 244 + ox, k + oy)                    '指定した座標に印刷
            gra.DrawString(Mid(holiday(3 + i1 * 7 + plus), 1, 7), font4, Brushes.Red, 336 + ox, k + oy)                     '指定した座標に印刷
            gra.DrawString(Mid(holiday(4 + i1 * 7 + plus), 1, 7), font4, Brushes.Red, 428 + ox, k + oy)                     '指定した座標に印刷
            gra.DrawString(Mid(holiday(5 + i1 * 7 + plus), 1, 7), font4, Brushes.Red, 520 + ox, k + oy)                    '指定した座標に印刷
            gra.DrawString(Mid(holiday(6 + i1 * 7 + plus), 1, 7), font4, Brushes.Red, 612 + ox, k + oy)                    '指定した座標に印刷

        Next i1

        'メモ帳の表示（右上部）
        gra.DrawString(Form2.TextBox1.Text, font4, Brushes.Black, 686 + ox, 30 + oy)                                       'メモの表示
        ' With the line above, Form2's boxes 1 to 45 are printed one every 10 units from y 30 to
        ' 470 at x 686, in the strip right of the day columns.
        gra.DrawString(Form2.TextBox2.Text, font4, Brushes.Black, 686 + ox, 40 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox3.Text, font4, Brushes.Black, 686 + ox, 50 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox4.Text, font4, Brushes.Black, 686 + ox, 60 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox5.Text, font4, Brushes.Black, 686 + ox, 70 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox6.Text, font4, Brushes.Black, 686 + ox, 80 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox7.Text, font4, Brushes.Black, 686 + ox, 90 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox8.Text, font4, Brushes.Black, 686 + ox, 100 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox9.Text, font4, Brushes.Black, 686 + ox, 110 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox10.Text, font4, Brushes.Black, 686 + ox, 120 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox11.Text, font4, Brushes.Black, 686 + ox, 130 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox12.Text, font4, Brushes.Black, 686 + ox, 140 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox13.Text, font4, Brushes.Black, 686 + ox, 150 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox14.Text, font4, Brushes.Black, 686 + ox, 160 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox15.Text, font4, Brushes.Black, 686 + ox, 170 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox16.Text, font4, Brushes.Black, 686 + ox, 180 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox17.Text, font4, Brushes.Black, 686 + ox, 190 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox18.Text, font4, Brushes.Black, 686 + ox, 200 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox19.Text, font4, Brushes.Black, 686 + ox, 210 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox20.Text, font4, Brushes.Black, 686 + ox, 220 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox21.Text, font4, Brushes.Black, 686 + ox, 230 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox22.Text, font4, Brushes.Black, 686 + ox, 240 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox23.Text, font4, Brushes.Black, 686 + ox, 250 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox24.Text, font4, Brushes.Black, 686 + ox, 260 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox25.Text, font4, Brushes.Black, 686 + ox, 270 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox26.Text, font4, Brushes.Black, 686 + ox, 280 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox27.Text, font4, Brushes.Black, 686 + ox, 290 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox28.Text, font4, Brushes.Black, 686 + ox, 300 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox29.Text, font4, Brushes.Black, 686 + ox, 310 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox30.Text, font4, Brushes.Black, 686 + ox, 320 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox31.Text, font4, Brushes.Black, 686 + ox, 330 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox32.Text, font4, Brushes.Black, 686 + ox, 340 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox33.Text, font4, Brushes.Black, 686 + ox, 350 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox34.Text, font4, Brushes.Black, 686 + ox, 360 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox35.Text, font4, Brushes.Black, 686 + ox, 370 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox36.Text, font4, Brushes.Black, 686 + ox, 380 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox37.Text, font4, Brushes.Black, 686 + ox, 390 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox38.Text, font4, Brushes.Black, 686 + ox, 400 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox39.Text, font4, Brushes.Black, 686 + ox, 410 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox40.Text, font4, Brushes.Black, 686 + ox, 420 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox41.Text, font4, Brushes.Black, 686 + ox, 430 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox42.Text, font4, Brushes.Black, 686 + ox, 440 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox43.Text, font4, Brushes.Black, 686 + ox, 450 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox44.Text, font4, Brushes.Black, 686 + ox, 460 + oy)                                       'メモの表示
        gra.DrawString(Form2.TextBox45.Text, font4, Brushes.Black, 686 + ox, 470 + oy)                                       'メモの表示

        'イベントの表示（今週）
        If RadioButton3.Checked = True Then
            ' RadioButton3 chooses 20 entry slots 20 apart for this week, otherwise 10 slots 40
            ' apart; both end at y 440. Each entry prints as two lines, its first 9 characters and
            ' then characters 10 to 18, so anything longer is cut.
            For k = 1 To 20                                                  '20行表示
                ' Slots past a day's count hold the empty text printer left there and print
                ' nothing.
                gra.DrawString(Strings.Left(matrix(0 + plus, k), 9), font4, Brushes.Black, 40 + ox, 40 + k * 20 + oy)      '予定表の指定した座標に印刷
                gra.DrawString(Strings.Left(matrix(1 + plus, k), 9), font4, Brushes.Black, 132 + ox, 40 + k * 20 + oy)      '予定表の指定した座標に印刷
                gra.DrawString(Strings.Left(matrix(2 + plus, k), 9), font4, Brushes.Black, 224 + ox, 40 + k * 20 + oy)      '予定表の指定した座標に印刷
                gra.DrawString(Strings.Left(matrix(3 + plus, k), 9), font4, Brushes.Black, 316 + ox, 40 + k * 20 + oy)      '予定表の指定した座標に印刷
                gra.DrawString(Strings.Left(matrix(4 + plus, k), 9), font4, Brushes.Black, 408 + ox, 40 + k * 20 + oy)      '予定表の指定した座標に印刷
                gra.DrawString(Strings.Left(matrix(5 + plus, k), 9), font4, Brushes.Black, 500 + ox, 40 + k * 20 + oy)      '予定表の指定した座標に印刷
                gra.DrawString(Strings.Left(matrix(6 + plus, k), 9), font4, Brushes.Black, 592 + ox, 40 + k * 20 + oy)      '予定表の指定した座標に印刷
                gra.DrawString(Mid(matrix(0 + plus, k), 10, 9), font4, Brushes.Black, 40 + ox, 40 + k * 20 + 10 + oy) '予定表の指定した座標に印刷
                gra.DrawString(Mid(matrix(1 + plus, k), 10, 9), font4, Brushes.Black, 132 + ox, 40 + k * 20 + 10 + oy) '予定表の指定した座標に印刷
                gra.DrawString(Mid(matrix(2 + plus, k), 10, 9), font4, Brushes.Black, 224 + ox, 40 + k * 20 + 10 + oy) '予定表の指定した座標に印刷
                gra.DrawString(Mid(matrix(3 + plus, k), 10, 9), font4, Brushes.Black, 316 + ox, 40 + k * 20 + 10 + oy) '予定表の指定した座標に印刷
                gra.DrawString(Mid(matrix(4 + plus, k), 10, 9), font4, Brushes.Black, 408 + ox, 40 + k * 20 + 10 + oy) '予定表の指定した座標に印刷
                gra.DrawString(Mid(matrix(5 + plus, k), 10, 9), font4, Brushes.Black, 500 + ox, 40 + k * 20 + 10 + oy) '予定表の指定した座標に印刷
                gra.DrawString(Mid(matrix(6 + plus, k), 10, 9), font4, Brushes.Black, 592 + ox, 40 + k * 20 + 10 + oy) '予定表の指定した座標に印刷
            Next k
        Else
            ' In this layout the next entry starts 40 below, after the two lines at y and y+10.
            For k = 1 To 10                                                  '10行表示
                gra.DrawString(Strings.Left(matrix(0 + plus, k), 9), font4, Brushes.Black, 40 + ox, 40 + k * 40 + oy)      '予定表の指定した座標に印刷
                gra.DrawString(Strings.Left(matrix(1 + plus, k), 9), font4, Brushes.Black, 132 + ox, 40 + k * 40 + oy)      '予定表の指定した座標に印刷
                gra.DrawString(Strings.Left(matrix(2 + plus, k), 9), font4, Brushes.Black, 224 + ox, 40 + k * 40 + oy)      '予定表の指定した座標に印刷
                gra.DrawString(Strings.Left(matrix(3 + plus, k), 9), font4, Brushes.Black, 316 + ox, 40 + k * 40 + oy)      '予定表の指定した座標に印刷
                gra.DrawString(Strings.Left(matrix(4 + plus, k), 9), font4, Brushes.Black, 408 + ox, 40 + k * 40 + oy)      '予定表の指定した座標に印刷
                gra.DrawString(Strings.Left(matrix(5 + plus, k), 9), font4, Brushes.Black, 500 + ox, 40 + k * 40 + oy)      '予定表の指定した座標に印刷
                gra.DrawString(Strings.Left(matrix(6 + plus, k), 9), font4, Brushes.Black, 592 + ox, 40 + k * 40 + oy)      '予定表の指定した座標に印刷
                gra.DrawString(Mid(matrix(0 + plus, k), 10, 9), font4, Brushes.Black, 40 + ox, 40 + k * 40 + 10 + oy) '予定表の指定した座標に印刷
                gra.DrawString(Mid(matrix(1 + plus, k), 10, 9), font4, Brushes.Black, 132 + ox, 40 + k * 40 + 10 + oy) '予定表の指定した座標に印刷
                gra.DrawString(Mid(matrix(2 + plus, k), 10, 9), font4, Brushes.Black, 224 + ox, 40 + k * 40 + 10 + oy) '予定表の指定した座標に印刷
                gra.DrawString(Mid(matrix(3 + plus, k), 10, 9), font4, Brushes.Black, 316 + ox, 40 + k * 40 + 10 + oy) '予定表の指定した座標に印刷
                gra.DrawString(Mid(matrix(4 + plus, k), 10, 9), font4, Brushes.Black, 408 + ox, 40 + k * 40 + 10 + oy) '予定表の指定した座標に印刷
                gra.DrawString(Mid(matrix(5 + plus, k), 10, 9), font4, Brushes.Black, 500 + ox, 40 + k * 40 + 10 + oy) '予定表の指定した座標に印刷
                gra.DrawString(Mid(matrix(6 + plus, k), 10, 9), font4, Brushes.Black, 592 + ox, 40 + k * 40 + 10 + oy) '予定表の指定した座標に印刷
            Next k
        End If
        '日付指定のプリント（来週）
        For i1 = 1 To 3
            ' Weeks two to four come from matrix rows 7*i1+plus onward, 10 entries each; for i1 =
            ' 1 the block top is 480, so the first entry sits at 500 with its second half at 510.
            For k = 1 To 10                                                  '10行表示
                gra.DrawString(Strings.Left(matrix(0 + 7 * i1 + plus, k), 9), font4, Brushes.Black, 40 + ox, 260 + 220 * i1 + k * 20 + oy)       '予定表の指定した座標に印刷
                gra.DrawString(Strings.Left(matrix(1 + 7 * i1 + plus, k), 9), font4, Brushes.Black, 132 + ox, 260 + 220 * i1 + k * 20 + oy)      '予定表の指定した座標に印刷
                gra.DrawString(Strings.Left(matrix(2 + 7 * i1 + plus, k), 9), font4, Brushes.Black, 224 + ox, 260 + 220 * i1 + k * 20 + oy)      '予定表の指定した座標に印刷
                gra.DrawString(Strings.Left(matrix(3 + 7 * i1 + plus, k), 9), font4, Brushes.Black, 316 + ox, 260 + 220 * i1 + k * 20 + oy)      '予定表の指定した座標に印刷
                gra.DrawString(Strings.Left(matrix(4 + 7 * i1 + plus, k), 9), font4, Brushes.Black, 408 + ox, 260 + 220 * i1 + k * 20 + oy)      '予定表の指定した座標に印刷
                gra.DrawString(Strings.Left(matrix(5 + 7 * i1 + plus, k), 9), font4, Brushes.Black, 500 + ox, 260 + 220 * i1 + k * 20 + oy)      '予定表の指定した座標に印刷
                gra.DrawString(Strings.Left(matrix(6 + 7 * i1 + plus, k), 9), font4, Brushes.Black, 596 + ox, 260 + 220 * i1 + k * 20 + oy)      '予定表の指定した座標に印刷
                gra.DrawString(Mid(matrix(0 + 7 * i1 + plus, k), 10, 9), font4, Brushes.Black, 40 + ox, 260 + 220 * i1 + 10 + k * 20 + oy) '予定表の指定した座標に印刷
                gra.DrawString(Mid(matrix(1 + 7 * i1 + plus, k), 10, 9), font4, Brushes.Black, 132 + ox, 260 + 220 * i1 + 10 + k * 20 + oy) '予定表の指定した座標に印刷
                gra.DrawString(Mid(matrix(2 + 7 * i1 + plus, k), 10, 9), font4, Brushes.Black, 224 + ox, 260 + 220 * i1 + 10 + k * 20 + oy) '予定表の指定した座標に印刷
                gra.DrawString(Mid(matrix(3 + 7 * i1 + plus, k), 10, 9), font4, Brushes.Black, 316 + ox, 260 + 220 * i1 + 10 + k * 20 + oy) '予定表の指定した座標に印刷
                gra.DrawString(Mid(matrix(4 + 7 * i1 + plus, k), 10, 9), font4, Brushes.Black, 408 + ox, 260 + 220 * i1 + 10 + k * 20 + oy) '予定表の指定した座標に印刷
                gra.DrawString(Mid(matrix(5 + 7 * i1 + plus, k), 10, 9), font4, Brushes.Black, 500 + ox, 260 + 220 * i1 + 10 + k * 20 + oy) '予定表の指定した座標に印刷
                gra.DrawString(Mid(matrix(6 + 7 * i1 + plus, k), 10, 9), font4, Brushes.Black, 592 + ox, 260 + 220 * i1 + 10 + k * 20 + oy) '予定表の指定した座標に印刷
            Next k
        Next i1

        '5週目以降の予定
        gra.DrawString("【5週目以降の予定】", font6, Brushes.Black, 685 + ox, 625 + oy)                 '5週目以降の予定

        ' j counts entries printed in the later-events list; at most 14 fit, 40 units each from y
        ' 635, the last at 1155.
        j = 0
        week = 0

        ' Days 28 to 87 after the first shown Sunday, as the four printed weeks cover 0 to 27;
        ' with plus 7 the rows are 35 to 94.
        For i1 = 1 To 60
            ' Only columns 1 to the day's count are visited; once 14 entries are printed the rest
            ' are skipped, though the loops still run to the end.
            For k = 1 To matrix(27 + i1 + plus, 0)
                If matrix(27 + i1 + plus, k) <> "" And j < 14 Then
                    ' The weekday is printed as its single-character Japanese name.
                    If dt2.AddDays(27 + i1 + plus).DayOfWeek = DayOfWeek.Sunday Then week = "日"
                    If dt2.AddDays(27 + i1 + plus).DayOfWeek = DayOfWeek.Monday Then week = "月"
                    If dt2.AddDays(27 + i1 + plus).DayOfWeek = DayOfWeek.Tuesday Then week = "火"
                    If dt2.AddDays(27 + i1 + plus).DayOfWeek = DayOfWeek.Wednesday Then week = "水"
                    If dt2.AddDays(27 + i1 + plus).DayOfWeek = DayOfWeek.Thursday Then week = "木"
                    If dt2.AddDays(27 + i1 + plus).DayOfWeek = DayOfWeek.Friday Then week = "金"
                    If dt2.AddDays(27 + i1 + plus).DayOfWeek = DayOfWeek.Saturday Then week = "土"
                    ' Bold date as month, day and weekday, then the entry in two lines of 10
                    ' characters, 15 and 26 units below it.
                    gra.DrawString(dt2.AddDays(27 + i1 + plus).Month & "月" & dt2.AddDays(27 + i1 + plus).Day & "日（" & week & "）", font1, Brushes.Black, 688 + ox, 635 + j * 40 + oy)           '5週目以降の予定
                    gra.DrawString(Mid(matrix(27 + i1 + plus, k), 1, 10), font4, Brushes.Black, 688 + ox, 635 + j * 40 + 15 + oy)
                    gra.DrawString(Mid(matrix(27 + i1 + plus, k), 11, 10), font4, Brushes.Black, 688 + ox, 635 + j * 40 + 26 + oy)
                    j = j + 1
                End If
            Next k


        Next i1

        '今月来月
        s1 = 0
        r1 = ""

        ' The header shows the month of the first shown day and the month 62 days later, the last
        ' of the 63 days of the mini calendar.
        gra.DrawString(dt2.AddDays(plus).Month & "月～" & dt2.AddDays(1 * plus + 62).Month & "月", font1, Brushes.Black, 690 + ox, 480 + oy)   '今月～来月の表示
        ' Weekday initials 15 units apart from x 685, the same columns as the mini calendar below.
        gra.DrawString("Sun", font6, Brushes.Red, 685 + ox, 495 + oy)
        gra.DrawString("Mon", font6, Brushes.Black, 700 + ox, 495 + oy)
        gra.DrawString("Tue", font6, Brushes.Black, 715 + ox, 495 + oy)
        gra.DrawString("Wed", font6, Brushes.Black, 730 + ox, 495 + oy)
        gra.DrawString("Thu", font6, Brushes.Black, 745 + ox, 495 + oy)
        gra.DrawString("Fri", font6, Brushes.Black, 760 + ox, 495 + oy)
        gra.DrawString("Sat", font6, Brushes.Blue, 775 + ox, 495 + oy)

        '下段の日付と休日のプリント
        For i1 = 0 To 8
            ' Nine rows of seven days give 63 days from the first shown Sunday, ten units apart
            ' from y 505; k is a row's y before the month gap s1 is added.
            If i1 = 0 Then k = 505
            If i1 = 1 Then k = 515
            If i1 = 2 Then k = 525
            If i1 = 3 Then k = 535
            If i1 = 4 Then k = 545
            If i1 = 5 Then k = 555
            If i1 = 6 Then k = 565
            If i1 = 7 Then k = 575
            If i1 = 8 Then k = 585

            ' s1 becomes 10 at the first day whose month differs from the first shown day's and is
            ' never reset, so every later day is drawn 10 lower. A row holding both months is
            ' split: with the 1st on a Wednesday in the row at 525, Sunday to Tuesday print at
            ' 525, Wednesday to Saturday at 535, and the next row at 545.
            If dt2.AddDays(0 + i1 * 7 + plus).Month <> dt2.AddDays(1 * plus).Month Then     '月跨り判定１
                s1 = 10
            End If

            ' The second test gives 20 for days two months after the first; adding 12 covers the
            ' year end, so a first month of 11 and a day in month 1 give 1 + 12 = 13 = 11 + 2.
            If (dt2.AddDays(0 + i1 * 7 + plus).Month = dt2.AddDays(1 * plus).Month + 2 Or dt2.AddDays(0 + i1 * 7 + plus).Month + 12 = dt2.AddDays(1 * plus).Month + 2) Then    '月跨り判定2（月が３つのデータに対処)
                s1 = 20
            End If
            ' Holiday days print in red italics, others in regular black.
            If holiday(0 + i1 * 7 + plus) <> "" Then
                gra.DrawString(dt2.AddDays(0 + i1 * 7 + plus).Day, font3, Brushes.Red, 685 + ox, k + oy + s1)
            Else
                gra.DrawString(dt2.AddDays(0 + i1 * 7 + plus).Day, font4, Brushes.Black, 685 + ox, k + oy + s1)
            End If

            ' The same two tests run before each column is drawn, since the month can change on
            ' any weekday.
            If dt2.AddDays(1 + i1 * 7 + plus).Month <> dt2.AddDays(1 * plus).Month Then     '月跨り判定１
                s1 = 10
            End If

            If (dt2.AddDays(1 + i1 * 7 + plus).Month = dt2.AddDays(1 * plus).Month + 2 Or dt2.AddDays(1 + i1 * 7 + plus).Month + 12 = dt2.AddDays(1 * plus).Month + 2) Then    '月跨り判定2（月が３つのデータに対処
                s1 = 20
            End If
            If holiday(1 + i1 * 7 + plus) <> "" Then
                gra.DrawString(dt2.AddDays(1 + i1 * 7 + plus).Day, font3, Brushes.Red, 700 + ox, k + oy + s1)
            Else
                gra.DrawString(dt2.AddDays(1 + i1 * 7 + plus).Day, font4, Brushes.Black, 700 + ox, k + oy + s1)
            End If

            If dt2.AddDays(2 + i1 * 7 + plus).Month <> dt2.AddDays(1 * plus).Month Then     '月跨り判定１
                s1 = 10
            End If

            If (dt2.AddDays(2 + i1 * 7 + plus).Month = dt2.AddDays(1 * plus).Month + 2 Or dt2.AddDays(2 + i1 * 7 + plus).Month + 12 = dt2.AddDays(1 * plus).Month + 2) Then    '月跨り判定2
                s1 = 20
            End If
            If holiday(2 + i1 * 7 + plus) <> "" Then
                gra.DrawString(dt2.AddDays(2 + i1 * 7 + plus).Day, font3, Brushes.Red, 715 + ox, k + oy + s1)
            Else
                gra.DrawString(dt2.AddDays(2 + i1 * 7 + plus).Day, font4, Brushes.Black, 715 + ox, k + oy + s1)
            End If

            If dt2.AddDays(3 + i1 * 7 + plus).Month <> dt2.AddDays(1 * plus).Month Then     '月跨り判定１
                s1 = 10
            End If

            If (dt2.AddDays(3 + i1 * 7 + plus).Month = dt2.AddDays(1 * plus).Month + 2 Or dt2.AddDays(3 + i1 * 7 + plus).Month + 12 = dt2.AddDays(1 * plus).Month + 2) Then    '月跨り判定2
                s1 = 20
            End If
            If holiday(3 + i1 * 7 + plus) <> "" Then
                gra.DrawString(dt2.AddDays(3 + i1 * 7 + plus).Day, font3, Brushes.Red, 730 + ox, k + oy + s1)
            Else
                gra.DrawString(dt2.AddDays(3 + i1 * 7 + plus).Day, font4, Brushes.Black, 730 + ox, k + oy + s1)
            End If

            If dt2.AddDays(4 + i1 * 7 + plus).Month <> dt2.AddDays(1 * plus).Month Then     '月跨り判定１
                s1 = 10
            End If

            If (dt2.AddDays(4 + i1 * 7 + plus).Month = dt2.AddDays(1 * plus).Month + 2 Or dt2.AddDays(4 + i1 * 7 + plus).Month + 12 = dt2.AddDays(1 * plus).Month + 2) Then    '月跨り判定2
                s1 = 20
            End If
            If holiday(4 + i1 * 7 + plus) <> "" Then
                gra.DrawString(dt2.AddDays(4 + i1 * 7 + plus).Day, font3, Brushes.Red, 745 + ox, k + oy + s1)
            Else
                gra.DrawString(dt2.AddDays(4 + i1 * 7 + plus).Day, font4, Brushes.Black, 745 + ox, k + oy + s1)
            End If

            If dt2.AddDays(5 + i1 * 7 + plus).Month <> dt2.AddDays(1 * plus).Month Then     '月跨り判定１
                s1 = 10
            End If

            If (dt2.AddDays(5 + i1 * 7 + plus).Month = dt2.AddDays(1 * plus).Month + 2 Or dt2.AddDays(5 + i1 * 7 + plus).Month + 12 = dt2.AddDays(1 * plus).Month + 2) Then    '月跨り判定2
                s1 = 20
            End If
            If holiday(5 + i1 * 7 + plus) <> "" Then
                gra.DrawString(dt2.AddDays(5 + i1 * 7 + plus).Day, font3, Brushes.Red, 760 + ox, k + oy + s1)
            Else
                gra.DrawString(dt2.AddDays(5 + i1 * 7 + plus).Day, font4, Brushes.Black, 760 + ox, k + oy + s1)
            End If

            If dt2.AddDays(6 + i1 * 7 + plus).Month <> dt2.AddDays(1 * plus).Month Then       '月跨り判定１
                s1 = 10
            End If

            If (dt2.AddDays(6 + i1 * 7 + plus).Month = dt2.AddDays(1 * plus).Month + 2 Or dt2.AddDays(6 + i1 * 7 + plus).Month + 12 = dt2.AddDays(1 * plus).Month + 2) Then     '月跨り判定2
                s1 = 20
            End If
            If holiday(6 + i1 * 7 + plus) <> "" Then
                gra.DrawString(dt2.AddDays(6 + i1 * 7 + plus).Day, font3, Brushes.Red, 775 + ox, k + oy + s1)
            Else
                gra.DrawString(dt2.AddDays(6 + i1 * 7 + plus).Day, font4, Brushes.Black, 775 + ox, k + oy + s1)
            End If
        Next i1
        ' Fonts and pens are created for each page, so they are released here once drawing ends.
        For Each d As IDisposable In New IDisposable() {font1, font2, font3, font4, font6, font7, font8, font9, myPen1, myPen1_1, myPen2, myPen3, myPen4, myPen5, myPen6}
            d.Dispose()
        Next
        gra = Nothing
    End Sub

    '----------------------------------------------------------------------------------------

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Marks the link visited and opens the web calendar page with the system's default handler
        ' for the address.
        LinkLabel1.LinkVisited = True
        System.Diagnostics.Process.Start("http://www.google.com/calendar/render?hl=ja")
    End Sub

    Private Sub 終了ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        End
    End Sub

    Private Sub 登録ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If RadioButton1.Checked Then RadioButton2.Checked = False
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If RadioButton2.Checked Then RadioButton1.Checked = False
    End Sub


    ''' <summary>
    ''' Tells the user the limits of the parsing in printer: Tokyo time, only the first day of
    ''' multi-day events, and repeats only as yearly by date, monthly by day of month and weekly by
    ''' weekday, with start and end dates of a series not applied.
    ''' </summary>
    Private Sub caution()
        MsgBox("予定を作成するときに下記について注意してください" & vbCrLf & vbCrLf & _
               "※１）Time Zoneは東京(+9)となります" & vbCrLf & _
               "※２）日付がまたがる予定は初日のみ表示します" & vbCrLf & _
               "※３）繰り返しのイベントは下記のみ表示します" & vbCrLf & _
               "・年月日を指定した毎年の予定" & vbCrLf & _
               "・日を指定した毎月の予定" & vbCrLf & _
               "・曜日を指定した毎週の予定" & vbCrLf & _
               "- 開始日、終了日は対応しません", , "予定を記入するときの注意事項")
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        caution()
    End Sub

    ''' <summary>
    ''' Ends the whole program at once, whatever other forms are open.
    ''' </summary>
    Private Sub 終了EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了EToolStripMenuItem.Click
        End
    End Sub

    ''' <summary>
    ''' Shows Form2, whose text boxes supply the memo lines printed on the right of the page.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Form2.Visible = True

    End Sub

    Private Sub Button3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button3.MouseMove
        ToolStripStatusLabel2.Text = "右上をメモ帳として使用する場合の入力ツールを表示します。"
    End Sub


    ''' <summary>
    ''' Moving over the form shows the general instruction; moving over a button replaces it with
    ''' that button's hint until the pointer passes over the form again.
    ''' </summary>
    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ToolStripStatusLabel2.Text = "1、2、3の順番で入力し、最後に右下のボタンを押してください。"
    End Sub

    Private Sub Button2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button2.MouseMove
        ToolStripStatusLabel2.Text = "このプログラムではすべてのイベントを印刷出来るわけではありません。注意事項を表示します。"


    End Sub

    ''' <summary>
    ''' Shows Form3, whose TextBox3 and TextBox1 are read as the x and y offsets at the next print
    ''' and saved to gcalp.ini with it.
    ''' </summary>
    Private Sub オフセットToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles オフセットToolStripMenuItem.Click
        Form3.Visible = True

    End Sub


    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If RadioButton4.Checked Then RadioButton3.Checked = False
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If RadioButton3.Checked Then RadioButton4.Checked = False
    End Sub


    Private Sub ヘルプHToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ヘルプHToolStripMenuItem2.Click
        ' Opens help.pdf from the current directory with the program associated with that file
        ' type.
        System.Diagnostics.Process.Start("help.pdf")
    End Sub

    Private Sub ヴァージョン情報VToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ヴァージョン情報VToolStripMenuItem.Click
        ' Shows the program's title and version in a message box.
        MsgBox("A6ノートが手帳になるGカレ印刷 " & vbCrLf & _
               "by サンプル工房" & _
               vbCrLf & "Ver.1.05(beta3)")
    End Sub

    Private Sub メモ入力MToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles メモ入力MToolStripMenuItem.Click
        Form2.Visible = True
    End Sub

    Private Sub 注意事項PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 注意事項PToolStripMenuItem.Click
        caution()
    End Sub

    ''' <summary>
    ''' Runs the same read-and-print sequence as Button1.
    ''' </summary>
    Private Sub カレンダーからデータを取り込みA4印刷PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles カレンダーからデータを取り込みA4印刷PToolStripMenuItem.Click
        printer()
    End Sub

    Private Sub ヘルプHToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ヘルプHToolStripMenuItem1.Click

    End Sub

    Private Sub 使用登録RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 使用登録RToolStripMenuItem.Click
        ' An already matching code only gets a message. Otherwise the typed text must equal key
        ' exactly; only then is it kept and written to gcalp.ini, so the next print has no
        ' watermark and the next start shows no trial message.
        If keycode = key Then
            MsgBox("すでに登録されています。")
        Else
            ' Cancelling the box returns empty text, which is treated as a wrong code.
            If InputBox("キーコードを入力してください。") = key Then
                keycode = key
                MsgBox("登録しました")

                'iniファイルにＵＲＬを書く
                Try
                    Dim sw As StreamWriter
                    ' The same five lines as the print writes, so the offsets are kept.
                    sw = New StreamWriter("gcalp.ini", False, Encoding.GetEncoding(932))
                    sw.Write(TextBox1.Text & vbCrLf & TextBox2.Text & vbCrLf & keycode & vbCrLf & Form3.TextBox3.Text & vbCrLf & Form3.TextBox1.Text)
                    sw.Close()
                Catch
                    MsgBox("gcalp.iniファイルが見つかりません")
                End Try
            Else
                MsgBox("キーコードが間違っています")
            End If
        End If
    End Sub

End Class
