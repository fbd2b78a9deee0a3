''' <summary>
''' The Display menu's labels (D1, D2) and the toolbar and mouse (B4).
''' </summary>
Public Class DisplayTests

    'Shows the spheres again: the program itself has no item that does it.
    Private Sub ShowAtomsAgain()
        ' Clicking ToolStripButton21, the soft-shadow button that sets ShadowDiv to 3, redraws the
        ' picture with these flags restored.
        SetField("ShowAt", True)
        SetField("LigNumb", False)
        SetField("LigSymb", False)
        Ui(Sub() MainForm().ToolStripButton21.PerformClick())
    End Sub

    <Fact>
    Public Sub D1_D2_NumbersOrSymbolsAndBondsPutLabelledDiscsInPlaceOfTheSpheres()
        Dim f As Form1 = MainForm()
        StopRotation()
        OpenFile("propene.mmx")
        ' Both label items are tried in turn; each click must check its own item and uncheck Show
        ' Atoms before the picture is sampled.
        For Each Item As ToolStripMenuItem In {f.NumbersAndBondsToolStripMenuItem, f.SymbolsAndBondsToolStripMenuItem1}
            Ui(Sub() Item.PerformClick())
            Dim Front As Point = FrontAtom()
            Dim Pic As Bitmap = Picture()
            Assert.True(Ui(Function() Item.Checked And Not f.ShowAtomsToolStripMenuItem.Checked))
            ' Thirteen pixels above the front atom's centre must be white, so no sphere is drawn
            ' there any more; Range(-8, 16) covers offsets -8 to 7 along the centre row, where at
            ' least one pixel of the blue label must lie.
            Assert.Equal(Color.White.ToArgb, Pic.GetPixel(Front.X, Front.Y - 13).ToArgb)
            Assert.Contains(Enumerable.Range(-8, 16), Function(d) Pic.GetPixel(Front.X + d, Front.Y).ToArgb = Color.Blue.ToArgb)
        Next
        ' After both clicks only the symbols item stays checked, so the two items exclude each
        ' other and the flags end as LigSymb on, LigNumb off.
        Assert.False(Ui(Function() f.NumbersAndBondsToolStripMenuItem.Checked))
        Assert.True(Field(Of Boolean)("LigSymb") And Not Field(Of Boolean)("LigNumb"))
        ShowAtomsAgain()
    End Sub

    <Fact>
    Public Sub B4_CrosshairAndNumbersButtonsToggle()
        Dim f As Form1 = MainForm()
        StopRotation()
        Ui(Sub() f.ToolStripButton2.PerformClick())
        ' Column Middle at row 2 lies near the top edge: it is blue while the crosshair is on and
        ' must lose that colour once a second click turns it off.
        Dim Middle As Integer = CInt(MainBitmap.Width / 2)
        Assert.Equal(Color.Blue.ToArgb, Picture().GetPixel(Middle, 2).ToArgb)
        Ui(Sub() f.ToolStripButton2.PerformClick())
        Assert.NotEqual(Color.Blue.ToArgb, Picture().GetPixel(Middle, 2).ToArgb)
        Dim Plain As Bitmap = Picture()
        Ui(Sub() f.ToolStripButton3.PerformClick())
        Assert.True(Ui(Function() f.ShowAtomNumbersInAdditionToolStripMenuItem.Checked))
        ' The numbers button changes the picture and a second click must give back exactly the
        ' plain picture.
        Assert.False(SamePicture(Plain, Picture()))
        Ui(Sub() f.ToolStripButton3.PerformClick())
        Assert.True(SamePicture(Plain, Picture()))
    End Sub

    <Fact>
    Public Sub B4_BondWidthStepsAndTypedValuesFrom3To59()
        Dim f As Form1 = MainForm()
        ' The default item resets the width to 10; each step button moves it by 2, so 10 goes to
        ' 12 and back to 10.
        Ui(Sub() f.DefaultValue10ToolStripMenuItem.PerformClick())
        Ui(Sub() f.ToolStripButton12.PerformClick())
        Assert.Equal("Bond Width: 12", Ui(Function() f.ToolStripLabel1.Text))
        Ui(Sub() f.ToolStripButton13.PerformClick())
        Assert.Equal("Bond Width: 10", Ui(Function() f.ToolStripLabel1.Text))
        ' Of the typed values only "59" lies in 3 to 59: "2" and "60" are refused, so the label
        ' and pen 1 keep 59.
        For Each Typed As String In New String() {"2", "59", "60"}
            Ui(Sub() f.ToolStripTextBox1.Text = Typed)
        Next
        Assert.Equal("Bond Width: 59", Ui(Function() f.ToolStripLabel1.Text))
        Assert.Equal(59.0F, hPenS(1).Width)
        Ui(Sub() f.DefaultValue10ToolStripMenuItem.PerformClick())
        Assert.Equal(10.0F, hPenS(1).Width)
    End Sub

    <Fact>
    Public Sub B4_DoubleAndTripleBondSpacingSteps()
        Dim f As Form1 = MainForm()
        ' From {10, 17} one step down on each gives {8, 14}, so the double spacing steps by 2 and
        ' the triple by 3; the last block must leave {8, 14} unchanged.
        Ui(Sub()
               f.ToolStripButton23.PerformClick()
               f.ToolStripButton24.PerformClick()
               f.ToolStripButton15.PerformClick()
               f.ToolStripButton17.PerformClick()
           End Sub)
        Assert.Equal({10, 17}, {DistSepDupla, DistSepTripla})
        Ui(Sub()
               f.ToolStripButton14.PerformClick()
               f.ToolStripButton16.PerformClick()
           End Sub)
        Assert.Equal({8, 14}, {DistSepDupla, DistSepTripla})
        Ui(Sub()
               f.ToolStripButton14.PerformClick()
               f.ToolStripButton23.PerformClick()
               f.ToolStripButton24.PerformClick()
           End Sub)
        Assert.Equal({8, 14}, {DistSepDupla, DistSepTripla})
    End Sub

    <Fact>
    Public Sub B4_AtomSizeStepsAndTypedValuesFrom5To70()
        Dim f As Form1 = MainForm()
        ' Starting from the default 13, one step up must show 14 and rescale Rad(1) from
        ' RadOrig(1); one step down must give AtSizMult 0.13, the label's value divided by 100.
        Ui(Sub() f.DefaultValue13ToolStripMenuItem.PerformClick())
        Ui(Sub() f.ToolStripButton18.PerformClick())
        Assert.Equal("14", Ui(Function() f.ToolStripLabel2.Text))
        Assert.Equal(CInt(RadOrig(1) * 0.1404), Rad(1))
        Ui(Sub() f.ToolStripButton19.PerformClick())
        Assert.Equal(0.13, AtSizMult, 4)
        ' "40" is accepted as 0.4, while "4" is below 5 and "71" is above 70, so both are refused
        ' and 0.4 stays.
        For Each Typed As String In New String() {"40", "4", "71"}
            Ui(Sub() f.ToolStripTextBox2.Text = Typed)
        Next
        Assert.Equal(0.4, AtSizMult, 4)
        Assert.Equal(CInt(RadOrig(1) * 0.4), Rad(1))
        Ui(Sub() f.DefaultValue13ToolStripMenuItem.PerformClick())
        Assert.Equal("13", Ui(Function() f.ToolStripLabel2.Text))
    End Sub

    <Fact>
    Public Sub B4_SharpAndSoftShadowButtons()
        Dim f As Form1 = MainForm()
        StopRotation()
        ' The sharp button must set ShadowDiv to 1.5 and mark menu item 7 in Aquamarine; the soft
        ' button sets 3.0, marks item 6, and draws a different picture.
        Ui(Sub() f.ToolStripButton20.PerformClick())
        Dim Sharp As Bitmap = Picture()
        Assert.Equal(1.5F, ShadowDiv)
        Assert.Equal(Color.Aquamarine, Ui(Function() f.ToolStripMenuItem7.BackColor))
        Ui(Sub() f.ToolStripButton21.PerformClick())
        Assert.Equal(3.0F, ShadowDiv)
        Assert.Equal(Color.Aquamarine, Ui(Function() f.ToolStripMenuItem6.BackColor))
        Assert.False(SamePicture(Sharp, Picture()))
    End Sub

    <Fact>
    Public Sub B4_ZoomBoxAndMouseWheelZoom()
        Dim f As Form1 = MainForm()
        StopRotation()
        Ui(Sub() f.ToolStripButton11.PerformClick())
        Dim Fitted As Single = Field(Of Single)("MultXYZ")
        ' After SelectedItem is set, the drop-down is opened and closed, and MultXYZ must then be
        ' twice the fitted scale.
        Ui(Sub()
               f.ZoomToolStripComboBox.SelectedItem = "200 %"
               f.ZoomToolStripComboBox.ComboBox.DroppedDown = True
               f.ZoomToolStripComboBox.ComboBox.DroppedDown = False
           End Sub)
        Assert.Equal(2 * Fitted, Field(Of Single)("MultXYZ"), 3)
        ' Home refits first, so the wheel step starts from 100 %; X11 button 4 is wheel up, and
        ' one notch must give 105 % and 1.05 times the fitted scale.
        Ui(Sub() f.ToolStripButton11.PerformClick())
        MoveOver(100, 100)
        Xdo("click 4")
        Assert.True(Eventually(Function() Ui(Function() f.ZoomToolStripComboBox.Text) = "105 %"))
        Assert.Equal(1.05 * Fitted, Field(Of Single)("MultXYZ"), 3)
        Ui(Sub() f.ToolStripButton11.PerformClick())
    End Sub

    <Fact>
    Public Sub HorizontalDoubleAndTripleBondsKeepTheirSideLines()
        StopRotation()
        ' In allene and ethyne atoms 1 and 2 share a screen row, so the bond between them is
        ' horizontal; its side lines lie one spacing above and below, and the pixel midway along
        ' the bond on each of those rows must not be white.
        For Each Name As String In New String() {"allene.pdb", "ethyne.pdb"}
            OpenFile(Name)
            Dim xd As Single() = Field(Of Single())("xd"), yd As Single() = Field(Of Single())("yd")
            Assert.Equal(yd(1), yd(2))
            Dim Side As Integer = If(Name = "allene.pdb", DistSepDupla, DistSepTripla)
            Dim Drawn As Bitmap = Picture()
            For Each y As Single In New Single() {yd(1) - Side, yd(1) + Side}
                Assert.NotEqual(Color.White.ToArgb, Drawn.GetPixel(CInt((xd(1) + xd(2)) / 2), CInt(y)).ToArgb)
            Next
        Next
    End Sub

    <Fact>
    Public Sub ASingleAtomIsDrawnAtTheCentre()
        Dim f As Form1 = MainForm()
        StopRotation()
        Dim Name As String = NewFile(".pdb")
        ' One chlorine atom on a single HETATM line has no extent to fit; the test expects both of
        ' its screen coordinates to equal half of PictureBox1's width, within two decimals.
        IO.File.WriteAllText(Name, "HETATM    1 CL   UNK     1       1.000   2.000   3.000  1.00  0.00          CL" & vbLf)
        Assert.Null(Choose(Click(Sub() f.OpenToolStripMenuItem.PerformClick()), Name))
        Dim Middle As Single = Ui(Function() f.PictureBox1.Width / 2.0F)
        Assert.Equal(Middle, Field(Of Single())("xd")(1), 2)
        Assert.Equal(Middle, Field(Of Single())("yd")(1), 2)
    End Sub

    <Fact>
    Public Sub B4_LeftAndRightDragTurnTheMolecule()
        StopRotation()
        OpenFile("propene.mmx")
        ' Buttons 1 and 3 are the left and right mouse buttons; each drags in two moves from (200,
        ' 200) to (260, 240), and Eventually polls until the picture has changed.
        For Each Button As Integer In New Integer() {1, 3}
            Dim Before As Bitmap = Picture()
            MoveOver(200, 200)
            Xdo("mousedown " & Button)
            MoveOver(230, 220)
            MoveOver(260, 240)
            Xdo("mouseup " & Button)
            Assert.True(Eventually(Function() Not SamePicture(Before, Picture())))
        Next
    End Sub
End Class
