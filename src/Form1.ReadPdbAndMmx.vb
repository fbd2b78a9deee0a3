' Loads a molecular structure from the file chosen in OpenFileDialog1 into the form's shared
' per-atom arrays, which are indexed from 1, then hands off to display preparation. The PDB path
' reads the file twice: the first pass sizes the arrays from the last atom serial, and the second
' pass fills symbols, coordinates and CONECT partners, which are then sorted into single, double
' and triple bond lists by counting repeated partners. The MMX path first rejects a file whose
' header declares more than one structure, then reads the atom count, chain lines, side links and
' per-atom coordinates, types and extra-bond fields. Both paths negate y and z, log the values
' they read to ListBox1, and call DisplayStructure only when PrimeiraLeitura is False.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' Variables used to read data

#Region " LerDataPDB "
    Sub LerDataPDB() ' Pdb file load

        Dim Nb2, Nb1 As Short
        Dim NewStr As String

        Form2.Close() ' to close this

        Dim NewTitle As String
        NewTitle = OpenFileDialog1.SafeFileName
        Me.Text = My.Application.Info.Title & " - [" & NewTitle & "]"

        Dim NAt As Short
        Dim MWT(,) As Short
        Dim rd1 As Short

        ' ============ First, compute NAtom

        ListBox1.Items.Clear()
        ' SCopy is emptied here, and this PDB path adds nothing to it afterwards.
        SCopy = "" ' Limpa Autosave
        FileOpen(1, OpenFileDialog1.FileName, OpenMode.Input)
        ' NAtom ends as the serial in columns 7-11 of the last ATOM/HETATM line before CONECT, not
        ' as a count of lines. For example, serials 1 to 12 with gaps give NAtom = 12, so arrays
        ' can be indexed directly by serial, and no serial may exceed that last one.
        Do
            NewStr = LineInput(1)
            If InStr(NewStr, "ATOM") = 1 Or InStr(NewStr, "HETATM") = 1 Then
                NAtom = CInt(Val(Mid(NewStr, 7, 5)))
            ElseIf InStr(NewStr, "CONECT") = 1 Then
                Exit Do
            End If
            If EOF(1) Then
                Exit Do
            End If
        Loop
        ListBox1.Items.Add("NAtom = " & NAtom)
        FileClose(1)

        ' ============ Resize arrays
        ReDim xc(NAtom)
        ' ReDim without Preserve gives fresh zeroed arrays 0..NAtom, so the counters NSubst, NSB,
        ' NDB and NTB start at 0 on every load, and slot 0 is unused.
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

        ReDim Sy(NAtom)
        ReDim Rad(NAtom)
        ReDim RadHR(NAtom)
        ReDim RadOrig(NAtom)

        ReDim ImgDatIndex(NAtom)
        ReDim OldImgDatIndex(NAtom)
        ReDim NewImgDatIndex(NAtom)
        ReDim AtomBlink(NAtom)

        ReDim NSubst(NAtom)
        ReDim NSB(NAtom)
        ReDim NDB(NAtom)
        ReDim NTB(NAtom)

        ' The second dimension bounds each atom to 10 single, double or triple partners.
        ReDim WSB(NAtom, 10)
        ReDim WDB(NAtom, 10)
        ReDim WTB(NAtom, 10)
        ReDim QSubst(NAtom, 10)

        ' ============ Load Data

        FileOpen(1, OpenFileDialog1.FileName, OpenMode.Input)
        Try
            ' MWT rows hold the CONECT partners in file order, up to 10 per atom; a partner listed
            ' twice or three times in a row marks a higher-order bond.
            ReDim MWT(NAtom, 10)
            Dim je, Rad1 As Short
            Do
                NewStr = LineInput(1)
                ListBox1.Items.Add("S = " & NewStr)

                ' 01 - 06     Record     Name
                ' 07 - 11     Integer    Serial 

                If InStr(NewStr, "ATOM") = 1 Or InStr(NewStr, "HETATM") = 1 Then
                    NAt = CShort(Val(Mid(NewStr, 7, 5)))
                    ' The symbol is the first non-space character from column 12 on, plus the next
                    ' character if that is not a space, so an atom name of "CA" gives "CA" and "N"
                    ' gives "N".
                    For Rad1 = 12 To Len(NewStr)
                        If Not (Mid(NewStr, Rad1, 1) = " ") Then
                            Sy(NAt) = Mid(NewStr, Rad1, 1)
                            je = Rad1
                            If Mid(NewStr, Rad1 + 1, 1) = " " Then Exit For
                            Sy(NAt) = Sy(NAt) & Mid(NewStr, Rad1 + 1, 1)
                            je = CShort(Rad1 + 1)
                            Exit For
                        End If
                    Next
                    ListBox1.Items.Add("Sy(" & NAt & ") = " & Sy(NAt))

                    ' Coordinates come from the fixed columns 31-38, 39-46 and 47-54.
                    xc(NAt) = CSng(Val(Mid(NewStr, 31, 8)))
                    ListBox1.Items.Add("xc(" & NAt & ") = " & xc(NAt))

                    yc(NAt) = CSng(-Val(Mid(NewStr, 39, 8)))
                    ListBox1.Items.Add("yc(" & NAt & ") = " & yc(NAt))

                    zc(NAt) = CSng(-Val(Mid(NewStr, 47, 8)))
                    ListBox1.Items.Add("zc(" & NAt & ") = " & zc(NAt))

                ElseIf InStr(NewStr, "CONECT") = 1 Then
                    ' Leaving here keeps the first CONECT line in NewStr, so the next loop
                    ' processes it before reading any further line.
                    Exit Do
                End If

                If EOF(1) Then
                    Exit Do
                End If
            Loop

            Do
                If Not (InStr(NewStr, "CONECT") = 1) Then
                    Exit Do
                End If
                ' 01 - 06       Record name "CONECT"
                ' 07 – 11       Integer       serial       Atom serial number
                ' 12 – 16       Integer       serial       Serial number of bonded atom
                ' 17 – 21       Integer       serial       Serial number of bonded atom
                ' 22 – 26       Integer       serial       Serial number of bonded atom
                ' 27 – 31       Integer       serial       Serial number of bonded atom

                je = 7
                Nb1 = CShort(Val(Mid(NewStr, je, 5)))
                ListBox1.Items.Add(Nb1)
                ' A continuation line with the same serial goes on after the partners already read.
                Nb2 = NSubst(Nb1)
                Do ' roda o número de linhas necessárias
                    je = CShort(je + 5)
                    ' Partner fields are 5 wide from column 12, and reading stops once fewer than
                    ' 5 characters remain from je. A 21-character line reads columns 12-16 and
                    ' 17-21, then je = 22 gives 21 - 22 < 4 and exits with 2 partners.
                    If Len(NewStr) - je < 4 Then
                        Exit Do
                    End If
                    ' A blank field also evaluates to 0 and ends the line.
                    If Val(Mid(NewStr, je, 5)) = 0 Then
                        Exit Do
                    Else
                        Nb2 = CShort(Nb2 + 1)
                        MWT(Nb1, Nb2) = CShort(Val(Mid(NewStr, je, 5)))
                        ListBox1.Items.Add("AtLig(" & Nb1 & "," & Nb2 & ") = " & MWT(Nb1, Nb2))
                    End If
                Loop

                NSubst(Nb1) = Nb2
                ListBox1.Items.Add("NSubst(" & Nb1 & ") = " & NSubst(Nb1))

                ' EOF is checked before the next read, so a CONECT line at the very end is still
                ' processed; the first non-CONECT line ends the loop.
                If EOF(1) Then
                    Exit Do
                End If
                NewStr = LineInput(1)
            Loop


        Finally
            FileClose(1)
        End Try

        Dim Nbd As Short

        For je = 1 To NAtom
            ' With a single partner it is a single bond; with NSubst = 0 the loop below runs zero
            ' times.
            If NSubst(je) = 1 Then
                NSB(je) = 1
                WSB(je, 1) = MWT(je, 1)
            Else
                rd1 = NSubst(je)    ' rd1 = limit of the next loop
                ' Walks the partners, adding each as a single bond and upgrading it when the
                ' following entry repeats it. For partners 5,5,7: 5 moves to WDB, Nbd skips the
                ' copy, and 7 goes to WSB, giving NSB = 1, NDB = 1 and NSubst = 2.
                For Nbd = 1 To rd1
                    NSB(je) = CShort(NSB(je) + 1)
                    WSB(je, NSB(je)) = MWT(je, Nbd)
                    If Nbd = rd1 Then Exit For
                    ' Only consecutive repeats count, so the order 5,7,5 yields three single
                    ' bonds.
                    If Not (MWT(je, Nbd + 1) = MWT(je, Nbd)) Then Continue For
                    WSB(je, NSB(je)) = 0
                    NSB(je) = CShort(NSB(je) - 1)
                    NDB(je) = CShort(NDB(je) + 1)
                    WDB(je, NDB(je)) = MWT(je, Nbd)
                    ' Stepping Nbd inside the For skips the duplicate, and decrementing NSubst
                    ' leaves it as the number of distinct neighbours.
                    Nbd = CShort(Nbd + 1)
                    NSubst(je) = CShort(NSubst(je) - 1)

                    If Nbd = rd1 Then Exit For
                    ' A third consecutive copy turns the double into a triple. For 5,5,5 this
                    ' gives NTB = 1, NDB = 0 and NSubst = 1, and Next moves Nbd past rd1.
                    If Not (MWT(je, Nbd + 1) = MWT(je, Nbd)) Then Continue For
                    WDB(je, NDB(je)) = 0
                    NDB(je) = CShort(NDB(je) - 1)
                    NTB(je) = CShort(NTB(je) + 1)
                    WTB(je, NTB(je)) = MWT(je, Nbd)
                    Nbd = CShort(Nbd + 1)
                    NSubst(je) = CShort(NSubst(je) - 1)
                Next
            End If
        Next

        ' ListBox2 lists the bond tables per atom, with a blank line between atoms.
        ListBox2.Items.Clear()
        For je = 1 To NAtom
            ListBox2.Items.Add("NSubst(" & je & ") = " & NSubst(je))
            ListBox2.Items.Add("NSB(" & je & ") = " & NSB(je))
            For Nbd = 1 To NSB(je)
                ListBox2.Items.Add("WSB(" & je & "," & Nbd & ") = " & WSB(je, Nbd))
            Next
            ListBox2.Items.Add("NDB(" & je & ") = " & NDB(je))
            For Nbd = 1 To NDB(je)
                ListBox2.Items.Add("WDB(" & je & "," & Nbd & ") = " & WDB(je, Nbd))
            Next
            ListBox2.Items.Add("NTB(" & je & ") = " & NTB(je))
            For Nbd = 1 To NTB(je)
                ListBox2.Items.Add("WTB(" & je & "," & Nbd & ") = " & WTB(je, Nbd))
            Next
            ListBox2.Items.Add(" ")
        Next

        ' PrepDispStrucPDB always runs; drawing happens only when PrimeiraLeitura is False.
        PrepDispStrucPDB()
        If PrimeiraLeitura = False Then
            DisplayStructure()
        End If

    End Sub

#End Region

#Region " LerData2 "
    Sub LerData2() ' Mmx file load
        Dim nR, i As Short
        Dim NStruct As Integer
        Dim cont As Short
        FileOpen(1, OpenFileDialog1.FileName, OpenMode.Input)
        Try

            Dim NewStr, MStr As String

            Dim NewTitle As String
            NewTitle = OpenFileDialog1.SafeFileName
            Me.Text = My.Application.Info.Title & " - [" & NewTitle & "]"

            Dim Ncpat As Integer

            Dim X As Object = ""

            ' check for multiple structures
            NStruct = 1
            ' The first 82 characters decide whether a header exists; Input then consumes the next
            ' comma-delimited field.
            NewStr = InputString(1, 82)
            Input(1, X)
            If Mid(NewStr, 1, 5) = "MMX #" Then ' then, there is a header
                Do Until EOF(1)
                    NewStr = LineInput(1)
                    ' NStruct takes the number in columns 6-10 of the last "MMX #" line found, not
                    ' a count of such lines.
                    If Mid(NewStr, 1, 5) = "MMX #" Then
                        NStruct = CInt(Val(Mid(NewStr, 6, 5)))
                        Input(1, X)
                    End If
                Loop
                If NStruct > 1 Then
                    GoTo 180
                Else
                    GoTo 185
                End If
            Else ' if no header, read file anyway.
                ' Without a header NStruct is still 1, so this path always falls through to label
                ' 185.
                If NStruct > 1 Then
                    GoTo 180
                End If
            End If
            GoTo 185

            ' -------------------------------------
            ' If more than one structure is present
180:        FileClose(1)
            ' Returning here happens before any array is resized, so the previously loaded
            ' structure stays in place.
            Dim Msg As Object
            Msg = "This is a multiple Structures File," & vbCrLf & "not supported by this program." & vbCrLf & "Sorry!"
            MsgBox(Msg, MsgBoxStyle.Critical, "Multiple Structures File")
            Exit Sub

185:        FileClose(1)

            ' =========================
            ' Reading data - MM Windows file format

            ' ============ First, compute NAtom

            ListBox1.Items.Clear()
            SCopy = "" ' Limpa Autosave

            FileOpen(1, OpenFileDialog1.FileName, OpenMode.Input)
            NewStr = LineInput(1)
            NAtom = CInt(Val(Mid(NewStr, 61, 5)))
            ListBox1.Items.Add("NAtom = " & NAtom)
            ' SCopy collects the same log text that goes to ListBox1.
            SCopy = SCopy & "NAtom = " & NAtom & vbCrLf

            ' ============ read chain lines.
            NewStr = LineInput(1)
            NewStr = LineInput(1)
            If Mid(NewStr, 1, 1) = "F" Then
                NewStr = LineInput(1)
            End If
            NLC = CShort(Val(Mid(NewStr, 1, 5)))
            ListBox1.Items.Add("NLC = " & NLC & " (número de linhas de cadeia no arquivo)")
            SCopy = SCopy & "NLC = " & NLC & " (número de linhas de cadeia no arquivo)" & vbCrLf
            NSC = CShort(Val(Mid(NewStr, 26, 5)))
            ListBox1.Items.Add("NSC = " & NSC & " (número de átomos ligados à cadeia principal)")
            SCopy = SCopy & "NSC = " & NSC & " (número de átomos ligados à cadeia principal)" & vbCrLf
            ' When NLC is 0, ncp and nvcp are not resized and keep what an earlier load left.
            If NLC > 0 Then
                ReDim ncp(NLC, 16) ' main chain indices
                ReDim nvcp(NLC) ' number of valid cp atoms for line n
                For nR = 1 To NLC ' reads NLC lines
                    cont = 0
                    ' Zero indices are dropped and nonzero ones are packed to the front. For
                    ' example, 3 0 4 followed by zeros gives ncp(n,1) = 3, ncp(n,2) = 4 and
                    ' nvcp(n) = 2.
                    For i = 1 To 16 ' there are always 16 indices.
                        Input(1, X)
                        ListBox1.Items.Add("Para N = " & i & ", X = " & X)
                        SCopy = SCopy & "Para N = " & i & ", X = " & X & vbCrLf
                        If X <> 0 Then
                            cont = CShort(cont + 1)
                            ncp(nR, cont) = CShort(X)
                            ListBox1.Items.Add("ncp(" & nR & "," & cont & ") = " & X)
                            SCopy = SCopy & "ncp(" & nR & "," & cont & ") = " & X & vbCrLf
                        End If
                    Next
                    nvcp(nR) = cont
                Next
            End If

            ' ============ read Lig1 (file) & Lig2 (file)
            If NSC > 0 Then
                ReDim Lig1(NSC)
                ReDim Lig2(NSC)
                ' Each side link is read as a Lig1 value followed by its Lig2 value.
                For i = 1 To NSC
                    Input(1, X)
                    Lig1(i) = CShort(X)
                    ListBox1.Items.Add("Lig1(" & i & ") = " & Lig1(i))
                    SCopy = SCopy & "Lig1(" & i & ") = " & Lig1(i) & vbCrLf
                    Input(1, X)
                    Lig2(i) = CShort(X)
                    ListBox1.Items.Add("Lig2(" & i & ") = " & Lig2(i))
                    SCopy = SCopy & "Lig2(" & i & ") = " & Lig2(i) & vbCrLf
                Next i
            End If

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
            Dim rs As Short
            Dim le, ColA, ColB As Short
            Dim ZStr, TypStr, AxbStr As String
            For nR = 1 To NAtom
                ' Two atoms share a line. Before the first of each pair, the whole line is copied
                ' into NewStr for the fixed-column fallback below, and Seek returns to its start
                ' so Input reads the fields again.
                If Not (nR / 2 = Int(nR / 2)) Then
                    Ncpat = CInt(Seek(1)) ' atom number is odd
                    NewStr = LineInput(1)
                    Seek(1, Ncpat)
                End If
                Input(1, X)

                xc(nR) = CSng(X)
                Input(1, X)
                yc(nR) = CSng(-X) ' negative for mmx coordinates
                Input(1, X)
                zc(nR) = CSng(-X) ' negative for mmx coordinates

                Input(1, X)
                ' A type field of 4 or more characters is taken from fixed columns instead: 31-35
                ' for the odd atom and 71-75 for the even one, so each atom occupies 40 columns.
                If Len(X) < 4 Then
                    Typ1(nR) = CInt(X)
                Else
                    If Not (nR / 2 = Int(nR / 2)) Then
                        TypStr = Mid(NewStr, 31, 5)
                    Else : TypStr = Mid(NewStr, 71, 5)
                    End If
                    Typ1(nR) = CInt(Val(TypStr))
                End If

                Input(1, X)

                ' Leading non-digit characters are stripped before the combined extra-bond field
                ' is split.
                Do While (Asc(Mid(CStr(X), 1, 1)) < 48) Or (Asc(Mid(CStr(X), 1, 1)) > 57) ' not number
                    X = Mid(CStr(X), 2)
                Loop
                ZStr = Str(X)
                If Mid(ZStr, 1, 1) = " " Then
                    ZStr = Mid(ZStr, 2)
                End If
                le = CShort(Len(ZStr))
                ' The last two digits become nxb and the rest becomes axb. "1203" gives axb = 12
                ' and nxb = 3, "502" gives 5 and 2, and a single digit sets both to 0.
                ColA = CShort(le - 2)
                ColB = CShort(le - 1)

                ListBox1.Items.Add("X = " & X)
                ListBox1.Items.Add("Z$ = " + ZStr)
                ListBox1.Items.Add("le = " + CStr(le))
                ListBox1.Items.Add("a = " + CStr(ColA))
                ListBox1.Items.Add("B = " + CStr(ColB))

                If le > 1 Then
                    For rs = 1 To le
                        ListBox1.Items.Add("Mid(Z$, " + CStr(rs) + ", 1) = " + Mid(ZStr, rs, 1))
                    Next
                    axb(nR) = CShort(Val(Mid(CStr(X), 1, ColA)))
                    nxb(nR) = CShort(Val(Mid(CStr(X), ColB, 2)))
                Else
                    axb(nR) = 0
                    nxb(nR) = 0
                End If

                AxbStr = "axb(" + CStr(nR) + ") = " + CStr(axb(nR))
                MStr = "nxb(" + CStr(nR) + ") = " + CStr(nxb(nR))
                ListBox1.Items.Add(MStr + ". nxb(N) é o número de extra bonds do átomo N")
                ListBox1.Items.Add(AxbStr + ". axb(N) é o # do átomo para o qual são as ligações extras")
                SCopy = SCopy & MStr & vbCrLf
                SCopy = SCopy & AxbStr & vbCrLf
            Next nR
        Finally
            FileClose(1)
        End Try

        ' Reached only after a complete read with the file closed by Finally; the
        ' multiple-structure return skips DihAngle and both display steps.
        DihAngle()

        PrepDispStrucAntiga()

        If PrimeiraLeitura = False Then
            DisplayStructure()
        End If

    End Sub

#End Region

End Class
