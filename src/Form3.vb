''' <summary>
''' Tools > Colorize: the atoms given get a new element slot, ImgDatIndexMax + 1 (at most 20), in
''' the colour chosen and with the radius of the first of them, and Form1 draws them in it.
''' </summary>
Public Class Form3

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Partes As String()
        Dim Atomos As New List(Of Integer)
        Dim Parte As String
        Dim Atomo As Integer
        Partes = TextBox1.Text.Split(New Char() {" "c, ","c, ";"c}, StringSplitOptions.RemoveEmptyEntries)
        If Partes.Length = 0 Then
            MsgBox("Give the numbers of the atoms to colour.", MsgBoxStyle.Exclamation, "Colorize")
            Exit Sub
        End If
        For Each Parte In Partes
            Atomo = CInt(Int(Val(Parte)))
            If Atomo < 1 Or Atomo > NAtom Then
                MsgBox("There is no atom " & Parte & ": the atoms are 1 to " & NAtom & ".", MsgBoxStyle.Exclamation, "Colorize")
                Exit Sub
            End If
            Atomos.Add(Atomo)
        Next
        If ImgDatIndexMax >= 20 Then
            MsgBox("All 20 colours are taken: no more atoms can be coloured.", MsgBoxStyle.Exclamation, "Colorize")
            Exit Sub
        End If
        If ColorDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        ImgDatIndexMax = CShort(ImgDatIndexMax + 1)
        ColNE(ImgDatIndexMax) = ColorTranslator.ToOle(ColorDialog1.Color)
        RadNE(ImgDatIndexMax) = CShort(RadOrig(Atomos(0)))
        For Each Atomo In Atomos
            ' Pens, brushes and spheres are indexed by ImgDatIndex + 1.
            ImgDatIndex(Atomo) = ImgDatIndexMax - 1
        Next
        Form1.DesenhaAtSombrBase()
        Form1.DisplayStructure()
    End Sub
End Class
