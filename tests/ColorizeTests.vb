''' <summary>
''' Tools > Colorize (T3): Form3 gives atoms a new element slot in a chosen colour.
''' </summary>
Public Class ColorizeTests

    'Opens Form3 through Tools > Colorize and gives it the atoms; gives what the Colour button opens.
    Private Function Colorize(ByVal Atoms As String) As Form
        Dim f As Form1 = MainForm()
        Ui(Sub() f.ColorizeToolStripMenuItem.PerformClick())
        Dim Colours As Form3 = Ui(Function() MyProject.Forms.Form3)
        Ui(Sub()
               Colours.TextBox1.Text = Atoms
               Colours.ColorDialog1.Color = Color.Red
           End Sub)
        Return Click(Sub() Colours.Button1.PerformClick())
    End Function

    ''' <summary>
    ''' Walks the control tree depth-first, yielding each child before its own descendants, so a
    ''' button inside a panel of the dialog is found too; a control with no children adds nothing,
    ''' which ends the recursion.
    ''' </summary>
    Private Function AllControls(ByVal Parent As Control) As IEnumerable(Of Control)
        Return Parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    <Fact>
    Public Sub T3_ColorizedAtomsAreDrawnAndSavedInTheNewColour()
        Dim f As Form1 = MainForm()
        StopRotation()
        OpenFile("propene.mmx")
        ' Slot is one past the current highest element slot: colouring must add exactly one slot,
        ' so ImgDatIndexMax is expected to equal Slot afterwards.
        Dim Slot As Integer = ImgDatIndexMax + 1
        Dim Dialog As Form = Colorize("1 3")
        'Mono's colour dialog has no AcceptButton: its OK button is found by its text.
        Dim OK As Button = Ui(Function() AllControls(Dialog).OfType(Of Button).First(Function(b) b.Text = "OK"))
        Assert.Null(Click(Sub() OK.PerformClick()))
        Assert.Equal(Slot, ImgDatIndexMax)
        Assert.Equal(ColorTranslator.ToOle(Color.Red), ColNE(Slot))
        ' Atoms 1 and 3 were listed in "1 3" and must hold Slot - 1, one below the index ColNE is
        ' read at, while atom 2 keeps 0; with ImgDatIndexMax at 12 before, atoms 1 and 3 would
        ' read 12 and ColNE(13) would hold red.
        Assert.Equal({Slot - 1, 0, Slot - 1}, {ImgDatIndex(1), ImgDatIndex(2), ImgDatIndex(3)})
        ' Atom 3's sphere centre is checked loosely, red above 100 and green and blue below 60, so
        ' shading across the sphere does not fail the test.
        Dim Centre As Point = New Point(CInt(Field(Of Single())("xd")(3)), CInt(Field(Of Single())("yd")(3)))
        Dim Sphere As Color = Picture().GetPixel(Centre.X, Centre.Y)
        Assert.True(Sphere.R > 100 And Sphere.G < 60 And Sphere.B < 60, Sphere.ToString)
        ' Saving, opening another file so the loaded state is replaced, then opening the saved
        ' file shows that the new slot and its colour are written to the .dmx file and read back
        ' from it.
        Dim Name As String = NewFile(".dmx")
        Assert.Null(Choose(Click(Sub() f.SaveToolStripMenuItem.PerformClick()), Name))
        OpenFile("crotononitrile.pdb")
        Assert.Null(Choose(Click(Sub() f.OpenToolStripMenuItem.PerformClick()), Name))
        Assert.Equal(Slot, ImgDatIndexMax)
        Assert.Equal(ColorTranslator.ToOle(Color.Red), ColNE(Slot))
        Assert.Equal(Slot - 1, ImgDatIndex(3))
        Ui(Sub() MyProject.Forms.Form3.Close())
    End Sub

    <Fact>
    Public Sub T3_AtomsThatAreNotThereAndATwentyFirstColourAreRefused()
        OpenFile("propene.mmx")
        Dim Box As Form = Colorize("2 10")
        ' Propene has 9 atoms, so in "2 10" atom 2 is valid but atom 10 is not, and the whole
        ' entry is refused with a message box.
        Assert.Equal("There is no atom 10: the atoms are 1 to 9.", Ui(Function() MessageText(Box)))
        Assert.Null(Dismiss(Box))
        ' Setting ImgDatIndexMax to 20 makes every slot look taken without colouring twenty atoms;
        ' Kept restores the real count at the end, and the count must stay 20 because a refusal
        ' adds no slot.
        Dim Kept As Short = ImgDatIndexMax
        Ui(Sub() ImgDatIndexMax = 20)
        Box = Colorize("2")
        Assert.Equal("All 20 colours are taken: no more atoms can be coloured.", Ui(Function() MessageText(Box)))
        Assert.Null(Dismiss(Box))
        Assert.Equal(20, ImgDatIndexMax)
        Ui(Sub()
               ImgDatIndexMax = Kept
               MyProject.Forms.Form3.Close()
           End Sub)
    End Sub
End Class
