

' Writes the current structure to the file chosen in SaveFileDialog1 as a text script of
' assignment statements. SaveStructCEI reads the form's shared atom arrays and display settings,
' so those arrays must hold NAtom entries and the dialog must already have supplied a file name.
' The output runs in a fixed order: scalar settings, then ReDim lines sized by NAtom, then one
' block per atom, then the fixed colour and radius table, and finally the per-element settings.
' Coordinates are saved with the display offset and scale removed, so they do not depend on the
' current view.
Partial Public Class Form1

    Inherits System.Windows.Forms.Form

    Sub SaveStructCEI()
        Dim fso, file
        ' The FileSystemObject is created through late-bound COM, so fso and file are plain Object
        ' variables and every call on them is resolved at run time.
        fso = CreateObject("Scripting.FileSystemObject")
        ' Mode 2 opens the file for writing and True creates it if it is missing, so an existing
        ' file at that path is overwritten.
        file = fso.OpenTextFile(SaveFileDialog1.FileName, 2, True)

        file.WriteLine("NAtom = " & NAtom)

        ' Str always writes a period as the decimal separator and puts a leading space before
        ' non-negative numbers, so the floating values read back the same way under any locale.
        file.WriteLine("MultXYZ = " & Str(MultXYZ))
        file.WriteLine("DispAdd(1) = " & Str(DispAdd(1)))
        file.WriteLine("DispAdd(2) = " & Str(DispAdd(2)))
        file.WriteLine("DispAdd(3) = " & Str(DispAdd(3)))

        file.WriteLine("AtSizMult = " & Str(AtSizMult))
        file.WriteLine("ImgDatIndexMax = " & ImgDatIndexMax)

        file.WriteLine("")

        ' These ReDim lines are only text here, and they precede the per-atom assignments so a
        ' reader that runs the script in order has the arrays sized before it fills them.
        file.WriteLine("ReDim xc(NAtom)")
        file.WriteLine("ReDim xd(NAtom)")
        file.WriteLine("ReDim yc(NAtom)")
        file.WriteLine("ReDim yd(NAtom)")
        file.WriteLine("ReDim zc(NAtom)")
        file.WriteLine("ReDim zd(NAtom)")
        file.WriteLine("ReDim xds(NAtom)")
        file.WriteLine("ReDim yds(NAtom)")
        file.WriteLine("ReDim zds(NAtom)")


        file.WriteLine("ReDim Typ1(NAtom)")
        file.WriteLine("ReDim Typ2(NAtom)")
        file.WriteLine("ReDim axb(NAtom)")
        file.WriteLine("ReDim nxb(NAtom)")
        file.WriteLine("ReDim NSubst(NAtom)")

        file.WriteLine("ReDim QSubst(NAtom, 4)")

        file.WriteLine("ReDim NSB(NAtom)")
        file.WriteLine("ReDim NDB(NAtom)")
        file.WriteLine("ReDim NTB(NAtom)")
        file.WriteLine("ReDim NPB(NAtom)")

        file.WriteLine("ReDim WSB(NAtom, 4)")
        file.WriteLine("ReDim WDB(NAtom, 4)")
        file.WriteLine("ReDim WTB(NAtom, 4)")
        file.WriteLine("ReDim WPB(NAtom, 4)")

        file.WriteLine("ReDim ImgDatIndex(NAtom)")
        file.WriteLine("ReDim OldImgDatIndex(NAtom)")
        file.WriteLine("ReDim NewImgDatIndex(NAtom)")

        file.WriteLine("ReDim AtomBlink(NAtom)")
        file.WriteLine("ReDim Sy(NAtom)")
        file.WriteLine("ReDim RadOrig(NAtom)")
        file.WriteLine("ReDim Rad(NAtom)")
        file.WriteLine("ReDim RadHR(NAtom)")

        file.WriteLine("ReDim Sy(NAtom)")
        file.WriteLine("ReDim Rad(NAtom)")
        file.WriteLine("ReDim RadOrig(NAtom)")

        ' In VB.NET both mI and nI take the Integer type.
        Dim mI, nI As Integer

        ' Atom indices start at 1, so slot 0 of each array is never written, and an NAtom of 0
        ' produces no atom blocks.
        For mI = 1 To NAtom

            ' The display transform is undone here, for example xd = 150, DispAdd(1) = 50 and
            ' MultXYZ = 10 gives xc = (150 - 50) / 10 = 10.
            file.WriteLine("xc(" & mI & ") = " & Str((xd(mI) - DispAdd(1)) / MultXYZ))
            file.WriteLine("yc(" & mI & ") = " & Str((yd(mI) - DispAdd(2)) / MultXYZ))
            file.WriteLine("zc(" & mI & ") = " & Str((zd(mI) - DispAdd(3)) / MultXYZ))

            file.WriteLine("axb(" & mI & ") = " & axb(mI))
            file.WriteLine("nxb(" & mI & ") = " & nxb(mI))

            file.WriteLine("NSubst(" & mI & ") = " & NSubst(mI))

            file.WriteLine("NSB(" & mI & ") = " & NSB(mI))
            file.WriteLine("NDB(" & mI & ") = " & NDB(mI))
            file.WriteLine("NTB(" & mI & ") = " & NTB(mI))

            ' NSB(mI) sets how many WSB entries this atom has, and a count of 0 skips the loop, so
            ' no WSB lines are written for that atom.
            For nI = 1 To NSB(mI)
                file.WriteLine("WSB(" & mI & ", " & nI & ") = " & WSB(mI, nI))
            Next

            For nI = 1 To NDB(mI)
                file.WriteLine("WDB(" & mI & ", " & nI & ") = " & WDB(mI, nI))
            Next

            For nI = 1 To NTB(mI)
                file.WriteLine("WTB(" & mI & ", " & nI & ") = " & WTB(mI, nI))
            Next

            file.WriteLine("ImgDatIndex(" & mI & ") = " & ImgDatIndex(mI))
            file.WriteLine("OldImgDatIndex(" & mI & ") = " & OldImgDatIndex(mI))
            file.WriteLine("NewImgDatIndex(" & mI & ") = " & NewImgDatIndex(mI))

            file.WriteLine("AtomBlink(" & mI & ") = " & AtomBlink(mI))

            ' Chr(34) wraps the symbol in double quotes so that it reads back as a string literal.
            file.WriteLine("Sy(" & mI & ") = " & Chr(34) & Sy(mI) & Chr(34))
            file.WriteLine("RadOrig(" & mI & ") = " & Str(RadOrig(mI)))
            file.WriteLine("Rad(" & mI & ") = " & Str(Rad(mI)))

            ' A blank line ends each atom's block.
            file.WriteLine()
        Next

        ' This table has a fixed 20 entries, whatever the value of NAtom.
        For mI = 1 To 5 * 4

            file.WriteLine("ColNE(" & mI & ") = " & ColNE(mI))
            file.WriteLine("RadNE(" & mI & ") = " & Str(RadNE(mI)))

        Next

        file.WriteLine("ColCarbon = " & ColCarbon)
        file.WriteLine("RadCarbon = " & RadCarbon)

        file.WriteLine("ColHydrogen = " & ColHydrogen)
        file.WriteLine("RadHydrogen = " & RadHydrogen)

        file.WriteLine("ColOxygen = " & ColOxygen)
        file.WriteLine("RadOxygen = " & RadOxygen)

        file.WriteLine("ColElecPair = " & ColElecPair)
        file.WriteLine("RadElecPair = " & RadElecPair)

        file.WriteLine("ColNitrogen = " & ColNitrogen)
        file.WriteLine("RadNitrogen = " & RadNitrogen)

        file.WriteLine("ColSulfur = " & ColSulfur)
        file.WriteLine("RadSulfur = " & RadSulfur)

        file.WriteLine("ColFluorine = " & ColFluorine)
        file.WriteLine("RadFluorine = " & RadFluorine)

        file.WriteLine("ColChlorine = " & ColChlorine)
        file.WriteLine("RadChlorine = " & RadChlorine)

        file.WriteLine("ColBromine = " & ColBromine)
        file.WriteLine("RadBromine = " & RadBromine)

        file.WriteLine("ColIodine = " & ColIodine)
        file.WriteLine("RadIodine = " & RadIodine)

        file.WriteLine("ColPhosphorus = " & ColPhosphorus)
        file.WriteLine("RadPhosphorus = " & RadPhosphorus)

        file.WriteLine("ColCopper = " & ColCopper)
        file.WriteLine("RadCopper = " & RadCopper)

        file.WriteLine("ColOther = " & ColOther)
        file.WriteLine("RadOther = " & RadOther)

        file.WriteLine("NAtomBlink = " & NAtomBlink)

        ' Closing the file flushes the written text to disk.
        file.Close()

    End Sub

End Class
