''' <summary>
''' The start of the program (S1), the tables (T1), About (H2) and the toolbar's Rand (B1),
''' Home (B2), Stop Blinking (B3) and Solid Color buttons.
''' </summary>
Public Class StartAndToolbarTests

    <Fact>
    Public Sub S1_StartShowsCisDecalinMaximisedAndTurning()
        Dim f As Form1 = MainForm()
        'Maximised: the window covers the screen's working area (a window manager places it).
        Dim Area As Rectangle = Screen.PrimaryScreen.WorkingArea
        ' The width may exceed the working area by up to 16 pixels and the height differ by up to
        ' 16, room for a window manager's frame.
        Assert.InRange(Ui(Function() f.Width), Area.Width, Area.Width + 16)
        Assert.InRange(Ui(Function() f.Height), Area.Height - 16, Area.Height + 16)
        Assert.EndsWith("[Cis-Decalin]", StartText)
        Assert.Equal(28, StartAtoms)
        Assert.True(StartRotating)
    End Sub

    <Fact>
    Public Sub T1_DihAnglesOpensFormTwoWithBothTablesFilled()
        Dim f As Form1 = MainForm()
        StopRotation()
        OpenFile("propene.mmx")
        Ui(Sub() f.ToolStripButton1.PerformClick())
        Dim Tables As Form2 = Ui(Function() MyProject.Forms.Form2)
        Assert.True(Ui(Function() Tables.Visible))
        ' DataGridView1 must hold one row per atom and DataGridView2 at least one angle.
        Assert.Equal(NAtom, Ui(Function() Tables.DataGridView1.Rows.Count))
        Dim Angles As Integer = Ui(Function() Tables.DataGridView2.Rows.Count)
        Assert.True(Angles > 0)
        Assert.StartsWith("Número total de ângulos diedros (ntda) = ", Ui(Function() CStr(Tables.ListBox4.Items(0))))
        'Atoms in a line or a plane may give NaN, as DihAngleCalc says.
        Dim Measured As Double() = Ui(Function() Tables.DataGridView2.Rows.Cast(Of DataGridViewRow).Select(Function(r) CDbl(r.Cells(2).Value)).Where(Function(a) Not Double.IsNaN(a)).ToArray)
        Assert.NotEmpty(Measured)
        ' Every measured angle must lie between 0 and 180.
        Assert.All(Measured, Sub(a) Assert.InRange(a, 0, 180))
        CloseTables()
        Assert.False(Ui(Function() Tables.Visible))
    End Sub

    <Fact>
    Public Sub H2_AboutShowsTitleVersionAndDescription()
        Dim f As Form1 = MainForm()
        Ui(Sub() f.AboutToolStripMenuItem.PerformClick())
        Dim About As AboutBox1 = Ui(Function() MyProject.Forms.AboutBox1)
        Assert.True(Ui(Function() About.Visible))
        Dim Info As ApplicationServices.AssemblyInfo = Ui(Function() MyProject.Application.Info)
        ' The About labels must match the assembly's title, version and description.
        Assert.Equal(Info.Title, Ui(Function() About.LabelProductName.Text))
        Assert.Equal("Version " & Info.Version.ToString, Ui(Function() About.LabelVersion.Text))
        Assert.Equal(Info.Description, Ui(Function() About.TextBoxDescription.Text))
        Ui(Sub() About.OKButton.PerformClick())
        Assert.False(Ui(Function() About.Visible))
    End Sub

    <Fact>
    Public Sub B1_RandStopsAndStartsTheRotation()
        Dim f As Form1 = MainForm()
        StopRotation()
        ' With rotation stopped, two pictures 400 ms apart must match; ToolStripButton10 must then
        ' start turning, and a second click must leave Timer2 off.
        Dim Before As Bitmap = Picture()
        Wait(400)
        Assert.True(SamePicture(Before, Picture()))
        Ui(Sub() f.ToolStripButton10.PerformClick())
        Wait(400)
        Assert.False(SamePicture(Before, Picture()))
        Ui(Sub() f.ToolStripButton10.PerformClick())
        Assert.False(Ui(Function() f.Timer2.Enabled))
    End Sub

    <Fact>
    Public Sub B2_HomeRefitsTheViewAtFullZoom()
        Dim f As Form1 = MainForm()
        StopRotation()
        Ui(Sub() f.ToolStripButton11.PerformClick())
        Dim Fitted As Single = Field(Of Single)("MultXYZ")
        Ui(Sub()
               ' Zoom(2) and the combo text are both set, so the scale and the box read 200 %;
               ' Home must bring back the fitted scale and "100 %".
               f.Zoom(2)
               f.ZoomToolStripComboBox.Text = "200 %"
           End Sub)
        Assert.Equal(2 * Fitted, Field(Of Single)("MultXYZ"), 3)
        Ui(Sub() f.ToolStripButton11.PerformClick())
        Assert.Equal(Fitted, Field(Of Single)("MultXYZ"), 3)
        Assert.Equal("100 %", Ui(Function() f.ZoomToolStripComboBox.Text))
        Dim xd As Single() = Field(Of Single())("xd")
        Dim DispAdd As Single() = Field(Of Single())("DispAdd")
        ' At fitted zoom atom 1's screen x must equal xc(1) * Fitted + DispAdd(1), within two
        ' decimals.
        Assert.Equal(xc(1) * Fitted + DispAdd(1), xd(1), 2)
    End Sub

    <Fact>
    Public Sub B3_StopBlinkingTogglesTheMarkOfTheListedAtoms()
        Dim f As Form1 = MainForm()
        StopRotation()
        Ui(Sub()
               ' One atom is listed to blink; the button text is first set to "Start Blinking" so
               ' that the click starts blinking.
               NAtomBlink = 1
               AtomBlink(1) = 1
               f.ToolStripButton27.Text = "Start Blinking"
               f.ToolStripButton27.PerformClick()
           End Sub)
        Assert.Equal("Stop Blinking", Ui(Function() f.ToolStripButton27.Text))
        Dim x As Integer = CInt(Field(Of Single())("xd")(1))
        Dim y As Integer = CInt(Field(Of Single())("yd")(1))
        Dim Marked, Plain As Boolean
        ' Twenty samples 50 ms apart span about a second, in which atom 1's centre must be seen
        ' both black and not black.
        For i As Integer = 1 To 20
            If Picture().GetPixel(x, y).ToArgb = Color.Black.ToArgb Then Marked = True Else Plain = True
            Wait(50)
        Next
        Assert.True(Marked And Plain)
        Ui(Sub() f.ToolStripButton27.PerformClick())
        Assert.Equal("Start Blinking", Ui(Function() f.ToolStripButton27.Text))
        ' After stopping and a 300 ms wait the mark must be gone; NAtomBlink is set back to 0 so
        ' no atom is left listed.
        Wait(300)
        Assert.NotEqual(Color.Black.ToArgb, Picture().GetPixel(x, y).ToArgb)
        Ui(Sub() NAtomBlink = 0)
    End Sub

    <Fact>
    Public Sub SolidColorDrawsEveryAtomInItsPlainColour()
        Dim f As Form1 = MainForm()
        StopRotation()
        Ui(Sub() f.ToolStripButton21.PerformClick())
        ' Shaded spheres show carbon's plain colour on few pixels; solid fill must show it on more
        ' than three times as many and set brush 1 to ColNE(1).
        Dim Shaded As Integer = CarbonPixels(Picture())
        Ui(Sub() f.ToolStripButton22.PerformClick())
        Assert.Equal(ColorTranslator.FromOle(ColNE(1)), hBrush(1).Color)
        Assert.Equal(Color.Aquamarine, Ui(Function() f.SolidColorToolStripMenuItem.BackColor))
        Assert.True(CarbonPixels(Picture()) > 3 * Shaded)
        Ui(Sub() f.ToolStripButton21.PerformClick())
    End Sub

    ''' <summary>
    ''' Samples every second pixel in both directions, a quarter of the picture, and counts exact
    ''' matches with carbon's colour; an 800 by 600 picture gives 400 by 300 = 120000 samples.
    ''' </summary>
    Private Function CarbonPixels(ByVal Pic As Bitmap) As Integer
        Dim x, y, Count As Integer
        For x = 0 To Pic.Width - 1 Step 2
            For y = 0 To Pic.Height - 1 Step 2
                If Pic.GetPixel(x, y).ToArgb = ColorTranslator.FromOle(ColCarbon).ToArgb Then Count += 1
            Next
        Next
        Return Count
    End Function
End Class
