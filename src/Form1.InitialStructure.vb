' Loads a fixed 28-atom molecule into the form's shared per-atom arrays, replacing any structure
' already held there. It sizes every per-atom array to NAtom, then sets shared carbon and hydrogen
' properties in two loops. Atoms 1–10 are carbons and 11–28 are hydrogens. Each atom then gets its
' coordinates and its list of single-bond partners. PreencherTabelas and DihAngleCalc run only
' after all of this is in place.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub CarregarEstruturaInicial()
        '-------------------------------------------
        'C10H18

        NAtom = 28
        MultXYZ = 100.7622
        DispAdd(1) = 822.6301
        DispAdd(2) = 362.7836
        DispAdd(3) = 700.403

        AtSizMult = 0.13

        ' ReDim without Preserve discards any earlier contents and zero-fills, so arrays not
        ' assigned here (xd, yd, zd, xds, NPB, WDB and others) start at zero or Nothing; index 0
        ' exists but atoms are numbered from 1.
        ReDim xc(NAtom), xd(NAtom), yc(NAtom), yd(NAtom), zc(NAtom), zd(NAtom)
        ReDim xds(NAtom)
        ReDim yds(NAtom)
        ReDim zds(NAtom)

        ReDim Typ1(NAtom), Typ2(NAtom), axb(NAtom), nxb(NAtom), NSubst(NAtom)
        ReDim QSubst(NAtom, 4)

        ReDim NSB(NAtom), NDB(NAtom), NTB(NAtom), NPB(NAtom)
        ' WSB(i, k) holds the atom index of the k-th single-bond partner of atom i, with slots 1
        ' to 4 used and NSB(i) saying how many are valid.
        ReDim WSB(NAtom, 4)
        ReDim WDB(NAtom, 4)
        ReDim WTB(NAtom, 4)
        ReDim WPB(NAtom, 4)

        ReDim ImgDatIndex(NAtom)
        ReDim OldImgDatIndex(NAtom)
        ReDim NewImgDatIndex(NAtom)

        ReDim AtomBlink(NAtom)
        ReDim Sy(NAtom)
        ReDim RadOrig(NAtom), Rad(NAtom), RadHR(NAtom)

        'CMe
        For J = 1 To 10
            axb(J) = 0
            nxb(J) = 0
            NSubst(J) = 4
            NSB(J) = 4
            NDB(J) = 0
            NTB(J) = 0
            ImgDatIndex(J) = 0
            Sy(J) = "C"
            RadOrig(J) = 170
            Rad(J) = 22
        Next

        xc(1) = -3.71405
        yc(1) = 0.0431
        zc(1) = -4.50495

        ' Bonds are listed from both ends, e.g. atom 1 lists 6 here and atom 6 lists 1 at WSB(6,
        ' 2), so each pair must be entered twice.
        WSB(1, 1) = 2
        WSB(1, 2) = 6
        WSB(1, 3) = 11
        WSB(1, 4) = 12

        xc(2) = -2.24661
        yc(2) = 0.35008
        zc(2) = -4.17521

        WSB(2, 1) = 1
        WSB(2, 2) = 3
        WSB(2, 3) = 13
        WSB(2, 4) = 14

        xc(3) = -1.78969
        yc(3) = -0.43601
        zc(3) = -2.93932

        WSB(3, 1) = 2
        WSB(3, 2) = 4
        WSB(3, 3) = 15
        WSB(3, 4) = 16

        xc(4) = -2.6979
        yc(4) = -0.13822
        zc(4) = -1.73769

        WSB(4, 1) = 3
        WSB(4, 2) = 5
        WSB(4, 3) = 17
        WSB(4, 4) = 18

        xc(5) = -4.16919
        yc(5) = -0.45711
        zc(5) = -2.05954

        WSB(5, 1) = 4
        WSB(5, 2) = 6
        ' Carbons 5 and 6 each have three carbon partners (5: 4, 6, 7; 6: 5, 1, 8), joining the
        ' ring 1–6 to the ring 5–6–8–10–9–7.
        WSB(5, 3) = 7
        WSB(5, 4) = 19

        xc(6) = -4.65942
        yc(6) = 0.29199
        zc(6) = -3.31491

        WSB(6, 1) = 5
        WSB(6, 2) = 1
        WSB(6, 3) = 8
        WSB(6, 4) = 20

        xc(7) = -5.10492
        yc(7) = -0.19449
        zc(7) = -0.8649

        WSB(7, 1) = 5
        WSB(7, 2) = 9
        WSB(7, 3) = 21
        WSB(7, 4) = 22

        xc(8) = -4.88038
        yc(8) = 1.79054
        zc(8) = -3.04035

        WSB(8, 1) = 10
        WSB(8, 2) = 6
        WSB(8, 3) = 23
        WSB(8, 4) = 24

        xc(9) = -5.3314
        yc(9) = 1.30093
        zc(9) = -0.60281

        WSB(9, 1) = 7
        WSB(9, 2) = 10
        WSB(9, 3) = 25
        WSB(9, 4) = 26

        xc(10) = -5.84603
        yc(10) = 2.00363
        zc(10) = -1.86599

        WSB(10, 1) = 9
        WSB(10, 2) = 8
        WSB(10, 3) = 27
        WSB(10, 4) = 28

        'HMe
        For J = 11 To NAtom
            axb(J) = 0
            nxb(J) = 0
            NSubst(J) = 1
            NSB(J) = 1
            NDB(J) = 0
            NTB(J) = 0
            ImgDatIndex(J) = 1
            Sy(J) = "H"
            RadOrig(J) = 100
            Rad(J) = 13
        Next

        xc(11) = -4.04122
        yc(11) = 0.64381
        zc(11) = -5.3868

        ' Only slot 1 is set for a hydrogen; slots 2 to 4 keep the zero left by ReDim, which NSB =
        ' 1 excludes.
        WSB(11, 1) = 1

        xc(12) = -3.78871
        yc(12) = -1.02918
        zc(12) = -4.80651

        WSB(12, 1) = 1

        xc(13) = -2.1138
        yc(13) = 1.44266
        zc(13) = -3.99609

        WSB(13, 1) = 2

        xc(14) = -1.60041
        yc(14) = 0.09005
        zc(14) = -5.04809

        WSB(14, 1) = 2

        xc(15) = -1.81268
        yc(15) = -1.52919
        zc(15) = -3.16326

        WSB(15, 1) = 3

        xc(16) = -0.73222
        yc(16) = -0.17543
        zc(16) = -2.69241

        WSB(16, 1) = 3

        xc(17) = -2.57928
        yc(17) = 0.93139
        zc(17) = -1.45101

        WSB(17, 1) = 4

        xc(18) = -2.36237
        yc(18) = -0.7429
        zc(18) = -0.8614

        WSB(18, 1) = 4

        xc(19) = -4.21201
        yc(19) = -1.55299
        zc(19) = -2.27954

        WSB(19, 1) = 5

        xc(20) = -5.65882
        yc(20) = -0.12708
        zc(20) = -3.59197

        WSB(20, 1) = 6

        xc(21) = -6.09454
        yc(21) = -0.6683
        zc(21) = -1.07096

        WSB(21, 1) = 7

        xc(22) = -4.70299
        yc(22) = -0.68664
        zc(22) = 0.05261

        WSB(22, 1) = 7

        xc(23) = -5.29165
        yc(23) = 2.2859
        zc(23) = -3.95227

        WSB(23, 1) = 8

        xc(24) = -3.915
        yc(24) = 2.29627
        zc(24) = -2.811

        WSB(24, 1) = 8

        xc(25) = -6.0659

        yc(25) = 1.43235
        zc(25) = 0.22806

        WSB(25, 1) = 9

        xc(26) = -4.38231

        yc(26) = 1.77993
        zc(26) = -0.26631

        WSB(26, 1) = 9

        xc(27) = -6.85257
        yc(27) = 1.60154
        zc(27) = -2.13232

        WSB(27, 1) = 10

        xc(28) = -5.97239
        yc(28) = 3.09556
        zc(28) = -1.66896

        WSB(28, 1) = 10

        ' These are called last, once coordinates and bond lists for all 28 atoms are filled.
        PreencherTabelas()
        DihAngleCalc()

    End Sub

End Class
