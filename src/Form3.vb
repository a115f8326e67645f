''' <summary>
''' Keeps this form alive by hiding it instead of closing it when the user closes it.
''' </summary>
Public Class Form3

    '閉じても隠すだけにして、印刷までオフセット量を残す
    Private Sub Form3_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub

End Class
