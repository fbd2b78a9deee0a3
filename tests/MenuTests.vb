''' <summary>
''' The Display, Options and Help items, the background labels, the periodic table and the hidden
''' items (D3, D4, O1, H1, B5, B6, T8, F4).
''' </summary>
Public Class MenuTests

    <Fact>
    Public Sub D3_AtomBondFillItemsDoWhatTheirButtonsDo()
        Dim f As Form1 = MainForm()
        ' Menu items 7 and 6 must set the same ShadowDiv and marking as the sharp and soft
        ' buttons, and choosing item 6 also clears SolidColor.
        Ui(Sub() f.ToolStripMenuItem7.PerformClick())
        Assert.Equal(1.5F, ShadowDiv)
        Assert.Equal(Color.Aquamarine, Ui(Function() f.ToolStripMenuItem7.BackColor))
        Ui(Sub() f.SolidColorToolStripMenuItem.PerformClick())
        Assert.True(Field(Of Boolean)("SolidColor"))
        Ui(Sub() f.ToolStripMenuItem6.PerformClick())
        Assert.Equal(3.0F, ShadowDiv)
        Assert.False(Field(Of Boolean)("SolidColor"))
    End Sub

    <Fact>
    Public Sub D4_ShowXYZTableFillsItAndCloseHidesIt()
        Dim f As Form1 = MainForm()
        StopRotation()
        ' Grid rows start at 0 while atoms start at 1, so row NAtom - 1 holds the last atom and
        ' cell 1 its xd; closing must hide the grid and its button and clear ShowXYZ, and Home
        ' then refits the view.
        Ui(Sub() f.ToolStripMenuItem3.PerformClick())
        Assert.True(Ui(Function() f.DataGridView1.Visible And f.Button3.Visible))
        Dim xd As Single() = Field(Of Single())("xd")
        Assert.Equal(xd(NAtom), Ui(Function() CSng(f.DataGridView1.Rows(NAtom - 1).Cells(1).Value)))
        Ui(Sub() f.Button3.PerformClick())
        Assert.False(Ui(Function() f.DataGridView1.Visible Or f.Button3.Visible))
        Assert.False(Field(Of Boolean)("ShowXYZ"))
        Ui(Sub() f.ToolStripButton11.PerformClick())
    End Sub

    <Fact>
    Public Sub O1_ExtraGlossItemsRebuildTheSpheres()
        Dim f As Form1 = MainForm()
        'The highlight of a sphere: white only with extra gloss.
        Dim Highlight As Func(Of Integer) = Function()
                                                ' Raio is one less than carbon's current radius, and
                                                ' the pixel sampled lies at (Raio - Raio / 4, Raio -
                                                ' 3 Raio / 8); for Raio 20 that is CInt(15) = 15 and
                                                ' CInt(12.5) = 12, as CInt rounds halves to even.
                                                Dim Raio As Integer = CInt(RadCarbon * AtSizMult) - 1
                                                Return BitMapinho(0).GetPixel(CInt(Raio - Raio / 4), CInt(Raio - Raio / 8 * 3)).ToArgb
                                            End Function
        Ui(Sub() f.NoExtraGlossToolStripMenuItem.PerformClick())
        Assert.True(Ui(Function() f.NoExtraGlossToolStripMenuItem.Checked And Not f.ExtraGloss2ToolStripMenuItem.Checked))
        Assert.NotEqual(Color.White.ToArgb, Ui(Highlight))
        Ui(Sub() f.ExtraGlossOnToolStripMenuItem.PerformClick())
        ' The two gloss options exclude each other in both the flags and the check marks.
        Assert.True(ExtraGloss1 And Not ExtraGloss2)
        Assert.Equal(Color.White.ToArgb, Ui(Highlight))
        Ui(Sub() f.ExtraGloss2ToolStripMenuItem.PerformClick())
        Assert.True(ExtraGloss2 And Not ExtraGloss1)
        Assert.True(Ui(Function() f.ExtraGloss2ToolStripMenuItem.Checked And Not f.ExtraGlossOnToolStripMenuItem.Checked))
    End Sub

    <Fact>
    Public Sub H1_HowToInstallTheExamplesFolderTellsIt()
        Dim Box As Form = Click(Sub() MainForm().ToolStripMenuItem10.PerformClick())
        Assert.Equal("How to install the ""Examples"" folder", Ui(Function() Box.Text))
        Assert.Null(Dismiss(Box))
    End Sub

    <Fact>
    Public Sub B5_BackgroundLabelsColourThePicture()
        Dim f As Form1 = MainForm()
        StopRotation()
        ' Label23 must turn the picture's corner pixel black and Label22 white; Eventually polls
        ' until the redraw has happened.
        MoveOver(5, 5, f.Label23)
        Xdo("click 1")
        Assert.True(Eventually(Function() Picture().GetPixel(1, 1).ToArgb = Color.Black.ToArgb))
        Wait(500)
        MoveOver(5, 5, f.Label22)
        Xdo("click 1")
        Assert.True(Eventually(Function() Picture().GetPixel(1, 1).ToArgb = Color.White.ToArgb))
    End Sub

    <Fact>
    Public Sub B6_TheHiddenSolidColoursButtonFillsSolid()
        Dim f As Form1 = MainForm()
        ' Button1 is shown only long enough to click it and hidden again; the soft-shadow button
        ' afterwards restores shaded spheres.
        Ui(Sub()
               f.Button1.Visible = True
               f.Button1.PerformClick()
               f.Button1.Visible = False
           End Sub)
        Assert.True(Field(Of Boolean)("SolidColor"))
        Assert.Equal(Color.Aquamarine, Ui(Function() f.SolidColorToolStripMenuItem.BackColor))
        Ui(Sub() f.ToolStripButton21.PerformClick())
    End Sub

    <Fact>
    Public Sub T8_PeriodicTableShowsFormSixAndItsTools()
        Dim f As Form1 = MainForm()
        Ui(Sub()
               f.PeriodicTableToolStripMenuItem.Visible = True
               f.PeriodicTableToolStripMenuItem.PerformClick()
           End Sub)
        Dim Table As Form6 = Ui(Function() MyProject.Forms.Form6)
        Assert.True(Ui(Function() Table.Visible))
        'Each size button draws the spheres again: carbon's cell has one at its middle.
        Dim Value As Func(Of String, Object) = Function(Name) GetType(Form6).GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Table)
        ' Cell 6 is carbon's; the pixel at that cell's middle must not be white while a sphere is
        ' drawn.
        Dim Sphere As Func(Of Boolean) = Function() Ui(Function() CType(Table.PictureBox1.Image, Bitmap).GetPixel(CType(Value("xT"), Short())(6) + CType(Value("b"), Short) \ 2, CType(Value("yT"), Short())(6) + CType(Value("b"), Short) \ 2).ToArgb <> Color.White.ToArgb)
        Ui(Sub() Table.ToolStripButton2.PerformClick())
        Assert.True(Sphere())
        Dim Smaller As Integer = Ui(Function() Table.PictureBox1.Width)
        Ui(Sub() Table.ToolStripButton2.PerformClick())
        ' One more shrink divides the width by 1.05: 1000 pixels become CInt(952.38) = 952.
        Assert.Equal(CInt(Smaller / 1.05), Ui(Function() Table.PictureBox1.Width))
        Ui(Sub() Table.ToolStripButton1.PerformClick())
        Assert.True(Sphere())
        'Growing past the room beside the tool strip fills that room instead.
        Assert.True(Ui(Function() Table.PictureBox1.Dock = DockStyle.Fill Or Table.PictureBox1.Width > CInt(Smaller / 1.05)))
        ' ToolStripButton3 must make the picture fill its container.
        Ui(Sub() Table.ToolStripButton3.PerformClick())
        Assert.Equal(DockStyle.Fill, Ui(Function() Table.PictureBox1.Dock))
        Assert.True(Sphere())
        Ui(Sub() Table.SolidColorToolStripMenuItem1.PerformClick())
        Assert.True(Ui(Function() Table.SolidColorToolStripMenuItem1.Checked And Not Table.SharpShadowToolStripMenuItem1.Checked))
        Ui(Sub() Table.ExtraGloss1ToolStripMenuItem.PerformClick())
        Assert.True(ExtraGloss1)
        Ui(Sub() Table.ExtraGloss2ToolStripMenuItem.PerformClick())
        Ui(Sub() Clipboard.Clear())
        Ui(Sub() Table.CopyToolStripMenuItem.PerformClick())
        Assert.True(Ui(Function() Clipboard.ContainsImage()))
        ' The picture is cloned so that the electronegativity redraw cannot change the copy it is
        ' compared with.
        Dim Spheres As Bitmap = Ui(Function() CType(Table.PictureBox1.Image.Clone(), Bitmap))
        Ui(Sub() Table.PaulingElectronegativityToolStripMenuItem.PerformClick())
        Assert.False(SamePicture(Spheres, Ui(Function() CType(Table.PictureBox1.Image.Clone(), Bitmap))))
        Ui(Sub()
               Table.Close()
               f.PeriodicTableToolStripMenuItem.Visible = False
           End Sub)
    End Sub

    <Fact>
    Public Sub F4_TheHiddenItemWritesTheStructureAsAssignments()
        Dim f As Form1 = MainForm()
        StopRotation()
        OpenFile("propene.mmx")
        Dim Name As String = NewFile(".txt")
        Ui(Sub() f.ToolStripMenuItem2.Visible = True)
        ' The hidden item writes one assignment per line: the first must be "NAtom = 9", "Sy(1) =
        ' ""C""" and "WDB(1, 1) = 2" must be among them, and the last gives NAtomBlink.
        Assert.Null(Choose(Click(Sub() f.ToolStripMenuItem2.PerformClick()), Name))
        Ui(Sub() f.ToolStripMenuItem2.Visible = False)
        Dim Lines As String() = IO.File.ReadAllLines(Name)
        Assert.Equal("NAtom = 9", Lines(0))
        Assert.Contains("Sy(1) = ""C""", Lines)
        Assert.Contains("WDB(1, 1) = 2", Lines)
        Assert.Equal("NAtomBlink = " & NAtomBlink, Lines.Last)
    End Sub
End Class
