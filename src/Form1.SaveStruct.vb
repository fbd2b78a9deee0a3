' Saves the current structure to a file the user picks. The menu handler turns Rando off while the
' dialog is open. It calls SaveStruct only when a file name came back, then restarts the random
' view if it had been on. SaveStruct writes header values, then one variable-length block per
' atom, then colour and radius settings, and the write order is the file layout, so anything
' loading this format must read fields in exactly this order. SaveStructAApagar writes a smaller,
' labelled text version of the header and per-atom fields to the same chosen path.
Imports System.Drawing.Drawing2D
Imports System.Math


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Writes the data from the file: the number of atoms, the number of substituents of the N atom, maximum substituents allowed per N atom, which substituents is connected to the N atom and extra data that I don't remember what it is.

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        'It disables the random views and switching views while saving the file.
        Dim Rand_1 As Boolean
        ' Rand_1 keeps the state from before the save, because Rando is forced to False here and
        ' the last line needs the old value.
        Rand_1 = Rando
        If Rando Then Rando = False
        SaveFileDialog1.Filter = "Text files (*.txt)|*.txt|Files from this program (*.dmx)|*.dmx|All files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 2  'Changes the default option to ".dmx" instead "txt"
        ' Clearing the name first lets the check below see a cancel, since a cancelled dialog
        ' leaves FileName as it was and the previous file would be overwritten.
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        'This if is to avoid crash in  a file saving with "cancel" button. If we cancel, then the returning value of the function "Filename" will be "".
        If SaveFileDialog1.FileName <> "" Then
            ' Remembering the chosen folder makes the next save dialog open there.
            SaveFileDialog1.InitialDirectory = IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
            SaveStruct()
        End If
        If Rand_1 Then ToolStripButton10_Click(sender, e) 'Turns on the random view again
    End Sub

    Sub SaveStruct()

        ' File number 1 is a fixed handle, and Output mode replaces any existing file at that
        ' path.
        FileOpen(1, SaveFileDialog1.FileName, OpenMode.Output)
        WriteLine(1, NAtom)
        WriteLine(1, MultXYZ)
        WriteLine(1, DispAdd(1))
        WriteLine(1, DispAdd(2))
        WriteLine(1, DispAdd(3))
        WriteLine(1, AtSizMult)
        WriteLine(1, ImgDatIndexMax)
        ' A WriteLine with no value writes only an empty line, which separates the header from the
        ' atom blocks.
        WriteLine(1)
        ' Each atom block has a variable length. For example, with NSB=2, NDB=1 and NTB=0 it
        ' writes 9 fixed values, 2 WSB values, 1 WDB value, 7 more fixed values and a blank line.
        For NA = 1 To NAtom
            WriteLine(1, xc(NA))
            WriteLine(1, yc(NA))
            WriteLine(1, zc(NA))
            WriteLine(1, axb(NA))
            WriteLine(1, nxb(NA))
            WriteLine(1, NSubst(NA))
            WriteLine(1, NSB(NA))
            WriteLine(1, NDB(NA))
            WriteLine(1, NTB(NA))
            ' The three counts are written before their lists so a reader knows how many entries
            ' follow. A count of zero writes no entries.
            For j = 1 To NSB(NA)
                WriteLine(1, WSB(NA, j))
            Next
            For j = 1 To NDB(NA)
                WriteLine(1, WDB(NA, j))
            Next
            For j = 1 To NTB(NA)
                WriteLine(1, WTB(NA, j))
            Next
            WriteLine(1, ImgDatIndex(NA))
            WriteLine(1, OldImgDatIndex(NA))
            WriteLine(1, NewImgDatIndex(NA))
            WriteLine(1, AtomBlink(NA))
            WriteLine(1, Sy(NA))
            WriteLine(1, RadOrig(NA))
            WriteLine(1, Rad(NA))
            WriteLine(1)
        Next
        ' Always 20 colour and radius pairs, whatever NAtom is.
        For i = 1 To 20
            WriteLine(1, ColNE(i))
            WriteLine(1, RadNE(i))
        Next
        ' Thirteen per-element settings follow, each written as colour then radius.
        WriteLine(1, ColCarbon)
        WriteLine(1, RadCarbon)
        WriteLine(1, ColHydrogen)
        WriteLine(1, RadHydrogen)
        WriteLine(1, ColOxygen)
        WriteLine(1, RadOxygen)
        WriteLine(1, ColElecPair)
        WriteLine(1, RadElecPair)
        WriteLine(1, ColNitrogen)
        WriteLine(1, RadNitrogen)
        WriteLine(1, ColSulfur)
        WriteLine(1, RadSulfur)
        WriteLine(1, ColFluorine)
        WriteLine(1, RadFluorine)
        WriteLine(1, ColChlorine)
        WriteLine(1, RadChlorine)
        WriteLine(1, ColBromine)
        WriteLine(1, RadBromine)
        WriteLine(1, ColIodine)
        WriteLine(1, RadIodine)
        WriteLine(1, ColPhosphorus)
        WriteLine(1, RadPhosphorus)
        WriteLine(1, ColCopper)
        WriteLine(1, RadCopper)
        WriteLine(1, ColOther)
        WriteLine(1, RadOther)
        WriteLine(1, NAtomBlink)
        ' Closing releases file number 1 so it can be opened again on the next save.
        FileClose(1)

    End Sub
    Sub SaveStructAApagar()
        FileOpen(1, SaveFileDialog1.FileName, OpenMode.Output)
        ' Each value is followed by its variable name as a label. This output has no
        ' ImgDatIndexMax, no OldImgDatIndex, NewImgDatIndex or AtomBlink, and no colour section,
        ' so it does not match the SaveStruct layout.
        Print(1, NAtom & ", NAtom" & vbNewLine)
        Print(1, MultXYZ & ", MultXYZ" & vbNewLine)
        Print(1, DispAdd(1) & ", DispAdd(1)" & vbNewLine)
        Print(1, DispAdd(2) & ", DispAdd(2)" & vbNewLine)
        Print(1, DispAdd(3) & ", DispAdd(3)" & vbNewLine)
        Print(1, AtSizMult & "AtSizMult" & vbNewLine)
        Print(1, vbNewLine)
        For NA = 1 To NAtom
            Print(1, xc(NA) & ", xc(" & NA & ")" & vbNewLine)
            Print(1, yc(NA) & ", yc(" & NA & ")" & vbNewLine)
            Print(1, zc(NA) & ", zc(" & NA & ")" & vbNewLine)
            Print(1, axb(NA) & ", axb(" & NA & ")" & vbNewLine)
            Print(1, nxb(NA) & ", nxb(" & NA & ")" & vbNewLine)
            Print(1, NSubst(NA) & ", NSubst(" & NA & "), número de substituintes do átomo N" & vbNewLine)
            Print(1, NSB(NA) & ", NSB(" & NA & "), 'number of single bonds'" & vbNewLine)
            Print(1, NDB(NA) & ", NDB(" & NA & "), 'number of double bonds'" & vbNewLine)
            Print(1, NTB(NA) & ", NTB(" & NA & "), 'number of triple bonds'" & vbNewLine)
            ' Here the counts also control how many labelled WSB, WDB and WTB lines are printed
            ' for the atom.
            For j = 1 To NSB(NA)
                Print(1, WSB(NA, j) & ", WSB(" & NA & "," & j & "), 'which substituent (through single bond)'" & vbNewLine)
            Next
            For j = 1 To NDB(NA)
                Print(1, WDB(NA, j) & ", WDB(" & NA & "," & j & "), 'which substituent (through double bond)'" & vbNewLine)
            Next
            For j = 1 To NTB(NA)
                Print(1, WTB(NA, j) & ", WTB(" & NA & "," & j & "), 'which substituent (through triple bond)'" & vbNewLine)
            Next
            Print(1, ImgDatIndex(NA) & "ImgDatIndex(" & NA & ")" & vbNewLine)
            Print(1, Sy(NA) & ", Sy(" & NA & ")" & vbNewLine)
            Print(1, RadOrig(NA) & "RadOrig()" & vbNewLine)
            Print(1, Rad(NA) & "Rad(" & NA & ") = RadOrig(N) * AtSizMult" & vbNewLine)
            Print(1, vbNewLine)
        Next
        FileClose(1)
    End Sub


End Class
