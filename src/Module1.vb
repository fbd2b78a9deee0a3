''' <summary>
''' Holds the program's shared drawing state and per-element tables, and renders the shaded sphere
''' images used for atoms. ReadValW fills the radius, symbol and color tables. CompRGBLocal splits a
''' packed color into the shared CompR/CompG/CompB fields. SombraAt reads those fields and calls
''' DrawSoftArcs, which also reads them, to paint a sphere into BitMapinho and one of Form1's
''' picture boxes. DesenhaSombra then stamps a stored sphere onto a target bitmap. Complement and
''' MaxContrast overwrite CompR/CompG/CompB too, so calling either one after setting a color but
''' before SombraAt changes the color that gets rendered.
''' </summary>
Module Module1
    Declare Function SetPixel Lib "gdi32" (ByVal hdc As Long, ByVal x As Long, ByVal y As Long, ByVal crColor As Long) As Long
    Public Pic(19) As PictureBox
    ''' <summary>
    ''' Typed Object, so SombraAt's SetPixel calls on it are late-bound. Each SombraAt call replaces
    ''' it, and it is left holding the last sphere rendered.
    ''' </summary>
    Public MyBitmap As Object
    Public SCopy As String
    Public Const pi As Double = 3.14159265358979
    Public PicDestino As Short
    ''' <summary>
    ''' All three are Integer. CompRGBLocal writes them, and SombraAt and DrawSoftArcs read them as
    ''' the base color, so they must hold the wanted color before a sphere is rendered. Each stays
    ''' within 0 to 255 only for inputs up to &amp;HFFFFFF.
    ''' </summary>
    Public CompR, CompG, CompB As Integer
    ''' <summary>
    ''' Colors use the packed layout RGB() produces, with red in the low byte, which is the layout
    ''' CompRGBLocal splits. Each Col value pairs with the Rad value declared after it.
    ''' </summary>
    Public ColCarbon As Integer = &HFFFF00
    Public RadCarbon As Short = 170
    Public ColHydrogen As Integer = &HFFFFFF
    Public RadHydrogen As Short = 100
    Public ColOxygen As Integer = &HFF00FF
    Public RadOxygen As Short = 140
    Public ColElecPair As Integer = 215
    Public RadElecPair As Short = 40
    ''' <summary>
    ''' Built with the same components that ReadValW stores in CorDoEl(7).
    ''' </summary>
    Public ColNitrogen As Integer = RGB(123, 139, 248)
    Public RadNitrogen As Short = 160
    Public ColSulfur As Integer = &HFFFF
    Public RadSulfur As Short = 185
    Public ColFluorine As Integer = &HA7F800
    Public RadFluorine As Short = 140
    Public ColChlorine As Integer = &H2FFFAD
    Public RadChlorine As Short = 180
    Public ColBromine As Integer = &H3B52DB
    Public RadBromine As Short = 195
    Public ColIodine As Integer = &HD670DA
    Public RadIodine As Short = 215
    Public ColPhosphorus As Integer = &HAEFF
    Public RadPhosphorus As Short = 190
    Public ColCopper As Integer = &H928DFF
    Public RadCopper As Short = 140
    Public ColSodium As Integer = &HE3D2D7
    Public RadSodium As Integer = 227
    Public ColOther As Integer = 9551314
    Public RadOther As Short = 120
    Public ColNE(0 To 20) As Integer, ImgDatIndexMax As Short = 14, ImgDatIndex() As Integer, OldImgDatIndex() As Integer, NewImgDatIndex() As Integer, NAtomBlink As Integer, AtomBlink() As Integer
    Public RadNE(0 To 20) As Short
    ''' <summary>
    ''' Both are Bitmap arrays. BitMapinho has no bounds until it is ReDim'd, and SombraAt writes
    ''' BitMapinho(Index), so it must be sized past Index first. BitMapinhoW has 112 slots, matching
    ''' RadW.
    ''' </summary>
    Public BitMapinho(), BitMapinhoW(111) As Bitmap
    ''' <summary>
    ''' DrawSoftArcs fills ColDark, ColDark1 and ColDark2 at Index + 1 with colors taken from the
    ''' sphere's rim quadrants.
    ''' </summary>
    Public hPen(0 To 20), hPenHR(0 To 20), hPenDark(0 To 20), hPenDarkHR(0 To 20) As Pen, ColDark(0 To 20) As Color, hPenDark2(0 To 20), hPenDark2HR(0 To 20) As Pen, ColDark2(0 To 20) As Color, hPenDark1(0 To 20), hPenDark1HR(0 To 20), hPenS(0 To 20), hPenSHR(0 To 20) As Pen, ColDark1(0 To 20) As Color, hBrush(0 To 20) As SolidBrush
    Public Const AtSizMultDefault As Double = 0.13
    Public Rad() As Integer, RadHR() As Integer, Sy() As String, RadOrig() As Integer, MyClipBitmap As Bitmap, MainBitmap As Bitmap, CpyHRBitmap As Bitmap, DistSepDupla, DistSepTripla As Integer
    ''' <summary>
    ''' These are the starting values for DistSepDupla and DistSepTripla, which are both Integer.
    ''' </summary>
    Public Const DistSepDuplaDefault As Integer = 8, DistSepTriplaDefault As Integer = 14
    ''' <summary>
    ''' RadW, SymbW and CorDoEl are indexed by atomic number.
    ''' </summary>
    Public AtSizMult As Single = AtSizMultDefault, xc(), yc(), zc() As Single, NAtom As Integer, RadW(0 To 111) As Short, SymbW(0 To 111) As String
    Public MudouCorH As Boolean, hPenCz, hPenCzHR As Pen, CorDoEl(0 To 111) As CorDoElem
    ''' <summary>
    ''' Holds color components as Short in the range 0 to 255. Any element that ReadValW gives no
    ''' color keeps 0, 0, 0.
    ''' </summary>
    Public Structure CorDoElem
        Dim R, G, B As Short
    End Structure
    Public NSB() As Short, WSB(,) As Short, NDB() As Short, WDB(,) As Short, NTB() As Short, WTB(,) As Short, NPB() As Short, WPB(,) As Short, TemDupla, TemTripla As Boolean, thetazero, thetazerotemp As Double
    Public ShadowDiv, ShadowMult As Single, ExtraGloss1, ExtraGloss2 As Boolean, CorDaVezAntiga As Boolean
    Public NAtomMarked As Short, AtomMarked() As Short, CountAtomsMarked As Short, OldIndexType() As Short, ThereAreAtomsMarked As Boolean
    Public BlkColor As Integer, Piscando As Boolean, IndexType() As Short, Abrindo As Boolean
    ''' <summary>
    ''' Fills RadW and SymbW for atomic numbers 1 to 110. It sets a CorDoEl color only for entries
    ''' whose radius is nonzero, so slots 0 and 111 keep radius 0 and a Nothing symbol.
    ''' </summary>
    Sub ReadValW()

        RadW(1) = 109 'HYDROGENIUM
        SymbW(1) = "H"
        CorDoEl(1).R = 255
        CorDoEl(1).G = 255
        CorDoEl(1).B = 255

        RadW(2) = 140 'HELIUM
        SymbW(2) = "He"
        CorDoEl(2).R = 255
        CorDoEl(2).G = 240
        CorDoEl(2).B = 255

        RadW(3) = 182 'LITHIUM
        SymbW(3) = "Li"
        CorDoEl(3).R = 215
        CorDoEl(3).G = 215
        CorDoEl(3).B = 230

        ' A radius of 0 marks an element that has a symbol only. No zero-radius entry gets a
        ' CorDoEl color.
        RadW(4) = 0 'BERYLLIUM
        SymbW(4) = "Be"

        RadW(5) = 0 'BORON
        SymbW(5) = "B"

        RadW(6) = 170 'CARBONIUM
        SymbW(6) = "C"
        CorDoEl(6).R = 0
        CorDoEl(6).G = 255
        CorDoEl(6).B = 255

        RadW(7) = 155 'NITROGENIUM
        SymbW(7) = "N"
        CorDoEl(7).R = 123
        CorDoEl(7).G = 139
        CorDoEl(7).B = 248

        RadW(8) = 152 'OXIGENIUM
        SymbW(8) = "O"
        CorDoEl(8).R = 255
        CorDoEl(8).G = 0
        CorDoEl(8).B = 255

        RadW(9) = 147 'FLUORIUM
        SymbW(9) = "F"
        CorDoEl(9).R = 0
        CorDoEl(9).G = 248
        CorDoEl(9).B = 167

        RadW(10) = 154 'NEONUM
        SymbW(10) = "Ne"
        CorDoEl(10).R = 255
        CorDoEl(10).G = 230
        CorDoEl(10).B = 235

        RadW(11) = 227 'NATRIUM
        SymbW(11) = "Na"
        CorDoEl(11).R = 215
        CorDoEl(11).G = 210
        CorDoEl(11).B = 215

        RadW(12) = 173 'MAGNESIUM
        SymbW(12) = "Mg"
        CorDoEl(12).R = 237
        CorDoEl(12).G = 240
        CorDoEl(12).B = 237

        RadW(13) = 0 'ALUMINIUM
        SymbW(13) = "Al"

        RadW(14) = 210 'SILICIUM
        SymbW(14) = "Si"
        CorDoEl(14).R = 210
        CorDoEl(14).G = 189
        CorDoEl(14).B = 145

        RadW(15) = 180 'PHOSPHORUS
        SymbW(15) = "P"
        CorDoEl(15).R = 255
        CorDoEl(15).G = 174
        CorDoEl(15).B = 0

        RadW(16) = 180 'SULFUR
        SymbW(16) = "S"
        CorDoEl(16).R = 255
        CorDoEl(16).G = 255
        CorDoEl(16).B = 0

        RadW(17) = 175 'Chlorium
        SymbW(17) = "Cl"
        CorDoEl(17).R = 173
        CorDoEl(17).G = 255
        CorDoEl(17).B = 47

        RadW(18) = 188 'Argon
        SymbW(18) = "Ar"
        CorDoEl(18).R = 255
        CorDoEl(18).G = 230
        CorDoEl(18).B = 220

        RadW(19) = 275 'KALIUM
        SymbW(19) = "K"
        CorDoEl(19).R = 200
        CorDoEl(19).G = 190
        CorDoEl(19).B = 200

        RadW(20) = 0
        SymbW(20) = "Ca"

        RadW(21) = 0
        SymbW(21) = "Sc"

        RadW(22) = 0
        SymbW(22) = "Ti"

        RadW(23) = 0 'VANADIUM
        SymbW(23) = "V"

        RadW(24) = 0 'CHROMIUM
        SymbW(24) = "Cr"

        RadW(25) = 0 'MANGANUM
        SymbW(25) = "Mn"

        RadW(26) = 0 'FERRUM
        SymbW(26) = "Fe"

        RadW(27) = 0 'Cobaltus
        SymbW(27) = "Co"

        RadW(28) = 163 'NICKELUM
        SymbW(28) = "Ni"
        CorDoEl(28).R = 215
        CorDoEl(28).G = 220
        CorDoEl(28).B = 230

        RadW(29) = 140 'CUPRUM
        SymbW(29) = "Cu"
        CorDoEl(29).R = 255
        CorDoEl(29).G = 141
        CorDoEl(29).B = 146

        RadW(30) = 139 'ZINCUM
        SymbW(30) = "Zn"
        CorDoEl(30).R = 195
        CorDoEl(30).G = 190
        CorDoEl(30).B = 200

        RadW(31) = 187 'GALLIUM
        SymbW(31) = "Ga"
        CorDoEl(31).R = 180
        CorDoEl(31).G = 185
        CorDoEl(31).B = 200

        RadW(32) = 0 'GERMANIUM
        SymbW(32) = "Ge"

        RadW(33) = 185 'Arsenicum
        SymbW(33) = "As"
        CorDoEl(33).R = 165
        CorDoEl(33).G = 185
        CorDoEl(33).B = 200

        RadW(34) = 190 'Selenium
        SymbW(34) = "Se"
        CorDoEl(34).R = 215
        CorDoEl(34).G = 200
        CorDoEl(34).B = 215

        RadW(35) = 185 'Bromium
        SymbW(35) = "Br"
        CorDoEl(35).R = 219
        CorDoEl(35).G = 82
        CorDoEl(35).B = 59

        RadW(36) = 202 'KRYPTON
        SymbW(36) = "Kr"
        CorDoEl(36).R = 255
        CorDoEl(36).G = 210
        CorDoEl(36).B = 210

        RadW(37) = 0 'RUBIDIUM
        SymbW(37) = "Rb"

        RadW(38) = 0 'Strontium
        SymbW(38) = "Sr"

        RadW(39) = 0 'Yttrium
        SymbW(39) = "Y"

        RadW(40) = 0 'Zirconium
        SymbW(40) = "Zr"

        RadW(41) = 0 'Niobium
        SymbW(41) = "Nb"

        RadW(42) = 0 'Molybdenum
        SymbW(42) = "Mo"

        RadW(43) = 0 'Technetium
        SymbW(43) = "Tc"

        RadW(44) = 0 'Ruthenium
        SymbW(44) = "Ru"

        RadW(45) = 0 'Rhodium
        SymbW(45) = "Rh"

        RadW(46) = 163 'Palladium
        SymbW(46) = "Pd"
        CorDoEl(46).R = 250
        CorDoEl(46).G = 245
        CorDoEl(46).B = 220

        RadW(47) = 172 'Silver
        SymbW(47) = "Ag"
        CorDoEl(47).R = 255
        CorDoEl(47).G = 255
        CorDoEl(47).B = 240

        RadW(48) = 158 'Cadmium
        SymbW(48) = "Cd"
        CorDoEl(48).R = 230
        CorDoEl(48).G = 245
        CorDoEl(48).B = 245

        RadW(49) = 193 'Indium
        SymbW(49) = "In"
        CorDoEl(49).R = 215
        CorDoEl(49).G = 235
        CorDoEl(49).B = 235

        RadW(50) = 217 'Tin
        SymbW(50) = "Sn"
        CorDoEl(50).R = 235
        CorDoEl(50).G = 235
        CorDoEl(50).B = 215

        RadW(51) = 0 'Antimony
        SymbW(51) = "Sb"

        RadW(52) = 206 'Tellurium
        SymbW(52) = "Te"
        CorDoEl(52).R = 200
        CorDoEl(52).G = 200
        CorDoEl(52).B = 215

        RadW(53) = 198 'Iodine
        SymbW(53) = "I"
        CorDoEl(53).R = 218
        CorDoEl(53).G = 112
        CorDoEl(53).B = 214

        RadW(54) = 216 'Xenon
        SymbW(54) = "Xe"
        CorDoEl(54).R = 255
        CorDoEl(54).G = 200
        CorDoEl(54).B = 230

        RadW(55) = 0 'Caesium
        SymbW(55) = "Cs"

        RadW(56) = 0 'Barium
        SymbW(56) = "Ba"

        RadW(57) = 0 'Lanthanum
        SymbW(57) = "La"

        RadW(58) = 0 'Cerium
        SymbW(58) = "Ce"

        RadW(59) = 0 'Praseodymium
        SymbW(59) = "Pr"

        RadW(60) = 0 'Neodymium
        SymbW(60) = "Nd"

        RadW(61) = 0 'Promethium
        SymbW(61) = "Pm"

        RadW(62) = 0 'Samarium
        SymbW(62) = "Sm"

        RadW(63) = 0 'Europium
        SymbW(63) = "Eu"

        RadW(64) = 0 'Gadolinium
        SymbW(64) = "Gd"

        RadW(65) = 0 'Terbium
        SymbW(65) = "Tb"

        RadW(66) = 0 'Dysprosium
        SymbW(66) = "Dy"

        RadW(67) = 0 'Holmium
        SymbW(67) = "Ho"

        RadW(68) = 0 'Erbium
        SymbW(68) = "Er"

        RadW(69) = 0 'Thulium
        SymbW(69) = "Tm"

        RadW(70) = 0 'Ytterbium
        SymbW(70) = "Yb"

        RadW(71) = 0 'Lutetium Lu
        SymbW(71) = "Lu"

        RadW(72) = 0 'Hafnium
        SymbW(72) = "Hf"

        RadW(73) = 0 'Tantalum
        SymbW(73) = "Ta"

        RadW(74) = 0 'Wolfram
        SymbW(74) = "W"

        RadW(75) = 0 'Rhenium
        SymbW(75) = "Re"

        RadW(76) = 0 'Osmium
        SymbW(76) = "Os"

        RadW(77) = 0 ' Iridum
        SymbW(77) = "Ir"

        RadW(78) = 172 'Platinum Pt
        SymbW(78) = "Pt"
        CorDoEl(78).R = 240
        CorDoEl(78).G = 255
        CorDoEl(78).B = 255

        RadW(79) = 166 'Aurum
        SymbW(79) = "Au"
        CorDoEl(79).R = 251
        CorDoEl(79).G = 221
        CorDoEl(79).B = 104

        RadW(80) = 155 'Mercurium
        SymbW(80) = "Hg"
        CorDoEl(80).R = 230
        CorDoEl(80).G = 240
        CorDoEl(80).B = 240

        RadW(81) = 196 'Thallium
        SymbW(81) = "Tl"
        CorDoEl(81).R = 220
        CorDoEl(81).G = 210
        CorDoEl(81).B = 220

        RadW(82) = 202 'Plumbum
        SymbW(82) = "Pb"
        CorDoEl(82).R = 220
        CorDoEl(82).G = 220
        CorDoEl(82).B = 220

        RadW(83) = 0 'Bismuth
        SymbW(83) = "Bi"

        RadW(84) = 0 'Polonium
        SymbW(84) = "Po"

        RadW(85) = 0 'Astatium
        SymbW(85) = "At"

        RadW(86) = 0 'Radon
        SymbW(86) = "Rn"

        RadW(87) = 0 'Francium
        SymbW(87) = "Fr"

        RadW(88) = 0 'Radium
        SymbW(88) = "Ra"

        RadW(89) = 0 'Actinium
        SymbW(89) = "Ac"

        RadW(90) = 0 'Thorium
        SymbW(90) = "Th"

        RadW(91) = 0 'Protactinium
        SymbW(91) = "Pa"

        RadW(92) = 186 'Uranium
        SymbW(92) = "U"
        CorDoEl(92).R = 220
        CorDoEl(92).G = 220
        CorDoEl(92).B = 215


        RadW(93) = 0 'Neptunium
        SymbW(93) = "Np"

        RadW(94) = 0 'Plutonium
        SymbW(94) = "Pu"

        RadW(95) = 0 'Americium
        SymbW(95) = "Am"

        RadW(96) = 0 'Curium
        SymbW(96) = "Cm"

        RadW(97) = 0 'Berkelium
        SymbW(97) = "Bk"

        RadW(98) = 0 'Californium
        SymbW(98) = "Cf"

        RadW(99) = 0 'Einsteinium
        SymbW(99) = "Es"

        RadW(100) = 0 'Fermium
        SymbW(100) = "Fm"

        RadW(101) = 0 'Mendelevium
        SymbW(101) = "Md"

        RadW(102) = 0 'Nobelium
        SymbW(102) = "No"

        RadW(103) = 0 'Lawrencium
        SymbW(103) = "Lr"

        RadW(104) = 0 'Rutherfordium
        SymbW(104) = "Rf"

        RadW(105) = 0 'Dubnium
        SymbW(105) = "Db"

        RadW(106) = 0 'Seaborgium
        SymbW(106) = "Sg"

        RadW(107) = 0 'Bohrium
        SymbW(107) = "Bh"

        RadW(108) = 0 'Hassium
        SymbW(108) = "Hs"

        RadW(109) = 0 'Meitnerium
        SymbW(109) = "Mt"

        RadW(110) = 0 'Darmstadtium
        SymbW(110) = "Ds"

    End Sub


    ''' <summary>
    ''' Renders a shaded sphere of diameter 2 * Raio for slot Index, using CompR/CompG/CompB as the
    ''' base color, so the caller must set them first, e.g. through CompRGBLocal. Shading darkens
    ''' with distance from a highlight point up and to the left of the center.
    ''' </summary>
    Sub SombraAt(ByVal Raio As Integer, ByVal Index As Integer)
        Dim B, G, R As Short, CentroX, CentroY As Integer, DistCentro, CentroGlosX, CentroGlosY, DistCentroGlos, i, k, l, j As Short, Glossy As Single
        Dim myCrosshairBitmap As Bitmap
        Glossy = 1
        ' A new Bitmap starts fully transparent, so corners outside the sphere stay transparent.
        MyBitmap = New System.Drawing.Bitmap(2 * Raio, 2 * Raio)
        myCrosshairBitmap = CType(MyBitmap, System.Drawing.Bitmap)
        Dim MyClipBitmap As New System.Drawing.Bitmap(2 * Raio, 2 * Raio)
        BitMapinho(Index) = New System.Drawing.Bitmap(2 * Raio, 2 * Raio)
        ' Shrinking the radius by one keeps pixel coordinates 0 to 2 * Raio inside the 2 * (Raio +
        ' 1) wide bitmap.
        Raio = Raio - 1
        CentroX = Raio + 0
        CentroY = Raio + 0
        ' The highlight sits Raio/4 left of and 3*Raio/8 above the center. For example, an input
        ' of 41 becomes Raio 40, which puts the center at (40, 40) and the highlight at (30, 25).
        CentroGlosX = CentroX - Raio / 4
        CentroGlosY = CentroY - Raio / 8 * 3
        ' A zero value is replaced in the shared fields themselves, so later calls also see 3 and
        ' 1.
        If ShadowDiv = 0 Then
            ShadowDiv = 3
        End If

        If ShadowMult = 0 Then
            ShadowMult = 1
        End If

        ' The anti-aliased rim arcs must be drawn first. The fill loop below repaints only pixels
        ' strictly inside Raio, so the outline survives only as the outer ring.
        DrawSoftArcs(Raio, Index, MyBitmap, ShadowDiv, ShadowMult)
        For k = 0 To 2 * Raio
            For l = 0 To 2 * Raio
                j = CentroX - l
                i = CentroY - k
                ' Distances are truncated to whole pixels before they are compared or used in
                ' shading.
                DistCentro = Int(Math.Sqrt(i ^ 2 + j ^ 2))
                i = CentroGlosX - l
                j = CentroGlosY - k
                DistCentroGlos = Int(Math.Sqrt(i ^ 2 + j ^ 2))
                ' ExtraGloss1 wins when both flags are set. For it, Glossy is 2 at the highlight
                ' and already about 1.05 at a distance of Raio/10.
                If ExtraGloss1 = True Then
                    Glossy = 1 + Math.Exp(-30 * DistCentroGlos / Raio)
                ElseIf ExtraGloss2 = True Then
                    ' Here Glossy is 2 at a distance of 1 and 1.125 at a distance of 2. The
                    ' zero-distance pixel is guarded against division by zero.
                    If DistCentroGlos <> 0 Then
                        Glossy = 1 + 1 / DistCentroGlos ^ 3
                    Else
                        Glossy = 1
                    End If
                Else
                    Glossy = 1
                End If
                ' Only pixels whose truncated distance is below Raio are painted. This fills a
                ' disc and leaves the outline ring from DrawSoftArcs intact.
                If DistCentro < Raio Then
                    R = CompR
                    G = CompG
                    B = CompB
                    ' A zero channel is raised to 100 near the highlight, within 10% of Raio
                    ' (distance 0 to 3 when Raio is 40), so the spot still brightens on pure
                    ' colors.
                    If R = 0 And DistCentroGlos / Raio < 0.1 Then
                        R = 100
                    End If
                    If G = 0 And DistCentroGlos / Raio < 0.1 Then
                        G = 100
                    End If
                    If B = 0 And DistCentroGlos / Raio < 0.1 Then
                        B = 100
                    End If
                    ' The factor is ShadowMult * Glossy minus d / Raio / ShadowDiv. With defaults
                    ' 1 and 3, no gloss, a channel of 200 and d = 20 at Raio 40, the factor is 1 -
                    ' 0.5/3 ≈ 0.833, giving Int(166.67) = 166. Negative results are clamped to 0.
                    R = Int(R * (ShadowMult * Glossy - DistCentroGlos / Raio / ShadowDiv))
                    If R < 0 Then
                        R = 0
                    End If
                    G = Int(G * (ShadowMult * Glossy - DistCentroGlos / Raio / ShadowDiv))
                    If G < 0 Then
                        G = 0
                    End If
                    B = Int(B * (ShadowMult * Glossy - DistCentroGlos / Raio / ShadowDiv))
                    If B < 0 Then
                        B = 0
                    End If
                    MyBitmap.SetPixel(l, k, System.Drawing.ColorTranslator.FromOle(RGB(R, G, B)))
                End If
            Next l
        Next k

        ' When a gloss mode is on, a single white pixel marks the exact highlight center.
        If ExtraGloss1 = True Or ExtraGloss2 = True Then
            MyBitmap.SetPixel(CentroGlosX, CentroGlosY, System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255)))
        End If

        'Output MyBitmap
        BitMapinho(Index) = MyBitmap
        ' The picture box index is Index + 1, the same offset DrawSoftArcs uses for the ColDark
        ' arrays.
        Form1.PictureBox2(Index + 1).Image = BitMapinho(Index)
    End Sub
    ''' <summary>
    ''' Clears the whole bitmap to PictureBox1's background and draws an anti-aliased 1-pixel circle
    ''' of MyColor inside the box (0, 0)-(2*Raio, 2*Raio). The bitmap needs to be at least 2*Raio +
    ''' 1 pixels wide for the circle to show whole. The pen and graphics are disposed before
    ''' returning.
    ''' </summary>
    Public Sub DrawSoftEl(ByVal Raio As Integer, ByRef MyBitmap As Bitmap, ByVal MyColor As System.Drawing.Color)
        Dim g As Graphics
        g = Graphics.FromImage(MyBitmap)
        Dim MyPen As New Pen(MyColor, 1)
        g.Clear(Form1.PictureBox1.BackColor)
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.DrawEllipse(MyPen, 0, 0, 2 * Raio, 2 * Raio)
        MyPen.Dispose()
        g.Dispose()
    End Sub
    ''' <summary>
    ''' Draws the sphere outline as four 90-degree arcs. Each arc is colored with SombraAt's
    ''' unglossed shading formula, sampled at the middle of its quadrant, so the rim darkens the
    ''' same way the fill does. The ShadowDiv and ShadowMult parameters hide the module fields of
    ''' the same names.
    ''' </summary>
    Public Sub DrawSoftArcs(ByVal Raio As Integer, ByVal Index As Integer, ByRef MyBitmap As Bitmap, ByVal ShadowDiv As Single, ByVal ShadowMult As Single)
        Dim BR, BG, BB, CentroGlosX, CentroGlosY, DistCentroGlos, DifX, DifY, PointX, PointY As Short, CentroX, CentroY As Integer
        Dim RR, RG, RB, AR, AG, AB, XMin, XMax, YMin, YMax As Short
        Dim g As Graphics
        g = Graphics.FromImage(MyBitmap)
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Dim MyPen As Pen
        CentroX = Raio + 0
        CentroY = Raio + 0
        ' This must match SombraAt's highlight position so the rim colors line up with the fill.
        CentroGlosX = CentroX - Raio / 4
        CentroGlosY = CentroY - Raio / 8 * 3
        YMin = CentroY - Raio
        YMax = CentroY + Raio
        XMin = CentroX - Raio
        XMax = CentroX + Raio

        ' The sample point is the center of the upper-left quadrant, and the 180-to-270 degree arc
        ' covers that quadrant in screen coordinates. Conversion to Short rounds halves to even,
        ' so Raio 41 gives 20.
        PointX = Raio / 2
        PointY = Raio / 2
        DifX = CentroGlosX - PointX
        DifY = CentroGlosY - PointY
        DistCentroGlos = Int(Math.Sqrt(DifX ^ 2 + DifY ^ 2))
        ' Example with Raio 40, highlight (30, 25) and sample point (20, 20): d = Int(√125) = 11.
        ' A CompR of 200 with defaults 1 and 3 then gives 200 − 11/40·200/3 ≈ 181.67, and Int
        ' makes that 181.
        RR = Int(ShadowMult * CompR - DistCentroGlos / Raio * CompR / ShadowDiv)
        If RR < 0 Then
            RR = 0
        End If
        RG = Int(ShadowMult * CompG - DistCentroGlos / Raio * CompG / ShadowDiv)
        If RG < 0 Then
            RG = 0
        End If
        RB = Int(ShadowMult * CompB - DistCentroGlos / Raio * CompB / ShadowDiv)
        If RB < 0 Then
            RB = 0
        End If
        ' The upper-left color is saved so the upper-right pass can average it into ColDark.
        BR = RR : BG = RG : BB = RB
        MyPen = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(RR, RG, RB)), 1)
        g.DrawArc(MyPen, 0, 0, 2 * Raio, 2 * Raio, 180, 90)
        MyPen.Dispose()

        PointX = 3 * Raio / 2
        PointY = Raio / 2
        DifX = CentroGlosX - PointX
        DifY = CentroGlosY - PointY
        DistCentroGlos = Int(Math.Sqrt(DifX ^ 2 + DifY ^ 2))
        RR = Int(ShadowMult * CompR - DistCentroGlos / Raio * CompR / ShadowDiv)
        If RR < 0 Then
            RR = 0
        End If
        RG = Int(ShadowMult * CompG - DistCentroGlos / Raio * CompG / ShadowDiv)
        If RG < 0 Then
            RG = 0
        End If
        RB = Int(ShadowMult * CompB - DistCentroGlos / Raio * CompB / ShadowDiv)
        If RB < 0 Then
            RB = 0
        End If
        ' ColDark is the mean of the two upper quadrant colors.
        AR = Int((BR + RR) / 2)
        AG = Int((BG + RG) / 2)
        AB = Int((BB + RB) / 2)
        ColDark(Index + 1) = System.Drawing.ColorTranslator.FromOle(RGB(AR, AG, AB))
        MyPen = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(RR, RG, RB)), 1)
        g.DrawArc(MyPen, 0, 0, 2 * Raio, 2 * Raio, 270, 90)
        MyPen.Dispose()

        PointX = 3 * Raio / 2
        PointY = 3 * Raio / 2
        DifX = CentroGlosX - PointX
        DifY = CentroGlosY - PointY
        DistCentroGlos = Int(Math.Sqrt(DifX ^ 2 + DifY ^ 2))
        RR = Int(ShadowMult * CompR - DistCentroGlos / Raio * CompR / ShadowDiv)
        If RR < 0 Then
            RR = 0
        End If
        RG = Int(ShadowMult * CompG - DistCentroGlos / Raio * CompG / ShadowDiv)
        If RG < 0 Then
            RG = 0
        End If
        RB = Int(ShadowMult * CompB - DistCentroGlos / Raio * CompB / ShadowDiv)
        If RB < 0 Then
            RB = 0
        End If
        ' ColDark2 takes the lower-right rim color.
        ColDark2(Index + 1) = System.Drawing.ColorTranslator.FromOle(RGB(RR, RG, RB))
        MyPen = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(RR, RG, RB)), 1)
        g.DrawArc(MyPen, 0, 0, 2 * Raio, 2 * Raio, 0, 90)
        MyPen.Dispose()

        PointX = Raio / 2
        PointY = 3 * Raio / 2
        DifX = CentroGlosX - PointX
        DifY = CentroGlosY - PointY
        DistCentroGlos = Int(Math.Sqrt(DifX ^ 2 + DifY ^ 2))
        RR = Int(ShadowMult * CompR - DistCentroGlos / Raio * CompR / ShadowDiv)
        If RR < 0 Then
            RR = 0
        End If
        RG = Int(ShadowMult * CompG - DistCentroGlos / Raio * CompG / ShadowDiv)
        If RG < 0 Then
            RG = 0
        End If
        RB = Int(ShadowMult * CompB - DistCentroGlos / Raio * CompB / ShadowDiv)
        If RB < 0 Then
            RB = 0
        End If
        ' ColDark1 takes the lower-left rim color.
        ColDark1(Index + 1) = System.Drawing.ColorTranslator.FromOle(RGB(RR, RG, RB))
        MyPen = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(RR, RG, RB)), 1)
        g.DrawArc(MyPen, 0, 0, 2 * Raio, 2 * Raio, 90, 90)
        MyPen.Dispose()
        g.Dispose()
    End Sub
    ''' <summary>
    ''' Splits a packed color (red + green*256 + blue*65536) into CompR, CompG and CompB. For
    ''' example, 197121 gives CompB = Int(3.0078) = 3, a remainder of 513, CompG = 2 and CompR = 1.
    ''' MyColor is not changed.
    ''' </summary>
    Public Sub CompRGBLocal(ByRef MyColor As Integer)
        Dim Resto As Integer
        ' Blue takes every bit above the low 16, so inputs above &HFFFFFF leave CompB greater than
        ' 255.
        CompB = Int(MyColor / 256 / 256)
        Resto = MyColor - CompB * 256 * 256
        CompG = Int(Resto / 256)
        CompR = Resto - CompG * 256
    End Sub
    ''' <summary>
    ''' Copies the prepared sphere BitMapinho(Index) onto ToDrawBit with its top-left corner at (CX,
    ''' CY). To center an atom on a point, the caller has to subtract the radius. IndexRad is not
    ''' read here.
    ''' </summary>
    Public Sub DesenhaSombra(ByVal CX As Long, ByVal CY As Long, ByVal Index As Integer, ByVal IndexRad As Integer, ByVal ToDrawBit As Bitmap)
        Dim g As Graphics

        g = Graphics.FromImage(ToDrawBit)
        g.DrawImage(BitMapinho(Index), CX, CY)
        g.Dispose()
    End Sub
    ''' <summary>
    ''' Inverts each channel. For example, 197121 (R 1, G 2, B 3) becomes RGB(254, 253, 252). This
    ''' also leaves the input's channels in the shared CompR/CompG/CompB.
    ''' </summary>
    Function Complement(ByVal Col As Long) As Long
        Dim Azul, Verde, Vermelho, tmp As Long
        CompRGBLocal(Col)
        Azul = CompB
        Verde = CompG
        Vermelho = CompR

        'RGB in VB(Little Endian) = RED + GREEN*256 + Blue*256*256
        tmp = RGB(255 - Vermelho, 255 - Verde, 255 - Azul)
        Complement = tmp
    End Function
    ''' <summary>
    ''' Returns RGB(0, 0, 255) when the channel average is above 127, and RGB(255, 255, 0)
    ''' otherwise. Like Complement, it overwrites CompR/CompG/CompB.
    ''' </summary>
    Function MaxContrast(ByVal Col As Long) As Long
        Dim Azul, Verde, Vermelho, dist, tmpCol As Long
        CompRGBLocal(Col)
        Azul = CompB
        Verde = CompG
        Vermelho = CompR

        'RGB in VB(Little Endian) = RED + GREEN*256 + Blue*256*256
        dist = (Vermelho + Verde + Azul) / 3
        If dist > 127 Then
            tmpCol = RGB(0, 0, 255)
        Else
            tmpCol = RGB(255, 255, 0)
        End If
        MaxContrast = tmpCol
    End Function
    ''' <summary>
    ''' Returns the text with every comma turned into a period, so "1,5,2" becomes "1.5.2". Text
    ''' with no comma, including the empty string, comes back unchanged. Because Inic is ByVal, the
    ''' caller's string is not altered.
    ''' </summary>
    Function SoPonto(ByVal Inic As String) As String
        Dim Ini As Integer
        Do
            Ini = InStr(Inic, ",")
            If Ini = 0 Then
                Exit Do
            End If
            ' Each pass removes one comma, which guarantees the loop ends once InStr finds none.
            Mid(Inic, Ini, 1) = "."
        Loop
        SoPonto = Inic
    End Function

End Module
