Imports System.Math
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Tools > Align: shows or hides the align buttons and the labels of the differences.
    Private Sub AlignToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlignToolStripMenuItem.Click
        MostrarAlinhar(Not Button4.Visible)
    End Sub

    Sub MostrarAlinhar(ByVal Mostrar As Boolean)
        Button2.Visible = Mostrar
        Button4.Visible = Mostrar
        Button5.Visible = Mostrar
        Button6.Visible = Mostrar
        Label1.Visible = Mostrar
        Label2.Visible = Mostrar
        Label3.Visible = Mostrar
    End Sub

    'Tools > Show Buttons For Moving: shows or hides the four arrows around the picture.
    Private Sub MoveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveToolStripMenuItem.Click
        MostrarMover(Not Button7.Visible)
    End Sub

    Sub MostrarMover(ByVal Mostrar As Boolean)
        Button7.Visible = Mostrar
        Button8.Visible = Mostrar
        Button9.Visible = Mostrar
        Button10.Visible = Mostrar
    End Sub

    'The hidden Align/Move item shows both sets.
    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        MostrarAlinhar(True)
        MostrarMover(True)
    End Sub

    'Alinha X: the bond of atoms 1 and 2 along the screen X axis (yd and zd made equal).
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Alinhar(Sub(u As Short) RotXY(u), Function() yd(1) - yd(2), Sub(u As Short) RotXZ(u), Function() zd(1) - zd(2))
    End Sub

    'Alinha Y: along the screen Y axis (xd and zd made equal).
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Alinhar(Sub(u As Short) RotXY(u), Function() xd(1) - xd(2), Sub(u As Short) RotYZ(u), Function() zd(1) - zd(2))
    End Sub

    'Alinha Z: along the screen Z axis (xd and yd made equal).
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Alinhar(Sub(u As Short) RotXZ(u), Function() xd(1) - xd(2), Sub(u As Short) RotYZ(u), Function() yd(1) - yd(2))
    End Sub

    ''' <summary>
    ''' Two bisections on the pattern of Button2_Click, with random rotation paused: each turns by
    ''' steps until the difference changes sign, then steps back and halves the step. Label1..3
    ''' then show the xd, yd and zd differences of atoms 1 and 2.
    ''' </summary>
    Sub Alinhar(ByVal Rodar1 As Action(Of Short), ByVal Diferenca1 As Func(Of Single), ByVal Rodar2 As Action(Of Short), ByVal Diferenca2 As Func(Of Single))
        thetazerotemp = thetazero
        Randotemp = Rando
        Rando = False
        Bissecao(Rodar1, Diferenca1)
        Bissecao(Rodar2, Diferenca2)
        thetazero = thetazerotemp
        Rando = Randotemp
        Label1.Text = "xd(1) - xd(2) = " & (xd(1) - xd(2))
        Label2.Text = "yd(1) - yd(2) = " & (yd(1) - yd(2))
        Label3.Text = "zd(1) - zd(2) = " & (zd(1) - zd(2))
    End Sub

    Sub Bissecao(ByVal Rodar As Action(Of Short), ByVal Diferenca As Func(Of Single))
        Dim Lado As Integer
        thetazero = PI / 20
        Lado = Sign(Diferenca())
        Do Until Abs(Diferenca()) < 0.0001 Or thetazero < 0.0000001
            Rodar(-1)
            If Sign(Diferenca()) <> Lado Then
                Rodar(1)
                thetazero = thetazero / 2
            End If
        Loop
    End Sub

    'The arrows: each press moves the molecule one step, and holding it goes on (TimerDelay, then TimerMove).
    Private Sub Button7_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button7.MouseDown, Button8.MouseDown, Button9.MouseDown, Button10.MouseDown
        If sender Is Button7 Then
            DirMov = "Up"
        ElseIf sender Is Button8 Then
            DirMov = "Right"
        ElseIf sender Is Button9 Then
            DirMov = "Left"
        Else
            DirMov = "Down"
        End If
        Mover()
        TimerDelay.Enabled = True
    End Sub

    Sub Mover()
        Dim i As Integer
        For i = 1 To NAtom
            Select Case DirMov
                Case "Up" : yd(i) = yd(i) - 5
                Case "Right" : xd(i) = xd(i) + 5
                Case "Left" : xd(i) = xd(i) - 5
                Case "Down" : yd(i) = yd(i) + 5
            End Select
        Next i
        DisplayStructure()
    End Sub

    Private Sub TimerDelay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerDelay.Tick
        TimerDelay.Enabled = False
        TimerMove.Enabled = True
    End Sub

    Private Sub TimerMove_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerMove.Tick
        If Control.MouseButtons = MouseButtons.None Then
            TimerMove.Enabled = False
        Else
            Mover()
        End If
    End Sub

    'Releasing an arrow stops the moving.
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click, Button8.Click, Button9.Click, Button10.Click
        TimerDelay.Enabled = False
        TimerMove.Enabled = False
    End Sub

    'Tools > Show Buttons For Rotation, and its hidden twin in Display.
    Private Sub ShowRotationButtonsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowRotationButtonsToolStripMenuItem.Click, ShowButtonsForRotationToolStripMenuItem.Click
        Dim Mostrar As Boolean = Not ToolStripButton4.Visible
        ToolStripButton4.Visible = Mostrar
        ToolStripButton5.Visible = Mostrar
        ToolStripButton6.Visible = Mostrar
        ToolStripButton7.Visible = Mostrar
        ToolStripButton8.Visible = Mostrar
        ToolStripButton9.Visible = Mostrar
        ToolStripSeparator9.Visible = Mostrar
        ToolStripSeparator10.Visible = Mostrar
    End Sub

    ''' <summary>
    ''' Rotate Z held down: after a short delay the turn of ToolStripButton4_MouseDown goes on; on
    ''' release the step and the random rotation are given back.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        If Control.MouseButtons = MouseButtons.None Then
            Timer4.Enabled = False
            thetazero = thetazerotemp
            Rando = Randotemp
            Timer2.Enabled = Rando
        Else
            Delay = Delay + 1
            If Delay > 2 Then RotXY(-1)
        End If
    End Sub

    'Tools > Choose Individual Atoms to be Marked (Blinking): the box for the atom numbers.
    Private Sub ChooseIndividualAtomsToBeMarkedBlinkingToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChooseIndividualAtomsToBeMarkedBlinkingToolStripMenuItem1.Click
        Label4.Text = "Atom to mark (1 to " & NAtom & "), then Enter:"
        Label5.Text = "Marked atoms: " & NAtomBlink
        Label6.Text = "Stop Blinking on the toolbar stops them."
        TextBox2.Visible = True
        Label4.Visible = True
        Label5.Visible = True
        Label6.Visible = True
        TextBox2.Focus()
    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim Atomo As Integer
        If e.KeyChar <> ControlChars.Cr Then Exit Sub
        e.Handled = True
        Atomo = CInt(Int(Val(TextBox2.Text)))
        TextBox2.Text = ""
        If Atomo < 1 Or Atomo > NAtom Then Exit Sub
        If Array.IndexOf(AtomBlink, Atomo, 1, NAtomBlink) < 0 Then
            NAtomBlink = NAtomBlink + 1
            AtomBlink(NAtomBlink) = Atomo
        End If
        Label5.Text = "Marked atoms: " & NAtomBlink
        ToolStripButton27.Visible = True
        ToolStripButton27.Text = "Stop Blinking"
        If Timer5.Enabled = False Then Timer3.Enabled = True
    End Sub

    ''' <summary>
    ''' Tools > Measure Distances And Angles: for 2, 3 or 4 atom numbers, the distance (in the
    ''' file's units), the angle at the middle atom, or the dihedral angle.
    ''' </summary>
    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        Dim Texto As String
        Dim Partes As String()
        Dim At(3) As Integer
        Dim n, i As Integer
        Dim P(3, 2), a(2), b(2), c(2) As Double
        Texto = InputBox("Atom numbers: 2 for a distance, 3 for an angle, 4 for a dihedral angle (for example 1 2 3)", "Measure Distances And Angles")
        Partes = Texto.Split(New Char() {" "c, ","c, "-"c, ";"c}, StringSplitOptions.RemoveEmptyEntries)
        If Partes.Length = 0 Then Exit Sub
        If Partes.Length > 4 Or Partes.Length < 2 Then
            MsgBox("Give 2, 3 or 4 atom numbers.", MsgBoxStyle.Exclamation, "Measure Distances And Angles")
            Exit Sub
        End If
        n = Partes.Length
        For i = 0 To n - 1
            At(i) = CInt(Int(Val(Partes(i))))
            If At(i) < 1 Or At(i) > NAtom Then
                MsgBox("There is no atom " & Partes(i) & ": the atoms are 1 to " & NAtom & ".", MsgBoxStyle.Exclamation, "Measure Distances And Angles")
                Exit Sub
            End If
            P(i, 0) = xd(At(i)) / MultXYZ
            P(i, 1) = yd(At(i)) / MultXYZ
            P(i, 2) = zd(At(i)) / MultXYZ
        Next i
        For i = 0 To 2
            a(i) = P(0, i) - P(1, i)
            If n > 2 Then b(i) = P(2, i) - P(1, i)
            If n > 3 Then c(i) = P(3, i) - P(2, i)
        Next i
        If n = 2 Then
            Texto = "Distance " & String.Join(" - ", Partes) & ": " & Round(Sqrt(Produto(a, a)), 3)
        ElseIf n = 3 Then
            Texto = "Angle " & String.Join(" - ", Partes) & ": " & Round(Angulo(a, b), 2) & "°"
        Else
            Texto = "Dihedral angle " & String.Join(" - ", Partes) & ": " & Round(Angulo(Vetorial(a, b), Vetorial(c, b)), 2) & "°"
        End If
        MsgBox(Texto, MsgBoxStyle.Information, "Measure Distances And Angles")
    End Sub

    Function Produto(ByVal u As Double(), ByVal v As Double()) As Double
        Return u(0) * v(0) + u(1) * v(1) + u(2) * v(2)
    End Function

    Function Vetorial(ByVal u As Double(), ByVal v As Double()) As Double()
        Return New Double() {u(1) * v(2) - u(2) * v(1), u(2) * v(0) - u(0) * v(2), u(0) * v(1) - u(1) * v(0)}
    End Function

    'The angle between two vectors, in degrees. Rounding can put the cosine of parallel vectors
    'just past 1, so it is held to its range.
    Function Angulo(ByVal u As Double(), ByVal v As Double()) As Double
        Return Acos(Max(-1, Min(1, Produto(u, v) / Sqrt(Produto(u, u) * Produto(v, v))))) * 180 / PI
    End Function

End Class
