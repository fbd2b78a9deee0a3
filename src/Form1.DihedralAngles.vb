Partial Public Class Form1
    Inherits System.Windows.Forms.Form



    Sub DihAngle()

        '######################################################################################################
        '# DIHANGLE calcula os ângulos diedros a partir das ligações entre os átomos.                        #
        '# Por exemplo, no plano com participação de três átomos A - B - C.                                   #
        '######################################################################################################
        Dim I, J, K, L, N, M, L2 As Short
        Dim Sa, Sc, Sd As String

        ' With FromDmx set, NSubst and QSubst must already be filled, and only the chain search
        ' and angle calculation run.
        If FromDmx = True Then

        Else

            'Exemplo:
            'Átomo =    Substituintes
            '#1         #(2, 5)     'NSubst(1) = 2 substituintes QSubst(1,1) = 2 QSubst(1,2) = 5
            '#2         #(1, 3, 4)  'NSubst(2) = 3                'QSubst(2,1) = 1 QSubst(2,2) = 3 QSubst(2,3) = 4
            ' etc.

            '1 ) Calcular o número de substituintes de cada átomo a partir das cadeias (ncp) e das ligações (Lig1, Lig2).

            ReDim NSubst(NAtom), QSubst(NAtom, 4), NSB(NAtom), NDB(NAtom), NTB(NAtom), NPB(NAtom)
            ' QSubst and the W arrays hold four neighbours per atom, and a fifth neighbour raises
            ' an index error at the assignments below. The ReDim also zeroes NSB, NDB and NTB, so
            ' their counters start at 0 on every call.
            ReDim WSB(NAtom, 4), WDB(NAtom, 4), WTB(NAtom, 4), WPB(NAtom, 4)

            '1.1) retorna o n. de substituintes de cada átomo; qdo NSubst(i) = 0 -> Não tem substituinte
            For I = 1 To NAtom
                NSubst(I) = 0
                If NLC > 0 Then

                    For K = 1 To NLC
                        For L = 1 To nvcp(K)
                            If ncp(K, L) = I Then
                                If L > 1 Then
                                    NSubst(I) = NSubst(I) + 1
                                    QSubst(I, NSubst(I)) = ncp(K, L - 1)
                                End If
                                If L < nvcp(K) Then
                                    NSubst(I) = NSubst(I) + 1
                                    QSubst(I, NSubst(I)) = ncp(K, L + 1)
                                End If
                            End If
                        Next
                    Next
                End If
                ' Each Lig1/Lig2 pair is a bond listed once and added to both atoms. A bond
                ' present both in a chain and here is added twice.
                If NSC > 0 Then
                    For L = 1 To NSC
                        If Lig1(L) = I Then
                            NSubst(I) = NSubst(I) + 1
                            QSubst(I, NSubst(I)) = Lig2(L)
                        End If
                        If Lig2(L) = I Then
                            NSubst(I) = NSubst(I) + 1
                            QSubst(I, NSubst(I)) = Lig1(L)
                        End If
                    Next
                End If


            Next I

            ListBox2.Items.Clear()
            Form2.DataGridView1.Rows.Clear()
            ' Row K - 1 holds atom K, because grid rows start at 0 and atom numbers start at 1.
            Form2.DataGridView1.Rows.Add(NAtom)
            ListBox2.Items.Add("Esta é a ListBox2")
            ListBox2.Items.Add("Cada átomo com seus respectivos substituintes")
            For K = 1 To NAtom
                Form2.DataGridView1.Rows(K - 1).Cells(0).Value = K
                If FromDmx = True Then Form2.DataGridView1.Rows(K - 1).Cells(1).Value = Sy(K)
                Form2.DataGridView1.Rows(K - 1).Cells(2).Value = NSubst(K)


                Sc = ""
                Sa = "Atom" + Str(K) + " :" + Str(NSubst(K)) + " Subst. [NSubst(" & K & ") = " & NSubst(K) & "]"
                ' SCopy is appended to here, not reset.
                SCopy = SCopy + Sa + ControlChars.CrLf

                ListBox2.Items.Add(Sa)
                Sa = ""
                For I = 1 To NSubst(K)
                    If I > 1 Then Sa = Sa & ", "

                    Sa = Sa & Str(QSubst(K, I))

                    Sc = Sc & "(QSubst(" & K & ", " & I & ")) = " & QSubst(K, I) & "; "

                Next


                Form2.DataGridView1.Rows(K - 1).Cells(3).Value = Sa


                SCopy = SCopy & Sa & ControlChars.CrLf & Sc & ControlChars.CrLf
                ListBox2.Items.Add(Sa)
                ListBox2.Items.Add(Sc)
            Next K

            '2 ) Classificar as ligações de cada átomo e preencher os vetores NSB WSB NDB WDB NTB WTB
            '    onde S é ligação <S>imples, D <D>upla e T <T>ripla.
            For K = 1 To NAtom
                For N = 1 To NSubst(K)

                    ' A bond is single when neither atom has nxb set, or when neither atom's axb
                    ' points to the other. Otherwise nxb 1 on either side makes it double and 2
                    ' makes it triple. Other nxb values leave the bond in no list.
                    If (nxb(K) = 0 And nxb(QSubst(K, N)) = 0) Or (axb(K) <> QSubst(K, N) And axb(QSubst(K, N)) <> K) Then
                        NSB(K) = NSB(K) + 1
                        WSB(K, NSB(K)) = QSubst(K, N)
                    Else
                        If nxb(K) = 1 Or nxb(QSubst(K, N)) = 1 Then
                            NDB(K) = NDB(K) + 1
                            WDB(K, NDB(K)) = QSubst(K, N)
                            TemDupla = True

                        Else
                            If nxb(K) = 2 Or nxb(QSubst(K, N)) = 2 Then
                                NTB(K) = NTB(K) + 1
                                WTB(K, NTB(K)) = QSubst(K, N)
                                TemTripla = True
                            End If
                        End If
                    End If
                Next
                'Número de ligações simples de cada átomo (1 ... NAtom)
                Sa = "Number of single bonds: NSB(" & K & ") = " & NSB(K)
            Next

        End If


        ' Each atom has at most four neighbours, so one starting atom yields at most 4 x 3 x 3 =
        ' 36 chains. That fits within the 64 rows reserved per atom, and row 0 stays unused.
        ReDim DS(NAtom * 64, 4)
        ntda = 0
        For J = 1 To NAtom

            For K = 1 To NSubst(J)
                'Lembrando que temos de passar por três ligações: L, M e N !

                If NSubst(QSubst(J, K)) <> 1 Then
                    '2)
                    For L = 1 To NSubst(QSubst(J, K))
                        If QSubst(QSubst(J, K), L) <> J AndAlso NSubst(QSubst(QSubst(J, K), L)) <> 1 Then    'Evitar loop trivial
                            For M = 1 To NSubst(QSubst(QSubst(J, K), L))

                                '3) O quarto átomo não pode voltar ao segundo átomo da sequência.
                                If QSubst(QSubst(QSubst(J, K), L), M) <> QSubst(J, K) Then
                                    ntda = ntda + 1
                                    DS(ntda, 1) = J
                                    DS(ntda, 2) = QSubst(J, K)
                                    DS(ntda, 3) = QSubst(QSubst(J, K), L)
                                    DS(ntda, 4) = QSubst(QSubst(QSubst(J, K), L), M)
                                End If

                            Next M
                        End If
                    Next L
                End If
            Next K
        Next J

        '3) Agora resta retirar as sequências repetidas (invertidas)...

        For I = 1 To ntda
            For J = I + 1 To ntda
                K = 0
                For L = 1 To 4
                    If DS(I, L) <> DS(J, 5 - L) Then
                        Exit For
                    Else
                        K = K + 1
                        If K = 4 Then
                            For N = J To ntda
                                For L2 = 1 To 4
                                    DS(N, L2) = DS(N + 1, L2)     'Repare que DS não possui o elemento zero nenhum
                                Next
                            Next
                            ntda = ntda - 1
                        End If
                    End If

                Next
            Next
        Next
        ' DhA and SelAngle are sized only once the final count is known. ReDim without Preserve
        ' clears them.
        ReDim SelAngle(ntda), DhA(ntda)


        Form2.ListBox4.Items.Clear()

        Form2.ListBox4.Items.Add("Número total de ângulos diedros (ntda) = " & ntda)
        For I = 1 To ntda
            Form2.ListBox4.Items.Add("N = " & I & "(vai de 1 a ntda)")
            Sa = ""
            For J = 1 To 4
                Form2.ListBox4.Items.Add("G = " & J & "(vai de 1 a 4)")
                If J > 1 Then Sa = Sa & ","
                Sd = Str$(DS(I, J))

                Form2.ListBox4.Items.Add("Str(DS(" & I & "," & J & ")) = " & Str$(DS(I, J)))

                ' Str$ puts a leading space on positive numbers. The extra space for numbers below
                ' 10 keeps single-digit atoms aligned.
                If DS(I, J) < 10 Then Sd = " " & Sd
                Sa &= Sd
                Form2.ListBox4.Items.Add(Sa)
            Next
        Next

        '4) Depois que retirei os duplicados, podemos calcular o ângulo diedro.
        DihAngleCalc()

    End Sub

    ''' <summary>
    ''' Rebuilds QSubst from WSB, WDB and WTB, which must already be filled along with NSubst.
    ''' Neighbours end up ordered single, double, then triple, and zero entries are skipped.
    ''' </summary>
    Sub DihAnglePDB()         'Lê a partir do arquivo PDB

        'Para cada átomo I, ao longo de J substituintes: ligações simples, duplas e triplas

        Dim I, J, K, L, M, N, L2 As Short
        Dim Sa, Sb, Sc As String


        For I = 1 To NAtom
            N = 0
            For J = 1 To NSubst(I)
                If WSB(I, J) > 0 Then
                    N = N + 1
                    QSubst(I, N) = WSB(I, J)
                End If
            Next J
            For J = 1 To NSubst(I)
                If WDB(I, J) > 0 Then
                    N = N + 1
                    QSubst(I, N) = WDB(I, J)
                End If
            Next J
            For J = 1 To NSubst(I)
                If WTB(I, J) > 0 Then
                    N = N + 1
                    QSubst(I, N) = WTB(I, J)
                End If
            Next J
        Next I

        ' *********************************************************************

        Form2.DataGridView1.Rows.Clear()
        Form2.DataGridView1.Rows.Add(NAtom)

        For I = 1 To NAtom

            Form2.DataGridView1.Rows(I - 1).Cells(0).Value = I
            Form2.DataGridView1.Rows(I - 1).Cells(1).Value = Sy(I)
            Form2.DataGridView1.Rows(I - 1).Cells(2).Value = NSubst(I)


            Sb = ""
            Sa = "Atom" + Str(I) + " :" + Str(NSubst(I)) + " Subst. [NSubst(" & I & ") = " & NSubst(I) & "]"
            SCopy = SCopy + Sa + ControlChars.CrLf

            Sa = ""
            For J = 1 To NSubst(I)
                If J > 1 Then Sa = Sa & ", "

                Sa = Sa & Str(QSubst(I, J))

                Sb = Sb & "(QSubst(" & I & ", " & J & ")) = " & QSubst(I, J) & "; "

            Next
            Form2.DataGridView1.Rows(I - 1).Cells(3).Value = Sa

            SCopy = SCopy & Sa & ControlChars.CrLf & Sb & ControlChars.CrLf

        Next I

        ' *********************************************************************

        ReDim DS(NAtom * 64, 4)
        ntda = 0
        For J = 1 To NAtom

            For K = 1 To NSubst(J)
                'Lembrando que temos de passar por três ligações: L, M e N !
                If NSubst(QSubst(J, K)) <> 1 Then
                    '2)
                    For L = 1 To NSubst(QSubst(J, K))
                        If QSubst(QSubst(J, K), L) <> J AndAlso NSubst(QSubst(QSubst(J, K), L)) <> 1 Then    'Evitar loop trivial
                            For M = 1 To NSubst(QSubst(QSubst(J, K), L))
                                '3) O quarto átomo não pode voltar ao segundo átomo da sequência.
                                If QSubst(QSubst(QSubst(J, K), L), M) <> QSubst(J, K) Then
                                    ntda = ntda + 1
                                    DS(ntda, 1) = J
                                    DS(ntda, 2) = QSubst(J, K)
                                    DS(ntda, 3) = QSubst(QSubst(J, K), L)
                                    DS(ntda, 4) = QSubst(QSubst(QSubst(J, K), L), M)
                                End If

                            Next M
                        End If
                    Next L
                End If
            Next K
        Next J

        '3) Agora resta retirar as sequências repetidas (invertidas)...

        For I = 1 To ntda
            For J = I + 1 To ntda
                K = 0
                For L = 1 To 4
                    If DS(I, L) <> DS(J, 5 - L) Then
                        Exit For
                    Else
                        K = K + 1
                        If K = 4 Then
                            For N = J To ntda
                                For L2 = 1 To 4
                                    DS(N, L2) = DS(N + 1, L2)     'Repare que DS não possui o elemento zero nenhum
                                Next
                            Next
                            ntda = ntda - 1
                        End If
                    End If

                Next
            Next
        Next
        ReDim SelAngle(ntda), DhA(ntda)
        Form2.ListBox4.Items.Clear()
        Form2.ListBox4.Items.Add("Número total de ângulos diedros (ntda) = " & ntda)

        For I = 1 To ntda
            Sa = ""
            For J = 1 To 4
                If J > 1 Then Sa = Sa & ","
                Sc = Str$(DS(I, J))
                If DS(I, J) < 10 Then Sc = " " & Sc
                Sa &= Sc
            Next
            Form2.ListBox4.Items.Add(Sa)
        Next

        '4) Depois que retirei os duplicados, podemos calcular o ângulo diedro.
        DihAngleCalc()

    End Sub


    Sub DihAngleCalc()      'Calcula o ângulo diedro

        '4) Depois que retirei os duplicados, podemos calcular o ângulo diedro.
        'Para cada sequência J - K - L - M de DS, calculam-se as distâncias entre os quatro átomos,
        'os ângulos de ligação nos átomos K e L e, a partir deles, o ângulo diedro em graus.
        Dim I, J, K As Short
        Dim bi, ci, cos_bi, cc2 As Double
        Dim e1_a, e1_b, e2_a, e2_b As Double
        Dim soma, dist As Double
        Dim d(4, 4) As Double
        Dim X(4), Y(4), Z(4) As Double
        Dim Sa, Sb, Sc As String

        'Para x1, y1, z1 ... é referente ao átomo J, que é o primeiro do DS otimizado.
        'Para x2, y2, z2 ... é referente ao átomo K, que é o segundo do DS otimizado.
        'Para x3, y3, z3 ... é referente ao átomo L, que é o terceiro do DS otimizado.
        'Para x4, y4, z4 ... é referente ao átomo M, que é o quarto do DS otimizado.

        For I = 1 To ntda

            For J = 1 To 4
                X(J) = xc(DS(I, J))
                Y(J) = yc(DS(I, J))
                Z(J) = zc(DS(I, J))
            Next J
            For J = 1 To 4
                For K = J + 1 To 4
                    d(J, K) = Math.Sqrt((X(K) - X(J)) ^ 2 + (Y(K) - Y(J)) ^ 2 + (Z(K) - Z(J)) ^ 2)
                Next K
            Next J

            ' The law of cosines in triangle 2-3-4 gives ci, the bond angle at atom 3. The step at
            ' 416 does the same for bi, the angle at atom 2 in triangle 1-2-3.
            cos_bi = (d(3, 4) ^ 2 + d(2, 3) ^ 2 - d(2, 4) ^ 2) / (2 * d(3, 4) * d(2, 3))
            ci = Math.Acos(cos_bi)

            ' e2_a is the distance of atom 4 from the 2-3 axis, and e2_b is how far its foot lies
            ' past atom 3 along that axis. Note that sin(pi - c) = sin c and cos(pi - c) = -cos c.
            e2_a = d(3, 4) * Math.Sin(Math.PI - ci)
            e2_b = d(3, 4) * Math.Cos(Math.PI - ci)

            cos_bi = (d(1, 2) ^ 2 + d(2, 3) ^ 2 - d(1, 3) ^ 2) / (2 * d(1, 2) * d(2, 3))
            bi = Math.Acos(cos_bi)

            e1_a = d(1, 2) * Math.Sin(Math.PI - bi)
            e1_b = d(1, 2) * Math.Cos(Math.PI - bi)

            ' soma is the gap along the axis between the feet of atoms 1 and 4, so dist is the 1-4
            ' distance seen along the 2-3 axis. The law of cosines on e1_a, e2_a and dist then
            ' gives the dihedral.
            soma = e2_b + d(2, 3) + e1_b

            ' In a planar chain rounding can push the Sqrt argument below 0 or the cosine past 1, so
            ' both are held to their range. Collinear atoms make e1_a or e2_a zero, and the result
            ' is NaN, not an error.
            dist = Math.Sqrt(Math.Max(0, d(1, 4) ^ 2 - soma ^ 2))
            cos_bi = (e1_a ^ 2 + e2_a ^ 2 - dist ^ 2) / (2 * e1_a * e2_a)

            cc2 = Math.Acos(Math.Max(-1, Math.Min(1, cos_bi)))

            ' Acos gives 0 to 180 degrees with no sign, so mirror-image conformations get the same
            ' value. Example: unit bonds, 90 degree bond angles and d14 = sqrt 3 give soma = 1,
            ' dist = sqrt 2, cosine 0 and a dihedral of 90.
            DhA(I) = cc2 * 180 / Math.PI
        Next

        Form2.DataGridView2.Rows.Clear()
        ' Rows.Add with a count below one throws, so an empty chain list leaves the grid just
        ' cleared.
        If ntda > 0 Then Form2.DataGridView2.Rows.Add(ntda)


        For I = 1 To ntda
            Sb = ""
            DhA(I) = Math.Round(DhA(I), 2)
            Sc = Str$(DhA(I))
            If DhA(I) < 100 Then
                If DhA(I) < 1 Then
                    Sc = "   " & Sc
                Else
                    If DhA(I) < 10 Then Sc = "  " & Sc Else Sc = " " & Sc
                End If
            End If

            If Len(Sc) < 7 Then
                If Len(Sc) = 4 Then Sc = Sc & "   " Else If Len(Sc) = 6 Then Sc = Sc & " "
            End If

            Sb = Sb & Sc & "  "
            Sa = ""

            For J = 1 To 4
                Sa = Sa & DS(I, J)
                If J < 4 Then Sa = Sa & " - "
            Next

            Form2.DataGridView2.Rows(I - 1).Cells(0).Value = I
            Form2.DataGridView2.Rows(I - 1).Cells(1).Value = Sa
            Form2.DataGridView2.Rows(I - 1).Cells(2).Value = Math.Round(DhA(I), 2)

        Next

    End Sub

    Sub DihAngleCalc_Antiga()      'Calcula o ângulo diedro (versão anterior)

        '4) Depois que retirei os duplicados, podemos calcular o ângulo diedro.
        'Para cada sequência J - K - L - M de DS, calculam-se os quadrados das distâncias entre os quatro átomos,
        'os ângulos de ligação nos átomos K e L e, a partir deles, o ângulo diedro em graus.
        Dim I, J, K As Short
        Dim bi, ci, cc2 As Double
        Dim e1_a, e1_b, e2_a, e2_b As Double
        Dim d(4, 4) As Double
        Dim X(4), Y(4), Z(4) As Double
        Dim Sa, Sb, Sc As String
        Dim Sp1 As Double
        Dim Sp As Short

        'Para x1, y1, z1 ... é referente ao átomo J, que é o primeiro do DS otimizado.
        'Para x2, y2, z2 ... é referente ao átomo K, que é o segundo do DS otimizado.
        'Para x3, y3, z3 ... é referente ao átomo L, que é o terceiro do DS otimizado.
        'Para x4, y4, z4 ... é referente ao átomo M, que é o quarto do DS otimizado.

        'Arccos(x) = Atn(-x/Sqrt(-x*x + 1)) + 2*Atn(1)

        For I = 1 To ntda

            For J = 1 To 4
                X(J) = xc(DS(I, J))
                Y(J) = yc(DS(I, J))
                Z(J) = zc(DS(I, J))
            Next J
            For J = 1 To 4
                For K = J + 1 To 4
                    d(J, K) = (X(K) - X(J)) ^ 2 + (Y(K) - Y(J)) ^ 2 + (Z(K) - Z(J)) ^ 2
                Next K
            Next J

            ' In this routine d holds squared distances, so Sqrt is taken wherever a length is
            ' needed.
            bi = (d(3, 4) + d(2, 3) - d(2, 4)) / (2 * Math.Sqrt(d(3, 4)) * Math.Sqrt(d(2, 3)))
            ' Arccos is built from Atan via the identity above. The loop lowers bi by one
            ' ten-millionth of itself until it is below 1, so Sqrt(1 - bi^2) stays real and
            ' nonzero.
            While 0 = 0
                If bi < 1 Then
                    ci = Math.Atan(-bi / Math.Sqrt(-bi * bi + 1)) + 2 * Math.Atan(1)
                    Exit While
                Else
                    bi = bi - bi / 10000000
                End If
            End While

            e2_a = Math.Sqrt(d(3, 4)) * Math.Sin(3.14159265358979 - ci)
            e2_b = Math.Sqrt(d(3, 4)) * Math.Cos(3.14159265358979 - ci)
            bi = (d(1, 2) + d(2, 3) - d(1, 3)) / (2 * Math.Sqrt(d(1, 2)) * Math.Sqrt(d(2, 3)))
            While 0 = 0
                If bi < 1 Then
                    ci = Math.Atan(-bi / Math.Sqrt(-bi * bi + 1)) + 2 * Math.Atan(1)
                    Exit While
                Else
                    bi = bi - bi / 10000000
                End If
            End While

            e1_a = Math.Sqrt(d(1, 2)) * Math.Sin(3.14159265358979 - ci)
            e1_b = Math.Sqrt(d(1, 2)) * Math.Cos(3.14159265358979 - ci)


            ci = e2_b + Math.Sqrt(d(2, 3)) + e1_b
            ' ci is reused here for the squared 1-4 distance projected onto the plane normal to
            ' the 2-3 axis.
            ci = d(1, 4) - ci ^ 2
            bi = (e1_a ^ 2 + e2_a ^ 2 - ci) / (2 * e1_a * e2_a)
            While 0 = 0
                If bi < 1 Then
                    cc2 = Math.Atan(-bi / Math.Sqrt(-bi * bi + 1)) + 2 * Math.Atan(1)
                    Exit While
                Else
                    bi = bi - bi / 10000000
                End If
            End While

            DhA(I) = cc2 * 180 / 3.14159265358979
        Next I


        Form2.DataGridView2.Rows.Clear()
        If ntda > 0 Then Form2.DataGridView2.Rows.Add(ntda)


        For I = 1 To ntda
            Sb = ""
            Sp1 = 100 * DhA(I)
            ' Half-up rounding to two decimals by hand. At most 180 degrees gives 18000, which
            ' fits a Short.
            Sp = CShort(Int(Sp1))
            If Sp1 - Sp >= 0.5 Then Sp += 1
            Sc = Str$(Sp / 100)


            If DhA(I) < 100 Then
                If DhA(I) < 1 Then
                    Sc = "   " & Sc
                Else
                    If DhA(I) < 10 Then Sc = "  " & Sc Else Sc = " " & Sc
                End If
            End If

            If Len(Sc) < 7 Then
                If Len(Sc) = 4 Then Sc = Sc & "   " Else If Len(Sc) = 6 Then Sc = Sc & " "
            End If

            Sb = Sb & Sc & "  "
            Sa = ""

            For J = 1 To 4
                Sa = Sa & DS(I, J)
                If J < 4 Then Sa = Sa & " - "
            Next

            Form2.ListBox4.Items.Add("Ângulo diedro entre os átomos " & Sa & ":")
            Form2.ListBox4.Items.Add(Sb)
            Form2.ListBox4.Items.Add("DhA(" & I & ") = " & DhA(I))

            Form2.DataGridView2.Rows(I - 1).Cells(0).Value = I
            Form2.DataGridView2.Rows(I - 1).Cells(1).Value = Sa
            Form2.DataGridView2.Rows(I - 1).Cells(2).Value = Math.Round(DhA(I), 2)

        Next

    End Sub

    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click

        OpenToolStripMenuItem_Click(sender, e)

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' The menu item is passed as sender so the handler sees the same sender as a menu click.
        ShowDihedralAnglesAndSubstituentsTablesToolStripMenuItem_Click(ShowDihedralAnglesAndSubstituentsTablesToolStripMenuItem, New EventArgs)
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click

        If CrossHair = True Then CrossHair = False Else CrossHair = True
        DisplayStructure()

    End Sub


    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click

        ' Keeps the menu check mark in step with DispN before redrawing.
        If DispN = True Then
            DispN = False
            ShowAtomNumbersInAdditionToolStripMenuItem.Checked = False
        Else
            DispN = True
            ShowAtomNumbersInAdditionToolStripMenuItem.Checked = True
        End If
        DisplayStructure()


    End Sub



    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click

    End Sub

    Private Sub ToolStripButton4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStripButton4.MouseDown
        Dim shift As Short

        ' Keys.Shift is &H10000, so shift is 1 only with Shift alone. Shift with Control gives 3.
        shift = Control.ModifierKeys \ &H10000
        Delay = 0
        Timer4.Enabled = True
        Timer2.Enabled = False

        ' The previous step and Rando are saved in thetazerotemp and Randotemp before being
        ' overridden for this rotation.
        thetazerotemp = thetazero
        ' The step is pi/20 = 9 degrees, or pi/72 = 2.5 degrees with the right button. Holding
        ' Shift makes it a fifth of either, 1.8 or 0.5 degrees.
        thetazero = 3.14159265358979 / 20

        If e.Button = MouseButtons.Right Then
            'Passo menor com o botão direito
            thetazero = 3.14159265358979 / 72
        End If
        If shift = 1 Then thetazero = thetazero / 5


        Randotemp = Rando
        Rando = False
        IndTim = 0

        RotXY(-1)    ' Begins Rotation about MINUS ZC

    End Sub

End Class
