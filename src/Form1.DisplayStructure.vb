' Draws the current molecule into an off-screen bitmap. Atom indices are first sorted by zd into
' ZO. Atoms are then drawn from the largest zd to the smallest, so atoms with smaller zd paint
' over the others. For each atom the code draws its disk or image, then its single, double and
' triple bonds, then any labels. The matrix BM records which atom pairs already have a bond drawn,
' so a bond reached from both of its atoms is drawn once. The picture box is refreshed at the end.
Imports System.Math
Imports System.Drawing.Drawing2D
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the shared per-atom arrays (xd, yd, zd, Rad, Typ1, ImgDatIndex, Sy) and the bond lists
    ''' NSB/WSB, NDB/WDB and NTB/WTB, all indexed from 1 to NAtom. It rebuilds ZO and BM on every
    ''' call, so callers need not reset them.
    ''' </summary>
    Public Sub DisplayStructure()
        Dim x1, x2 As Single
        Dim y1 As Double
        Dim y2 As Single
        Dim ang, ang1, ang2 As Double
        Dim x0, y0, Cos2 As Single
        Dim DefW, DefA, DistSep As Single
        Dim IN1, IN2 As Short
        Dim MyGraph As Graphics
        Dim hBrushBack As SolidBrush
        Dim hPenOutLine As Pen  'colocacao da linha a
        Dim hBrusOutLine As SolidBrush  'colocacao de num e simb na tela
        Dim BackCol As Integer
        Dim MaxCol As Integer
        Dim MaxColor As Color
        Dim DefZ As Single
        Dim p1 As Short
        Dim MBit As Bitmap
        ' CopiandoHR chooses the target bitmap. MBit is passed to DesenhaSombra so shaded atoms
        ' land on the same bitmap that MyGraph draws into.
        If CopiandoHR = False Then
            MyGraph = Graphics.FromImage(MainBitmap)
            MyGraph.Clear(PictureBox1.BackColor)
            MBit = MainBitmap
        Else
            MyGraph = Graphics.FromImage(CpyHRBitmap)
            MyGraph.Clear(Color.White)
            MBit = CpyHRBitmap
        End If
        MyGraph.SmoothingMode = SmoothingMode.AntiAlias
        hBrushBack = New SolidBrush(PictureBox1.BackColor)
        ' ReDim without Preserve clears both arrays. Every BM entry starts False, meaning no bond
        ' between that pair has been drawn yet in this pass.
        ReDim ZO(NAtom)
        ReDim BM(NAtom, NAtom)
        ' The background is turned into an OLE colour integer for MaxContrast. The colour it
        ' returns is used for the crosshair pen and for every text label brush.
        BackCol = ColorTranslator.ToOle(PictureBox1.BackColor)
        MaxCol = MaxContrast(BackCol)
        MaxColor = ColorTranslator.FromOle(MaxCol)
        hPenOutLine = New Pen(MaxColor)
        hBrusOutLine = New SolidBrush(MaxColor)
        ' Slot 2 of hPen and hPenS becomes light gray only when all three conditions hold: a pure
        ' white background, solid colour mode, and MudouCorH False. In every other case slot 2
        ' takes ColHydrogen. These pens are shared, so the change stays after this call returns.
        If BackCol = RGB(255, 255, 255) And SolidColor And MudouCorH = False Then
            hPen(2).Color = Color.LightGray
            hPenS(2).Color = Color.LightGray
        Else
            hPen(2).Color = ColorTranslator.FromOle(ColHydrogen)
            hPenS(2).Color = ColorTranslator.FromOle(ColHydrogen)
        End If

        ' Draws a full-height vertical line and a full-width horizontal line through the centre of
        ' the picture box, plus a 6-pixel circle at the crossing point.
        If CrossHair = True Then
            Dim cx, cy, Mx, My As Single
            Mx = (PictureBox1.Width / 2)
            My = PictureBox1.Height
            cx = PictureBox1.Width
            cy = (PictureBox1.Height / 2)

            MyGraph.DrawLine(hPenOutLine, Mx, 0, Mx, My)
            MyGraph.DrawLine(hPenOutLine, 0, cy, cx, cy)
            MyGraph.DrawEllipse(hPenOutLine, Mx - 3, cy - 3, 6, 6)
        End If
        Dim X, MX1, Yk, DefE, DefN As Single
        Dim e1 As Double
        ' Grid rows are 0-based while atoms are 1-based, so atom n goes to row n-1. When ShowXYZ
        ' is on, the grid must already hold at least NAtom rows. ZO starts as the identity order.
        For IN2 = 1 To NAtom
            If ShowXYZ Then
                DataGridView1.Rows(IN2 - 1).Cells(1).Value = xd(IN2)
                DataGridView1.Rows(IN2 - 1).Cells(2).Value = yd(IN2)
                DataGridView1.Rows(IN2 - 1).Cells(3).Value = zd(IN2)
            End If
            ZO(IN2) = IN2
        Next IN2
        ' Selection-style exchange sort. After pass IN2, ZO(IN2) holds the index with the smallest
        ' zd among those remaining, so ZO ends in ascending zd order. For example, zd = 5, 1, 3
        ' gives ZO = 2, 3, 1. Equal zd values are never swapped.
        For IN2 = 1 To NAtom
            For IN1 = IN2 + 1 To NAtom
                If zd(ZO(IN1)) < zd(ZO(IN2)) Then
                    p1 = ZO(IN2)
                    ZO(IN2) = ZO(IN1)
                    ZO(IN1) = p1
                End If
            Next
        Next
        ' Walking ZO backwards draws the atom with the largest zd first and the smallest last.
        ' Each atom's bonds and labels are drawn right after its own disk.
        For IN2 = NAtom To 1 Step -1
            If ShowAt = True Then
                ' An atom of Typ1 20 is drawn as two disks of radius Rad, centred 2*Rad above and
                ' 2*Rad below its position. With y = 100 and Rad = 10, the centres are at y = 80
                ' and y = 120, and nothing is drawn at y = 100 itself.
                If Typ1(ZO(IN2)) = 20 Then
                    X = xd(ZO(IN2)) - Rad(ZO(IN2))
                    Yk = yd(ZO(IN2)) - Rad(ZO(IN2)) - (2 * Rad(ZO(IN2)))
                    DefE = yd(ZO(IN2)) - Rad(ZO(IN2)) + (2 * Rad(ZO(IN2)))
                    If SolidColor = True Then
                        MyGraph.FillEllipse(hBrush(ImgDatIndex(ZO(IN2)) + 1), X, Yk, CSng(2 * Rad(ZO(IN2))), CSng(2 * Rad(ZO(IN2))))
                        MyGraph.FillEllipse(hBrush(ImgDatIndex(ZO(IN2)) + 1), X, DefE, CSng(2 * Rad(ZO(IN2))), CSng(2 * Rad(ZO(IN2))))
                    ElseIf Sombrear = True Then
                        DesenhaSombra(X + 1, Yk + 1, ImgDatIndex(ZO(IN2)), ZO(IN2), MBit)
                        DesenhaSombra(X + 1, DefE + 1, ImgDatIndex(ZO(IN2)), ZO(IN2), MBit)
                    End If
                Else
                    ' Ordinary atoms get one disk of diameter 2*Rad centred on (xd, yd). Brushes
                    ' and bitmaps are chosen by ImgDatIndex, with the brush and pen arrays offset
                    ' by one. If neither SolidColor nor Sombrear is set, no disk is drawn.
                    X = xd(ZO(IN2)) - Rad(ZO(IN2))
                    Yk = yd(ZO(IN2)) - Rad(ZO(IN2))
                    If SolidColor = True Then
                        MyGraph.FillEllipse(hBrush(ImgDatIndex(ZO(IN2)) + 1), X, Yk, CSng(2 * Rad(ZO(IN2))), CSng(2 * Rad(ZO(IN2))))
                    ElseIf Sombrear = True Then
                        MyGraph.DrawImage(BitMapinho(ImgDatIndex(ZO(IN2))), X + 1, Yk + 1)
                    End If
                End If
            End If
            ' Single bonds: WSB(a, k) is the k-th single-bond neighbour of atom a, and NSB(a) is
            ' how many there are.
            For IN1 = 1 To NSB(ZO(IN2))
                ' Single bonds that touch an atom of Typ1 20 are skipped. Only this loop does
                ' this; the double and triple loops below do not.
                If Typ1(ZO(IN2)) = 20 Or Typ1(WSB(ZO(IN2), IN1)) = 20 Then Continue For
                ' The pair is marked in both directions at the end of this block. The second atom
                ' of the pair then finds it already True and draws the bond no second time.
                If BM(ZO(IN2), WSB(ZO(IN2), IN1)) = False Then
                    X = xd(ZO(IN2))
                    Yk = yd(ZO(IN2))
                    DefA = zd(ZO(IN2))
                    MX1 = xd(WSB(ZO(IN2), IN1))
                    DefE = yd(WSB(ZO(IN2), IN1))
                    DefW = zd(WSB(ZO(IN2), IN1))
                    ' x2 is the full 3D distance between the two centres. It is used below to
                    ' scale the direction (MX1 - X, DefE - Yk) when the bond ends are shifted.
                    x2 = Sqrt((MX1 - X) ^ 2 + (DefE - Yk) ^ 2 + (DefW - DefA) ^ 2)
                    ' (x0, y0) is where the bond changes colour: the point along the screen
                    ' segment at fraction Rad(a) / (Rad(a) + Rad(b)) from atom a. With a at (0, 0)
                    ' with radius 10 and b at (30, 0) with radius 20, y2 = 30 * 10 / 30 = 10, so
                    ' x0 = 10. The split uses the original centres even when the start is moved
                    ' later.
                    x1 = Abs(MX1 - X)
                    y2 = (x1 * Rad(ZO(IN2))) / (Rad(ZO(IN2)) + Rad(WSB(ZO(IN2), IN1)))
                    If X < MX1 Then
                        x0 = X + y2
                    ElseIf MX1 < X Then
                        x0 = X - y2
                    Else
                        x0 = X
                    End If
                    x1 = Abs(DefE - Yk)
                    y2 = (x1 * Rad(ZO(IN2))) / (Rad(ZO(IN2)) + Rad(WSB(ZO(IN2), IN1)))
                    If Yk < DefE Then
                        y0 = Yk + y2
                    ElseIf DefE < Yk Then
                        y0 = Yk - y2
                    Else
                        y0 = Yk
                    End If

                    ' When atoms are shown and the neighbour's zd is not larger, the start moves
                    ' from the centre to the sphere surface facing the neighbour. ang1 is the
                    ' bond's tilt in y, and ang2 is its tilt in the x-z plane. The start then
                    ' moves a further LWidth/6 along the bond. When the neighbour's zd is larger,
                    ' the start stays at the centre.
                    If (DefW <= DefA) And ShowAt = True Then '2
                        y1 = Sqrt((MX1 - X) ^ 2 + (DefA - DefW) ^ 2)
                        ' ang1 is set to this literal only when the neighbour shares this atom's x
                        ' and z. The check below treats the literal as that case and moves the
                        ' start by Rad straight up or down toward the neighbour.
                        If y1 = 0 Then
                            ang1 = 0.7853981633974475
                        Else
                            ang1 = Atan((Yk - DefE) / (y1))
                        End If
                        e1 = Yk - (Rad(ZO(IN2)) * Sin(ang1))
                        If ang1 = 0.7853981633974475 Then
                            e1 = Yk + Rad(ZO(IN2)) * Sign(DefE - Yk)
                        End If
                        ' The literal given to ang2 is only reached when MX1 = X. In that case the
                        ' Else branch below sets y1 = X and never uses ang2.
                        If (MX1 - X) = 0 Then
                            ang2 = 0.7853981633974475
                        Else
                            ang2 = Atan((DefA - DefW) / (Abs(MX1 - X)))
                        End If
                        ' Example: X = 0, Yk = 0, Rad = 10, and the neighbour at (30, 0) with the
                        ' same z. Then ang1 = 0 and ang2 = 0, so the start moves to (10, 0). With
                        ' LWidth = 6, Cos2 = 1 and DefZ = 1 * 20 / 30 ≈ 0.67, so the start ends
                        ' near (10.67, 0).
                        If MX1 > X Then
                            y1 = X + Rad(ZO(IN2)) * Cos(ang1) * Cos(ang2)
                        ElseIf MX1 < X Then
                            y1 = X - Rad(ZO(IN2)) * Cos(ang1) * Cos(ang2)
                        Else
                            y1 = X
                        End If
                        X = CSng(y1)
                        Yk = CSng(e1)
                        Cos2 = LWidth / 6
                        DefZ = Cos2 * (MX1 - X) / x2
                        DefN = Cos2 * (DefE - Yk) / x2
                        X = X + DefZ
                        Yk = Yk + DefN
                    ElseIf ShowAt = False Then
                        If CapCustom = True Then '3
                            Cos2 = 1.2 * LWidth / 3
                        Else
                            Cos2 = 1.2 * LWidth / 2
                        End If
                        DefZ = Cos2 * (MX1 - X) / x2
                        DefN = Cos2 * (DefE - Yk) / x2
                        X = X + DefZ
                        Yk = Yk + DefN
                        MX1 = MX1 - DefZ
                        DefE = DefE - DefN
                    End If
                    ' hPenCz draws the whole segment first. The two coloured halves, each in its
                    ' atom's colour, are then drawn over it. In shaded mode four pen sets (Dark2,
                    ' Dark1, Dark, then the plain pen) are drawn in that order on the same
                    ' half-segments, each pass painting over the one before.
                    MyGraph.DrawLine(hPenCz, X, Yk, MX1, DefE)
                    If SolidColor = False Then
                        MyGraph.DrawLine(hPenDark2(ImgDatIndex(ZO(IN2)) + 1), X, Yk, x0, y0)
                        MyGraph.DrawLine(hPenDark2(ImgDatIndex(WSB(ZO(IN2), IN1)) + 1), x0, y0, MX1, DefE)
                        MyGraph.DrawLine(hPenDark1(ImgDatIndex(ZO(IN2)) + 1), X, Yk, x0, y0)
                        MyGraph.DrawLine(hPenDark1(ImgDatIndex(WSB(ZO(IN2), IN1)) + 1), x0, y0, MX1, DefE)
                        MyGraph.DrawLine(hPenDark(ImgDatIndex(ZO(IN2)) + 1), X, Yk, x0, y0)
                        MyGraph.DrawLine(hPenDark(ImgDatIndex(WSB(ZO(IN2), IN1)) + 1), x0, y0, MX1, DefE)
                        MyGraph.DrawLine(hPen(ImgDatIndex(ZO(IN2)) + 1), X, Yk, x0, y0)
                        MyGraph.DrawLine(hPen(ImgDatIndex(WSB(ZO(IN2), IN1)) + 1), x0, y0, MX1, DefE)
                    Else
                        MyGraph.DrawLine(hPenS(ImgDatIndex(ZO(IN2)) + 1), X, Yk, x0, y0)
                        MyGraph.DrawLine(hPenS(ImgDatIndex(WSB(ZO(IN2), IN1)) + 1), x0, y0, MX1, DefE)
                    End If
                    ' Both directions are marked because either atom may be reached first in the
                    ' back-to-front walk.
                    BM(ZO(IN2), WSB(ZO(IN2), IN1)) = True
                    BM(WSB(ZO(IN2), IN1), ZO(IN2)) = True
                End If
            Next IN1
            ' Double bonds are two parallel copies of the segment, shifted by +(DefZ, DefN) and
            ' -(DefZ, DefN). The same colour split point (x0, y0) is used for each copy, shifted
            ' by the same amount.
            For IN1 = 1 To NDB(ZO(IN2))
                If BM(ZO(IN2), WDB(ZO(IN2), IN1)) = False Then
                    X = xd(ZO(IN2))
                    Yk = yd(ZO(IN2))
                    DefA = zd(ZO(IN2))
                    MX1 = xd(WDB(ZO(IN2), IN1))
                    DefE = yd(WDB(ZO(IN2), IN1))
                    DefW = zd(WDB(ZO(IN2), IN1))
                    x1 = Abs(MX1 - X)
                    y2 = (x1 * Rad(ZO(IN2))) / (Rad(ZO(IN2)) + Rad(WDB(ZO(IN2), IN1)))
                    If X < MX1 Then
                        x0 = X + y2
                    ElseIf MX1 < X Then
                        x0 = X - y2
                    Else
                        x0 = X
                    End If
                    x1 = Abs(DefE - Yk)
                    y2 = (x1 * Rad(ZO(IN2))) / (Rad(ZO(IN2)) + Rad(WDB(ZO(IN2), IN1)))
                    If Yk < DefE Then
                        y0 = Yk + y2
                    ElseIf DefE < Yk Then
                        y0 = Yk - y2
                    Else
                        y0 = Yk
                    End If
                    ' Offset (DefZ, DefN) is DistSep long and perpendicular to the on-screen bond,
                    ' since its dot product with (MX1 - X, DefE - Yk) is zero. For a vertical bond
                    ' ang is 0, so DefZ = -DistSep and DefN = 0. With X=0, Yk=10, MX1=10, DefE=0,
                    ' ang is 1 and both parts are about -0.71 * DistSep. A horizontal bond has no
                    ' finite ang, and its offset is straight up, DefZ = 0 and DefN = DistSep.
                    ang = (MX1 - X) / (Yk - DefE)
                    ' The offset is applied with both signs, so the two lines are 2 * DistSepDupla
                    ' apart, with the centre line left empty.
                    DistSep = DistSepDupla
                    DefZ = -Sqrt((DistSep ^ 2) / (1 + ang ^ 2))
                    DefN = DefZ * ang
                    If Yk = DefE Then DefZ = 0 : DefN = DistSep
                    ' Moves the start to the sphere surface as the single-bond code does. Here
                    ' there is no extra LWidth/6 step, and nothing is shortened when atoms are
                    ' hidden. The shift (DefZ, DefN) was computed from the centres before this
                    ' move.
                    If (ShowAt = True AndAlso DefW <= DefA) Then
                        y1 = Sqrt((MX1 - X) ^ 2 + (DefA - DefW) ^ 2)
                        If y1 = 0 Then
                            ang1 = 0.7853981633974475
                        Else
                            ang1 = Atan((Yk - DefE) / (y1))
                        End If
                        e1 = Yk - (Rad(ZO(IN2)) * Sin(ang1))
                        If ang1 = 0.7853981633974475 Then
                            e1 = Yk + Rad(ZO(IN2)) * Sign(DefE - Yk)
                        End If
                        If (MX1 - X) = 0 Then
                            ang2 = 0.7853981633974475
                        Else
                            ang2 = Atan((DefA - DefW) / (Abs(MX1 - X)))
                        End If
                        If MX1 > X Then
                            y1 = X + Rad(ZO(IN2)) * Cos(ang1) * Cos(ang2)
                        ElseIf X > MX1 Then
                            y1 = X - Rad(ZO(IN2)) * Cos(ang1) * Cos(ang2)
                        Else
                            y1 = X
                        End If
                        X = CSng(y1)
                        Yk = CSng(e1)
                    End If
                    ' Draws the outline lines on both offset sides before the coloured halves are
                    ' drawn over them.
                    MyGraph.DrawLine(hPenCz, X + DefZ, Yk + DefN, MX1 + DefZ, DefE + DefN)
                    MyGraph.DrawLine(hPenCz, X - DefZ, Yk - DefN, MX1 - DefZ, DefE - DefN)
                    MyGraph.DrawLine(hPenCz, X + DefZ, Yk + DefN, MX1 + DefZ, DefE + DefN)
                    MyGraph.DrawLine(hPenCz, X - DefZ, Yk - DefN, MX1 - DefZ, DefE - DefN)
                    ' For each side, the half nearer this atom uses this atom's pens and the far
                    ' half uses the neighbour's. In shaded mode the Dark2, Dark1, Dark and plain
                    ' pens are layered in that order.
                    If SolidColor = False Then
                        MyGraph.DrawLine(hPenDark2(ImgDatIndex(ZO(IN2)) + 1), X + DefZ, Yk + DefN, x0 + DefZ, y0 + DefN)
                        MyGraph.DrawLine(hPenDark2(ImgDatIndex(WDB(ZO(IN2), IN1)) + 1), x0 + DefZ, y0 + DefN, MX1 + DefZ, DefE + DefN)
                        MyGraph.DrawLine(hPenDark2(ImgDatIndex(ZO(IN2)) + 1), X - DefZ, Yk - DefN, x0 - DefZ, y0 - DefN)
                        MyGraph.DrawLine(hPenDark2(ImgDatIndex(WDB(ZO(IN2), IN1)) + 1), x0 - DefZ, y0 - DefN, MX1 - DefZ, DefE - DefN)
                        MyGraph.DrawLine(hPenDark1(ImgDatIndex(ZO(IN2)) + 1), X + DefZ, Yk + DefN, x0 + DefZ, y0 + DefN)
                        MyGraph.DrawLine(hPenDark1(ImgDatIndex(WDB(ZO(IN2), IN1)) + 1), x0 + DefZ, y0 + DefN, MX1 + DefZ, DefE + DefN)
                        MyGraph.DrawLine(hPenDark1(ImgDatIndex(ZO(IN2)) + 1), X - DefZ, Yk - DefN, x0 - DefZ, y0 - DefN)
                        MyGraph.DrawLine(hPenDark1(ImgDatIndex(WDB(ZO(IN2), IN1)) + 1), x0 - DefZ, y0 - DefN, MX1 - DefZ, DefE - DefN)
                        MyGraph.DrawLine(hPenDark(ImgDatIndex(ZO(IN2)) + 1), X + DefZ, Yk + DefN, x0 + DefZ, y0 + DefN)
                        MyGraph.DrawLine(hPenDark(ImgDatIndex(WDB(ZO(IN2), IN1)) + 1), x0 + DefZ, y0 + DefN, MX1 + DefZ, DefE + DefN)
                        MyGraph.DrawLine(hPenDark(ImgDatIndex(ZO(IN2)) + 1), X - DefZ, Yk - DefN, x0 - DefZ, y0 - DefN)
                        MyGraph.DrawLine(hPenDark(ImgDatIndex(WDB(ZO(IN2), IN1)) + 1), x0 - DefZ, y0 - DefN, MX1 - DefZ, DefE - DefN)
                        MyGraph.DrawLine(hPen(ImgDatIndex(ZO(IN2)) + 1), X + DefZ, Yk + DefN, x0 + DefZ, y0 + DefN)
                        MyGraph.DrawLine(hPen(ImgDatIndex(WDB(ZO(IN2), IN1)) + 1), x0 + DefZ, y0 + DefN, MX1 + DefZ, DefE + DefN)
                        MyGraph.DrawLine(hPen(ImgDatIndex(ZO(IN2)) + 1), X - DefZ, Yk - DefN, x0 - DefZ, y0 - DefN)
                        MyGraph.DrawLine(hPen(ImgDatIndex(WDB(ZO(IN2), IN1)) + 1), x0 - DefZ, y0 - DefN, MX1 - DefZ, DefE - DefN)
                    Else
                        MyGraph.DrawLine(hPenS(ImgDatIndex(ZO(IN2)) + 1), X + DefZ, Yk + DefN, x0 + DefZ, y0 + DefN)
                        MyGraph.DrawLine(hPenS(ImgDatIndex(WDB(ZO(IN2), IN1)) + 1), x0 + DefZ, y0 + DefN, MX1 + DefZ, DefE + DefN)
                        MyGraph.DrawLine(hPenS(ImgDatIndex(ZO(IN2)) + 1), X - DefZ, Yk - DefN, x0 - DefZ, y0 - DefN)
                        MyGraph.DrawLine(hPenS(ImgDatIndex(WDB(ZO(IN2), IN1)) + 1), x0 - DefZ, y0 - DefN, MX1 - DefZ, DefE - DefN)
                    End If
                    BM(ZO(IN2), WDB(ZO(IN2), IN1)) = True
                    BM(WDB(ZO(IN2), IN1), ZO(IN2)) = True
                End If
            Next IN1
            ' Triple bonds repeat the double-bond geometry with DistSepTripla and add an unshifted
            ' centre line. Each layer is therefore drawn three times: at +offset, at -offset, and
            ' on the centre line.
            For IN1 = 1 To NTB(ZO(IN2))
                If BM(ZO(IN2), WTB(ZO(IN2), IN1)) = False Then
                    X = xd(ZO(IN2))
                    Yk = yd(ZO(IN2))
                    DefA = zd(ZO(IN2))
                    MX1 = xd(WTB(ZO(IN2), IN1))
                    DefE = yd(WTB(ZO(IN2), IN1))
                    DefW = zd(WTB(ZO(IN2), IN1))
                    x1 = Abs(MX1 - X)
                    y2 = (x1 * Rad(ZO(IN2))) / (Rad(ZO(IN2)) + Rad(WTB(ZO(IN2), IN1)))
                    If X < MX1 Then
                        x0 = X + y2
                    ElseIf MX1 < X Then
                        x0 = X - y2
                    Else
                        x0 = X
                    End If
                    x1 = Abs(DefE - Yk)
                    y2 = (x1 * Rad(ZO(IN2))) / (Rad(ZO(IN2)) + Rad(WTB(ZO(IN2), IN1)))
                    If Yk < DefE Then
                        y0 = Yk + y2
                    ElseIf DefE < Yk Then
                        y0 = Yk - y2
                    Else
                        y0 = Yk
                    End If
                    ' The outer lines end up 2 * DistSepTripla apart, with the centre line midway
                    ' between them.
                    ang = (MX1 - X) / (Yk - DefE)
                    DistSep = DistSepTripla
                    DefZ = -Sqrt((DistSep ^ 2) / (1 + ang ^ 2))
                    DefN = DefZ * ang
                    If Yk = DefE Then DefZ = 0 : DefN = DistSep
                    If ShowAt = True AndAlso DefW <= DefA Then
                        y1 = Sqrt((MX1 - X) ^ 2 + (DefA - DefW) ^ 2)
                        If y1 = 0 Then
                            ang1 = 0.7853981633974475
                        Else
                            ang1 = Atan((Yk - DefE) / (y1))
                        End If
                        e1 = Yk - (Rad(ZO(IN2)) * Sin(ang1))
                        If ang1 = 0.7853981633974475 Then
                            e1 = Yk + Rad(ZO(IN2)) * Sign(DefE - Yk)
                        End If
                        If (MX1 - X) = 0 Then
                            ang2 = 0.7853981633974475
                        Else
                            ang2 = Atan((DefA - DefW) / (Abs(MX1 - X)))
                        End If
                        If MX1 > X Then
                            y1 = X + Rad(ZO(IN2)) * Cos(ang1) * Cos(ang2)
                        ElseIf MX1 < X Then
                            y1 = X - Rad(ZO(IN2)) * Cos(ang1) * Cos(ang2)
                        Else
                            y1 = X
                        End If
                        X = CSng(y1)
                        Yk = CSng(e1)
                    End If
                    MyGraph.DrawLine(hPenCz, X + DefZ, Yk + DefN, MX1 + DefZ, DefE + DefN)
                    MyGraph.DrawLine(hPenCz, X - DefZ, Yk - DefN, MX1 - DefZ, DefE - DefN)
                    MyGraph.DrawLine(hPenCz, X, Yk, MX1, DefE)
                    If SolidColor = False Then
                        MyGraph.DrawLine(hPenDark2(ImgDatIndex(ZO(IN2)) + 1), X + DefZ, Yk + DefN, x0 + DefZ, y0 + DefN)
                        MyGraph.DrawLine(hPenDark2(ImgDatIndex(WTB(ZO(IN2), IN1)) + 1), x0 + DefZ, y0 + DefN, MX1 + DefZ, DefE + DefN)
                        MyGraph.DrawLine(hPenDark2(ImgDatIndex(ZO(IN2)) + 1), X - DefZ, Yk - DefN, x0 - DefZ, y0 - DefN)
                        MyGraph.DrawLine(hPenDark2(ImgDatIndex(WTB(ZO(IN2), IN1)) + 1), x0 - DefZ, y0 - DefN, MX1 - DefZ, DefE - DefN)
                        MyGraph.DrawLine(hPenDark2(ImgDatIndex(ZO(IN2)) + 1), X, Yk, x0, y0)
                        MyGraph.DrawLine(hPenDark2(ImgDatIndex(WTB(ZO(IN2), IN1)) + 1), x0, y0, MX1, DefE)
                        MyGraph.DrawLine(hPenDark1(ImgDatIndex(ZO(IN2)) + 1), X + DefZ, Yk + DefN, x0 + DefZ, y0 + DefN)
                        MyGraph.DrawLine(hPenDark1(ImgDatIndex(WTB(ZO(IN2), IN1)) + 1), x0 + DefZ, y0 + DefN, MX1 + DefZ, DefE + DefN)
                        MyGraph.DrawLine(hPenDark1(ImgDatIndex(ZO(IN2)) + 1), X - DefZ, Yk - DefN, x0 - DefZ, y0 - DefN)
                        MyGraph.DrawLine(hPenDark1(ImgDatIndex(WTB(ZO(IN2), IN1)) + 1), x0 - DefZ, y0 - DefN, MX1 - DefZ, DefE - DefN)
                        MyGraph.DrawLine(hPenDark1(ImgDatIndex(ZO(IN2)) + 1), X, Yk, x0, y0)
                        MyGraph.DrawLine(hPenDark1(ImgDatIndex(WTB(ZO(IN2), IN1)) + 1), x0, y0, MX1, DefE)
                        MyGraph.DrawLine(hPenDark(ImgDatIndex(ZO(IN2)) + 1), X + DefZ, Yk + DefN, x0 + DefZ, y0 + DefN)
                        MyGraph.DrawLine(hPenDark(ImgDatIndex(WTB(ZO(IN2), IN1)) + 1), x0 + DefZ, y0 + DefN, MX1 + DefZ, DefE + DefN)
                        MyGraph.DrawLine(hPenDark(ImgDatIndex(ZO(IN2)) + 1), X - DefZ, Yk - DefN, x0 - DefZ, y0 - DefN)
                        MyGraph.DrawLine(hPenDark(ImgDatIndex(WTB(ZO(IN2), IN1)) + 1), x0 - DefZ, y0 - DefN, MX1 - DefZ, DefE - DefN)
                        MyGraph.DrawLine(hPenDark(ImgDatIndex(ZO(IN2)) + 1), X, Yk, x0, y0)
                        MyGraph.DrawLine(hPenDark(ImgDatIndex(WTB(ZO(IN2), IN1)) + 1), x0, y0, MX1, DefE)
                        MyGraph.DrawLine(hPen(ImgDatIndex(ZO(IN2)) + 1), X + DefZ, Yk + DefN, x0 + DefZ, y0 + DefN)
                        MyGraph.DrawLine(hPen(ImgDatIndex(WTB(ZO(IN2), IN1)) + 1), x0 + DefZ, y0 + DefN, MX1 + DefZ, DefE + DefN)
                        MyGraph.DrawLine(hPen(ImgDatIndex(ZO(IN2)) + 1), X - DefZ, Yk - DefN, x0 - DefZ, y0 - DefN)
                        MyGraph.DrawLine(hPen(ImgDatIndex(WTB(ZO(IN2), IN1)) + 1), x0 - DefZ, y0 - DefN, MX1 - DefZ, DefE - DefN)
                        MyGraph.DrawLine(hPen(ImgDatIndex(ZO(IN2)) + 1), X, Yk, x0, y0)
                        MyGraph.DrawLine(hPen(ImgDatIndex(WTB(ZO(IN2), IN1)) + 1), x0, y0, MX1, DefE)
                    Else
                        MyGraph.DrawLine(hPenS(ImgDatIndex(ZO(IN2)) + 1), X + DefZ, Yk + DefN, x0 + DefZ, y0 + DefN)
                        MyGraph.DrawLine(hPenS(ImgDatIndex(WTB(ZO(IN2), IN1)) + 1), x0 + DefZ, y0 + DefN, MX1 + DefZ, DefE + DefN)
                        MyGraph.DrawLine(hPenS(ImgDatIndex(ZO(IN2)) + 1), X - DefZ, Yk - DefN, x0 - DefZ, y0 - DefN)
                        MyGraph.DrawLine(hPenS(ImgDatIndex(WTB(ZO(IN2), IN1)) + 1), x0 - DefZ, y0 - DefN, MX1 - DefZ, DefE - DefN)
                        MyGraph.DrawLine(hPenS(ImgDatIndex(ZO(IN2)) + 1), X, Yk, x0, y0)
                        MyGraph.DrawLine(hPenS(ImgDatIndex(WTB(ZO(IN2), IN1)) + 1), x0, y0, MX1, DefE)
                    End If
                    BM(ZO(IN2), WTB(ZO(IN2), IN1)) = True
                    BM(WTB(ZO(IN2), IN1), ZO(IN2)) = True
                End If
            Next IN1
            ' LigNumb wins over LigSymb; only one of them is drawn. A 30-pixel disk in the
            ' background colour is painted over the atom centre first. The text starts 6 pixels
            ' down and 7 pixels in for one character (index below 10, or a one-letter symbol), or
            ' 3 pixels in for longer text. It is drawn after this atom's bonds, so it covers their
            ' ends. Atoms drawn later may still paint over it.
            If LigNumb = True Then
                Dim hFont35 As Font
                hFont35 = New Font("Arial", 12, FontStyle.Bold)
                X = xd(ZO(IN2)) - 15.0!
                Yk = yd(ZO(IN2)) - 15.0!
                MyGraph.FillEllipse(hBrushBack, X, Yk, 30.0!, 30.0!)
                Yk = Yk + 6.0!
                If ZO(IN2) < 10 Then
                    X = X + 7.0!
                Else
                    X = X + 3.0!
                End If
                MyGraph.DrawString(CInt(ZO(IN2)), hFont35, hBrusOutLine, X, Yk)
                hFont35.Dispose()
            ElseIf LigSymb = True Then
                Dim hFont36 As Font
                hFont36 = New Font("Arial", 12, FontStyle.Bold)
                X = xd(ZO(IN2)) - 15.0!
                Yk = yd(ZO(IN2)) - 15.0!
                MyGraph.FillEllipse(hBrushBack, X, Yk, 30.0!, 30.0!)
                Yk = Yk + 6.0!
                If Len(Sy(ZO(IN2))) = 1 Then
                    X = X + 7.0!
                Else
                    X = X + 3.0!
                End If
                MyGraph.DrawString(Sy(ZO(IN2)), hFont36, hBrusOutLine, X, Yk)
                hFont36.Dispose()
            End If
            ' DispN works independently of the labels above, so it can appear together with them.
            ' The index is drawn at the top-right corner of the atom's bounding box, (xd + Rad, yd
            ' - Rad), with no background disk.
            If DispN = True Then
                Dim hFont37 As Font
                hFont37 = New Font("Arial", 12, FontStyle.Bold)
                X = xd(ZO(IN2)) + Rad(ZO(IN2))
                Yk = yd(ZO(IN2)) - Rad(ZO(IN2))
                MyGraph.DrawString(CStr(CInt(ZO(IN2))), hFont37, hBrusOutLine, X, Yk)
                hFont37.Dispose()
            End If
        Next
        ' Only the objects created in this method are disposed here. The shared pen and brush
        ' arrays (hPen, hPenS, hPenDark..., hBrush, hPenCz) stay alive for the next call. Refresh
        ' makes the picture box repaint.
        MyGraph.Dispose() : hBrushBack.Dispose() : hPenOutLine.Dispose() : hBrusOutLine.Dispose()
        PictureBox1.Refresh()
    End Sub
End Class
