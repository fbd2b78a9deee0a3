''' <summary>
''' Renders a grid of 111 labelled cells into one bitmap and draws a coloured ball in each cell,
''' with the ball's size taken from that cell's radius value. The bitmap is shown in PictureBox1.
''' DrawPicture must run before DesenharAsBolas. DrawPicture creates BitPrinc, sets the cell size b
''' and fills the xT/yT corner arrays. DesenharAsBolas then paints onto that same bitmap at those
''' corners. In shaded mode each ball is built pixel by pixel by SombraAtDaqui, with
''' DrawSoftArcsDaqui first drawing its rim. Every zoom, shadow or gloss menu action changes the
''' shared settings and then repeats the two-step redraw.
''' </summary>
Public Class Form6
    ''' <summary>
    ''' Canvas holding both the grid and the balls, so copying it to the clipboard includes
    ''' everything drawn so far.
    ''' </summary>
    Dim BitPrinc As Bitmap

    ''' <summary>
    ''' Top-left pixel corner of each cell, using indices 1 to 111 (index 0 is never set).
    ''' DrawPicture or PrepElecNeg fills them, and DesenharAsBolas reads them.
    ''' </summary>
    Dim xT(111) As Short, yT(111) As Short
    Public PictureBox2(111) As PictureBox
    Dim CompR As Short
    Dim CompG As Short
    Dim CompB As Short

    ''' <summary>
    ''' b is the cell side in pixels, a is the left margin (equal to b), and c is half a cell, used
    ''' to set the lower band of cells apart.
    ''' </summary>
    Dim a, b, c As Short

    ''' <summary>
    ''' Shading constants read by SombraAtDaqui and DrawSoftArcsDaqui. Sharp shadow sets 1.5/1.1 and
    ''' soft shadow sets 3/1, which gives a flatter gradient.
    ''' </summary>
    Dim ShadowDivLoc, ShadowMultLoc As Single
    ''' <summary>
    ''' Chooses between the per-pixel shaded balls and flat filled circles.
    ''' </summary>
    Dim DrawShadow As Boolean

    ''' <summary>
    ''' Picture box size captured at load, which the restore-size button returns to.
    ''' </summary>
    Dim PictureBox1FullWidth As Short
    Dim PictureBox1FullHeight As Short

    Dim vdWaals As Boolean
    Dim ElecNeg As Boolean


    Private Sub Form6_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Shows the width left for the picture beside the toolbar, the same limit the zoom-in
        ' button checks.
        ToolStripLabel1.Text = Me.Width - ToolStrip1.Width
        PictureBox1FullWidth = PictureBox1.Width
        PictureBox1FullHeight = PictureBox1.Height

        ToolStripMenuItem1.Checked = True
        SoftShadowToolStripMenuItem1.Checked = False
        vdWaals = True
        ElecNeg = False

        SharpShadowToolStripMenuItem1.Checked = True
        SolidColorToolStripMenuItem1.Checked = False
        ShadowDivLoc = 1.5
        ShadowMultLoc = 1.1
        DrawShadow = True


        ' The menu checks mirror the current ExtraGloss1/ExtraGloss2 flags, so a gloss choice made
        ' earlier still shows as checked. If both flags are True, none of these branches runs.
        If ExtraGloss1 = True And ExtraGloss2 = False Then
            NoExtraGlossToolStripMenuItem.Checked = False
            ExtraGloss2ToolStripMenuItem.Checked = False
            ExtraGloss1ToolStripMenuItem.Checked = True
        ElseIf ExtraGloss1 = False And ExtraGloss2 = True Then
            NoExtraGlossToolStripMenuItem.Checked = False
            ExtraGloss2ToolStripMenuItem.Checked = True
            ExtraGloss1ToolStripMenuItem.Checked = False
        ElseIf ExtraGloss1 = False And ExtraGloss2 = False Then
            NoExtraGlossToolStripMenuItem.Checked = True
            ExtraGloss2ToolStripMenuItem.Checked = False
            ExtraGloss1ToolStripMenuItem.Checked = False
        End If


        ' Grid first, balls second: DesenharAsBolas needs the bitmap and coordinates that
        ' DrawPicture creates.
        DrawPicture()

        DesenharAsBolas()

        PictureBox1.Refresh()

    End Sub

    ''' <summary>
    ''' Rebuilds the canvas at the current picture box size and draws the empty grid with each
    ''' cell's symbol and radius text.
    ''' </summary>
    Sub DrawPicture()

        ' For example, a 1000-pixel-wide box gives b = 50, a = 50 and c = 25. That is 18 columns
        ' plus a one-cell margin on each side.
        b = Int(PictureBox1.Width / 20) 'largura do quadradinho
        a = b
        c = b / 2


        BitPrinc = New Bitmap(PictureBox1.Width, PictureBox1.Height)

        ' The image is attached before anything is drawn on it; the repaint this schedules runs
        ' after the handler returns, so the finished drawing appears.
        PictureBox1.Image = BitPrinc
        Dim g As Graphics
        g = g.FromImage(BitPrinc)

        Dim br As Brush
        Dim BlackPen As New Pen(Color.FromArgb(0, 0, 255), 2)


        Dim smallfont As Short
        ' With b = 50 the symbol font is 8 points and the radius-text font is 4 points. Both
        ' shrink as the box shrinks.
        smallfont = b / 6.25
        Dim distance As Short
        distance = smallfont - 4

        Dim fnt As Font
        fnt = New Font("Arial", smallfont, FontStyle.Bold)
        Dim fnt2 As Font
        fnt2 = New Font("Arial", distance, FontStyle.Bold)

        br = New SolidBrush(Color.Black)

        g.Clear(Color.White)

        'define coordenadas!
        Dim i, ii As Short
        ' Index order follows the loops below. Indices 1 and 2 sit in the top row at columns 1 and
        ' 18. Indices 3-18 fill the next two rows at columns 1-2 and 13-18. Rows 4 and 5 take 18
        ' cells each (indices 19-54). Three rows share columns by interleaving.
        ii = 1
        xT(ii) = a
        yT(ii) = a / 2
        ii = ii + 1
        xT(ii) = a + 17 * b
        yT(ii) = a / 2


        'H, He
        For i = 1 To 2
            ii = ii + 1
            xT(ii) = a + (i - 1) * b
            yT(ii) = a / 2 + b
        Next

        For i = 13 To 18
            ii = ii + 1
            xT(ii) = a + (i - 1) * b
            yT(ii) = a / 2 + b
        Next

        For i = 1 To 2
            ii = ii + 1
            xT(ii) = a + (i - 1) * b
            yT(ii) = a / 2 + 2 * b
        Next

        For i = 13 To 18
            ii = ii + 1
            xT(ii) = a + (i - 1) * b
            yT(ii) = a / 2 + 2 * b
        Next

        For i = 1 To 18
            ii = ii + 1
            xT(ii) = a + (i - 1) * b
            yT(ii) = a / 2 + 3 * b
        Next

        For i = 1 To 18
            ii = ii + 1
            xT(ii) = a + (i - 1) * b
            yT(ii) = a / 2 + 4 * b
        Next

        For i = 1 To 2
            ii = ii + 1
            xT(ii) = a + (i - 1) * b
            yT(ii) = a / 2 + 5 * b
        Next

        ' Indices 57-71 go into a separate band. With b = 50, its y is 25 + 25 + 350 = 400, half a
        ' cell below the bottom of the row at 5b (which ends at 375). This leaves a visible gap.
        For i = 3 To 17
            ii = ii + 1
            xT(ii) = a + (i - 1) * b
            yT(ii) = c + a / 2 + 7 * b
        Next

        For i = 4 To 18
            ii = ii + 1
            xT(ii) = a + (i - 1) * b
            yT(ii) = a / 2 + 5 * b
        Next

        For i = 1 To 2
            ii = ii + 1
            xT(ii) = a + (i - 1) * b
            yT(ii) = a / 2 + 6 * b
        Next

        For i = 3 To 17
            ii = ii + 1
            xT(ii) = a + (i - 1) * b
            yT(ii) = c + a / 2 + 8 * b
        Next

        For i = 4 To 11
            ii = ii + 1
            xT(ii) = a + (i - 1) * b
            yT(ii) = a / 2 + 6 * b
        Next


        ' The rectangle is drawn with a pen whose colour is blue, despite its name.
        For i = 1 To 111
            g.DrawRectangle(BlackPen, xT(i), yT(i), b, b)
            g.DrawString(SymbW(i), fnt, br, xT(i), yT(i))
            ' Radius text is placed 1.5 font sizes above the cell's bottom edge. With b = 50 that
            ' is 6 pixels up.
            g.DrawString(RadW(i), fnt2, br, xT(i), yT(i) + b - 1.5 * distance)
        Next

    End Sub

    ''' <summary>
    ''' Paints one ball per cell that has a positive radius, centred in its cell, as a shaded bitmap
    ''' or a flat circle depending on DrawShadow.
    ''' </summary>
    Sub DesenharAsBolas()

        Dim g As Graphics
        g = g.FromImage(BitPrinc)
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        Dim br As Brush


        Dim Raio As Single
        ' A radius value of 666.66 would give a ball exactly as wide as the cell. For example, b =
        ' 50 and RadW = 150 give a ball radius of 150 * 0.15 / 2 = 11.25, stored as 11 pixels.
        Raio = b / 333.33


        Dim MarginLeft(111) As Short

        ''desenha bolas
        If DrawShadow = True Then
            For i = 1 To 111
                If RadW(i) > 0 Then
                    ' MarginLeft holds the ball's pixel radius and is passed to SombraAtDaqui,
                    ' which sizes the ball bitmap from it.
                    MarginLeft(i) = RadW(i) * Raio / 2
                    SombraAtDaqui(MarginLeft(i), i)
                End If
            Next
            ' All ball bitmaps are built before any is drawn, so the drawing pass only reads
            ' BitMapinhoW.
            For i = 1 To 111
                If RadW(i) > 0 Then
                    Dim x, y As Short
                    ' Centring: with b = 50 and radius 11, the ball is offset (50 - 22) / 2 = 14
                    ' pixels from the cell corner on each axis.
                    x = xT(i) + (b - 2 * MarginLeft(i)) / 2
                    y = yT(i) + (b - 2 * MarginLeft(i)) / 2
                    g.DrawImage(BitMapinhoW(i), x, y)
                End If
            Next
        Else
            For i = 1 To 111
                If RadW(i) > 0 Then
                    MarginLeft(i) = RadW(i) * Raio / 2
                    Dim x, y As Short
                    x = xT(i) + (b - 2 * MarginLeft(i)) / 2
                    y = yT(i) + (b - 2 * MarginLeft(i)) / 2
                    ' Solid mode ignores the shadow and gloss settings and fills the cell's colour
                    ' unchanged.
                    br = New SolidBrush(Color.FromArgb(CorDoEl(i).R, CorDoEl(i).G, CorDoEl(i).B))
                    g.FillEllipse(br, x, y, 2 * MarginLeft(i), 2 * MarginLeft(i))
                    br.Dispose()
                End If
            Next
        End If
        g.Dispose()
    End Sub

    ''' <summary>
    ''' Builds the shaded ball for one cell. Each pixel inside the circle gets the cell colour
    ''' scaled by a factor that falls off with distance from a highlight point above and to the left
    ''' of the centre.
    ''' </summary>
    Sub SombraAtDaqui(ByVal Raio As Int32, ByVal Index As Int32)

        Dim SofterMultiplier As Single
        SofterMultiplier = 1

        Dim RI, GI, BI As Short
        Dim CompR, CompG, CompB As Short

        Dim dx2, dy2, DistanceToCircleCenter, dx3, dy3, DistanceBeginWhite As Short

        ' The bitmap is 2R pixels square, with R being the radius passed in. The loops below only
        ' reach coordinates 0 to 2R-2, so every SetPixel stays inside it.
        MyBitmap = New Bitmap(2 * Raio, 2 * Raio)

        Dim TempBitMap As Bitmap

        TempBitMap = CType(MyBitmap, Bitmap)

        Dim TempBitMap1 As New Bitmap(2 * Raio, 2 * Raio)


        BitMapinhoW(Index) = New Bitmap(2 * Raio, 2 * Raio)

        ' After this decrement the centre is at (R-1, R-1). For R = 11 the loops cover pixels 0 to
        ' 20.
        Raio = Raio - 1

        Dim Y1 As Int32
        Dim X1 As Int32

        Y1 = Raio
        X1 = Raio


        Dim Y2 As Short
        Dim X2 As Short

        ' The highlight sits a quarter radius left of centre and three-eighths of a radius above
        ' it. With Raio = 10 that is column 8 (7.5 rounded to even) and row 6.
        Y2 = Y1 - Raio / 4
        X2 = X1 - Raio / 8 * 3

        Dim TopY, ScopeY, TopX, ScopeX As Short

        TopY = X1 - (Raio)
        ScopeY = X1 + (Raio)


        TopX = Y1 - (Raio)
        ScopeX = Y1 + (Raio)


        Dim Cont As Integer
        Cont = 0

        ' The rim arcs are drawn first. The pixel loop then overwrites only pixels whose
        ' whole-number distance from the centre is below Raio, so the anti-aliased outline
        ' survives at the edge.
        DrawSoftArcsDaqui(Raio, Index, MyBitmap)

        ' Lin is the row (y) and Col is the column (x). Y1/Y2 hold column positions and X1/X2 hold
        ' row positions, despite their names.
        For Lin As Short = TopY To ScopeY
            For Col As Short = TopX To ScopeX
                Cont = Cont + 1


                dx2 = Y1 - Col
                dy2 = X1 - Lin
                ' Both distances are truncated to whole pixels, so the gradient changes in 1-pixel
                ' rings.
                DistanceToCircleCenter = Int(Math.Sqrt(dx2 ^ 2 + dy2 ^ 2))

                dx3 = Y2 - Col
                dy3 = X2 - Lin
                DistanceBeginWhite = Int(Math.Sqrt(dx3 ^ 2 + dy3 ^ 2))


                If ExtraGloss1 = True Then
                    SofterMultiplier = 1 + Math.Exp(-30 * DistanceBeginWhite / Raio)
                End If


                ' ExtraGloss1 adds up to 2x brightness right at the highlight, fading fast: 1 +
                ' e^-3 is about 1.05 at a tenth of the radius. ExtraGloss2 gives 2 at distance 1
                ' and 1.125 at distance 2. At distance 0 it gives 100, which saturates that pixel.
                If ExtraGloss1 = True Then
                    SofterMultiplier = 1 + Math.Exp(-30 * DistanceBeginWhite / Raio)
                ElseIf ExtraGloss2 = True Then
                    If DistanceBeginWhite <> 0 Then
                        SofterMultiplier = 1 + 1 / DistanceBeginWhite ^ 3
                    Else
                        SofterMultiplier = 100
                    End If

                Else
                    SofterMultiplier = 1
                End If

                ' Strictly less than Raio, so corner pixels outside the circle stay transparent.
                If DistanceToCircleCenter < Raio Then
                    RI = CorDoEl(Index).R
                    GI = CorDoEl(Index).G
                    BI = CorDoEl(Index).B


                    ' A channel that is zero is raised to 100 near the highlight, so pure-coloured
                    ' balls such as (255,0,0) still show a pale spot instead of staying a single
                    ' hue.
                    If RI = 0 And DistanceBeginWhite / Raio < 0.1 Then RI = 100
                    If GI = 0 And DistanceBeginWhite / Raio < 0.1 Then GI = 100
                    If BI = 0 And DistanceBeginWhite / Raio < 0.1 Then BI = 100


                    ' Factor = Mult * gloss - distance / Raio / Div. Sharp shadow without gloss
                    ' gives 1.1 at the highlight and 1.1 - 1/1.5 ≈ 0.43 one radius away. So a 200
                    ' channel goes from 220 to 86. Negative results are clamped to 0 because RGB
                    ' rejects negatives. Values above 255 are capped to 255 by RGB itself.
                    CompR = Int(RI * (ShadowMultLoc * SofterMultiplier - DistanceBeginWhite / Raio / ShadowDivLoc))
                    If CompR < 0 Then CompR = 0
                    CompG = Int(GI * (ShadowMultLoc * SofterMultiplier - DistanceBeginWhite / Raio / ShadowDivLoc))
                    If CompG < 0 Then CompG = 0
                    CompB = Int(BI * (ShadowMultLoc * SofterMultiplier - DistanceBeginWhite / Raio / ShadowDivLoc))
                    If CompB < 0 Then CompB = 0

                    ' The RGB result is an OLE colour integer, so ColorTranslator.FromOle is
                    ' needed to turn it into a Color.
                    MyBitmap.SetPixel(Col, Lin, ColorTranslator.FromOle(RGB(CompR, CompG, CompB)))
                End If

            Next
        Next

        ' The bitmap stored here is the one just painted. It replaces the blank bitmap assigned
        ' earlier in this method.
        BitMapinhoW(Index) = MyBitmap

    End Sub

    ''' <summary>
    ''' Outlines the ball with four 90-degree arcs. Each arc takes the shading colour at the centre
    ''' of its quadrant, giving the rim a colour that matches the interior gradient.
    ''' </summary>
    Sub DrawSoftArcsDaqui(ByVal Raio As Int32, ByVal Index As Int32, ByRef MyBitmap As Bitmap)
        Dim RI As Short, GI As Short, BI As Short
        Dim g As Graphics
        g = g.FromImage(MyBitmap)
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        Dim Yextra, Xextra As Short


        'find exact center
        Dim SizeX, SizeY As Int32
        SizeX = Raio
        SizeY = Raio


        ' Same highlight point as in SombraAtDaqui, so the rim and the interior shade
        ' consistently.
        Dim SemiSizeX, SemiSizeY As Short
        SemiSizeX = SizeX - Raio / 4
        SemiSizeY = SizeY - Raio / 8 * 3


        Dim ScopeX, TopY, ScopeY, TopX As Short
        TopY = SizeY - Raio
        ScopeY = SizeY + Raio

        TopX = SizeX - Raio
        ScopeX = SizeX + Raio

        Dim myPen As Pen
        Dim dx, dy, Dist, R1, G1, B1 As Short

        ' Quadrant sample points are R/2 or 3R/2 on each axis. For R = 10 with highlight (8,6),
        ' the upper-left sample (5,5) is distance 3 from the highlight. In sharp mode, red 200
        ' there becomes 220 - 0.3 * 200 / 1.5 = 180.
        Xextra = Raio / 2
        Yextra = Raio / 2

        dx = SemiSizeX - Xextra
        dy = SemiSizeY - Yextra

        Dist = Int(Math.Sqrt(dx ^ 2 + dy ^ 2))

        ' This is the same falloff as in SombraAtDaqui but without the gloss multiplier or the
        ' zero-channel boost. For the lower-right sample (15,15) the distance is 11, giving 220 -
        ' 1.1 * 200 / 1.5 ≈ 73.
        RI = Int(ShadowMultLoc * CorDoEl(Index).R - (Dist / (Raio)) * CorDoEl(Index).R / ShadowDivLoc)
        If RI < 0 Then RI = 0
        GI = Int(ShadowMultLoc * CorDoEl(Index).G - (Dist / (Raio)) * CorDoEl(Index).G / ShadowDivLoc)
        If GI < 0 Then GI = 0
        BI = Int(ShadowMultLoc * CorDoEl(Index).B - (Dist / (Raio)) * CorDoEl(Index).B / ShadowDivLoc)
        If BI < 0 Then BI = 0

        R1 = RI
        G1 = GI
        B1 = BI


        myPen = New Pen(ColorTranslator.FromOle(RGB(RI, GI, BI)))
        ' GDI+ angles run clockwise from the positive x-axis, so 180 to 270 degrees is the
        ' upper-left quadrant, matching the sample point used above.
        g.DrawArc(myPen, 0, 0, 2 * Raio, 2 * Raio, 180, 90)
        myPen.Dispose()

        Xextra = 3 * Raio / 2
        Yextra = Raio / 2

        dx = (SemiSizeX - Xextra)
        dy = (SemiSizeY - Yextra)
        Dist = Int(Math.Sqrt(dx ^ 2 + dy ^ 2))

        RI = Int(ShadowMultLoc * CorDoEl(Index).R - (Dist / (Raio)) * CorDoEl(Index).R / ShadowDivLoc)
        If RI < 0 Then RI = 0
        GI = Int(ShadowMultLoc * CorDoEl(Index).G - (Dist / (Raio)) * CorDoEl(Index).G / ShadowDivLoc)
        If GI < 0 Then GI = 0
        BI = Int(ShadowMultLoc * CorDoEl(Index).B - (Dist / (Raio)) * CorDoEl(Index).B / ShadowDivLoc)
        If BI < 0 Then BI = 0

        R1 = Int((R1 + RI) / 2)
        G1 = Int((G1 + GI) / 2)
        B1 = Int((B1 + BI) / 2)


        myPen = New Pen(ColorTranslator.FromOle((RGB(RI, GI, BI))))
        ' 270 to 360 degrees is the upper-right quadrant. The next two arcs cover lower-right (0
        ' to 90) and lower-left (90 to 180).
        g.DrawArc(myPen, 0, 0, 2 * Raio, 2 * Raio, 270, 90)
        myPen.Dispose()

        Xextra = 3 * Raio / 2
        Yextra = 3 * Raio / 2

        dx = (SemiSizeX - Xextra)
        dy = (SemiSizeY - Yextra)
        Dist = Int(Math.Sqrt(dx ^ 2 + dy ^ 2))

        RI = Int(ShadowMultLoc * CorDoEl(Index).R - (Dist / (Raio)) * CorDoEl(Index).R / ShadowDivLoc)
        If RI < 0 Then RI = 0
        GI = Int(ShadowMultLoc * CorDoEl(Index).G - (Dist / (Raio)) * CorDoEl(Index).G / ShadowDivLoc)
        If GI < 0 Then GI = 0
        BI = Int(ShadowMultLoc * CorDoEl(Index).B - (Dist / (Raio)) * CorDoEl(Index).B / ShadowDivLoc)
        If BI < 0 Then BI = 0

        myPen = New Pen(ColorTranslator.FromOle(RGB(RI, GI, BI)))
        g.DrawArc(myPen, 0, 0, 2 * Raio, 2 * Raio, 0, 90)
        myPen.Dispose()

        Xextra = Raio / 2
        Yextra = 3 * Raio / 2

        dx = (SemiSizeX - Xextra)
        dy = (SemiSizeY - Yextra)
        Dist = Int(Math.Sqrt(dx ^ 2 + dy ^ 2))

        RI = Int(ShadowMultLoc * CorDoEl(Index).R - (Dist / (Raio)) * CorDoEl(Index).R / ShadowDivLoc)
        If RI < 0 Then RI = 0
        GI = Int(ShadowMultLoc * CorDoEl(Index).G - (Dist / (Raio)) * CorDoEl(Index).G / ShadowDivLoc)
        If GI < 0 Then GI = 0
        BI = Int(ShadowMultLoc * CorDoEl(Index).B - (Dist / (Raio)) * CorDoEl(Index).B / ShadowDivLoc)
        If BI < 0 Then BI = 0

        myPen = New Pen(ColorTranslator.FromOle(RGB(RI, GI, BI)))
        g.DrawArc(myPen, 0, 0, 2 * Raio, 2 * Raio, 90, 90)
        myPen.Dispose()
        g.Dispose()

    End Sub

    ''' <summary>
    ''' Redraws the same grid layout with a red four-sided outline and the symbol in each cell. It
    ''' draws no balls and no radius text.
    ''' </summary>
    Sub PrepElecNeg()

        b = Int(PictureBox1.Width / 20) 'largura do quadradinho
        a = b
        c = b / 2


        BitPrinc = New Bitmap(PictureBox1.Width, PictureBox1.Height)

        PictureBox1.Image = BitPrinc
        Dim g As Graphics
        g = g.FromImage(BitPrinc)
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias



        Dim br As Brush
        Dim BlackPen As New Pen(Color.FromArgb(0, 0, 255), 2)
        Dim fnt As Font

        Dim smallfont As Short
        smallfont = b / 6.25

        fnt = New Font("Arial", smallfont, FontStyle.Bold)

        br = New SolidBrush(Color.Black)

        g.Clear(Color.White)

        'define coordenadas!
        Dim i, ii As Short
        ii = 1
        xT(ii) = a
        yT(ii) = a / 2
        ii = ii + 1
        xT(ii) = a + 17 * b
        yT(ii) = a / 2


        'H, He
        For i = 1 To 2
            ii = ii + 1
            xT(ii) = a + (i - 1) * b
            yT(ii) = a / 2 + b
        Next

        For i = 13 To 18
            ii = ii + 1
            xT(ii) = a + (i - 1) * b
            yT(ii) = a / 2 + b
        Next

        For i = 1 To 2
            ii = ii + 1
            xT(ii) = a + (i - 1) * b
            yT(ii) = a / 2 + 2 * b
        Next

        For i = 13 To 18
            ii = ii + 1
            xT(ii) = a + (i - 1) * b
            yT(ii) = a / 2 + 2 * b
        Next

        For i = 1 To 18
            ii = ii + 1
            xT(ii) = a + (i - 1) * b
            yT(ii) = a / 2 + 3 * b
        Next

        For i = 1 To 18
            ii = ii + 1
            xT(ii) = a + (i - 1) * b
            yT(ii) = a / 2 + 4 * b
        Next

        For i = 1 To 2
            ii = ii + 1
            xT(ii) = a + (i - 1) * b
            yT(ii) = a / 2 + 5 * b
        Next

        For i = 3 To 17
            ii = ii + 1
            xT(ii) = a + (i - 1) * b
            yT(ii) = c + a / 2 + 7 * b
        Next

        For i = 4 To 18
            ii = ii + 1
            xT(ii) = a + (i - 1) * b
            yT(ii) = a / 2 + 5 * b
        Next

        For i = 1 To 2
            ii = ii + 1
            xT(ii) = a + (i - 1) * b
            yT(ii) = a / 2 + 6 * b
        Next

        For i = 3 To 17
            ii = ii + 1
            xT(ii) = a + (i - 1) * b
            yT(ii) = c + a / 2 + 8 * b
        Next

        For i = 4 To 11
            ii = ii + 1
            xT(ii) = a + (i - 1) * b
            yT(ii) = a / 2 + 6 * b
        Next


        For i = 1 To 111
            g.DrawRectangle(BlackPen, xT(i), yT(i), b, b)
            ' The outline offsets are fixed pixel amounts, while the cell side b scales with the
            ' box. At b = 100 the shape spans x from 20 to 80, centred in the cell.
            g.DrawLine(Pens.Red, xT(i) + 20, yT(i) + 30, xT(i) + 35, yT(i) + b - 10)
            g.DrawLine(Pens.Red, xT(i) + 35, yT(i) + b - 10, xT(i) + 65, yT(i) + b - 10)
            g.DrawLine(Pens.Red, xT(i) + 65, yT(i) + b - 10, xT(i) + 80, yT(i) + 30)
            g.DrawLine(Pens.Red, xT(i) + 80, yT(i) + 30, xT(i) + 20, yT(i) + 30)
            g.DrawString(SymbW(i), fnt, br, xT(i), yT(i))
        Next

    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click

        Clipboard.Clear()
        ' BitPrinc already contains the balls, so the copied image matches what is displayed.
        Clipboard.SetImage(BitPrinc)

    End Sub

    Private Sub ToolStripButton20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton20.Click
        SharpShadowToolStripMenuItem1_Click(SharpShadowToolStripMenuItem1, New System.EventArgs)
    End Sub

    Private Sub ToolStripButton21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton21.Click
        SoftShadowToolStripMenuItem1_Click(SoftShadowToolStripMenuItem1, New System.EventArgs)
    End Sub

    Private Sub ToolStripButton22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton22.Click
        SolidColorToolStripMenuItem1_Click(SolidColorToolStripMenuItem1, New System.EventArgs)
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        ' Grows by 5% until the next step would exceed the space beside the toolbar. It then docks
        ' to fill, and the redraw reads the resulting size.
        If PictureBox1.Width * 1.05 > Me.Width - ToolStrip1.Width Then
            PictureBox1.Dock = DockStyle.Fill
        Else
            PictureBox1.Width = PictureBox1.Width * 1.05
            PictureBox1.Height = PictureBox1.Height * 1.05
        End If


        DrawPicture()
        DesenharAsBolas()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Shrinking stops once the width drops below 700. Undocking is required, otherwise the
        ' Width and Height assignments would be overridden by Fill.
        If PictureBox1.Width < 700 Then Exit Sub

        PictureBox1.Dock = DockStyle.None

        PictureBox1.Width = PictureBox1.Width / 1.05
        PictureBox1.Height = PictureBox1.Height / 1.05
        ToolStripLabel1.Text = PictureBox1.Width

        DrawPicture()
        DesenharAsBolas()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click

        ' Restores the size captured at load and docks to fill, then redraws at that size.
        PictureBox1.Width = PictureBox1FullWidth
        PictureBox1.Height = PictureBox1FullHeight
        PictureBox1.Dock = DockStyle.Fill

        DrawPicture()
        DesenharAsBolas()
    End Sub

    Private Sub SharpShadowToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SharpShadowToolStripMenuItem1.Click
        SoftShadowToolStripMenuItem1.Checked = False
        SharpShadowToolStripMenuItem1.Checked = True
        SolidColorToolStripMenuItem1.Checked = False

        ' Sharp shadow: a strong highlight (1.1) with a steep falloff. Soft shadow uses 1 and 3,
        ' so the far side of a ball keeps about two-thirds of its colour.
        ShadowDivLoc = 1.5
        ShadowMultLoc = 1.1
        DrawShadow = True
        DrawPicture()
        DesenharAsBolas()
    End Sub

    Private Sub SoftShadowToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoftShadowToolStripMenuItem1.Click
        SoftShadowToolStripMenuItem1.Checked = True
        SharpShadowToolStripMenuItem1.Checked = False
        SolidColorToolStripMenuItem1.Checked = False

        ShadowDivLoc = 3
        ShadowMultLoc = 1
        DrawShadow = True
        DrawPicture()
        DesenharAsBolas()
    End Sub

    Private Sub SolidColorToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SolidColorToolStripMenuItem1.Click
        SoftShadowToolStripMenuItem1.Checked = False
        SharpShadowToolStripMenuItem1.Checked = False
        SolidColorToolStripMenuItem1.Checked = True
        ' The shadow constants are left as they are, so switching back to a shadow mode through
        ' its menu item sets them again.
        DrawShadow = False
        DrawPicture()
        DesenharAsBolas()
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click


    End Sub

    Private Sub ExtraGloss1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtraGloss1ToolStripMenuItem.Click

        NoExtraGlossToolStripMenuItem.Checked = False
        ExtraGloss2ToolStripMenuItem.Checked = False
        ExtraGloss1ToolStripMenuItem.Checked = True

        ' These flags are read inside SombraAtDaqui and at the next form load. Only shaded mode
        ' shows their effect.
        ExtraGloss1 = True
        ExtraGloss2 = False


        DrawPicture()
        DesenharAsBolas()

    End Sub

    Private Sub ExtraGloss2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtraGloss2ToolStripMenuItem.Click

        NoExtraGlossToolStripMenuItem.Checked = False
        ExtraGloss2ToolStripMenuItem.Checked = True
        ExtraGloss1ToolStripMenuItem.Checked = False

        ExtraGloss1 = False
        ExtraGloss2 = True


        DrawPicture()
        DesenharAsBolas()
    End Sub

    Private Sub NoExtraGlossToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoExtraGlossToolStripMenuItem.Click


        NoExtraGlossToolStripMenuItem.Checked = True
        ExtraGloss2ToolStripMenuItem.Checked = False
        ExtraGloss1ToolStripMenuItem.Checked = False

        ExtraGloss1 = False
        ExtraGloss2 = False

        DrawPicture()
        DesenharAsBolas()

    End Sub

    Private Sub PaulingElectronegativityToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PaulingElectronegativityToolStripMenuItem.Click
        PrepElecNeg()


    End Sub
End Class
