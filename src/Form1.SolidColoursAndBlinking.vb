Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the pens and brushes of every element slot in its plain colour, with no shaded
    ''' spheres, for the Solid Color fill.
    ''' </summary>
    Sub FazerCoresSolidas()
        Dim i As Integer
        For i = 1 To ImgDatIndexMax
            hPen(i) = New Pen(System.Drawing.ColorTranslator.FromOle(ColNE(i)))
            hPenS(i) = New Pen(System.Drawing.ColorTranslator.FromOle(ColNE(i)))
            hBrush(i) = New SolidBrush(System.Drawing.ColorTranslator.FromOle(ColNE(i)))
        Next i
        ' Hydrogen is filled light grey unless MudouCorH is set, as in DesenhaAtSombrBase.
        If MudouCorH = False Then hBrush(2) = New SolidBrush(System.Drawing.Color.LightGray)
        CompletaPenas()
        If ShowAt = False Then PenasNoShowAt()
    End Sub

    'Rand: a click turns the random rotation on, the next one off.
    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        Rando = Not Rando
        Timer2.Enabled = Rando
    End Sub

    ''' <summary>
    ''' While Rando is set, each tick turns the molecule by a small random angle about each axis.
    ''' thetazero is given back its value afterwards.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Dim Passo As Double
        If Rando = False Then Exit Sub
        Passo = thetazero
        thetazero = Rnd() * pi / 60
        RotXZ(1)
        thetazero = Rnd() * pi / 60
        RotYZ(1)
        thetazero = Rnd() * pi / 60
        RotXY(1)
        thetazero = Passo
    End Sub

    'Home: back to the fitted view of the loaded coordinates at 100 % zoom.
    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        AjustarJanela()
        WheelZoomFac = 0
        ZoomToolStripComboBox.Text = "100 %"
        DisplayStructure()
    End Sub

    'Stop Blinking: a click stops the blinking of the listed atoms, the next one starts it again.
    Private Sub ToolStripButton27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton27.Click
        If ToolStripButton27.Text = "Stop Blinking" Then
            Timer3.Enabled = False
            Timer5.Enabled = False
            ToolStripButton27.Text = "Start Blinking"
            DisplayStructure()
        Else
            ToolStripButton27.Text = "Stop Blinking"
            Timer3.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' First phase of a blink: the atoms AtomBlink(1..NAtomBlink) are covered in BlkColor on the
    ''' picture, then Timer5 takes over.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        Dim i As Integer
        Dim g As Graphics = Graphics.FromImage(MainBitmap)
        Dim hBrushBlk As New SolidBrush(System.Drawing.ColorTranslator.FromOle(BlkColor))
        Timer3.Enabled = False
        For i = 1 To NAtomBlink
            g.FillEllipse(hBrushBlk, xd(AtomBlink(i)) - Rad(AtomBlink(i)), yd(AtomBlink(i)) - Rad(AtomBlink(i)), 2 * Rad(AtomBlink(i)), 2 * Rad(AtomBlink(i)))
        Next i
        PictureBox1.Refresh()
        Timer5.Enabled = True
    End Sub

    'Second phase of a blink: the picture is drawn plain again, then Timer3 takes over.
    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        Timer5.Enabled = False
        DisplayStructure()
        Timer3.Enabled = True
    End Sub

    'Close of the XYZ table: hides it, and DisplayStructure stops filling it.
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        DataGridView1.Visible = False
        Button3.Visible = False
        ShowXYZ = False
    End Sub

    'Options > Extra Gloss 1, Extra Gloss 2 and No Extra Gloss, as in Form6: the spheres are built again.
    Private Sub ExtraGlossOnToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtraGlossOnToolStripMenuItem.Click, ExtraGloss2ToolStripMenuItem.Click, NoExtraGlossToolStripMenuItem.Click
        ExtraGloss1 = sender Is ExtraGlossOnToolStripMenuItem
        ExtraGloss2 = sender Is ExtraGloss2ToolStripMenuItem
        ExtraGlossOnToolStripMenuItem.Checked = ExtraGloss1
        ExtraGloss2ToolStripMenuItem.Checked = ExtraGloss2
        NoExtraGlossToolStripMenuItem.Checked = Not (ExtraGloss1 Or ExtraGloss2)
        DesenhaAtSombrBase()
        DisplayStructure()
    End Sub

    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        MsgBox("The Open dialog starts in the folder ""Examples"" beside the program:" & vbCrLf & _
               IO.Path.Combine(My.Application.Info.DirectoryPath, "Examples") & vbCrLf & vbCrLf & _
               "Make that folder and put your molecule files (*.dmx, *.pdb, *.mmx, *.sst, *.xyz) in it," & vbCrLf & _
               "and they are offered first when you open a file.", MsgBoxStyle.Information, "How to install the ""Examples"" folder")
    End Sub

    'The background labels: the picture takes the colour of the label clicked.
    Private Sub Label21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label21.Click, Label22.Click, Label23.Click, Label24.Click
        PictureBox1.BackColor = CType(sender, Label).BackColor
        DisplayStructure()
    End Sub

    Private Sub PeriodicTableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PeriodicTableToolStripMenuItem.Click
        Form6.Show()
    End Sub

End Class
