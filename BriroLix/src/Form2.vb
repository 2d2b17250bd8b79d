''' <summary>
''' Button1 sets ReadCancel to True and hides this form rather than closing it.
''' </summary>
Public Class Form2

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ReadCancel = True
        Me.Hide()
    End Sub

End Class
