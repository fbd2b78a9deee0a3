' Loads one fixed 47-atom structure into the form's shared per-atom arrays and replaces whatever
' structure was loaded before. The atoms' data is written as literal values in a single routine,
' so it reads no input and runs no loops. The arrays are parallel, and every index from 1 to NAtom
' describes one atom in all of them at once. Bonds are stored in both directions: each partner is
' listed in the bond list of each atom. The routine ends by filling the element colour and radius
' table and the two-entry AtomBlink list, which the rest of the form reads after this call.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in three fixed phases: it sets the global sizes and scales, reallocates every per-atom
    ''' array to NAtom, and writes the atom records from 1 to 47. It then writes the element colour
    ''' and radius table. The ReDim phase must run after NAtom is set and before any atom is
    ''' written, because the arrays are sized from NAtom. ColNE and RadNE are written at indices up
    ''' to 20 without being resized here, so they must already hold at least 21 elements when this
    ''' runs.
    ''' </summary>
    Public Sub CarregarEstruturaInicialGoyaComCores()
        ' With ReDim x(NAtom), each array runs from 0 to 47; slot 0 is never written, so atoms use
        ' 1 to 47. Atoms 1–26 carry the C, O and Cu symbols, and atoms 27–47 are the 21 H atoms,
        ' each bonded to exactly one of them.
        NAtom = 47
        ' These scale and offset values are literals stored with the structure, not computed from
        ' the coordinates. Editing xc, yc or zc below therefore leaves them unchanged.
        MultXYZ = 58.84542
        DispAdd(1) = 440.5
        DispAdd(2) = 440.5
        DispAdd(3) = 440.5
        ' The Rad values below match RadOrig times this factor, rounded: 170 * 0.13 = 22.1 gives
        ' 22, 140 * 0.13 = 18.2 gives 18, and 100 * 0.13 = 13. Rad is written as literals, so
        ' changing this factor does not update Rad here.
        AtSizMult = 0.13
        ' Every ImgDatIndex value assigned below lies between 0 and 14, which stays under this
        ' limit. ColNE has non-zero entries at 1 to 15.
        ImgDatIndexMax = 15

        ' ReDim without Preserve discards the previous contents and resets every element to its
        ' default. Arrays that are sized here but never written afterwards start at zero or
        ' Nothing for every atom. These include xd, yd, zd, the xds/yds/zds set, Typ1, Typ2,
        ' QSubst, NPB, WTB, WPB and RadHR.
        ReDim xc(NAtom)
        ReDim xd(NAtom)
        ReDim yc(NAtom)
        ReDim yd(NAtom)
        ReDim zc(NAtom)
        ReDim zd(NAtom)
        ReDim xds(NAtom)
        ReDim yds(NAtom)
        ReDim zds(NAtom)
        ReDim Typ1(NAtom)
        ReDim Typ2(NAtom)
        ReDim axb(NAtom)
        ReDim nxb(NAtom)
        ReDim NSubst(NAtom)
        ' The second dimension runs from 0 to 4, and the code uses only slots 1 to 4. That allows
        ' at most four partners per bond kind for each atom, which is enough for the four-partner
        ' carbons here.
        ReDim QSubst(NAtom, 4)
        ReDim NSB(NAtom)
        ReDim NDB(NAtom)
        ReDim NTB(NAtom)
        ReDim NPB(NAtom)
        ReDim WSB(NAtom, 4)
        ReDim WDB(NAtom, 4)
        ReDim WTB(NAtom, 4)
        ReDim WPB(NAtom, 4)
        ReDim ImgDatIndex(NAtom)
        ReDim OldImgDatIndex(NAtom)
        ReDim NewImgDatIndex(NAtom)
        ReDim AtomBlink(NAtom)
        ReDim Sy(NAtom)
        ReDim RadOrig(NAtom)
        ReDim Rad(NAtom)
        ReDim RadHR(NAtom)
        ReDim Sy(NAtom)
        ReDim Rad(NAtom)
        ReDim RadOrig(NAtom)

        ' Each atom block follows the same order: coordinates, the axb/nxb pair, bond counts,
        ' partner lists, image indices, blink value, symbol, and the two radii. NSubst always
        ' equals NSB + NDB + NTB. For atom 1 that is 4 + 0 + 0 = 4.
        xc(1) = 1.240348
        yc(1) = -2.110592
        zc(1) = -1.356832
        axb(1) = 0
        nxb(1) = 0
        NSubst(1) = 4
        NSB(1) = 4
        NDB(1) = 0
        NTB(1) = 0
        ' Partners fill slots 1 to NSB in a row with no gaps. Every listed bond is also listed
        ' back by the partner: WSB(2,1), WSB(6,2), WSB(7,1) and WSB(14,1) all equal 1. Adding or
        ' removing a bond means editing both ends and both counts.
        WSB(1, 1) = 2
        WSB(1, 2) = 6
        WSB(1, 3) = 7
        WSB(1, 4) = 14
        ' ImgDatIndex is set per atom rather than derived from Sy. Atoms 1, 2, 4 and 5 use 13,
        ' atoms 16 and 21 use 14, and the other carbons use 0. Oxygens use 2, hydrogens use 1 and
        ' the Cu atom uses 11.
        ImgDatIndex(1) = 13
        OldImgDatIndex(1) = 0
        NewImgDatIndex(1) = 0
        ' AtomBlink is filled as a short list, not as a value for each atom. Entries 1 and 2 hold
        ' the atom numbers 21 and 16, and entries 3 to 47 stay 0. NAtomBlink, set at the end,
        ' gives the count of 2.
        AtomBlink(1) = 21
        Sy(1) = "C"
        RadOrig(1) = 170
        Rad(1) = 22

        xc(2) = 0.682673
        yc(2) = -1.772958
        zc(2) = -2.738546
        ' axb holds the double-bond partner and nxb is 1, but only on the lower-numbered atom of
        ' each double bond. Atom 3 keeps axb = 0 even though WDB(3,1) = 2. The same holds for all
        ' six double bonds: 2–3, 4–5, 11–12, 16–17, 18–19 and 21–22.
        axb(2) = 3
        nxb(2) = 1
        ' NSubst = NSB + NDB = 2 + 1 = 3. Single partners go in WSB and the double-bond partner
        ' goes in WDB. Atom 3 is counted once, in NDB, not in NSB.
        NSubst(2) = 3
        NSB(2) = 2
        NDB(2) = 1
        NTB(2) = 0
        WSB(2, 1) = 1
        WSB(2, 2) = 4
        WDB(2, 1) = 3
        ImgDatIndex(2) = 13
        OldImgDatIndex(2) = 0
        NewImgDatIndex(2) = 0
        AtomBlink(2) = 16
        Sy(2) = "C"
        RadOrig(2) = 170
        Rad(2) = 22

        xc(3) = 1.315372
        yc(3) = -1.444103
        zc(3) = -3.711921
        axb(3) = 0
        nxb(3) = 0
        NSubst(3) = 1
        ' NSB = 0 leaves every WSB slot of this atom at zero. Its only bond is the double bond
        ' back to atom 2, so NSubst = 0 + 1 + 0 = 1.
        NSB(3) = 0
        NDB(3) = 1
        NTB(3) = 0
        WDB(3, 1) = 2
        ' All six oxygens (3, 6, 15, 17, 23 and 25) use ImgDatIndex 2 and RadOrig 140, which
        ' equals RadOxygen set at the end.
        ImgDatIndex(3) = 2
        OldImgDatIndex(3) = 0
        NewImgDatIndex(3) = 0
        AtomBlink(3) = 0
        Sy(3) = "O"
        ' 140 * 0.13 = 18.2, which rounds to this 18.
        RadOrig(3) = 140
        Rad(3) = 18

        xc(4) = -0.7894363
        yc(4) = -1.891298
        zc(4) = -2.599638
        axb(4) = 5
        nxb(4) = 1
        NSubst(4) = 3
        NSB(4) = 2
        NDB(4) = 1
        NTB(4) = 0
        WSB(4, 1) = 2
        WSB(4, 2) = 27
        WDB(4, 1) = 5
        ImgDatIndex(4) = 13
        OldImgDatIndex(4) = 0
        NewImgDatIndex(4) = 0
        AtomBlink(4) = 0
        Sy(4) = "C"
        RadOrig(4) = 170
        Rad(4) = 22

        xc(5) = -1.015639
        yc(5) = -2.384559
        zc(5) = -1.376706
        axb(5) = 0
        nxb(5) = 0
        NSubst(5) = 3
        NSB(5) = 2
        NDB(5) = 1
        NTB(5) = 0
        WSB(5, 1) = 6
        WSB(5, 2) = 12
        WDB(5, 1) = 4
        ImgDatIndex(5) = 13
        OldImgDatIndex(5) = 0
        NewImgDatIndex(5) = 0
        AtomBlink(5) = 0
        Sy(5) = "C"
        RadOrig(5) = 170
        Rad(5) = 22

        xc(6) = 0.1265409
        yc(6) = -2.682436
        zc(6) = -0.7124524
        axb(6) = 0
        nxb(6) = 0
        ' With partners 5 and 1, this atom closes the cycle 1–2–4–5–6–1. Each link in that cycle
        ' is recorded at both ends, in WSB or WDB to match its kind.
        NSubst(6) = 2
        NSB(6) = 2
        NDB(6) = 0
        NTB(6) = 0
        WSB(6, 1) = 5
        WSB(6, 2) = 1
        ImgDatIndex(6) = 2
        OldImgDatIndex(6) = 0
        NewImgDatIndex(6) = 0
        AtomBlink(6) = 0
        Sy(6) = "O"
        RadOrig(6) = 140
        Rad(6) = 18

        xc(7) = 1.625278
        yc(7) = -0.8356425
        zc(7) = -0.5777378
        axb(7) = 0
        nxb(7) = 0
        NSubst(7) = 4
        NSB(7) = 4
        NDB(7) = 0
        NTB(7) = 0
        WSB(7, 1) = 1
        WSB(7, 2) = 8
        WSB(7, 3) = 28
        WSB(7, 4) = 29
        ' Atom 7 is the first atom with ImgDatIndex 0. Every atom from here on that carries 0
        ' keeps the default value that ReDim already set.
        ImgDatIndex(7) = 0
        OldImgDatIndex(7) = 0
        NewImgDatIndex(7) = 0
        AtomBlink(7) = 0
        Sy(7) = "C"
        RadOrig(7) = 170
        Rad(7) = 22

        xc(8) = 0.4686252
        yc(8) = 0.1614026
        zc(8) = -0.3400441
        axb(8) = 0
        nxb(8) = 0
        NSubst(8) = 4
        NSB(8) = 4
        NDB(8) = 0
        NTB(8) = 0
        WSB(8, 1) = 7
        WSB(8, 2) = 9
        WSB(8, 3) = 15
        WSB(8, 4) = 30
        ImgDatIndex(8) = 0
        OldImgDatIndex(8) = 0
        NewImgDatIndex(8) = 0
        AtomBlink(8) = 0
        Sy(8) = "C"
        RadOrig(8) = 170
        Rad(8) = 22

        xc(9) = -0.573828
        yc(9) = -0.3079207
        zc(9) = 0.7073576
        axb(9) = 0
        nxb(9) = 0
        NSubst(9) = 4
        NSB(9) = 4
        NDB(9) = 0
        NTB(9) = 0
        WSB(9, 1) = 8
        WSB(9, 2) = 10
        WSB(9, 3) = 21
        WSB(9, 4) = 31
        ImgDatIndex(9) = 0
        OldImgDatIndex(9) = 0
        NewImgDatIndex(9) = 0
        AtomBlink(9) = 0
        Sy(9) = "C"
        RadOrig(9) = 170
        Rad(9) = 22

        xc(10) = -2.042153
        yc(10) = -0.1702723
        zc(10) = 0.2018907
        axb(10) = 0
        nxb(10) = 0
        NSubst(10) = 4
        NSB(10) = 4
        NDB(10) = 0
        NTB(10) = 0
        WSB(10, 1) = 9
        WSB(10, 2) = 11
        WSB(10, 3) = 23
        WSB(10, 4) = 32
        ImgDatIndex(10) = 0
        OldImgDatIndex(10) = 0
        NewImgDatIndex(10) = 0
        AtomBlink(10) = 0
        Sy(10) = "C"
        RadOrig(10) = 170
        Rad(10) = 22

        xc(11) = -2.801988
        yc(11) = -1.454807
        zc(11) = -0.03747653
        ' The same pattern as atom 2 applies: axb = 12 and nxb = 1 here, while atom 12 keeps axb =
        ' 0 and lists 11 only in WDB(12,1).
        axb(11) = 12
        nxb(11) = 1
        NSubst(11) = 3
        NSB(11) = 2
        NDB(11) = 1
        NTB(11) = 0
        WSB(11, 1) = 10
        WSB(11, 2) = 33
        WDB(11, 1) = 12
        ImgDatIndex(11) = 0
        OldImgDatIndex(11) = 0
        NewImgDatIndex(11) = 0
        AtomBlink(11) = 0
        Sy(11) = "C"
        RadOrig(11) = 170
        Rad(11) = 22

        xc(12) = -2.364712
        yc(12) = -2.492672
        zc(12) = -0.7744595
        axb(12) = 0
        nxb(12) = 0
        NSubst(12) = 3
        NSB(12) = 2
        NDB(12) = 1
        NTB(12) = 0
        ' WSB(12,2) = 5 bonds this atom to atom 5, and atom 5 lists it back in WSB(5,2).
        WSB(12, 1) = 13
        WSB(12, 2) = 5
        WDB(12, 1) = 11
        ImgDatIndex(12) = 0
        OldImgDatIndex(12) = 0
        NewImgDatIndex(12) = 0
        AtomBlink(12) = 0
        Sy(12) = "C"
        RadOrig(12) = 170
        Rad(12) = 22

        xc(13) = -3.19484
        yc(13) = -3.730038
        zc(13) = -0.9780149
        axb(13) = 0
        nxb(13) = 0
        NSubst(13) = 4
        NSB(13) = 4
        NDB(13) = 0
        NTB(13) = 0
        WSB(13, 1) = 12
        WSB(13, 2) = 34
        WSB(13, 3) = 35
        WSB(13, 4) = 36
        ImgDatIndex(13) = 0
        OldImgDatIndex(13) = 0
        NewImgDatIndex(13) = 0
        AtomBlink(13) = 0
        Sy(13) = "C"
        RadOrig(13) = 170
        Rad(13) = 22

        xc(14) = 2.374738
        yc(14) = -3.133964
        zc(14) = -1.441337
        axb(14) = 0
        nxb(14) = 0
        NSubst(14) = 4
        NSB(14) = 4
        NDB(14) = 0
        NTB(14) = 0
        WSB(14, 1) = 1
        WSB(14, 2) = 37
        WSB(14, 3) = 38
        WSB(14, 4) = 39
        ImgDatIndex(14) = 0
        OldImgDatIndex(14) = 0
        NewImgDatIndex(14) = 0
        AtomBlink(14) = 0
        Sy(14) = "C"
        RadOrig(14) = 170
        Rad(14) = 22

        xc(15) = 1.036741
        yc(15) = 1.38885
        zc(15) = 0.06993607
        axb(15) = 0
        nxb(15) = 0
        NSubst(15) = 2
        NSB(15) = 2
        NDB(15) = 0
        NTB(15) = 0
        WSB(15, 1) = 8
        WSB(15, 2) = 16
        ImgDatIndex(15) = 2
        OldImgDatIndex(15) = 0
        NewImgDatIndex(15) = 0
        AtomBlink(15) = 0
        Sy(15) = "O"
        RadOrig(15) = 140
        Rad(15) = 18

        xc(16) = 0.4082118
        yc(16) = 2.571115
        zc(16) = -0.07771723
        axb(16) = 17
        nxb(16) = 1
        NSubst(16) = 3
        NSB(16) = 2
        NDB(16) = 1
        NTB(16) = 0
        WSB(16, 1) = 15
        WSB(16, 2) = 18
        WDB(16, 1) = 17
        ' Atom 16 is one of only two atoms with a non-zero NewImgDatIndex, both set to 14 like
        ' ImgDatIndex. The other is atom 21. These two are the atom numbers stored in AtomBlink(2)
        ' and AtomBlink(1).
        ImgDatIndex(16) = 14
        OldImgDatIndex(16) = 0
        NewImgDatIndex(16) = 14
        AtomBlink(16) = 0
        Sy(16) = "C"
        RadOrig(16) = 170
        Rad(16) = 22

        xc(17) = -0.6623986
        yc(17) = 2.661993
        zc(17) = -0.6360592
        axb(17) = 0
        nxb(17) = 0
        NSubst(17) = 1
        NSB(17) = 0
        NDB(17) = 1
        NTB(17) = 0
        WDB(17, 1) = 16
        ImgDatIndex(17) = 2
        OldImgDatIndex(17) = 0
        NewImgDatIndex(17) = 0
        AtomBlink(17) = 0
        Sy(17) = "O"
        RadOrig(17) = 140
        Rad(17) = 18

        xc(18) = 1.096558
        yc(18) = 3.739135
        zc(18) = 0.5326051
        axb(18) = 19
        nxb(18) = 1
        NSubst(18) = 3
        NSB(18) = 2
        NDB(18) = 1
        NTB(18) = 0
        WSB(18, 1) = 16
        WSB(18, 2) = 20
        WDB(18, 1) = 19
        ImgDatIndex(18) = 0
        OldImgDatIndex(18) = 0
        NewImgDatIndex(18) = 0
        AtomBlink(18) = 0
        Sy(18) = "C"
        RadOrig(18) = 170
        Rad(18) = 22

        xc(19) = 2.358732
        yc(19) = 3.63338
        zc(19) = 0.981251
        axb(19) = 0
        nxb(19) = 0
        NSubst(19) = 3
        NSB(19) = 2
        NDB(19) = 1
        NTB(19) = 0
        WSB(19, 1) = 40
        WSB(19, 2) = 41
        WDB(19, 1) = 18
        ImgDatIndex(19) = 0
        OldImgDatIndex(19) = 0
        NewImgDatIndex(19) = 0
        AtomBlink(19) = 0
        Sy(19) = "C"
        RadOrig(19) = 170
        Rad(19) = 22

        xc(20) = 0.3234093
        yc(20) = 5.028701
        zc(20) = 0.6381315
        axb(20) = 0
        nxb(20) = 0
        NSubst(20) = 4
        NSB(20) = 4
        NDB(20) = 0
        NTB(20) = 0
        WSB(20, 1) = 18
        WSB(20, 2) = 42
        WSB(20, 3) = 43
        WSB(20, 4) = 44
        ImgDatIndex(20) = 0
        OldImgDatIndex(20) = 0
        NewImgDatIndex(20) = 0
        AtomBlink(20) = 0
        Sy(20) = "C"
        RadOrig(20) = 170
        Rad(20) = 22

        xc(21) = -0.6003667
        yc(21) = 0.5243115
        zc(21) = 1.969031
        axb(21) = 22
        nxb(21) = 1
        NSubst(21) = 3
        NSB(21) = 2
        NDB(21) = 1
        NTB(21) = 0
        WSB(21, 1) = 9
        WSB(21, 2) = 24
        WDB(21, 1) = 22
        ' Like atom 16, ImgDatIndex and NewImgDatIndex are both 14 here, and this atom's number is
        ' stored in AtomBlink(1).
        ImgDatIndex(21) = 14
        OldImgDatIndex(21) = 0
        NewImgDatIndex(21) = 14
        AtomBlink(21) = 0
        Sy(21) = "C"
        RadOrig(21) = 170
        Rad(21) = 22

        xc(22) = -1.81625
        yc(22) = 1.057695
        zc(22) = 2.127349
        axb(22) = 0
        nxb(22) = 0
        NSubst(22) = 3
        NSB(22) = 2
        NDB(22) = 1
        NTB(22) = 0
        WSB(22, 1) = 23
        WSB(22, 2) = 25
        WDB(22, 1) = 21
        ImgDatIndex(22) = 0
        OldImgDatIndex(22) = 0
        NewImgDatIndex(22) = 0
        AtomBlink(22) = 0
        Sy(22) = "C"
        RadOrig(22) = 170
        Rad(22) = 22

        xc(23) = -2.679162
        yc(23) = 0.6327598
        zc(23) = 1.177477
        axb(23) = 0
        nxb(23) = 0
        NSubst(23) = 2
        NSB(23) = 2
        NDB(23) = 0
        NTB(23) = 0
        WSB(23, 1) = 22
        WSB(23, 2) = 10
        ImgDatIndex(23) = 2
        OldImgDatIndex(23) = 0
        NewImgDatIndex(23) = 0
        AtomBlink(23) = 0
        Sy(23) = "O"
        RadOrig(23) = 140
        Rad(23) = 18

        xc(24) = 0.578914
        yc(24) = 0.6700196
        zc(24) = 2.885472
        axb(24) = 0
        nxb(24) = 0
        NSubst(24) = 4
        NSB(24) = 4
        NDB(24) = 0
        NTB(24) = 0
        WSB(24, 1) = 21
        WSB(24, 2) = 45
        WSB(24, 3) = 46
        WSB(24, 4) = 47
        ImgDatIndex(24) = 0
        OldImgDatIndex(24) = 0
        NewImgDatIndex(24) = 0
        AtomBlink(24) = 0
        Sy(24) = "C"
        RadOrig(24) = 170
        Rad(24) = 22

        xc(25) = -2.206584
        yc(25) = 1.911636
        zc(25) = 3.099749
        axb(25) = 0
        nxb(25) = 0
        NSubst(25) = 2
        NSB(25) = 2
        NDB(25) = 0
        NTB(25) = 0
        WSB(25, 1) = 22
        WSB(25, 2) = 26
        ImgDatIndex(25) = 2
        OldImgDatIndex(25) = 0
        NewImgDatIndex(25) = 0
        AtomBlink(25) = 0
        Sy(25) = "O"
        RadOrig(25) = 140
        Rad(25) = 18

        xc(26) = -0.9894631
        yc(26) = 3.401608
        zc(26) = 3.690265
        axb(26) = 0
        nxb(26) = 0
        NSubst(26) = 1
        NSB(26) = 1
        NDB(26) = 0
        NTB(26) = 0
        WSB(26, 1) = 25
        ' This is the only non-C/O/H symbol. It has one single bond, to oxygen 25, which lists 26
        ' back in WSB(25,2). RadOrig 140 matches RadCopper below, and Rad 18 = 140 * 0.13 rounded.
        ImgDatIndex(26) = 11
        OldImgDatIndex(26) = 0
        NewImgDatIndex(26) = 0
        AtomBlink(26) = 0
        Sy(26) = "Cu"
        RadOrig(26) = 140
        Rad(26) = 18

        ' From here to atom 47, each hydrogen has NSubst = NSB = 1, ImgDatIndex 1, RadOrig 100
        ' (equal to RadHydrogen) and Rad 13 = 100 * 0.13. Atom 27's partner 4 lists it back in
        ' WSB(4,2).
        xc(27) = -1.557838
        yc(27) = -1.571528
        zc(27) = -3.322319
        axb(27) = 0
        nxb(27) = 0
        NSubst(27) = 1
        NSB(27) = 1
        NDB(27) = 0
        NTB(27) = 0
        WSB(27, 1) = 4
        ImgDatIndex(27) = 1
        OldImgDatIndex(27) = 0
        NewImgDatIndex(27) = 0
        AtomBlink(27) = 0
        Sy(27) = "H"
        RadOrig(27) = 100
        Rad(27) = 13

        xc(28) = 2.058092
        yc(28) = -1.117079
        zc(28) = 0.4107856
        axb(28) = 0
        nxb(28) = 0
        NSubst(28) = 1
        NSB(28) = 1
        NDB(28) = 0
        NTB(28) = 0
        WSB(28, 1) = 7
        ImgDatIndex(28) = 1
        OldImgDatIndex(28) = 0
        NewImgDatIndex(28) = 0
        AtomBlink(28) = 0
        Sy(28) = "H"
        RadOrig(28) = 100
        Rad(28) = 13

        xc(29) = 2.438597
        yc(29) = -0.3237952
        zc(29) = -1.145729
        axb(29) = 0
        nxb(29) = 0
        NSubst(29) = 1
        NSB(29) = 1
        NDB(29) = 0
        NTB(29) = 0
        WSB(29, 1) = 7
        ImgDatIndex(29) = 1
        OldImgDatIndex(29) = 0
        NewImgDatIndex(29) = 0
        AtomBlink(29) = 0
        Sy(29) = "H"
        RadOrig(29) = 100
        Rad(29) = 13

        xc(30) = 0.006919239
        yc(30) = 0.3519259
        zc(30) = -1.335089
        axb(30) = 0
        nxb(30) = 0
        NSubst(30) = 1
        NSB(30) = 1
        NDB(30) = 0
        NTB(30) = 0
        WSB(30, 1) = 8
        ImgDatIndex(30) = 1
        OldImgDatIndex(30) = 0
        NewImgDatIndex(30) = 0
        AtomBlink(30) = 0
        Sy(30) = "H"
        RadOrig(30) = 100
        Rad(30) = 13

        xc(31) = -0.3793207
        yc(31) = -1.338304
        zc(31) = 1.080989
        axb(31) = 0
        nxb(31) = 0
        NSubst(31) = 1
        NSB(31) = 1
        NDB(31) = 0
        NTB(31) = 0
        WSB(31, 1) = 9
        ImgDatIndex(31) = 1
        OldImgDatIndex(31) = 0
        NewImgDatIndex(31) = 0
        AtomBlink(31) = 0
        Sy(31) = "H"
        RadOrig(31) = 100
        Rad(31) = 13

        xc(32) = -2.118738
        yc(32) = 0.4366142
        zc(32) = -0.7294585
        axb(32) = 0
        nxb(32) = 0
        NSubst(32) = 1
        NSB(32) = 1
        NDB(32) = 0
        NTB(32) = 0
        WSB(32, 1) = 10
        ImgDatIndex(32) = 1
        OldImgDatIndex(32) = 0
        NewImgDatIndex(32) = 0
        AtomBlink(32) = 0
        Sy(32) = "H"
        RadOrig(32) = 100
        Rad(32) = 13

        xc(33) = -3.803282
        yc(33) = -1.522269
        zc(33) = 0.4193996
        axb(33) = 0
        nxb(33) = 0
        NSubst(33) = 1
        NSB(33) = 1
        NDB(33) = 0
        NTB(33) = 0
        WSB(33, 1) = 11
        ImgDatIndex(33) = 1
        OldImgDatIndex(33) = 0
        NewImgDatIndex(33) = 0
        AtomBlink(33) = 0
        Sy(33) = "H"
        RadOrig(33) = 100
        Rad(33) = 13

        ' Atoms 34, 35 and 36 all bond to atom 13, which lists them in WSB(13,2) to WSB(13,4)
        ' after its link to atom 12.
        xc(34) = -3.460396
        yc(34) = -4.188946
        zc(34) = 0.001273696
        axb(34) = 0
        nxb(34) = 0
        NSubst(34) = 1
        NSB(34) = 1
        NDB(34) = 0
        NTB(34) = 0
        WSB(34, 1) = 13
        ImgDatIndex(34) = 1
        OldImgDatIndex(34) = 0
        NewImgDatIndex(34) = 0
        AtomBlink(34) = 0
        Sy(34) = "H"
        RadOrig(34) = 100
        Rad(34) = 13

        xc(35) = -2.639382
        yc(35) = -4.490374
        zc(35) = -1.572982
        axb(35) = 0
        nxb(35) = 0
        NSubst(35) = 1
        NSB(35) = 1
        NDB(35) = 0
        NTB(35) = 0
        WSB(35, 1) = 13
        ImgDatIndex(35) = 1
        OldImgDatIndex(35) = 0
        NewImgDatIndex(35) = 0
        AtomBlink(35) = 0
        Sy(35) = "H"
        RadOrig(35) = 100
        Rad(35) = 13

        xc(36) = -4.132233
        yc(36) = -3.482125
        zc(36) = -1.525475
        axb(36) = 0
        nxb(36) = 0
        NSubst(36) = 1
        NSB(36) = 1
        NDB(36) = 0
        NTB(36) = 0
        WSB(36, 1) = 13
        ImgDatIndex(36) = 1
        OldImgDatIndex(36) = 0
        NewImgDatIndex(36) = 0
        AtomBlink(36) = 0
        Sy(36) = "H"
        RadOrig(36) = 100
        Rad(36) = 13

        xc(37) = 2.053621
        yc(37) = -4.045165
        zc(37) = -1.995371
        axb(37) = 0
        nxb(37) = 0
        NSubst(37) = 1
        NSB(37) = 1
        NDB(37) = 0
        NTB(37) = 0
        WSB(37, 1) = 14
        ImgDatIndex(37) = 1
        OldImgDatIndex(37) = 0
        NewImgDatIndex(37) = 0
        AtomBlink(37) = 0
        Sy(37) = "H"
        RadOrig(37) = 100
        Rad(37) = 13

        xc(38) = 2.697477
        yc(38) = -3.452864
        zc(38) = -0.4230641
        axb(38) = 0
        nxb(38) = 0
        NSubst(38) = 1
        NSB(38) = 1
        NDB(38) = 0
        NTB(38) = 0
        WSB(38, 1) = 14
        ImgDatIndex(38) = 1
        OldImgDatIndex(38) = 0
        NewImgDatIndex(38) = 0
        AtomBlink(38) = 0
        Sy(38) = "H"
        RadOrig(38) = 100
        Rad(38) = 13

        xc(39) = 3.261013
        yc(39) = -2.706163
        zc(39) = -1.963991
        axb(39) = 0
        nxb(39) = 0
        NSubst(39) = 1
        NSB(39) = 1
        NDB(39) = 0
        NTB(39) = 0
        WSB(39, 1) = 14
        ImgDatIndex(39) = 1
        OldImgDatIndex(39) = 0
        NewImgDatIndex(39) = 0
        AtomBlink(39) = 0
        Sy(39) = "H"
        RadOrig(39) = 100
        Rad(39) = 13

        xc(40) = 2.939404
        yc(40) = 2.700024
        zc(40) = 0.9133691
        axb(40) = 0
        nxb(40) = 0
        NSubst(40) = 1
        NSB(40) = 1
        NDB(40) = 0
        NTB(40) = 0
        WSB(40, 1) = 19
        ImgDatIndex(40) = 1
        OldImgDatIndex(40) = 0
        NewImgDatIndex(40) = 0
        AtomBlink(40) = 0
        Sy(40) = "H"
        RadOrig(40) = 100
        Rad(40) = 13

        xc(41) = 2.870544
        yc(41) = 4.494265
        zc(41) = 1.440585
        axb(41) = 0
        nxb(41) = 0
        NSubst(41) = 1
        NSB(41) = 1
        NDB(41) = 0
        NTB(41) = 0
        WSB(41, 1) = 19
        ImgDatIndex(41) = 1
        OldImgDatIndex(41) = 0
        NewImgDatIndex(41) = 0
        AtomBlink(41) = 0
        Sy(41) = "H"
        RadOrig(41) = 100
        Rad(41) = 13

        xc(42) = 0.898886
        yc(42) = 5.833057
        zc(42) = 1.150468
        axb(42) = 0
        nxb(42) = 0
        NSubst(42) = 1
        NSB(42) = 1
        NDB(42) = 0
        NTB(42) = 0
        WSB(42, 1) = 20
        ImgDatIndex(42) = 1
        OldImgDatIndex(42) = 0
        NewImgDatIndex(42) = 0
        AtomBlink(42) = 0
        Sy(42) = "H"
        RadOrig(42) = 100
        Rad(42) = 13

        xc(43) = -0.6142969
        yc(43) = 4.868136
        zc(43) = 1.216672
        axb(43) = 0
        nxb(43) = 0
        NSubst(43) = 1
        NSB(43) = 1
        NDB(43) = 0
        NTB(43) = 0
        WSB(43, 1) = 20
        ImgDatIndex(43) = 1
        OldImgDatIndex(43) = 0
        NewImgDatIndex(43) = 0
        AtomBlink(43) = 0
        Sy(43) = "H"
        RadOrig(43) = 100
        Rad(43) = 13

        xc(44) = 0.05213389
        yc(44) = 5.399124
        zc(44) = -0.3771063
        axb(44) = 0
        nxb(44) = 0
        NSubst(44) = 1
        NSB(44) = 1
        NDB(44) = 0
        NTB(44) = 0
        WSB(44, 1) = 20
        ImgDatIndex(44) = 1
        OldImgDatIndex(44) = 0
        NewImgDatIndex(44) = 0
        AtomBlink(44) = 0
        Sy(44) = "H"
        RadOrig(44) = 100
        Rad(44) = 13

        xc(45) = 0.268586
        yc(45) = 0.9835769
        zc(45) = 3.905841
        axb(45) = 0
        nxb(45) = 0
        NSubst(45) = 1
        NSB(45) = 1
        NDB(45) = 0
        NTB(45) = 0
        WSB(45, 1) = 24
        ImgDatIndex(45) = 1
        OldImgDatIndex(45) = 0
        NewImgDatIndex(45) = 0
        AtomBlink(45) = 0
        Sy(45) = "H"
        RadOrig(45) = 100
        Rad(45) = 13

        xc(46) = 1.315102
        yc(46) = 1.41222
        zc(46) = 2.509772
        axb(46) = 0
        nxb(46) = 0
        NSubst(46) = 1
        NSB(46) = 1
        NDB(46) = 0
        NTB(46) = 0
        WSB(46, 1) = 24
        ImgDatIndex(46) = 1
        OldImgDatIndex(46) = 0
        NewImgDatIndex(46) = 0
        AtomBlink(46) = 0
        Sy(46) = "H"
        RadOrig(46) = 100
        Rad(46) = 13

        xc(47) = 1.094413
        yc(47) = -0.3109649
        zc(47) = 2.994143
        axb(47) = 0
        nxb(47) = 0
        NSubst(47) = 1
        NSB(47) = 1
        NDB(47) = 0
        NTB(47) = 0
        WSB(47, 1) = 24
        ImgDatIndex(47) = 1
        OldImgDatIndex(47) = 0
        NewImgDatIndex(47) = 0
        AtomBlink(47) = 0
        Sy(47) = "H"
        RadOrig(47) = 100
        Rad(47) = 13

        ' Entries 1 to 13 repeat the named Col/Rad pairs below in this order: Carbon, Hydrogen,
        ' Oxygen, ElecPair, Nitrogen, Sulfur, Fluorine, Chlorine, Bromine, Iodine, Phosphorus,
        ' Copper and Other. Entries 14 and 15 have no named counterpart. Entries 16 to 20 are
        ' zeroed, which clears anything a previous load left there.
        ColNE(1) = 65535
        RadNE(1) = 170
        ColNE(2) = 65280
        RadNE(2) = 100
        ColNE(3) = 16711935
        RadNE(3) = 140
        ColNE(4) = 215
        RadNE(4) = 40
        ColNE(5) = 16288635
        RadNE(5) = 160
        ColNE(6) = 65535
        RadNE(6) = 185
        ColNE(7) = 11008000
        RadNE(7) = 140
        ColNE(8) = 3145645
        RadNE(8) = 180
        ColNE(9) = 3887835
        RadNE(9) = 195
        ColNE(10) = 14053594
        RadNE(10) = 215
        ColNE(11) = 44799
        RadNE(11) = 190
        ColNE(12) = 9604607
        RadNE(12) = 140
        ColNE(13) = 9551314
        RadNE(13) = 120
        ColNE(14) = 16776960
        RadNE(14) = 170
        ColNE(15) = 255
        RadNE(15) = 170
        ColNE(16) = 0
        RadNE(16) = 0
        ColNE(17) = 0
        RadNE(17) = 0
        ColNE(18) = 0
        RadNE(18) = 0
        ColNE(19) = 0
        RadNE(19) = 0
        ColNE(20) = 0
        RadNE(20) = 0
        ' These named values copy ColNE and RadNE 1 to 13 with nothing linking the two. Changing
        ' an element's colour or radius means editing both places, or the two sets will disagree.
        ColCarbon = 65535
        RadCarbon = 170
        ColHydrogen = 65280
        RadHydrogen = 100
        ColOxygen = 16711935
        RadOxygen = 140
        ColElecPair = 215
        RadElecPair = 40
        ColNitrogen = 16288635
        RadNitrogen = 160
        ColSulfur = 65535
        RadSulfur = 185
        ColFluorine = 11008000
        RadFluorine = 140
        ColChlorine = 3145645
        RadChlorine = 180
        ColBromine = 3887835
        RadBromine = 195
        ColIodine = 14053594
        RadIodine = 215
        ColPhosphorus = 44799
        RadPhosphorus = 190
        ColCopper = 9604607
        RadCopper = 140
        ColOther = 9551314
        RadOther = 120

        ' This is the count for the AtomBlink list filled above (atoms 21 and 16). If more atoms
        ' are added to that list, this count must change with it.
        NAtomBlink = 2
    End Sub
End Class
