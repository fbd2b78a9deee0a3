' Ends the whole application as soon as this form is disposed.
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        End
    End Sub
End Class
