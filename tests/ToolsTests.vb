''' <summary>
''' The Tools menu's align, move, rotation buttons, blink chooser and measure (T4 to T7, O2, T2).
''' </summary>
Public Class ToolsTests

    ''' <summary>
    ''' Each pass clicks the axis button and then measures the gap between atoms 1 and 2 on all
    ''' three axes, so the bond must end up along that axis and nowhere else.
    ''' </summary>
    <Fact>
    Public Sub T4_AlignTurnsTheBondOfAtomsOneAndTwoAlongEachAxis()
        Dim f As Form1 = MainForm()
        StopRotation()
        OpenFile("propene.mmx")
        Ui(Sub() f.AlignToolStripMenuItem.PerformClick())
        Assert.True(Ui(Function() f.Button4.Visible And f.Button2.Visible And f.Label3.Visible))
        For Each Axis As Integer In New Integer() {0, 1, 2}
            Dim Button As Button = {f.Button4, f.Button5, f.Button6}(Axis)
            Assert.Null(Click(Sub() Button.PerformClick()))
            ' Gaps(k) is |c(1) - c(2)| for xd, yd or zd, the spread of atoms 1 and 2 on that axis.
            Dim Gaps As Single() = {Field(Of Single())("xd"), Field(Of Single())("yd"), Field(Of Single())("zd")}.Select(Function(c) Math.Abs(c(1) - c(2))).ToArray
            For Other As Integer = 0 To 2
                If Other <> Axis Then Assert.InRange(Gaps(Other), 0, 0.01)
            Next
            ' Dividing by MultXYZ takes out the picture scale, so the bond along the axis must be
            ' 1.33 to 1.35 in the file's units.
            Assert.InRange(Gaps(Axis) / Field(Of Single)("MultXYZ"), 1.33, 1.35)
        Next
        ' The label is checked after the loop, so it names the last axis clicked, z.
        Assert.StartsWith("zd(1) - zd(2) = ", Ui(Function() f.Label3.Text))
        ' A second click on the menu item hides the controls again.
        Ui(Sub() f.AlignToolStripMenuItem.PerformClick())
        Assert.False(Ui(Function() f.Button4.Visible Or f.Label1.Visible))
    End Sub

    <Fact>
    Public Sub T4_XdOneEqualsXdTwoFromEitherSide()
        Dim f As Form1 = MainForm()
        StopRotation()
        OpenFile("propene.mmx")
        Ui(Sub() f.AlignToolStripMenuItem.PerformClick())
        ' Both passes set thetazero to pi and call RotXY with 0 and then 1, so Button2 must bring
        ' xd(1) and xd(2) together from two starting orientations.
        For Each HalfTurns As Integer In New Integer() {0, 1}
            Ui(Sub()
                   thetazero = pi
                   f.RotXY(CShort(HalfTurns))
               End Sub)
            Assert.Null(Click(Sub() f.Button2.PerformClick()))
            Assert.InRange(Math.Abs(Field(Of Single())("xd")(1) - Field(Of Single())("xd")(2)), 0, 0.01)
        Next
        Ui(Sub() f.AlignToolStripMenuItem.PerformClick())
    End Sub

    <Fact>
    Public Sub AnAtomOnTheTurningAxisStaysAndTheOthersTurn()
        Dim f As Form1 = MainForm()
        StopRotation()
        OpenFile("allene.pdb")
        ' Atom 2 is taken as the centre; after three turns its coordinates must be exactly equal,
        ' while atom 4 must move.
        Dim Centre As Single() = {Field(Of Single())("xd")(2), Field(Of Single())("yd")(2), Field(Of Single())("zd")(2)}
        Dim y4 As Single = Field(Of Single())("yd")(4)
        Ui(Sub()
               ' A quarter turn (pi / 2) is large enough that atom 4's y must change.
               thetazero = pi / 2
               f.RotYZ(1)
           End Sub)
        Assert.NotEqual(y4, Field(Of Single())("yd")(4))
        Ui(Sub()
               f.RotXY(1)
               f.RotXZ(1)
           End Sub)
        Assert.Equal(Centre, {Field(Of Single())("xd")(2), Field(Of Single())("yd")(2), Field(Of Single())("zd")(2)})
    End Sub

    <Fact>
    Public Sub T5_ArrowsMoveOneStepAndGoOnWhileHeld()
        Dim f As Form1 = MainForm()
        StopRotation()
        Ui(Sub() f.MoveToolStripMenuItem.PerformClick())
        Assert.True(Ui(Function() f.Button7.Visible And f.Button10.Visible))
        Dim Start As Single = Field(Of Single())("xd")(1)
        ' Presses Button8 with the real mouse, so both the first step and the timers that repeat
        ' it while the button is held run.
        MoveOver(10, 10, f.Button8)
        Xdo("mousedown 1")
        ' Eventually polls until the condition holds, since the timers start after the press
        ' reaches the form.
        Assert.True(Eventually(Function() Ui(Function() f.TimerDelay.Enabled Or f.TimerMove.Enabled)))
        Wait(1000)
        Xdo("mouseup 1")
        Assert.True(Eventually(Function() Not Ui(Function() f.TimerMove.Enabled Or f.TimerDelay.Enabled)))
        Dim Moved As Single = Field(Of Single())("xd")(1) - Start
        ' The move must be more than 10 and a whole multiple of 5, so several steps of 5 were
        ' taken, not just the first one.
        Assert.True(Moved > 10)
        Assert.Equal(0.0F, Moved Mod 5)
        Assert.False(Ui(Function() f.TimerMove.Enabled Or f.TimerDelay.Enabled))
        Ui(Sub() f.MoveToolStripMenuItem.PerformClick())
        Assert.False(Ui(Function() f.Button8.Visible))
        Ui(Sub() f.ToolStripButton11.PerformClick())
    End Sub

    <Fact>
    Public Sub O2_TheHiddenAlignMoveItemShowsBothSets()
        Dim f As Form1 = MainForm()
        Ui(Sub() f.ToolStripMenuItem5.PerformClick())
        ' This one item must show the align buttons, the move buttons and Label2 together.
        Assert.True(Ui(Function() f.Button4.Visible And f.Button7.Visible And f.Label2.Visible))
        ' Clicks the align item and the move item once each to toggle both sets back; nothing is
        ' asserted afterwards.
        Ui(Sub()
               f.AlignToolStripMenuItem.PerformClick()
               f.MoveToolStripMenuItem.PerformClick()
           End Sub)
    End Sub

    <Fact>
    Public Sub T6_RotateZHeldTurnsOnAndGivesTheStepAndRandBack()
        Dim f As Form1 = MainForm()
        StopRotation()
        Ui(Sub() f.ShowRotationButtonsToolStripMenuItem.PerformClick())
        Assert.True(Ui(Function() f.ToolStripButton4.Visible And f.ToolStripButton9.Visible And f.ToolStripSeparator10.Visible))
        Wait(300)
        ' A small step of 0.01 is set so the test can check that holding the button does not
        ' change it.
        Ui(Sub() thetazero = 0.01)
        Dim Button As Rectangle = Ui(Function() f.ToolStripButton4.Bounds)
        Dim Before As Double = AngleOfAtomOne()
        MoveOver(Button.X + 5, Button.Y + 5, f.ToolStrip1)
        Xdo("mousedown 1")
        Assert.True(Eventually(Function() Ui(Function() f.Timer4.Enabled)))
        Wait(1500)
        Xdo("mouseup 1")
        Assert.True(Eventually(Function() Not Ui(Function() f.Timer4.Enabled)))
        ' Adding 4 pi before Mod 2 pi keeps the turned angle positive; for example, Before 0.1 and
        ' after -0.3 give 0.4.
        Dim Turned As Double = (Before - AngleOfAtomOne() + 4 * Math.PI) Mod (2 * Math.PI)
        ' The angle must exceed 2.5 pi / 20, about 0.39 radians, so the turn went on while the
        ' button was held.
        Assert.True(Turned > 2.5 * Math.PI / 20, "turned " & Turned)
        Assert.Equal(0.01, thetazero)
        Ui(Sub() f.ToolStripButton10.PerformClick())
        ' After ToolStripButton10 is clicked, a short press must start Timer4 alone, and the
        ' release must set Rando and hand back to Timer2.
        MoveOver(Button.X + 8, Button.Y + 8, f.ToolStrip1)
        Xdo("mousedown 1")
        Assert.True(Eventually(Function() Ui(Function() f.Timer4.Enabled And Not f.Timer2.Enabled)))
        Xdo("mouseup 1")
        Assert.True(Eventually(Function() Field(Of Boolean)("Rando") And Ui(Function() f.Timer2.Enabled And Not f.Timer4.Enabled)))
        StopRotation()
        Ui(Sub() f.ShowButtonsForRotationToolStripMenuItem.PerformClick())
        Assert.False(Ui(Function() f.ToolStripButton4.Visible))
    End Sub

    'Where atom 1 lies around the centre of the picture, as RotXY turns it.
    Private Function AngleOfAtomOne() As Double
        Dim Middle As Single = MainBitmap.Width / 2.0F
        ' The middle of the bitmap's width serves as the centre for both axes, and y is taken from
        ' the middle so the angle is measured the other way up.
        Return Math.Atan2(Middle - Field(Of Single())("yd")(1), Field(Of Single())("xd")(1) - Middle)
    End Function

    <Fact>
    Public Sub T7_TypedAtomNumbersJoinTheBlinkList()
        Dim f As Form1 = MainForm()
        StopRotation()
        OpenFile("propene.mmx")
        ' The blink count starts at zero so that the single atom typed below is the only one
        ' counted.
        Ui(Sub() NAtomBlink = 0)
        Ui(Sub() f.ChooseIndividualAtomsToBeMarkedBlinkingToolStripMenuItem1.PerformClick())
        Assert.True(Ui(Function() f.TextBox2.Visible And f.Label4.Visible And f.Label6.Visible))
        MoveOver(5, 5, f.TextBox2)
        Xdo("click 1")
        ' Only "2" may join: 99 lies past propene's 9 atoms, and the empty entry and 0 must add
        ' nothing.
        For Each Typed As String In New String() {"2", "99", "", "0"}
            Xdo("type --delay 50 """ & Typed & """")
            Xdo("key Return")
        Next
        Assert.True(Eventually(Function() NAtomBlink = 1))
        ' The count is checked again after a pause, so later entries cannot slip in behind the
        ' first check.
        Wait(500)
        Assert.Equal(1, NAtomBlink)
        Assert.Equal(2, AtomBlink(1))
        Assert.True(Ui(Function() f.ToolStripButton27.Visible And f.ToolStripButton27.Text = "Stop Blinking"))
        Assert.True(Ui(Function() f.Timer3.Enabled Or f.Timer5.Enabled))
        ' Stops blinking and clears the list and the text box so later tests start without
        ' blinking.
        Ui(Sub()
               f.ToolStripButton27.PerformClick()
               NAtomBlink = 0
               f.TextBox2.Visible = False
           End Sub)
    End Sub

    <Fact>
    Public Sub T2_MeasureGivesDistanceAngleAndDihedral()
        Dim f As Form1 = MainForm()
        StopRotation()
        OpenFile("propene.mmx")
        ' The molecule is turned first, so the measures must not depend on its orientation.
        Ui(Sub()
               thetazero = 0.7
               f.RotXZ(1)
           End Sub)
        Dim Expected As String() = {"Distance 1 - 2: 1.34", "Angle 1 - 2 - 3: 120.01°", "Dihedral angle 8 - 3 - 2 - 1: 119.7°"}
        ' Atoms are entered with spaces or with commas, and both forms must be read.
        Dim Atoms As String() = {"1 2", "1,2,3", "8 3 2 1"}
        For i As Integer = 0 To 2
            ' Answer types the atom list into the form that Click returns; the message shown must
            ' match exactly.
            Dim Result As Form = Answer(Click(Sub() f.ToolStripMenuItem11.PerformClick()), Atoms(i))
            Assert.Equal(Expected(i), Ui(Function() MessageText(Result)))
            Assert.Null(Dismiss(Result))
        Next
        'A planar chain, where rounding puts the cosine just past 1.
        OpenFile("crotononitrile.pdb")
        Dim Planar As Form = Answer(Click(Sub() f.ToolStripMenuItem11.PerformClick()), "6 1 2 3")
        Assert.Equal("Dihedral angle 6 - 1 - 2 - 3: 0°", Ui(Function() MessageText(Planar)))
        Assert.Null(Dismiss(Planar))
    End Sub

    <Fact>
    Public Sub T2_MeasureRefusesAtomsThatAreNotThere()
        Dim f As Form1 = MainForm()
        OpenFile("propene.mmx")
        Dim Result As Form = Answer(Click(Sub() f.ToolStripMenuItem11.PerformClick()), "1 10")
        ' Atom 10 is refused with the range of atoms there are.
        Assert.Equal("There is no atom 10: the atoms are 1 to 9.", Ui(Function() MessageText(Result)))
        Assert.Null(Dismiss(Result))
        ' An empty answer must give no form back at all.
        Assert.Null(Answer(Click(Sub() f.ToolStripMenuItem11.PerformClick()), ""))
    End Sub
End Class
