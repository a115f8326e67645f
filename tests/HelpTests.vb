''' <summary>
''' Clicks Form1's help and registration menu items while Dialogs answers every modal window, then
''' checks the captured message text. A refused key must leave keycode and gcalp.ini untouched.
''' </summary>
Public Class HelpTests

    <Fact>
    Public Sub CautionsListTheSupportedRepeatForms()
        Using dialogs As New Dialogs, form As New gcalp.Form1
            form.注意事項PToolStripMenuItem.PerformClick()
            ' Assert.Single fails unless exactly one dialog was captured, so the menu item must
            ' raise exactly one message box.
            Dim message As String = Assert.Single(dialogs.Messages)
            Assert.Contains("・年月日を指定した毎年の予定", message)
            Assert.Contains("・日を指定した毎月の予定", message)
            Assert.Contains("・曜日を指定した毎週の予定", message)
        End Using
    End Sub

    <Fact>
    Public Sub VersionShowsTheVersion()
        Using dialogs As New Dialogs, form As New gcalp.Form1
            form.ヴァージョン情報VToolStripMenuItem.PerformClick()
            Assert.Contains("Ver.1.05(beta3)", Assert.Single(dialogs.Messages))
        End Using
    End Sub

    <Fact>
    Public Sub WrongKeyIsRefusedAndChangesNothing()
        ' The ini gets five lines in a fresh current folder, so the file read and compared below
        ' belongs to this test only.
        StartTests.NewFolder("cal", "hol", "", "1", "2")
        Using dialogs As New Dialogs, form As New gcalp.Form1
            form.Show()
            dialogs.Answer = "not-a-key"
            form.使用登録RToolStripMenuItem.PerformClick()
            ' Showing the form can raise dialogs of its own, so only the last captured message is
            ' checked.
            Assert.Equal("キーコードが間違っています", dialogs.Messages.Last())
            Assert.Equal("", form.keycode)
            ' Comparing the whole text checks the file is exactly what NewFolder wrote, with no
            ' newline added.
            Assert.Equal(String.Join(vbCrLf, {"cal", "hol", "", "1", "2"}), File.ReadAllText("gcalp.ini"))
        End Using
    End Sub
End Class
