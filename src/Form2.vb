''' <summary>
''' The tables window: Form1 fills DataGridView1 (atoms and their substituents), DataGridView2
''' (the dihedral angles) and ListBox4 (the listing of the dihedral chains).
''' </summary>
Public Class Form2

    ' Closing the window only hides it, so the tables Form1 filled are still there when it is
    ' shown again.
    Private Sub Form2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Hide()
        End If
    End Sub
End Class
