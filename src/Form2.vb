''' <summary>
''' Holds a memo box and 45 print text boxes. yomikomi copies the memo's lines into those boxes.
''' When the user closes the form it is only hidden, so the memo text survives until printing.
''' </summary>
Public Class Form2

    'memoの1行目から45行目までを印刷用のTextBox1～TextBox45に取り込む（46行目以降は印刷しない）
    Public Sub yomikomi()
        ' The array order maps memo line index i to TextBox(i + 1), so index 0 fills TextBox1 and
        ' index 44 fills TextBox45.
        Dim gyou() As TextBox = {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, TextBox6, TextBox7, TextBox8, TextBox9, TextBox10, TextBox11, TextBox12, TextBox13, TextBox14, TextBox15, TextBox16, TextBox17, TextBox18, TextBox19, TextBox20, TextBox21, TextBox22, TextBox23, TextBox24, TextBox25, TextBox26, TextBox27, TextBox28, TextBox29, TextBox30, TextBox31, TextBox32, TextBox33, TextBox34, TextBox35, TextBox36, TextBox37, TextBox38, TextBox39, TextBox40, TextBox41, TextBox42, TextBox43, TextBox44, TextBox45}
        Dim i As Integer

        For i = 0 To 44
            ' A short memo blanks the rest: with memo "only", Lines.Length is 1, so box 1 gets
            ' "only" and boxes 2 to 45 are emptied, clearing text left by an earlier call.
            If i < memo.Lines.Length Then
                gyou(i).Text = memo.Lines(i)
            Else
                gyou(i).Text = ""
            End If
        Next i
    End Sub

    '閉じても隠すだけにして、印刷までメモを残す
    Private Sub Form2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user close becomes a hide; closes for any other reason go ahead.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub

End Class
