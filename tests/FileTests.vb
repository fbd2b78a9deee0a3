''' <summary>
''' The File and Edit menus (F1 to F7, E1, E2) and the rules the readers rest on.
''' </summary>
Public Class FileTests

    <Fact>
    Public Sub F1_OpenDrawsDmxPdbAndMmxFilesAndNamesThem()
        Dim f As Form1 = MainForm()
        StopRotation()
        ' Each format must put its file name in brackets at the end of the title and change the
        ' picture; both propene files hold 9 atoms and crotononitrile 10.
        For Each Name As String In New String() {"propene.dmx", "crotononitrile.pdb", "propene.mmx"}
            Dim Before As Bitmap = Picture()
            OpenFile(Name)
            Assert.EndsWith("[" & Name & "]", Ui(Function() f.Text))
            Assert.Equal(If(Name.StartsWith("propene"), 9, 10), NAtom)
            Assert.False(SamePicture(Before, Picture()))
        Next
    End Sub

    <Fact>
    Public Sub F1_AFileOfSeveralStructuresIsRefused()
        Dim f As Form1 = MainForm()
        OpenFile("crotononitrile.pdb")
        ' A file of two structures is refused with the Multiple Structures box, and once it is
        ' dismissed the 10 atoms of crotononitrile must still be loaded.
        Dim Box As Form = Choose(Click(Sub() f.OpenToolStripButton.PerformClick()), Data("two-structures.mmx"))
        Assert.Equal("Multiple Structures File", Ui(Function() Box.Text))
        Assert.Null(Dismiss(Box))
        Assert.Equal(10, NAtom)
    End Sub

    <Fact>
    Public Sub PdbBondOrderComesFromRepeatedConectPartners()
        OpenFile("crotononitrile.pdb")
        ' The arrays start at index 1, so Skip(1) drops the unused slot 0.
        Assert.Equal({"C", "C", "C", "C", "N", "H"}, Sy.Skip(1).Take(6).ToArray)
        Assert.Equal(-12.75, xc(1), 3)
        ' Each bond is stored at both ends: atom 2 lists 3 in WDB and atom 3 lists 2, and the
        ' triple between 4 and 5 appears as WTB(4, 1) = 5 and WTB(5, 1) = 4; per the test's name,
        ' the order comes from how often a partner is repeated in CONECT.
        Assert.Equal({4, 2, 2, 1, 0}, {NSB(1), NSB(2), NSB(3), NSB(4), NSB(5)})
        Assert.Equal({0, 1, 1, 0, 0}, {NDB(1), NDB(2), NDB(3), NDB(4), NDB(5)})
        Assert.Equal({0, 0, 0, 1, 1}, {NTB(1), NTB(2), NTB(3), NTB(4), NTB(5)})
        Assert.Equal({1, 9}, {WSB(2, 1), WSB(2, 2)})
        Assert.Equal(3, WDB(2, 1))
        Assert.Equal({2, 4, 10}, {WDB(3, 1), WSB(3, 1), WSB(3, 2)})
        Assert.Equal({3, 5, 4}, {WSB(4, 1), WTB(4, 1), WTB(5, 1)})
    End Sub

    <Fact>
    Public Sub PdbSerialIsItsOwnColumnsAndConectMayGoOnInANextLine()
        ' Allene must give 7 atoms, atom 4 at (-1.87, -0.93), and two double-bond partners, 1 and
        ' 3, for atom 2 even though its CONECT list continues on a next line.
        OpenFile("allene.pdb")
        Assert.Equal(7, NAtom)
        Assert.Equal({-1.87F, -0.93F}, {xc(4), yc(4)})
        Assert.Equal({2, 1, 3}, {NDB(2), WDB(2, 1), WDB(2, 2)})
    End Sub

    <Fact>
    Public Sub AnUpperCaseExtensionFindsItsReader()
        ' The ".DMX" copy must still be read as a dmx file, giving propene's 9 atoms.
        Dim Name As String = NewFile(".DMX")
        IO.File.Copy(Data("propene.dmx"), Name)
        Assert.Null(Choose(Click(Sub() MainForm().OpenToolStripMenuItem.PerformClick()), Name))
        Assert.Equal(9, NAtom)
        Assert.Equal("C", Sy(1))
    End Sub

    <Fact>
    Public Sub AFileThatEndsEarlyIsClosedForTheNextOpen()
        StopRotation()
        Dim Name As String = NewFile(".dmx")
        ' Only the first three lines are kept, so reading runs out: the error reaching the test
        ' must wrap an EndOfStreamException, and a later open of propene.mmx must still give 9
        ' atoms, so the short file is not left in the way.
        IO.File.WriteAllLines(Name, IO.File.ReadAllLines(Data("propene.dmx")).Take(3))
        Dim Dialog As Form = Click(Sub() MainForm().OpenToolStripMenuItem.PerformClick())
        Assert.IsType(Of IO.EndOfStreamException)(Assert.ThrowsAny(Of Exception)(Function() Choose(Dialog, Name)).InnerException)
        OpenFile("propene.mmx")
        Assert.Equal(9, NAtom)
    End Sub

    <Fact>
    Public Sub MmxReadsTwoAtomsALineAndTheirExtraBonds()
        OpenFile("propene.mmx")
        ' Propene.mmx must give atom 2 at the origin, atom 1 a double partner 2 and two single
        ' partners 4 and 5, and atom 9 a z of 0.894.
        Assert.Equal({"C", "C", "C", "H"}, Sy.Skip(1).Take(4).ToArray)
        Assert.Equal({-0.67F, -1.16F, 0}, {xc(1), yc(1), zc(1)})
        Assert.Equal({0, 0, 0}, {xc(2), yc(2), zc(2)})
        Assert.Equal({1.86F, 0.51F, 0.894F}, {xc(9), yc(9), zc(9)})
        Assert.Equal(2, WDB(1, 1))
        Assert.Equal(1, WDB(2, 1))
        Assert.Equal({4, 5}, {WSB(1, 1), WSB(1, 2)})
        Assert.Equal(4, NSB(3))
    End Sub

    <Fact>
    Public Sub DihedralListsHoldEachChainOnce()
        Dim f As Form1 = MainForm()
        StopRotation()
        For Each Name As String In New String() {"crotononitrile.pdb", "propene.mmx", "propene.dmx"}
            OpenFile(Name)
            Ui(Sub() f.ToolStripButton1.PerformClick())
            Dim Chains As String() = Ui(Function() MyProject.Forms.Form2.DataGridView2.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)).ToArray)
            Assert.NotEmpty(Chains)
            For Each Chain As String In Chains
                Dim Reversed As String = String.Join(" - ", Chain.Split(New String() {" - "}, StringSplitOptions.None).Reverse)
                Assert.Equal(1, Chains.Count(Function(c) c = Chain Or c = Reversed))
            Next
            CloseTables()
        Next
    End Sub

    <Fact>
    Public Sub PlanarChainsGetTheirDihedral()
        Dim f As Form1 = MainForm()
        StopRotation()
        OpenFile("propene.mmx")
        Ui(Sub() f.ToolStripButton1.PerformClick())
        ' Propene's carbons lie in one plane, so a chain across them must give 180 and no angle
        ' may be NaN.
        Dim Angles As Double() = Ui(Function() MyProject.Forms.Form2.DataGridView2.Rows.Cast(Of DataGridViewRow).Select(Function(r) CDbl(r.Cells(2).Value)).ToArray)
        Assert.DoesNotContain(Angles, Function(a) Double.IsNaN(a))
        Assert.Contains(180.0, Angles)
        CloseTables()
    End Sub

    <Fact>
    Public Sub TablesAfterAPdbListThatStructure()
        Dim f As Form1 = MainForm()
        StopRotation()
        OpenFile("propene.mmx")
        Ui(Sub() f.ToolStripButton1.PerformClick())
        CloseTables()
        OpenFile("crotononitrile.pdb")
        Ui(Sub() f.ToolStripButton1.PerformClick())
        Dim Tables As Form2 = Ui(Function() MyProject.Forms.Form2)
        Dim Count As Integer = Ui(Function() Tables.DataGridView2.Rows.Count)
        Assert.Equal("Número total de ângulos diedros (ntda) = " & Count, Ui(Function() CStr(Tables.ListBox4.Items(0))))
        Assert.Equal(Count + 1, Ui(Function() Tables.ListBox4.Items.Count))
        CloseTables()
    End Sub

    <Fact>
    Public Sub F2_ASavedStructureOpensAgainWithItsAtomsBondsAndColours()
        Dim f As Form1 = MainForm()
        StopRotation()
        OpenFile("crotononitrile.pdb")
        ' Clones are taken because opening another file refills the same arrays.
        Dim Symbols As String() = CType(Sy.Clone, String())
        Dim x As Single() = CType(xc.Clone, Single())
        Dim Triples As Short(,) = CType(WTB.Clone, Short(,))
        Dim Colours As Integer() = CType(ColNE.Clone, Integer())
        Dim Name As String = NewFile(".dmx")
        Assert.Null(Choose(Click(Sub() f.SaveToolStripMenuItem.PerformClick()), Name))
        OpenFile("propene.mmx")
        Assert.Null(Choose(Click(Sub() f.OpenToolStripMenuItem.PerformClick()), Name))
        Assert.Equal(10, NAtom)
        Assert.Equal(Symbols, Sy)
        Assert.Equal(x, xc)
        ' Atom 2 is expected back with two single partners, 1 and 9, and one double partner, 3, as
        ' read from the PDB file.
        Assert.Equal({NSB(2), WSB(2, 1), WSB(2, 2), NDB(2), WDB(2, 1)}, {2, 1, 9, 1, 3})
        Assert.Equal(Triples(4, 1), WTB(4, 1))
        Assert.Equal(Colours, ColNE)
    End Sub

    <Fact>
    Public Sub F3_TheCurrentPositionIsSavedTurned()
        Dim f As Form1 = MainForm()
        StopRotation()
        OpenFile("propene.mmx")
        Ui(Sub()
               ' Setting thetazero to pi / 2 and calling RotXY(1) turns the view;
               ' ToolStripMenuItem8 must then save the turned coordinates.
               thetazero = pi / 2
               f.RotXY(1)
           End Sub)
        Dim xd As Single() = Field(Of Single())("xd")
        Dim DispAdd As Single() = Field(Of Single())("DispAdd")
        Dim Scale As Single = Field(Of Single)("MultXYZ")
        Dim Name As String = NewFile(".dmx")
        Assert.Null(Choose(Click(Sub() f.ToolStripMenuItem8.PerformClick()), Name))
        Assert.Null(Choose(Click(Sub() f.OpenToolStripMenuItem.PerformClick()), Name))
        Assert.Equal(9, NAtom)
        ' The saved x inverts the screen mapping xd = xc * Scale + DispAdd, and must differ from
        ' the unturned -0.67.
        Assert.Equal((xd(1) - DispAdd(1)) / Scale, xc(1), 3)
        Assert.NotEqual(-0.67, xc(1), 2)
        Assert.Equal(NDB(1), 1)
    End Sub

    <Fact>
    Public Sub F5_SavePictureWritesTheFourFormats()
        Dim f As Form1 = MainForm()
        StopRotation()
        'All files (type 5) takes png.
        Dim Formats As ImageFormat() = {ImageFormat.Bmp, ImageFormat.Jpeg, ImageFormat.Png, ImageFormat.Tiff, ImageFormat.Png}
        For Type As Integer = 1 To 5
            Dim Name As String = NewFile(".img")
            Assert.Null(Choose(Click(Sub() f.SavePictureAsToolStripMenuItem.PerformClick()), Name, Type))
            Using Saved As Image = Image.FromFile(Name)
                Assert.Equal(Formats(Type - 1).Guid, Saved.RawFormat.Guid)
                Assert.Equal(MainBitmap.Size, Saved.Size)
            End Using
            IO.File.Delete(Name)
        Next
    End Sub

    <Fact>
    Public Sub F6_SaveHighResolutionPictureIs1772Square()
        Dim f As Form1 = MainForm()
        StopRotation()
        ' Only types 3 and 5 are tried, both of which write png; afterwards MainBitmap must again
        ' match the picture box's size.
        For Each Type As Integer In New Integer() {3, 5}
            Dim Name As String = NewFile(".png")
            Assert.Null(Choose(Click(Sub() f.SaveHighResolutionPictureToolStripMenuItem.PerformClick()), Name, Type))
            Using Saved As Image = Image.FromFile(Name)
                Assert.Equal(New Size(1772, 1772), Saved.Size)
            End Using
            IO.File.Delete(Name)
        Next
        Assert.Equal(Ui(Function() f.PictureBox1.Size), MainBitmap.Size)
    End Sub

    ''' <summary>
    ''' Both copies must leave an image on the cleared clipboard, the high-resolution one 1772
    ''' pixels square.
    ''' </summary>
    <Fact>
    Public Sub E1_E2_CopyPictureAndCopyHighResolution()
        Dim f As Form1 = MainForm()
        Ui(Sub() Clipboard.Clear())
        Ui(Sub() f.CopyPictureToolStripMenuItem.PerformClick())
        Assert.False(Field(Of Boolean)("Rando"))
        Assert.True(Ui(Function() Clipboard.ContainsImage()))
        Ui(Sub() Clipboard.Clear())
        Ui(Sub() f.CopyHighResolution300DpiToolStripMenuItem.PerformClick())
        Assert.True(Ui(Function() Clipboard.ContainsImage()))
        Assert.Equal(New Size(1772, 1772), CpyHRBitmap.Size)
    End Sub

    <Fact>
    Public Sub F7_ExitEndsTheProgram()
        Dim Program As String = GetType(Form1).Assembly.Location
        ' A second process runs this same assembly under mono, so Exit can end it without ending
        ' the one the other tests drive.
        Dim Start As New ProcessStartInfo("mono", """" & Program & """") With {.UseShellExecute = False}
        Using Run As Process = Process.Start(Start)
            'Its window is the one that comes to the front; File, then the last item, Exit.
            Dim Mine As String = Xdo("getactivewindow")
            ' Polls every half second until a different window is active and its title contains
            ' Cis-Decalin, the structure shown at start.
            Do
                Wait(500)
            Loop Until Xdo("getactivewindow") <> Mine And Xdo("getactivewindow getwindowname").Contains("Cis-Decalin")
            ' Clicks at (25, 12) inside the active window, on its menu bar.
            Xdo("getactivewindow mousemove --window %1 25 12 click 1")
            Xdo("key Up Return")
            'Only that it ends: Mono may still fail in its finalizers on the way out.
            Assert.True(Run.WaitForExit(10000))
        End Using
    End Sub
End Class
