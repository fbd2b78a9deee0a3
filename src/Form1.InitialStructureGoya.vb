Option Strict Off

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the current molecule with a fixed 47-atom structure and resets the per-element
    ''' colour and radius tables. Atoms are numbered from 1, so slot 0 of every per-atom array is
    ''' left at its default and never filled here.
    ''' </summary>
    Sub CarregarEstruturaInicialGoya()

        ' NAtom must equal the highest atom number written below. Every per-atom array is sized
        ' from it, so adding an atom 48 without raising this value would throw
        ' IndexOutOfRangeException.
        NAtom = 47
        ' MultXYZ is only stored here; nothing in this method multiplies xc, yc or zc by it, so
        ' the coordinates below are written exactly as listed.
        MultXYZ = 58.84542
        ' DispAdd is not re-dimensioned in this method, so it must already exist with an upper
        ' bound of at least 3.
        DispAdd(1) = 440.5
        ' Only indices 1 to 3 are written, all with the same value, so DispAdd(0) keeps whatever
        ' it held before this method ran.
        DispAdd(2) = 440.5
        DispAdd(3) = 440.5
        ' The Rad values below are literal numbers and are not computed from AtSizMult. Changing
        ' this factor therefore leaves every Rad(i) at its old value unless each one is recomputed
        ' by hand. For example, 0.14 would need 170 × 0.14 = 23.8 → 24 for every carbon and 100 ×
        ' 0.14 = 14 for every hydrogen.
        AtSizMult = 0.13
        ' 13 equals the number of filled ColNE/RadNE slots (1 to 13), which ImgDatIndex values 0
        ' to 12 reach with an offset of one.
        ImgDatIndexMax = 13

        ' ReDim without Preserve discards whatever the previous molecule left behind. Arrays not
        ' assigned below (xd, yd, zd, xds, yds, zds, Typ1, Typ2, QSubst, WTB, NPB, WPB,
        ' OldImgDatIndex, NewImgDatIndex, AtomBlink, RadHR) therefore start out as zeros or
        ' Nothing.
        ReDim xc(NAtom)
        ' Each ReDim(NAtom) gives indices 0 to 47, one more than the atom count. Atom numbers are
        ' therefore used directly as array indices, with no subtraction of one.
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
        ' After this ReDim every axb and nxb entry is already 0, so the explicit zero assignments
        ' in the atom blocks below only restate that value.
        ReDim axb(NAtom)
        ReDim nxb(NAtom)
        ReDim NSubst(NAtom)
        ' The second dimension allows bond slots 1 to 4 of each kind per atom, so a fifth bond of
        ' one kind would overflow.
        ReDim QSubst(NAtom, 4)
        ' NSB and NDB are the fill counts for the WSB and WDB rows. A count that disagrees with
        ' the number of partners actually written would leave a row either partly ignored or read
        ' into its zero slots.
        ReDim NSB(NAtom)
        ReDim NDB(NAtom)
        ReDim NTB(NAtom)
        ReDim NPB(NAtom)
        ' WSB and WDB are indexed (atom, slot). Only the first NSB(i) or NDB(i) slots of row i
        ' hold partner numbers, and the rest stay 0. For example, NSB(13) = 4 goes with WSB(13, 1
        ' to 4) = 12, 34, 35, 36.
        ReDim WSB(NAtom, 4)
        ReDim WDB(NAtom, 4)
        ReDim WTB(NAtom, 4)
        ReDim WPB(NAtom, 4)

        ' ImgDatIndex(0) is never set and reads 0, which is also carbon's slot. The value alone
        ' therefore cannot tell index 0 apart from a carbon atom.
        ReDim ImgDatIndex(NAtom)
        ReDim OldImgDatIndex(NAtom)
        ReDim NewImgDatIndex(NAtom)
        ReDim AtomBlink(NAtom)
        ' Sy is re-created here, so Sy(0) stays Nothing while atoms 1 to 47 each get a one- or
        ' two-letter symbol below, with "Cu" for atom 26.
        ReDim Sy(NAtom)
        ReDim RadOrig(NAtom)
        ReDim Rad(NAtom)
        ReDim RadHR(NAtom)

        ReDim Sy(NAtom)
        ReDim Rad(NAtom)
        ReDim RadOrig(NAtom)

        ' Every atom block keeps two rules. NSubst = NSB + NDB + NTB, and each bond is listed on
        ' both of its atoms, so atom 1 naming 2 in WSB requires atom 2 to name 1. For example,
        ' atom 2 has NSB 2 + NDB 1 = NSubst 3.
        xc(1) = -0.8363624
        yc(1) = -1.4555
        zc(1) = 2.239647
        axb(1) = 0
        nxb(1) = 0
        NSubst(1) = 4
        NSB(1) = 4
        NDB(1) = 0
        NTB(1) = 0
        WSB(1, 1) = 2
        WSB(1, 2) = 6
        WSB(1, 3) = 7
        WSB(1, 4) = 14
        ' ImgDatIndex is the element's zero-based slot in ColNE/RadNE. C uses 0 (ColNE(1) =
        ' ColCarbon), H uses 1, O uses 2, and Cu uses 11 (ColNE(12) = ColCopper).
        ImgDatIndex(1) = 0
        Sy(1) = "C"
        ' RadOrig repeats the element's RadNE value, and Rad equals RadOrig × AtSizMult rounded to
        ' a whole number: 170 × 0.13 = 22.1 → 22, 140 × 0.13 = 18.2 → 18, 100 × 0.13 = 13.
        RadOrig(1) = 170
        Rad(1) = 22


        ' Atoms 1, 2, 4, 5 and 6 close a five-member cycle through the single bonds 1-2, 2-4, 5-6
        ' and 6-1 plus the double bond 4=5. Removing any of these atoms means editing the bond
        ' rows of both of its neighbours.
        xc(2) = -1.945452
        yc(2) = -2.2315
        zc(2) = 1.531234
        ' Each double bond is entered here only once, on its lower-numbered atom. axb names the
        ' higher-numbered partner and nxb is 1 (2 → 3, 4 → 5, 11 → 12, 16 → 17, 18 → 19, 21 → 22).
        ' The partner and atoms without a double bond keep 0 in both.
        axb(2) = 3
        nxb(2) = 1
        NSubst(2) = 3
        NSB(2) = 2
        NDB(2) = 1
        NTB(2) = 0
        WSB(2, 1) = 1
        WSB(2, 2) = 4
        ' The 2=3 double bond appears in WDB on both atoms, WDB(2, 1) = 3 and WDB(3, 1) = 2, even
        ' though axb and nxb record it only on atom 2.
        WDB(2, 1) = 3
        ImgDatIndex(2) = 0
        Sy(2) = "C"
        RadOrig(2) = 170
        Rad(2) = 22


        xc(3) = -1.998822
        yc(3) = -3.4255
        zc(3) = 1.365545
        axb(3) = 0
        nxb(3) = 0
        ' Oxygen 3 is held only by its double bond, so NSB(3) is 0 and row 3 of WSB keeps the
        ' zeros left by the ReDim.
        NSubst(3) = 1
        NSB(3) = 0
        NDB(3) = 1
        NTB(3) = 0
        WDB(3, 1) = 2
        ImgDatIndex(3) = 2
        Sy(3) = "O"
        RadOrig(3) = 140
        Rad(3) = 18


        xc(4) = -2.898643
        yc(4) = -1.1975
        zc(4) = 1.059351
        axb(4) = 5
        nxb(4) = 1
        NSubst(4) = 3
        NSB(4) = 2
        NDB(4) = 1
        NTB(4) = 0
        WSB(4, 1) = 2
        WSB(4, 2) = 27
        WDB(4, 1) = 5
        ImgDatIndex(4) = 0
        Sy(4) = "C"
        RadOrig(4) = 170
        Rad(4) = 22


        xc(5) = -2.478921
        yc(5) = -0.03450025
        zc(5) = 1.570565
        axb(5) = 0
        nxb(5) = 0
        NSubst(5) = 3
        NSB(5) = 2
        NDB(5) = 1
        NTB(5) = 0
        WSB(5, 1) = 6
        WSB(5, 2) = 12
        WDB(5, 1) = 4
        ImgDatIndex(5) = 0
        Sy(5) = "C"
        RadOrig(5) = 170
        Rad(5) = 22


        xc(6) = -1.4086
        yc(6) = -0.1775001
        zc(6) = 2.388185
        axb(6) = 0
        nxb(6) = 0
        ' Oxygen 6 lists 5 before 1, and atom 12 likewise lists 13 before 5. Partners within a row
        ' follow no numeric order, so a scan of a row cannot assume sorted partner numbers.
        NSubst(6) = 2
        NSB(6) = 2
        NDB(6) = 0
        NTB(6) = 0
        WSB(6, 1) = 5
        WSB(6, 2) = 1
        ImgDatIndex(6) = 2
        Sy(6) = "O"
        RadOrig(6) = 140
        Rad(6) = 18


        xc(7) = 0.4092194
        yc(7) = -1.3065
        zc(7) = 1.341335
        axb(7) = 0
        nxb(7) = 0
        ' Carbon 7 takes hydrogens 28 and 29 in slots 3 and 4. Both hydrogen rows point back, with
        ' WSB(28, 1) = 7 and WSB(29, 1) = 7.
        NSubst(7) = 4
        NSB(7) = 4
        NDB(7) = 0
        NTB(7) = 0
        WSB(7, 1) = 1
        WSB(7, 2) = 8
        WSB(7, 3) = 28
        WSB(7, 4) = 29
        ImgDatIndex(7) = 0
        Sy(7) = "C"
        RadOrig(7) = 170
        Rad(7) = 22


        xc(8) = 0.1666872
        yc(8) = -0.5774997
        zc(8) = 0.0003811753
        axb(8) = 0
        nxb(8) = 0
        ' Atom 8 links carbons 7 and 9 to oxygen 15. Oxygen 15 leads into the branch 15-16, 16=17,
        ' 16-18, 18=19 and 18-20, which ends in carbon 20 carrying hydrogens 42, 43 and 44.
        NSubst(8) = 4
        NSB(8) = 4
        NDB(8) = 0
        NTB(8) = 0
        WSB(8, 1) = 7
        WSB(8, 2) = 9
        WSB(8, 3) = 15
        WSB(8, 4) = 30
        ImgDatIndex(8) = 0
        Sy(8) = "C"
        RadOrig(8) = 170
        Rad(8) = 22


        xc(9) = -0.06514571
        yc(9) = 0.9494998
        zc(9) = 0.1365805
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
        Sy(9) = "C"
        RadOrig(9) = 170
        Rad(9) = 22


        ' Atoms 9, 10, 23, 22 and 21 form a second five-member cycle through 9-10, 10-23, 23-22,
        ' 22=21 and 21-9.
        xc(10) = -1.318924
        yc(10) = 1.4425
        zc(10) = -0.6478968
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
        Sy(10) = "C"
        RadOrig(10) = 170
        Rad(10) = 22


        ' The bonds 1-7, 7-8, 8-9, 9-10, 10-11, 11=12, 12-5, 5-6 and 6-1 close a larger
        ' nine-member cycle as well. A walk over the bond rows starting from atom 1 can therefore
        ' come back to atom 1 by more than one route.
        xc(11) = -2.483653
        yc(11) = 1.941499
        zc(11) = 0.1761663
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
        Sy(11) = "C"
        RadOrig(11) = 170
        Rad(11) = 22


        xc(12) = -3.055144
        yc(12) = 1.2785
        zc(12) = 1.198577
        axb(12) = 0
        nxb(12) = 0
        NSubst(12) = 3
        NSB(12) = 2
        NDB(12) = 1
        NTB(12) = 0
        WSB(12, 1) = 13
        WSB(12, 2) = 5
        WDB(12, 1) = 11
        ImgDatIndex(12) = 0
        Sy(12) = "C"
        RadOrig(12) = 170
        Rad(12) = 22


        ' Carbon 13 hangs off atom 12 and fills its other three single-bond slots with hydrogens
        ' 34, 35 and 36, each of which names 13 in its only WSB slot.
        xc(13) = -4.22649
        yc(13) = 1.8405
        zc(13) = 1.956027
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
        Sy(13) = "C"
        RadOrig(13) = 170
        Rad(13) = 22


        ' Carbon 14 is the second of atom 1's carbon partners and, like carbon 13, carries three
        ' hydrogens, here 37, 38 and 39.
        xc(14) = -0.5232935
        yc(14) = -2.0485
        zc(14) = 3.615032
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
        Sy(14) = "C"
        RadOrig(14) = 170
        Rad(14) = 22


        xc(15) = 1.286431
        yc(15) = -0.8175002
        zc(15) = -0.8279065
        axb(15) = 0
        nxb(15) = 0
        NSubst(15) = 2
        NSB(15) = 2
        NDB(15) = 0
        NTB(15) = 0
        WSB(15, 1) = 8
        WSB(15, 2) = 16
        ImgDatIndex(15) = 2
        Sy(15) = "O"
        RadOrig(15) = 140
        Rad(15) = 18


        xc(16) = 1.231714
        yc(16) = -0.7415
        zc(16) = -2.171721
        axb(16) = 17
        nxb(16) = 1
        NSubst(16) = 3
        NSB(16) = 2
        NDB(16) = 1
        NTB(16) = 0
        WSB(16, 1) = 15
        WSB(16, 2) = 18
        WDB(16, 1) = 17
        ImgDatIndex(16) = 0
        Sy(16) = "C"
        RadOrig(16) = 170
        Rad(16) = 22


        ' Like oxygen 3, oxygen 17 gets its NSubst of 1 from a double bond alone, so its WSB row
        ' stays empty.
        xc(17) = 0.1950845
        yc(17) = -0.5265
        zc(17) = -2.759396
        axb(17) = 0
        nxb(17) = 0
        NSubst(17) = 1
        NSB(17) = 0
        NDB(17) = 1
        NTB(17) = 0
        WDB(17, 1) = 16
        ImgDatIndex(17) = 2
        Sy(17) = "O"
        RadOrig(17) = 140
        Rad(17) = 18


        xc(18) = 2.534753
        yc(18) = -0.8915
        zc(18) = -2.871841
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
        Sy(18) = "C"
        RadOrig(18) = 170
        Rad(18) = 22


        ' Carbon 19 has no single bond back to 18. Its two single-bond slots hold hydrogens 40 and
        ' 41, and atom 18 appears only in WDB(19, 1).
        xc(19) = 3.626265
        yc(19) = -1.3065
        zc(19) = -2.207066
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
        Sy(19) = "C"
        RadOrig(19) = 170
        Rad(19) = 22


        xc(20) = 2.582748
        yc(20) = -0.5495002
        zc(20) = -4.339019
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
        Sy(20) = "C"
        RadOrig(20) = 170
        Rad(20) = 22


        ' Carbon 21 carries carbon 24, which holds the last three hydrogens, 45, 46 and 47.
        xc(21) = 1.031589
        yc(21) = 1.7975
        zc(21) = -0.466084
        axb(21) = 22
        nxb(21) = 1
        NSubst(21) = 3
        NSB(21) = 2
        NDB(21) = 1
        NTB(21) = 0
        WSB(21, 1) = 9
        WSB(21, 2) = 24
        WDB(21, 1) = 22
        ImgDatIndex(21) = 0
        Sy(21) = "C"
        RadOrig(21) = 170
        Rad(21) = 22


        xc(22) = 0.5182101
        yc(22) = 2.5795
        zc(22) = -1.421519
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
        Sy(22) = "C"
        RadOrig(22) = 170
        Rad(22) = 22


        xc(23) = -0.8247533
        yc(23) = 2.451499
        zc(23) = -1.508201
        axb(23) = 0
        nxb(23) = 0
        NSubst(23) = 2
        NSB(23) = 2
        NDB(23) = 0
        NTB(23) = 0
        WSB(23, 1) = 22
        WSB(23, 2) = 10
        ImgDatIndex(23) = 2
        Sy(23) = "O"
        RadOrig(23) = 140
        Rad(23) = 18


        xc(24) = 2.458097
        yc(24) = 1.7515
        zc(24) = -0.002683785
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
        Sy(24) = "C"
        RadOrig(24) = 170
        Rad(24) = 22


        ' Oxygen 25 is the only atom bonded to the copper atom 26, so it is copper's sole link to
        ' the rest of the structure.
        xc(25) = 1.196819
        yc(25) = 3.4255
        zc(25) = -2.228318
        axb(25) = 0
        nxb(25) = 0
        NSubst(25) = 2
        NSB(25) = 2
        NDB(25) = 0
        NTB(25) = 0
        WSB(25, 1) = 22
        WSB(25, 2) = 26
        ImgDatIndex(25) = 2
        Sy(25) = "O"
        RadOrig(25) = 140
        Rad(25) = 18


        ' Apart from Sy, ImgDatIndex and the two radius fields, copper's entries match those of a
        ' terminal hydrogen: NSubst 1, NSB 1 and a single partner in WSB.
        xc(26) = 2.970265
        yc(26) = 2.8805
        zc(26) = -3.008033
        axb(26) = 0
        nxb(26) = 0
        NSubst(26) = 1
        NSB(26) = 1
        NDB(26) = 0
        NTB(26) = 0
        WSB(26, 1) = 25
        ' Cu's RadOrig of 140 comes from RadCopper and only coincides with the oxygen value. Its
        ' Rad of 18 follows from 140 × 0.13.
        ImgDatIndex(26) = 11
        Sy(26) = "Cu"
        RadOrig(26) = 140
        Rad(26) = 18


        ' Atoms 1 to 26 are the heavy atoms. Atoms 27 to 47 are hydrogens, each with exactly one
        ' single bond back to a heavy atom and no double bonds.
        xc(27) = -3.744622
        yc(27) = -1.3335
        zc(27) = 0.3659718
        axb(27) = 0
        nxb(27) = 0
        NSubst(27) = 1
        NSB(27) = 1
        NDB(27) = 0
        NTB(27) = 0
        WSB(27, 1) = 4
        ImgDatIndex(27) = 1
        Sy(27) = "H"
        RadOrig(27) = 100
        Rad(27) = 13


        ' Every hydrogen has ImgDatIndex 1, which the offset maps to ColNE(2) and RadNE(2) = 100.
        ' That matches RadOrig 100 and gives Rad 100 × 0.13 = 13.
        xc(28) = 1.209957
        yc(28) = -0.7655001
        zc(28) = 1.897974
        axb(28) = 0
        nxb(28) = 0
        NSubst(28) = 1
        NSB(28) = 1
        NDB(28) = 0
        NTB(28) = 0
        WSB(28, 1) = 7
        ImgDatIndex(28) = 1
        Sy(28) = "H"
        RadOrig(28) = 100
        Rad(28) = 13


        xc(29) = 0.8029517
        yc(29) = -2.3305
        zc(29) = 1.135077
        axb(29) = 0
        nxb(29) = 0
        NSubst(29) = 1
        NSB(29) = 1
        NDB(29) = 0
        NTB(29) = 0
        WSB(29, 1) = 7
        ImgDatIndex(29) = 1
        Sy(29) = "H"
        RadOrig(29) = 100
        Rad(29) = 13


        xc(30) = -0.6931644
        yc(30) = -1.0905
        zc(30) = -0.4865223
        axb(30) = 0
        nxb(30) = 0
        NSubst(30) = 1
        NSB(30) = 1
        NDB(30) = 0
        NTB(30) = 0
        WSB(30, 1) = 8
        ImgDatIndex(30) = 1
        Sy(30) = "H"
        RadOrig(30) = 100
        Rad(30) = 13


        xc(31) = -0.1026985
        yc(31) = 1.2895
        zc(31) = 1.195876
        axb(31) = 0
        nxb(31) = 0
        NSubst(31) = 1
        NSB(31) = 1
        NDB(31) = 0
        NTB(31) = 0
        WSB(31, 1) = 9
        ImgDatIndex(31) = 1
        Sy(31) = "H"
        RadOrig(31) = 100
        Rad(31) = 13


        xc(32) = -1.71621
        yc(32) = 0.6715001
        zc(32) = -1.347401
        axb(32) = 0
        nxb(32) = 0
        NSubst(32) = 1
        NSB(32) = 1
        NDB(32) = 0
        NTB(32) = 0
        WSB(32, 1) = 10
        ImgDatIndex(32) = 1
        Sy(32) = "H"
        RadOrig(32) = 100
        Rad(32) = 13


        xc(33) = -2.900146
        yc(33) = 2.921499
        zc(33) = -0.1102338
        axb(33) = 0
        nxb(33) = 0
        NSubst(33) = 1
        NSB(33) = 1
        NDB(33) = 0
        NTB(33) = 0
        WSB(33, 1) = 11
        ImgDatIndex(33) = 1
        Sy(33) = "H"
        RadOrig(33) = 100
        Rad(33) = 13


        xc(34) = -3.972373
        yc(34) = 2.8345
        zc(34) = 2.389035
        axb(34) = 0
        nxb(34) = 0
        NSubst(34) = 1
        NSB(34) = 1
        NDB(34) = 0
        NTB(34) = 0
        WSB(34, 1) = 13
        ImgDatIndex(34) = 1
        Sy(34) = "H"
        RadOrig(34) = 100
        Rad(34) = 13


        xc(35) = -4.520881
        yc(35) = 1.1675
        zc(35) = 2.793321
        axb(35) = 0
        nxb(35) = 0
        NSubst(35) = 1
        NSB(35) = 1
        NDB(35) = 0
        NTB(35) = 0
        WSB(35, 1) = 13
        ImgDatIndex(35) = 1
        Sy(35) = "H"
        RadOrig(35) = 100
        Rad(35) = 13


        xc(36) = -5.105009
        yc(36) = 1.9555
        zc(36) = 1.281598
        axb(36) = 0
        nxb(36) = 0
        NSubst(36) = 1
        NSB(36) = 1
        NDB(36) = 0
        NTB(36) = 0
        WSB(36, 1) = 13
        ImgDatIndex(36) = 1
        Sy(36) = "H"
        RadOrig(36) = 100
        Rad(36) = 13


        xc(37) = -1.442833
        yc(37) = -2.1245
        zc(37) = 4.238756
        axb(37) = 0
        nxb(37) = 0
        NSubst(37) = 1
        NSB(37) = 1
        NDB(37) = 0
        NTB(37) = 0
        WSB(37, 1) = 14
        ImgDatIndex(37) = 1
        Sy(37) = "H"
        RadOrig(37) = 100
        Rad(37) = 13


        xc(38) = 0.2071
        yc(38) = -1.4105
        zc(38) = 4.164752
        axb(38) = 0
        nxb(38) = 0
        NSubst(38) = 1
        NSB(38) = 1
        NDB(38) = 0
        NTB(38) = 0
        WSB(38, 1) = 14
        ImgDatIndex(38) = 1
        Sy(38) = "H"
        RadOrig(38) = 100
        Rad(38) = 13


        xc(39) = -0.08478998
        yc(39) = -3.0685
        zc(39) = 3.520223
        axb(39) = 0
        nxb(39) = 0
        NSubst(39) = 1
        NSB(39) = 1
        NDB(39) = 0
        NTB(39) = 0
        WSB(39, 1) = 14
        ImgDatIndex(39) = 1
        Sy(39) = "H"
        RadOrig(39) = 100
        Rad(39) = 13


        xc(40) = 3.611076
        yc(40) = -1.5605
        zc(40) = -1.135535
        axb(40) = 0
        nxb(40) = 0
        NSubst(40) = 1
        NSB(40) = 1
        NDB(40) = 0
        NTB(40) = 0
        WSB(40, 1) = 19
        ImgDatIndex(40) = 1
        Sy(40) = "H"
        RadOrig(40) = 100
        Rad(40) = 13


        xc(41) = 4.595622
        yc(41) = -1.4125
        zc(41) = -2.720068
        axb(41) = 0
        nxb(41) = 0
        NSubst(41) = 1
        NSB(41) = 1
        NDB(41) = 0
        NTB(41) = 0
        WSB(41, 1) = 19
        ImgDatIndex(41) = 1
        Sy(41) = "H"
        RadOrig(41) = 100
        Rad(41) = 13


        xc(42) = 3.606166
        yc(42) = -0.6445
        zc(42) = -4.768263
        axb(42) = 0
        nxb(42) = 0
        NSubst(42) = 1
        NSB(42) = 1
        NDB(42) = 0
        NTB(42) = 0
        WSB(42, 1) = 20
        ImgDatIndex(42) = 1
        Sy(42) = "H"
        RadOrig(42) = 100
        Rad(42) = 13


        xc(43) = 2.248929
        yc(43) = 0.5005003
        zc(43) = -4.499809
        axb(43) = 0
        nxb(43) = 0
        NSubst(43) = 1
        NSB(43) = 1
        NDB(43) = 0
        NTB(43) = 0
        WSB(43, 1) = 20
        ImgDatIndex(43) = 1
        Sy(43) = "H"
        RadOrig(43) = 100
        Rad(43) = 13


        xc(44) = 1.909128
        yc(44) = -1.2255
        zc(44) = -4.914147
        axb(44) = 0
        nxb(44) = 0
        NSubst(44) = 1
        NSB(44) = 1
        NDB(44) = 0
        NTB(44) = 0
        WSB(44, 1) = 20
        ImgDatIndex(44) = 1
        Sy(44) = "H"
        RadOrig(44) = 100
        Rad(44) = 13


        xc(45) = 3.009566
        yc(45) = 2.6755
        zc(45) = -0.2817767
        axb(45) = 0
        nxb(45) = 0
        NSubst(45) = 1
        NSB(45) = 1
        NDB(45) = 0
        NTB(45) = 0
        WSB(45, 1) = 24
        ImgDatIndex(45) = 1
        Sy(45) = "H"
        RadOrig(45) = 100
        Rad(45) = 13


        xc(46) = 3.010082
        yc(46) = 0.8844998
        zc(46) = -0.4241127
        axb(46) = 0
        nxb(46) = 0
        NSubst(46) = 1
        NSB(46) = 1
        NDB(46) = 0
        NTB(46) = 0
        WSB(46, 1) = 24
        ImgDatIndex(46) = 1
        Sy(46) = "H"
        RadOrig(46) = 100
        Rad(46) = 13


        xc(47) = 2.490766
        yc(47) = 1.681499
        zc(47) = 1.108123
        axb(47) = 0
        nxb(47) = 0
        NSubst(47) = 1
        NSB(47) = 1
        NDB(47) = 0
        NTB(47) = 0
        WSB(47, 1) = 24
        ImgDatIndex(47) = 1
        Sy(47) = "H"
        RadOrig(47) = 100
        Rad(47) = 13


        ' ColNE(k) and RadNE(k) hold the colour and radius for image slot k − 1. They are not
        ' re-dimensioned here, so they must already reach index 20.
        ColNE(1) = 16776960
        ' RadNE(1) = 170 is the value copied into RadOrig for every carbon above, because
        ' ImgDatIndex 0 plus the offset of one gives slot 1.
        RadNE(1) = 170


        ColNE(2) = 16777215
        RadNE(2) = 100


        ColNE(3) = 16711935
        RadNE(3) = 140


        ' Atoms in this structure use only slots 1, 2, 3 and 12, through ImgDatIndex 0, 1, 2 and
        ' 11. The remaining filled slots carry values that no atom here references.
        ColNE(4) = 215
        RadNE(4) = 40


        ' An atom using slot 5 would follow the same radius rule: 160 × 0.13 = 20.8 → 21.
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


        ' RadNE(12) = 140 is reached by ImgDatIndex 11, the index given to atom 26.
        ColNE(12) = 9604607
        RadNE(12) = 140


        ' Slot 13 is the last slot that ImgDatIndexMax allows. An atom using it would get Rad 120
        ' × 0.13 = 15.6 → 16.
        ColNE(13) = 9551314
        RadNE(13) = 120


        ' Writing zeros to slots 14 to 20 overwrites anything an earlier load left beyond the 13
        ' entries in use.
        ColNE(14) = 0
        RadNE(14) = 0


        ColNE(15) = 0
        RadNE(15) = 0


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


        ' The named Col and Rad values repeat ColNE/RadNE slots 1 to 13 in the same order.
        ' Changing an element's colour or radius means updating both places, or the two sets will
        ' disagree.
        ColCarbon = 16776960
        RadCarbon = 170


        ColHydrogen = 16777215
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


        ' ColOther and RadOther close the named set with the values of slot 13, the highest slot
        ' reachable through ImgDatIndex 12.
        ColOther = 9551314
        RadOther = 120

    End Sub

End Class
