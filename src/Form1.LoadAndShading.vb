' Sets up the molecule viewer when the form loads and reopens structures from files. The load
' handler builds an arrow-shaped line cap, sizes the main picture box and its side controls, and
' creates a 4×5 grid of preview boxes. It then loads the starting structure and draws it.
' DesenhaAtSombrBase fills the shared per-element arrays RadNE, ColNE, hPen, hPenS and hBrush and
' calls SombraAt for each slot; it then calls CompletaPenas to set pen widths and round caps and
' to build the hPenDark, hPenDark1 and hPenDark2 pens from the ColDark arrays. When atoms are
' hidden, PenasNoShowAt replaces those caps, so the three methods must run in that order. The open
' handler chooses a reader by file extension, and only the .dmx branch redraws right away.
Imports System.Drawing.Drawing2D
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The order of steps matters. TriCap and CapCustom are set before any pen can take the cap,
    ''' and LWidth is set before CompletaPenas reads it. ShowAt is True when DesenhaAtSombrBase
    ''' runs, so the startup pens keep their round caps and PenasNoShowAt is skipped.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ScalingFactor As Single
        Dim i, j As Integer
        Dim XX As Integer

        ' GraphicsPath.AddLine joins each new segment to the end of the one before. The path
        ' therefore traces (0,0) to (-8,0), then (0,6) to (8,0), back to (0,0), then up to (0,6).
        ' Its outline is a triangle 16 units wide with its apex 6 units along y.
        hPath = New System.Drawing.Drawing2D.GraphicsPath(System.Drawing.Drawing2D.FillMode.Alternate)

        ' Set scaling factor and width and height of arrow cap.
        ScalingFactor = 6


        ' Add lines to path.
        'Random Shape: Change to an arrow
        hPath.AddLine(New Point(0, 0), New Point(-8, 0))
        ' Point takes integers, so the Single ScalingFactor of 6 becomes the whole number 6 here.
        hPath.AddLine(New Point(0, ScalingFactor), New Point(8, 0))
        hPath.AddLine(New Point(0, 0), New Point(0, ScalingFactor))

        ' Create new cap with path.
        TriCap = New System.Drawing.Drawing2D.CustomLineCap(Nothing, hPath)
        ' The cap is scaled by pen width times WidthScale. On a pen 10 wide the 16-unit base
        ' becomes 16 × 10 × 0.05 = 8 pixels.
        TriCap.WidthScale = 0.05F

        ' CapCustom is read from the radio button only here. Later, PenasNoShowAt uses it to
        ' choose between TriCap and the built-in triangle cap.
        If RadioButton1.Checked = True Then CapCustom = False Else CapCustom = True

        'Ligas extra bonds por default
        ExtraGloss2 = True
        ExtraGloss1 = False
        ' The menu tick is set to match ExtraGloss2, which starts on while ExtraGloss1 starts off.
        ExtraGloss2ToolStripMenuItem.Checked = True

        'Establece path DMX e PDB files
        OpenFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath & "\Examples"
        ' Index 1 opens the dialog on the combined structure-file group.
        ' OpenToolStripMenuItem_Click then routes each file by its extension.
        OpenFileDialog1.Filter = "PCModel files (*.pdb;*.mmx;*.sst;*.xyz)|*.pdb;*.mmx;*.sst;*.xyz|" & _
                                 "Files from this program (*.dmx)|*.dmx|" & _
                                 "All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1

        ReadValW() 'Lê os valores de limitação

        'Arranja SIZES AND POSITIONS DOS OBJECTS
        Panel1.Height = Me.Height - 143
        ' The panel follows the form's height and is 43 pixels wider than it is tall. The picture
        ' box is a square 34 pixels smaller. A form 743 high gives a 600×643 panel and a 566×566
        ' picture box.
        Panel1.Width = Panel1.Height + 43
        PictureBox1.Height = Panel1.Height - 34
        PictureBox1.Width = PictureBox1.Height

        'Coloca dimensão pictureBox dentro do listBox1
        ListBox1.Items.Clear()
        ListBox1.Items.Add("PictureBox1.Height = " & PictureBox1.Height)

        ' Each preview box takes 63 pixels per column, so five columns use 315. XX is half the
        ' space left over, rounded down: a Panel2 that is 415 wide gives XX = 50.
        XX = Int((((Panel2.Width - 315) / 2)))
        For j = 1 To 4
            For i = 1 To 5
                ' The index i + 5·(j − 1) numbers the boxes 1 to 20 row by row. Box 7, for
                ' example, is row 2, column 2, placed at XX + 63 and top 85. DesenhaAtSombrBase
                ' later resizes these boxes by element slot.
                PictureBox2(i + 5 * (j - 1)) = New PictureBox
                Panel2.Controls.Add(PictureBox2(i + 5 * (j - 1)))
                PictureBox2(i + 5 * (j - 1)).Size = New Size(57, 57)
                PictureBox2(i + 5 * (j - 1)).Left = XX + 63 * (i - 1)
                PictureBox2(i + 5 * (j - 1)).Top = 22 + 63 * (j - 1)
                PictureBox2(i + 5 * (j - 1)).BackColor = Panel2.BackColor
            Next i
        Next j

        ' Every value label sits 42 pixels in from the right edge of Panel1, so the labels follow
        ' the panel width computed above.
        Label9.Left = Panel1.Width - 42
        Label11.Left = Panel1.Width - 42
        Label12.Left = Panel1.Width - 42
        Label13.Left = Panel1.Width - 42
        Label14.Left = Panel1.Width - 42
        Label15.Left = Panel1.Width - 42
        Label16.Left = Panel1.Width - 42
        Label17.Left = Panel1.Width - 42
        Label18.Left = Panel1.Width - 42
        Label19.Left = Panel1.Width - 42
        Label20.Left = Panel1.Width - 42
        Label21.Left = Panel1.Width - 42
        Label22.Left = Panel1.Width - 42
        Label23.Left = Panel1.Width - 42
        Label24.Left = Panel1.Width - 42
        Label25.Left = Panel1.Width - 42

        ' The four buttons are centred on the edges of PictureBox1: Button7 on the top, Button8 on
        ' the right, Button9 on the left and Button10 on the bottom.
        Button7.Left = PictureBox1.Left + (PictureBox1.Width - Button7.Width) / 2
        Button7.Top = PictureBox1.Top
        Button8.Left = PictureBox1.Left + PictureBox1.Width - Button8.Width
        Button8.Top = PictureBox1.Top + (PictureBox1.Height - Button8.Height) / 2
        Button9.Left = PictureBox1.Left
        Button9.Top = PictureBox1.Top + (PictureBox1.Height - Button9.Height) / 2
        Button10.Left = PictureBox1.Left + (PictureBox1.Width - Button10.Width) / 2
        Button10.Top = PictureBox1.Top + PictureBox1.Height - Button10.Height

        ' CompletaPenas scales every bond pen from this value. With 10 the widths come out as 2,
        ' 6, 8, 10, 10 and 12.
        LWidth = 10 'Largura base das ligaeçós

        'Prepara figuras
        ReDim BitMapinho(20)
        ' Rad gets eight entries, 0 to 7, and each one starts at 28.
        ReDim Rad(7)
        For i = 0 To 7 Step 1
            Rad(i) = 28
        Next i

        ' The off-screen bitmap has the same size as the picture box. It becomes the box's Image
        ' further down, so later drawing into it shows in the control.
        MainBitmap = New Bitmap(PictureBox1.Width, PictureBox1.Height)
        Dim g As Graphics = Graphics.FromImage(MainBitmap)

        ' The visible control surface and the bitmap are both cleared to the box's background
        ' colour.
        PictureBox1.CreateGraphics.Clear(PictureBox1.BackColor)
        g.Clear(PictureBox1.BackColor)

        ' ShowAt starts True and its menu item is ticked to match. Atoms are shown, with shading
        ' on and solid colour off.
        ShowAt = True
        ShowAtomsToolStripMenuItem.Checked = True
        Sombrear = True
        SolidColor = False

        ToolStripMenuItem6.BackColor = Color.Aquamarine

        PictureBox1.Image = MainBitmap

        ' FromDmx is raised before the built-in structure is loaded, as the .dmx branch of the
        ' open handler also does.
        FromDmx = True

        'Carrefa a informação dos átomos
        CarregarEstruturaInicial()

        'Indica o nome da estrutura inicial
        Me.Text = Me.Text & " - " & "[Cis-Decalin]"

        'Prepara estrutura
        PrepDispStrucAntiga()

        'Ângulo diédrico de início
        DihAngleMud()

        ' Pens, brushes and shading must exist before DisplayStructure draws with them.
        DesenhaAtSombrBase()
        DisplayStructure()

        ' The toolbar handlers are called directly, passing on the load event's own sender and
        ' arguments.
        ToolStripButton11_Click(sender, e) 'show angles
        ToolStripButton10_Click(sender, e) 'show energy
        ToolStripLabel2.Text = Int(13) ' ângulo ciclopentanona

        'Distâncias para Pares de eléctrões duplas e triplas
        DistSepDupla = DistSepDuplaDefault
        DistSepTripla = DistSepTriplaDefault

    End Sub
    Sub DesenhaAtSombrBase()
        ' Each of slots 1 to 14 is filled in the same way. CompRGBLocal is called on the element's
        ' colour. SombraAt is called with the scaled radius and a zero-based index, which is one
        ' less than the array slot. The slot's preview box is sized to the scaled diameter, and
        ' its pens and brush are made from the OLE colour. For example, a radius of 10 with
        ' AtSizMult 1.5 gives SombraAt(15, 0) and a 30×30 box.
        Dim i As Integer
        'Gera sombras base
        CompRGBLocal(ColCarbon)
        SombraAt(CInt(RadCarbon * AtSizMult), 0)
        RadNE(1) = RadCarbon
        ColNE(1) = ColCarbon
        PictureBox2(1).Size = New Size(CInt(RadCarbon * AtSizMult * 2), CInt(RadCarbon * AtSizMult * 2))
        hPen(1) = New Pen(System.Drawing.ColorTranslator.FromOle(ColCarbon))
        hPenS(1) = New Pen(System.Drawing.ColorTranslator.FromOle(ColCarbon))
        hBrush(1) = New SolidBrush(System.Drawing.ColorTranslator.FromOle(ColCarbon))

        CompRGBLocal(ColHydrogen)
        SombraAt(CInt(RadHydrogen * AtSizMult), 1)
        RadNE(2) = RadHydrogen
        ColNE(2) = ColHydrogen
        PictureBox2(2).Size = New Size(CInt(RadHydrogen * AtSizMult * 2), CInt(RadHydrogen * AtSizMult * 2))
        hPen(2) = New Pen(System.Drawing.ColorTranslator.FromOle(ColHydrogen))
        hPenS(2) = New Pen(System.Drawing.ColorTranslator.FromOle(ColHydrogen))
        ' The hydrogen brush is light grey unless MudouCorH is True. In that case it uses
        ' ColHydrogen like the other elements.
        If MudouCorH = False Then hBrush(2) = New SolidBrush(System.Drawing.Color.LightGray) Else hBrush(2) = New SolidBrush(System.Drawing.ColorTranslator.FromOle(ColHydrogen))

        CompRGBLocal(ColOxygen)
        SombraAt(CInt(RadOxygen * AtSizMult), 2)
        RadNE(3) = RadOxygen
        ColNE(3) = ColOxygen
        PictureBox2(3).Size = New Size(CInt(RadOxygen * AtSizMult * 2), CInt(RadOxygen * AtSizMult * 2))
        hPen(3) = New Pen(System.Drawing.ColorTranslator.FromOle(ColOxygen))
        hPenS(3) = New Pen(System.Drawing.ColorTranslator.FromOle(ColOxygen))
        hBrush(3) = New SolidBrush(System.Drawing.ColorTranslator.FromOle(ColOxygen))

        CompRGBLocal(ColElecPair)
        SombraAt(CInt(RadElecPair * AtSizMult), 3)
        RadNE(4) = RadElecPair
        ColNE(4) = ColElecPair
        PictureBox2(4).Size = New Size(CInt(RadElecPair * AtSizMult * 2), CInt(RadElecPair * AtSizMult * 2))
        hPen(4) = New Pen(System.Drawing.ColorTranslator.FromOle(ColElecPair))
        hPenS(4) = New Pen(System.Drawing.ColorTranslator.FromOle(ColElecPair))
        hBrush(4) = New SolidBrush(System.Drawing.ColorTranslator.FromOle(ColElecPair))

        CompRGBLocal(ColNitrogen)
        SombraAt(CInt(RadNitrogen * AtSizMult), 4)
        RadNE(5) = RadNitrogen
        ColNE(5) = ColNitrogen
        PictureBox2(5).Size = New Size(CInt(RadNitrogen * AtSizMult * 2), CInt(RadNitrogen * AtSizMult * 2))
        hPen(5) = New Pen(System.Drawing.ColorTranslator.FromOle(ColNitrogen))
        hPenS(5) = New Pen(System.Drawing.ColorTranslator.FromOle(ColNitrogen))
        hBrush(5) = New SolidBrush(System.Drawing.ColorTranslator.FromOle(ColNitrogen))

        CompRGBLocal(ColSulfur)
        SombraAt(CInt(RadSulfur * AtSizMult), 5)
        RadNE(6) = RadSulfur
        ColNE(6) = ColSulfur
        PictureBox2(6).Size = New Size(CInt(RadSulfur * AtSizMult * 2), CInt(RadSulfur * AtSizMult * 2))
        hPen(6) = New Pen(System.Drawing.ColorTranslator.FromOle(ColSulfur))
        hPenS(6) = New Pen(System.Drawing.ColorTranslator.FromOle(ColSulfur))
        hBrush(6) = New SolidBrush(System.Drawing.ColorTranslator.FromOle(ColSulfur))

        CompRGBLocal(ColFluorine)
        SombraAt(CInt(RadFluorine * AtSizMult), 6)
        RadNE(7) = RadFluorine
        ColNE(7) = ColFluorine
        PictureBox2(7).Size = New Size(CInt(RadFluorine * AtSizMult * 2), CInt(RadFluorine * AtSizMult * 2))
        hPen(7) = New Pen(System.Drawing.ColorTranslator.FromOle(ColFluorine))
        hPenS(7) = New Pen(System.Drawing.ColorTranslator.FromOle(ColFluorine))
        hBrush(7) = New SolidBrush(System.Drawing.ColorTranslator.FromOle(ColFluorine))

        CompRGBLocal(ColChlorine)
        SombraAt(CInt(RadChlorine * AtSizMult), 7)
        RadNE(8) = RadChlorine
        ColNE(8) = ColChlorine
        PictureBox2(8).Size = New Size(CInt(RadChlorine * AtSizMult * 2), CInt(RadChlorine * AtSizMult * 2))
        hPen(8) = New Pen(System.Drawing.ColorTranslator.FromOle(ColChlorine))
        hPenS(8) = New Pen(System.Drawing.ColorTranslator.FromOle(ColChlorine))
        hBrush(8) = New SolidBrush(System.Drawing.ColorTranslator.FromOle(ColChlorine))

        CompRGBLocal(ColBromine)
        SombraAt(CInt(RadBromine * AtSizMult), 8)
        RadNE(9) = RadBromine
        ColNE(9) = ColBromine
        PictureBox2(9).Size = New Size(CInt(RadBromine * AtSizMult * 2), CInt(RadBromine * AtSizMult * 2))
        hPen(9) = New Pen(System.Drawing.ColorTranslator.FromOle(ColBromine))
        hPenS(9) = New Pen(System.Drawing.ColorTranslator.FromOle(ColBromine))
        hBrush(9) = New SolidBrush(System.Drawing.ColorTranslator.FromOle(ColBromine))

        CompRGBLocal(ColIodine)
        SombraAt(CInt(RadIodine * AtSizMult), 9)
        RadNE(10) = RadIodine
        ColNE(10) = ColIodine
        PictureBox2(10).Size = New Size(CInt(RadIodine * AtSizMult * 2), CInt(RadIodine * AtSizMult * 2))
        hPen(10) = New Pen(System.Drawing.ColorTranslator.FromOle(ColIodine))
        hPenS(10) = New Pen(System.Drawing.ColorTranslator.FromOle(ColIodine))
        hBrush(10) = New SolidBrush(System.Drawing.ColorTranslator.FromOle(ColIodine))

        CompRGBLocal(ColPhosphorus)
        SombraAt(CInt(RadPhosphorus * AtSizMult), 10)
        RadNE(11) = RadPhosphorus
        ColNE(11) = ColPhosphorus
        PictureBox2(11).Size = New Size(CInt(RadPhosphorus * AtSizMult * 2), CInt(RadPhosphorus * AtSizMult * 2))
        hPen(11) = New Pen(System.Drawing.ColorTranslator.FromOle(ColPhosphorus))
        hPenS(11) = New Pen(System.Drawing.ColorTranslator.FromOle(ColPhosphorus))
        hBrush(11) = New SolidBrush(System.Drawing.ColorTranslator.FromOle(ColPhosphorus))

        CompRGBLocal(ColCopper)
        SombraAt(CInt(RadCopper * AtSizMult), 11)
        RadNE(12) = RadCopper
        ColNE(12) = ColCopper
        PictureBox2(12).Size = New Size(CInt(RadCopper * AtSizMult * 2), CInt(RadCopper * AtSizMult * 2))
        hPen(12) = New Pen(System.Drawing.ColorTranslator.FromOle(ColCopper))
        hPenS(12) = New Pen(System.Drawing.ColorTranslator.FromOle(ColCopper))
        hBrush(12) = New SolidBrush(System.Drawing.ColorTranslator.FromOle(ColCopper))

        CompRGBLocal(ColOther)
        SombraAt(CInt(RadOther * AtSizMult), 12)
        RadNE(13) = RadOther
        ColNE(13) = ColOther
        PictureBox2(13).Size = New Size(CInt(RadOther * AtSizMult * 2), CInt(RadOther * AtSizMult * 2))
        hPen(13) = New Pen(System.Drawing.ColorTranslator.FromOle(ColOther))
        hPenS(13) = New Pen(System.Drawing.ColorTranslator.FromOle(ColOther))
        hBrush(13) = New SolidBrush(System.Drawing.ColorTranslator.FromOle(ColOther))

        CompRGBLocal(ColSodium)
        SombraAt(CInt(RadSodium * AtSizMult), 13)
        ' Sodium is the only slot whose radius is converted with CShort before it is stored.
        RadNE(14) = CShort(RadSodium)
        ColNE(14) = ColSodium
        PictureBox2(14).Size = New Size(CInt(RadSodium * AtSizMult * 2), CInt(RadSodium * AtSizMult * 2))
        hPen(14) = New Pen(System.Drawing.ColorTranslator.FromOle(ColSodium))
        hPenS(14) = New Pen(System.Drawing.ColorTranslator.FromOle(ColSodium))
        hBrush(14) = New SolidBrush(System.Drawing.ColorTranslator.FromOle(ColSodium))

        ' Slots above 14 have no named radius or colour. They use whatever RadNE and ColNE already
        ' hold, and the loop runs zero times when ImgDatIndexMax is below 15.
        For i = 15 To ImgDatIndexMax
            CompRGBLocal(ColNE(i))
            SombraAt(CInt(RadNE(i) * AtSizMult), i - 1)
            PictureBox2(i).Size = New Size(CInt(RadNE(i) * AtSizMult * 2), CInt(RadNE(i) * AtSizMult * 2))
            hPen(i) = New Pen(System.Drawing.ColorTranslator.FromOle(ColNE(i)))
            hPenS(i) = New Pen(System.Drawing.ColorTranslator.FromOle(ColNE(i)))
            hBrush(i) = New SolidBrush(System.Drawing.ColorTranslator.FromOle(ColNE(i)))
        Next i

        ' CompletaPenas changes the hPen and hPenS objects made above, so it has to come after
        ' them. PenasNoShowAt then overrides the caps when atoms are hidden.
        CompletaPenas()
        If ShowAt = False Then PenasNoShowAt()
    End Sub
    'Túdo sem caps!!!
    Sub CompletaPenas()
        ' Every slot from 1 to ImgDatIndexMax is given round caps and clipped mitre joins. hPen
        ' and hPenS are changed in place, while the three dark pens are created anew on each call
        ' from ColDark, ColDark1 and ColDark2.
        Dim i As Integer

        For i = 1 To ImgDatIndexMax Step 1
            ' The thin pen is one fifth of the base width, so an LWidth of 10 gives a width of 2.
            hPen(i).Width = 0.2 * LWidth
            hPen(i).StartCap = Drawing2D.LineCap.Round
            hPen(i).EndCap = Drawing2D.LineCap.Round
            hPen(i).LineJoin = Drawing2D.LineJoin.MiterClipped

            ' The dark pens grow wider in steps of 0.6, 0.8 and 1.0 times LWidth. Drawn in
            ' sequence they can build up layered bonds.
            hPenDark(i) = New Pen(ColDark(i))
            hPenDark(i).Width = 0.6 * LWidth
            hPenDark(i).StartCap = Drawing2D.LineCap.Round
            hPenDark(i).EndCap = Drawing2D.LineCap.Round
            hPenDark(i).LineJoin = Drawing2D.LineJoin.MiterClipped

            hPenDark1(i) = New Pen(ColDark1(i))
            hPenDark1(i).Width = 0.8 * LWidth
            hPenDark1(i).StartCap = Drawing2D.LineCap.Round
            hPenDark1(i).EndCap = Drawing2D.LineCap.Round
            hPenDark1(i).LineJoin = Drawing2D.LineJoin.MiterClipped

            hPenDark2(i) = New Pen(ColDark2(i))
            hPenDark2(i).Width = LWidth
            hPenDark2(i).StartCap = Drawing2D.LineCap.Round
            hPenDark2(i).EndCap = Drawing2D.LineCap.Round
            hPenDark2(i).LineJoin = Drawing2D.LineJoin.MiterClipped

            hPenS(i).Width = LWidth
            hPenS(i).StartCap = Drawing2D.LineCap.Round
            hPenS(i).EndCap = Drawing2D.LineCap.Round
            hPenS(i).LineJoin = Drawing2D.LineJoin.MiterClipped
        Next i

        ' RGB packs red into the low byte, which is the order FromOle expects, so this is a light
        ' grey. The pen is 1.2 times LWidth wide.
        hPenCz = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(200, 200, 200)), 1.2 * LWidth)
        hPenCz.StartCap = Drawing2D.LineCap.Round
        hPenCz.EndCap = Drawing2D.LineCap.Round
        hPenCz.LineJoin = Drawing2D.LineJoin.MiterClipped
    End Sub
    Sub PenasNoShowAt()
        ' This only changes caps, so CompletaPenas must already have created every pen it touches.
        ' Slot 2 is skipped, and so are slots 7 to 10, which DesenhaAtSombrBase fills with
        ' fluorine, chlorine, bromine and iodine. For example, i = 8 fails both i < 7 and i > 10
        ' and is left with round caps, while i = 11 is changed.
        Dim i As Integer
        'Túdo com caps!!!
        If CapCustom = True Then
            'Define a cap em formato Tri para as hPen's
            For i = 1 To ImgDatIndexMax Step 1
                If i <> 2 And (i < 7 Or i > 10) Then
                    ' Setting a custom cap replaces the round cap that CompletaPenas set.
                    hPen(i).CustomStartCap = TriCap
                    hPen(i).CustomEndCap = TriCap
                    hPenDark(i).CustomStartCap = TriCap
                    hPenDark(i).CustomEndCap = TriCap
                    hPenDark1(i).CustomStartCap = TriCap
                    hPenDark1(i).CustomEndCap = TriCap
                    hPenDark2(i).CustomStartCap = TriCap
                    hPenDark2(i).CustomEndCap = TriCap
                    hPenS(i).CustomStartCap = TriCap
                    hPenS(i).CustomEndCap = TriCap
                End If
            Next i
            ' hPenCz is rebuilt rather than changed, with the colour RGB(150,145,80), the same 1.2
            ' × LWidth width and the triangle cap.
            hPenCz = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(150, 145, 80)), 1.2 * LWidth)
            hPenCz.CustomStartCap = TriCap
            hPenCz.CustomEndCap = TriCap
        Else
            For i = 1 To ImgDatIndexMax Step 1
                If i <> 2 And (i < 7 Or i > 10) Then
                    hPen(i).StartCap = Drawing2D.LineCap.Triangle
                    hPen(i).EndCap = Drawing2D.LineCap.Triangle
                    hPenDark(i).StartCap = Drawing2D.LineCap.Triangle
                    hPenDark(i).EndCap = Drawing2D.LineCap.Triangle
                    hPenDark1(i).StartCap = Drawing2D.LineCap.Triangle
                    hPenDark1(i).EndCap = Drawing2D.LineCap.Triangle
                    hPenDark2(i).StartCap = Drawing2D.LineCap.Triangle
                    hPenDark2(i).EndCap = Drawing2D.LineCap.Triangle
                    hPenS(i).StartCap = Drawing2D.LineCap.Triangle
                    hPenS(i).EndCap = Drawing2D.LineCap.Triangle
                End If
            Next i
            ' In this branch hPenCz gets the same new colour but keeps round caps. Only the
            ' element pens get triangle caps.
            hPenCz = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(150, 145, 80)), 1.2 * LWidth)
            hPenCz.StartCap = Drawing2D.LineCap.Round
            hPenCz.EndCap = Drawing2D.LineCap.Round
        End If
    End Sub
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        ' FileName is cleared first, so a cancelled dialog leaves it empty and nothing is loaded.
        OpenFileDialog1.FileName = ""

        OpenFileDialog1.ShowDialog()

        If (Not OpenFileDialog1.FileName = "") Then
            ' The next Open starts in the folder of the file just chosen.
            OpenFileDialog1.InitialDirectory = IO.Path.GetDirectoryName(OpenFileDialog1.FileName)

            ' The extension is matched in any case, so .DMX and .PDB find their readers too.
            If LCase(OpenFileDialog1.FileName).EndsWith(".dmx") Then
                ' Only the .dmx branch rebuilds the pens, prepares and fills the tables, and
                ' redraws here. The other branches just read the data and set FileRead.
                FromPDB = False
                OpenMydmx2()
                FromDmx = True

                DesenhaAtSombrBase()
                PrepDispStrucAntiga()
                PreencherTabelas()
                DisplayStructure()
                ToolStripButton11_Click(sender, e) 'Não mostra energia ligações
            ElseIf LCase(OpenFileDialog1.FileName).EndsWith(".pdb") Then
                ' FromPDB is raised for LerDataPDB, and FromDmx is cleared so the structure is not
                ' treated as coming from a .dmx file.
                FromDmx = False
                FromPDB = True
                LerDataPDB()
                FileRead = True
            Else
                ' Every other extension goes to LerData2. That covers .mmx, .sst, .xyz and
                ' anything picked through the All files filter.
                FromDmx = False
                LerData2()
                FileRead = True
            End If

        End If
    End Sub
End Class
