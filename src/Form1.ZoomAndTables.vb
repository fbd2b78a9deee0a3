Imports System.Math
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub Zoom(ByVal ZoomFactor As Single)
        Dim i As Integer
        Dim xTemp(NAtom) As Single     'coordenadas sem escala
        Dim yTemp(NAtom) As Single
        Dim zTemp(NAtom) As Single
        For i = 1 To NAtom
            ' Screen coordinates are first turned back into unscaled ones with the old scale and
            ' offset, so each zoom does not build on the previous one.
            xTemp(i) = (xd(i) - DispAdd(1)) / MultXYZ
            yTemp(i) = (yd(i) - DispAdd(2)) / MultXYZ
            zTemp(i) = (zd(i) - DispAdd(3)) / MultXYZ
        Next
        ' Example: ZoomFactor 1, a 500-pixel-wide box and maxL 10 give MultXYZ = 0.7*500/10 = 35
        ' pixels per unit.
        MultXYZ = ZoomFactor * 0.7 * PictureBox1.Width / maxL
        ' Puts the middle of the bounding box at the centre of the picture box.
        DispAdd(1) = PictureBox1.Width / 2 - MultXYZ * (xmin + xmax) / 2
        DispAdd(2) = PictureBox1.Width / 2 - MultXYZ * (ymin + ymax) / 2
        DispAdd(3) = PictureBox1.Width / 2 - MultXYZ * (zmin + zmax) / 2
        For i = 1 To NAtom
            xd(i) = xTemp(i) * MultXYZ + DispAdd(1)
            yd(i) = yTemp(i) * MultXYZ + DispAdd(2)
            zd(i) = zTemp(i) * MultXYZ + DispAdd(3)
            xds(i) = xd(i)
            yds(i) = yd(i)
            zds(i) = zd(i)
        Next
        My.Application.DoEvents()
        ' Index 0 is not an atom, since loops start at 1; it is used as a flag that the wheel
        ' handler sets to -1 and Zoom sets back to 0 before redrawing.
        xd(0) = 0
        DisplayStructure()
    End Sub
    Private Sub ZoomToolStripComboBox_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZoomToolStripComboBox.DropDownClosed
        Dim ZoomFactor As Single
        My.Application.DoEvents()
        ' Val reads only the leading number, so "150 %" gives 1.5.
        ZoomFactor = Val(ZoomToolStripComboBox.SelectedItem) / 100
        Zoom(ZoomFactor)
    End Sub
    Private Sub PictureBox1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.LostFocus
        WheelZoomFac = 0
    End Sub
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        Dim temparg As Short
        If AboutBox1.Visible = True Or Form2.Visible = True Or Form3.Visible = True Or Form4.Visible = True Or Form5.Visible = True Or Form8.Visible = True Then
            Form2.Focus()
        Else
            ' The picture box needs focus to receive mouse wheel events; when a dialog is open,
            ' focus goes to Form2 instead.
            PictureBox1.Focus()
        End If
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            'Left button: rotates with angle proportional to the movement of the mouse pointer (simultaneous rotations about y and z axes)
            thetazerotemp = thetazero
            thetazero = ((e.X - Xinic)) / 100
            temparg = -1
            RotXZ(temparg)
            ' The start point is updated after each rotation, so each event rotates only by the
            ' movement since the previous event.
            Xinic = e.X
            thetazero = ((e.Y - Yinic)) / 100
            temparg = -1
            RotYZ(temparg)
            Yinic = e.Y
            ' thetazero is restored so the step angle used elsewhere is unchanged.
            thetazero = thetazerotemp
        ElseIf e.Button = System.Windows.Forms.MouseButtons.Right Then
            'Right button: finer rotation
            thetazerotemp = thetazero
            thetazero = ((e.X - Xinic)) / 500
            temparg = -1
            RotXZ(temparg)
            Xinic = e.X
            thetazero = ((e.Y - Yinic)) / 500
            temparg = -1
            RotYZ(temparg)
            Yinic = e.Y
            thetazero = thetazerotemp
        End If       'rotations with the mouse pointer
    End Sub

    Private Sub PictureBox1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseWheel
        Dim ZoomFactor As Single
        'definição do menor tamanho (ordem de grandeza) que o zoom pode chegar
        If e.Delta < 0 And Val(ZoomToolStripComboBox.Text) <= 10 Then Exit Sub  'define que não pode fazer zoom no mouse wheel depois de chegar no menor valor
        ' One wheel notch reports a Delta of 120, so this counts notches; the count restarts at 0
        ' when the picture box loses focus.
        WheelZoomFac = WheelZoomFac + e.Delta / 120
        Label8.Text = WheelZoomFac
        xd(0) = -1   'xd(0;1;2;3); programa bloqueia  movimento da estrutura
        ' Example: 3 notches up give 1.15, shown as "115 %"; going down stops once the text reads
        ' 10 % or less.
        ZoomFactor = 1 + WheelZoomFac * 0.05     '%5 por clique da roda do mouse
        Zoom(ZoomFactor)
        ZoomToolStripComboBox.Text = ((1 + WheelZoomFac * 0.05) * 100 & " %")
    End Sub
    Private Sub ShowDihedralAnglesAndSubstituentsTablesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowDihedralAnglesAndSubstituentsTablesToolStripMenuItem.Click
        If FromPDB = True Then
            DihAnglePDB()
        End If
        If Rando = True Then ToolStripButton10_Click(sender, e) 'Se estrutura for randômica, cancela a rotação randômica
        If ToolStripButton27.Visible = True And ToolStripButton27.Text = "Stop Blinking" Then ToolStripButton27_Click(sender, e) 'Cancela a piscada dos meskelushotes
        Form2.Show(Me)
        Form2.Activate()
    End Sub
    Public Sub PreencherTabelas()

        Dim DSstr As String     'string para escrever a matriz DS de modelo
        Dim dummystr As String      'string de uso indefinido para manipulação de dados
        Dim ndum As Integer            'variável genérica de uso indefinido
        Dim istr As String              'string para a instrução Str()
        '*************************************************************************
        '*  Criação de substituintes e dos diedros cis
        '*************************************************************************
        Dim i, j, k, l, m, n1 As Integer      'variáveis genéricas de uso indefinido

        Form2.DataGridView1.Rows.Clear()
        Form2.DataGridView1.Rows.Add(NAtom)

        For i = 1 To NAtom
            Form2.DataGridView1.Rows(i - 1).Cells(0).Value = i
            If FromDmx = True Then
                Form2.DataGridView1.Rows(i - 1).Cells(1).Value = Sy(i)
            End If
            Form2.DataGridView1.Rows(i - 1).Cells(2).Value = NSubst(i)

            DSstr = ""
            dummystr = "Atom" & Str(i) & " :" & Str(NSubst(i)) & " Subst. [NSubst(" & i & ") = " & NSubst(i) & "]"
            dummystr = ""
            For j = 1 To NSubst(i)
                If j > 1 Then dummystr = dummystr & ", "
                dummystr = dummystr & Str(WSB(i, j))
                DSstr = DSstr & "(WSB(" & i & ", " & j & ")) = " & WSB(i, j) & "; "
            Next j
            'adiciona no grid os substituintes de cada átomo
            Form2.DataGridView1.Rows(i - 1).Cells(3).Value = dummystr

        Next i

        '*************************************************************************
        '*  Criação e eliminação das duplicatas da matriz DS
        '*************************************************************************

        ReDim DS(64 * NAtom, 4)
        ntda = 0
        'calculo dos diedros
        For i = 1 To NAtom
            For j = 1 To NSubst(i)       'Numero de substituintes
                ' A terminal atom (one substituent) cannot be an inner atom of a dihedral, so
                ' chains through it are skipped here and for the third atom.
                If NSubst(WSB(i, j)) <> 1 Then       'isto é feito porque não existem diedros com os substituintes(WSB) com NSubts=1 ou NSubst=4 (numero de constituintes do substituinte do substituinte do átomo pivo)
                    For k = 1 To NSubst(WSB(i, j))
                        ' Going back to the pivot atom i would give a repeated atom, not a
                        ' dihedral.
                        If WSB(WSB(i, j), k) <> i AndAlso NSubst(WSB(WSB(i, j), k)) <> 1 Then  'isto é feito pela mesma razão acima
                            For l = 1 To NSubst(WSB(WSB(i, j), k))
                                ' The fourth atom must not be the second atom again.
                                If WSB(WSB(WSB(i, j), k), l) <> WSB(i, j) Then
                                    ntda = ntda + 1
                                    DS(ntda, 1) = i
                                    DS(ntda, 2) = WSB(i, j)
                                    DS(ntda, 3) = WSB(WSB(i, j), k)
                                    DS(ntda, 4) = WSB(WSB(WSB(i, j), k), l)
                                End If '  Eliminando WSB(i,j) da lista de substituintes possível para o átomo l
                            Next '  fecha WSB(WSB(I,J),K)
                        End If 'Eliminando o átomo pivo da lista de substituintes possível para o átomo k
                    Next 'fecha WSB(WSB(i,j))
                End If
            Next 'fecha WSB(I,J)
        Next 'FECHA I


        'Eliminação das duplicatas (b ->c->d = d->c-b)
        For i = 1 To ntda
            ' Each dihedral is found from both ends, so 1-2-3-4 and 4-3-2-1 are both listed; a row
            ' is dropped only when all four atoms match in reverse order.
            For j = i + 1 To ntda
                n1 = 0
                For k = 1 To 4
                    ' Stops at the first mismatch, so n1 reaches 4 only for an exact reversal.
                    If DS(i, k) <> DS(j, 5 - k) Then Exit For
                    n1 = n1 + 1
                    If n1 = 4 Then
                        ' Removal shifts every later row up by one and shortens ntda, so rows keep
                        ' indices 1 to ntda with no gaps.
                        For l = j To ntda
                            For m = 1 To 4
                                DS(l, m) = DS(l + 1, m)
                            Next
                        Next
                        ntda = ntda - 1
                    End If
                Next

            Next
        Next

        ' Both arrays are sized after duplicates are removed and are indexed 1 to ntda, matching
        ' the rows of DS.
        ReDim SelAngle(ntda)
        ReDim DhA(ntda)
        Form2.ListBox4.Items.Clear()
        Form2.ListBox4.Items.Add("Número total de ângulos diedros (ntda) = " & ntda)
        For m = 1 To ntda
            Form2.ListBox4.Items.Add("N = " & m & "(vai de 1 a ntda)")
            dummystr = ""
            For ndum = 1 To 4
                Form2.ListBox4.Items.Add("G = " & ndum & "(vai de 1 a 4)")
                If ndum > 1 Then dummystr = dummystr & ","
                istr = Str((DS(m, ndum)))
                Form2.ListBox4.Items.Add("Str(DS(" & m & "," & ndum & ")) = " & Str((DS(m, ndum))))
                ' Str(5) gives " 5", so one more space makes single-digit numbers as wide as " 12"
                ' and the columns line up.
                If DS(m, ndum) < 10 Then istr = " " & istr
                dummystr = dummystr & istr
                Form2.ListBox4.Items.Add(dummystr)
            Next
        Next
        DihAngleCalc()
    End Sub
    Private Sub ColorizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorizeToolStripMenuItem.Click
        If Rando = True Then ToolStripButton10_Click(sender, e) 'Se estrutura for randômica, cancela a rotação randômica
        If ToolStripButton27.Visible = True And ToolStripButton27.Text = "Stop Blinking" Then ToolStripButton27_Click(sender, e) 'Cancela a piscada dos meskelushotes
        Form3.Show()
    End Sub
    ''' <summary>
    ''' Rotates about the XY plane until atoms 1 and 2 have the same screen x, with random rotation
    ''' paused.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        thetazerotemp = thetazero
        thetazero = PI / 20
        Randotemp = Rando
        Rando = False
        ' The steps below close the gap only from xd(1) < xd(2): from the other side half a turn comes first.
        If xd(1) > xd(2) Then thetazero = PI : RotXY(-1) : thetazero = PI / 20
        Do
            If Abs(xd(1) - xd(2)) < 0.0001 Then
                thetazero = thetazerotemp
                Rando = Randotemp
                DisplayStructure()
                Exit Sub
            End If
            RotXY(-1)
            ' While xd(1) stays below xd(2), the same step is repeated; once a step passes it, the
            ' step is undone and halved, narrowing the gap like a bisection.
            If xd(1) < xd(2) Then
                Continue Do
            ElseIf xd(1) > xd(2) Then
                RotXY(1)
                thetazero = thetazero / 2
            Else
                Exit Do
            End If
        Loop
        thetazero = thetazerotemp
        Rando = Randotemp

    End Sub
    Private Sub ZoomToolStripComboBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomToolStripComboBox.Click
    End Sub
    Private Sub ToolStripMenuItem2_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Dim RandoSalva As Boolean
        RandoSalva = Rando
        ' Random rotation is paused while the save dialog is open so the structure stays still.
        If Rando = True Then Rando = False
        SaveFileDialog1.Filter = "Text files (*.txt)|*.txt|Files from this program (*.dmx)|*.dmx|All files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName <> "" Then
            SaveFileDialog1.InitialDirectory = IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
            SaveStructCEI()   'Default - format *.dmx
        End If
        If RandoSalva = True Then ToolStripButton10_Click(sender, e) 'Estrutura voltou a ser randômica (mas parou)
    End Sub
End Class
