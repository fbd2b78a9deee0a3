' Loads a saved molecule scene from the file chosen in OpenFileDialog1 into the form's shared
' arrays and settings, in one of two text layouts. OpenMydmx reads one value per line, passing
' each line through SoPonto and converting it with Val. OpenMydmx2 reads delimited fields with
' Input and also restores per-atom ImgDatIndex history, AtomBlink flags and NAtomBlink. Both read
' a header holding the atom count, size every per-atom array from it, fill atoms 1 to NAtom in
' file order, and finish with element colors and radii. Both use file number 1, which must not
' already be open.
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads in strict line order: seven header values, one skipped line, one record per atom, 20
    ''' ColNE/RadNE pairs, then 13 named color/radius pairs. No labels are checked, so one misplaced
    ''' line shifts every later value.
    ''' </summary>
    Public Sub OpenMydmx()
        Dim L As Integer
        Dim b As Integer
        Dim i As Integer
        ' FileOpen sits outside Try, so if opening fails there is nothing for Finally to close,
        ' and the exception reaches the caller.
        FileOpen(1, OpenFileDialog1.FileName, OpenMode.Input)
        Try
            ' The title is set before parsing, so it shows the new file name even if reading then
            ' fails.
            Text = My.Application.Info.Title & " - [" & Me.OpenFileDialog1.SafeFileName & "]"
            Dim StrD As String

            StrD = SoPonto(LineInput(1))
            ' Val yields 0 for text that does not start with a number, so a bad count line gives
            ' NAtom 0 and the atom loop is skipped.
            NAtom = Val(StrD)                                     'Number of atoms

            StrD = SoPonto(LineInput(1))
            MultXYZ = Val(StrD)

            StrD = SoPonto(LineInput(1))
            DispAdd(1) = Val(StrD)

            StrD = SoPonto(LineInput(1))
            DispAdd(2) = Val(StrD)

            StrD = SoPonto(LineInput(1))
            DispAdd(3) = Val(StrD)

            StrD = SoPonto(LineInput(1))
            AtSizMult = Val(StrD)

            StrD = SoPonto(LineInput(1))
            ImgDatIndexMax = Val(StrD)

            ' The line is read only to advance past it, and its content is not used.
            StrD = SoPonto(LineInput(1))             ' "Coordinates:" follows

            ' Each ReDim gives indices 0 to NAtom, and index 0 stays unused because atoms are
            ' numbered from 1. ReDim without Preserve clears old values, so arrays not filled
            ' below, such as xd, Typ1, QSubst, NPB and RadHR, restart at zero or Nothing.
            ReDim xc(NAtom) : ReDim xd(NAtom)             'fractional coordinates
            ReDim yc(NAtom) : ReDim yd(NAtom)
            ReDim zc(NAtom) : ReDim zd(NAtom)
            ReDim xds(NAtom)
            ReDim yds(NAtom) : ReDim zds(NAtom)

            ReDim Typ1(NAtom) : ReDim Typ2(NAtom)

            ReDim axb(NAtom) : ReDim nxb(NAtom)
            ReDim NSubst(NAtom) : ReDim QSubst(NAtom, 4)
            ReDim NSB(NAtom) : ReDim NDB(NAtom) : ReDim NTB(NAtom)
            ReDim NPB(NAtom)
            ' The second dimension runs 0 to 4, so each bond count read below must be at most 4.
            ReDim WSB(NAtom, 4) : ReDim WDB(NAtom, 4) : ReDim WTB(NAtom, 4)
            ReDim WPB(NAtom, 4)

            ReDim ImgDatIndex(NAtom) : ReDim OldImgDatIndex(NAtom) : ReDim NewImgDatIndex(NAtom)
            ReDim AtomBlink(NAtom)
            ReDim Sy(NAtom) : ReDim RadOrig(NAtom) : ReDim Rad(NAtom) : ReDim RadHR(NAtom)

            ReDim Sy(NAtom)
            ReDim Rad(NAtom) : ReDim RadOrig(NAtom)
            ' One atom takes 9 value lines, then NSB+NDB+NTB bond lines, then 4 more lines and a
            ' separator. For example, an atom with NSB=2, NDB=1 and NTB=0 spans 9+3+4+1 = 17
            ' lines.
            For L = 1 To NAtom
                StrD = SoPonto(LineInput(1))
                xc(L) = Val(StrD)

                StrD = SoPonto(LineInput(1))
                yc(L) = Val(StrD)

                StrD = SoPonto(LineInput(1))
                zc(L) = Val(StrD)

                StrD = SoPonto(LineInput(1))
                axb(L) = Val(StrD)

                StrD = SoPonto(LineInput(1))
                nxb(L) = Val(StrD)

                StrD = SoPonto(LineInput(1))
                NSubst(L) = Val(StrD)

                StrD = SoPonto(LineInput(1))
                NSB(L) = Val(StrD)

                StrD = SoPonto(LineInput(1))
                NDB(L) = Val(StrD)

                StrD = SoPonto(LineInput(1))
                NTB(L) = Val(StrD)

                ' A count of 0 makes this loop run no times, so that atom has no lines for this
                ' bond kind.
                For b = 1 To NSB(L)
                    StrD = SoPonto(LineInput(1))
                    WSB(L, b) = Val(StrD)
                Next b

                For b = 1 To NDB(L)
                    StrD = SoPonto(LineInput(1))
                    WDB(L, b) = Val(StrD)
                Next b

                For b = 1 To NTB(L)
                    StrD = SoPonto(LineInput(1))
                    WTB(L, b) = Val(StrD)
                Next b

                StrD = SoPonto(LineInput(1))
                ImgDatIndex(L) = Val(StrD)

                StrD = SoPonto(LineInput(1))
                ' The symbol is kept as text, and Val is not applied.
                Sy(L) = StrD

                StrD = SoPonto(LineInput(1))
                RadOrig(L) = Val(StrD)

                StrD = SoPonto(LineInput(1))
                Rad(L) = Val(StrD)

                ' This line is consumed raw, without SoPonto, to step over the line that ends each
                ' atom record.
                StrD = LineInput(1)
            Next L

            '  Ler cores em todos os casos
            For i = 1 To 16 + 4
                ' Twenty ColNE/RadNE pairs are read whatever NAtom is, filling indices 1 to 20.
                StrD = SoPonto(LineInput(1))
                ColNE(i) = Val(StrD)

                StrD = SoPonto(LineInput(1))
                RadNE(i) = Val(StrD)
            Next i

            ' The named elements follow in a fixed order, color then radius for each, so swapping
            ' two in the file swaps their settings.
            StrD = SoPonto(LineInput(1))
            ColCarbon = Val(StrD)

            StrD = SoPonto(LineInput(1))
            RadCarbon = Val(StrD)

            StrD = SoPonto(LineInput(1))
            ColHydrogen = Val(StrD)

            StrD = SoPonto(LineInput(1))
            RadHydrogen = Val(StrD)

            StrD = SoPonto(LineInput(1))
            ColOxygen = Val(StrD)

            StrD = SoPonto(LineInput(1))
            RadOxygen = Val(StrD)

            StrD = SoPonto(LineInput(1))
            ColElecPair = Val(StrD)

            StrD = SoPonto(LineInput(1))
            RadElecPair = Val(StrD)

            StrD = SoPonto(LineInput(1))
            ColNitrogen = Val(StrD)

            StrD = SoPonto(LineInput(1))
            RadNitrogen = Val(StrD)

            StrD = SoPonto(LineInput(1))
            ColSulfur = Val(StrD)

            StrD = SoPonto(LineInput(1))
            RadSulfur = Val(StrD)

            StrD = SoPonto(LineInput(1))
            ColFluorine = Val(StrD)

            StrD = SoPonto(LineInput(1))
            RadFluorine = Val(StrD)

            StrD = SoPonto(LineInput(1))
            ColChlorine = Val(StrD)

            StrD = SoPonto(LineInput(1))
            RadChlorine = Val(StrD)

            StrD = SoPonto(LineInput(1))
            ColBromine = Val(StrD)

            StrD = SoPonto(LineInput(1))
            RadBromine = Val(StrD)

            StrD = SoPonto(LineInput(1))
            ColIodine = Val(StrD)

            StrD = SoPonto(LineInput(1))
            RadIodine = Val(StrD)

            StrD = SoPonto(LineInput(1))
            ColPhosphorus = Val(StrD)

            StrD = SoPonto(LineInput(1))
            RadPhosphorus = Val(StrD)

            StrD = SoPonto(LineInput(1))
            ColCopper = Val(StrD)

            StrD = SoPonto(LineInput(1))
            RadCopper = Val(StrD)

            StrD = SoPonto(LineInput(1))
            ColOther = Val(StrD)

            StrD = SoPonto(LineInput(1))
            RadOther = Val(StrD)

        Finally
            ' Runs on success or error, so file number 1 is released even when a LineInput past
            ' the end of the file throws.
            FileClose(1)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the same data as OpenMydmx, but with Input, which takes the next delimited field and
    ''' converts it to the target's type. Per atom it also reads OldImgDatIndex, NewImgDatIndex and
    ''' AtomBlink, and it reads NAtomBlink at the end, so files for the two readers do not line up.
    ''' </summary>
    Public Sub OpenMydmx2()
        Dim StrD As String
        Dim b As Integer
        Dim i As Integer
        FileOpen(1, OpenFileDialog1.FileName, OpenMode.Input)
        Try
            Text = My.Application.Info.Title & " - [" & Me.OpenFileDialog1.SafeFileName & "]"
            Dim L As Integer
            Input(1, NAtom)                                     'Number of atoms
            Input(1, MultXYZ)
            Input(1, DispAdd(1))
            Input(1, DispAdd(2))
            Input(1, DispAdd(3))
            Input(1, AtSizMult)
            ' One more line is read and discarded before the atom records begin.
            Input(1, ImgDatIndexMax) : StrD = LineInput(1)

            ReDim xc(NAtom) : ReDim xd(NAtom)             'fractional coordinates
            ReDim yc(NAtom) : ReDim yd(NAtom)
            ReDim zc(NAtom) : ReDim zd(NAtom)
            ReDim xds(NAtom)
            ReDim yds(NAtom) : ReDim zds(NAtom)

            ReDim Typ1(NAtom) : ReDim Typ2(NAtom)

            ReDim axb(NAtom) : ReDim nxb(NAtom)
            ReDim NSubst(NAtom) : ReDim QSubst(NAtom, 4)
            ReDim NSB(NAtom) : ReDim NDB(NAtom) : ReDim NTB(NAtom)
            ReDim NPB(NAtom)
            ReDim WSB(NAtom, 4) : ReDim WDB(NAtom, 4) : ReDim WTB(NAtom, 4)
            ReDim WPB(NAtom, 4)

            ReDim ImgDatIndex(NAtom) : ReDim OldImgDatIndex(NAtom) : ReDim NewImgDatIndex(NAtom)
            ReDim AtomBlink(NAtom)
            ReDim Sy(NAtom) : ReDim RadOrig(NAtom) : ReDim Rad(NAtom) : ReDim RadHR(NAtom)

            ReDim Sy(NAtom)
            ReDim Rad(NAtom) : ReDim RadOrig(NAtom)
            ' The field order per atom must match the file exactly. The three bond loops take as
            ' many extra fields as the NSB, NDB and NTB values just read.
            For L = 1 To NAtom
                Input(1, xc(L))
                Input(1, yc(L))
                Input(1, zc(L))
                Input(1, axb(L))
                Input(1, nxb(L))
                Input(1, NSubst(L))
                Input(1, NSB(L))
                Input(1, NDB(L))
                Input(1, NTB(L))
                For b = 1 To NSB(L)
                    Input(1, WSB(L, b))
                Next b
                For b = 1 To NDB(L)
                    Input(1, WDB(L, b))
                Next b
                For b = 1 To NTB(L)
                    Input(1, WTB(L, b))
                Next b
                ' These three index arrays and AtomBlink are filled from the file here, whereas
                ' OpenMydmx leaves them at their cleared defaults.
                Input(1, ImgDatIndex(L))
                Input(1, OldImgDatIndex(L))
                Input(1, NewImgDatIndex(L))
                Input(1, AtomBlink(L))
                Input(1, Sy(L))
                Input(1, RadOrig(L))
                Input(1, Rad(L))
                ' Discards the rest of the atom record so the next atom starts on a fresh line.
                StrD = LineInput(1)
            Next L

            '  Ler cores em todos os casos
            For i = 1 To 16 + 4
                Input(1, ColNE(i))
                Input(1, RadNE(i))
            Next i

            Input(1, ColCarbon) : Input(1, RadCarbon)
            Input(1, ColHydrogen) : Input(1, RadHydrogen)
            Input(1, ColOxygen) : Input(1, RadOxygen)
            Input(1, ColElecPair) : Input(1, RadElecPair)
            Input(1, ColNitrogen) : Input(1, RadNitrogen)
            Input(1, ColSulfur) : Input(1, RadSulfur)
            Input(1, ColFluorine) : Input(1, RadFluorine)
            Input(1, ColChlorine) : Input(1, RadChlorine)
            Input(1, ColBromine) : Input(1, RadBromine)
            Input(1, ColIodine) : Input(1, RadIodine)
            Input(1, ColPhosphorus) : Input(1, RadPhosphorus)
            Input(1, ColCopper) : Input(1, RadCopper)
            Input(1, ColOther) : Input(1, RadOther)

            ' Read last, after all color pairs. A file that ends before this field makes Input
            ' throw, and Finally still closes the file.
            Input(1, NAtomBlink)

        Finally
            FileClose(1)
        End Try
    End Sub

End Class
