Imports System.Reflection

''' <summary>
''' Answers the modal windows that the program opens while a test runs: the input box gets Answer
''' and OK, every other dialog (message box, print dialog) is cancelled. The text of each message
''' box, or the title of any other dialog, is kept in Messages.
''' </summary>
Friend Class Dialogs
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Public Answer As String = ""
    Private WithEvents ticker As New Timer With {.Interval = 100}

    Public Sub New()
        ticker.Start()
    End Sub

    Private Sub ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ticker.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If TypeOf f Is gcalp.Form1 OrElse TypeOf f Is gcalp.Form2 OrElse TypeOf f Is gcalp.Form3 Then Continue For
            Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Messages.Add(If(text Is Nothing, f.Text, CStr(text.GetValue(f))))
            If f.GetType() Is GetType(Form) Then
                f.Controls.OfType(Of TextBox)().First().Text = Answer
                f.DialogResult = DialogResult.OK
            Else
                f.DialogResult = DialogResult.Cancel
            End If
            f.Close()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ticker.Dispose()
    End Sub
End Class
