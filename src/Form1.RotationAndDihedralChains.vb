Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    'CALC. VARIABLES:

    ''' <summary>
    ''' Turns every atom about the centre of PictureBox1 by u * thetazero in the screen plane. Each
    ''' atom is taken to polar form, its angle is advanced, and it is converted back.
    ''' </summary>
    Sub RotXY(ByRef u As Short)


        Dim i As Short
        Dim theta As Double
        Dim newtheta As Double
        Dim x, y, newx, newy As Double
        theta = u * thetazero
        For i = 1 To NAtom
            x = xd(i) - PictureBox1.Width / 2
            ' Screen y grows downward, so it is flipped to get an upward axis.
            y = PictureBox1.Height / 2 - yd(i)
            If x <> 0 Then
                ' Atan only returns angles between -pi/2 and pi/2. Adding pi for x < 0 covers the
                ' left half, e.g. x = -1, y = 1 gives -pi/4 + pi = 3pi/4.
                theta = Math.Atan(y / x)         'finding all of the angles of the atoms from x axix.
                If x < 0 Then theta = theta + pi
            Else
                If y > 0 Then
                    theta = pi / 2
                ElseIf y < 0 Then
                    theta = 3 * pi / 2
                Else
                    ' An atom on the turning axis stays where it is.
                    Continue For
                End If
            End If
            If theta < 0 Then theta = 2 * pi + theta 'eliminating the negative angles
            newtheta = theta + (thetazero * u)
            If newtheta > 2 * pi Then newtheta = newtheta - 2 * pi
            ' Tan is unbounded at pi/2 and 3pi/2, so those two angles are set directly to (0, r)
            ' or (0, -r).
            If newtheta <> pi / 2 And newtheta <> 3 * pi / 2 Then
                newx = Math.Sqrt(((y ^ 2) + (x ^ 2))) * Math.Cos(newtheta)
                ' newx * tan(newtheta) equals r * sin(newtheta). For example, x = 10, y = 0 turned
                ' by pi/4 gives about (7.07, 7.07).
                newy = newx * Math.Tan(newtheta)
            Else
                newx = 0
                If newtheta = pi / 2 Then
                    newy = Math.Sqrt(((y ^ 2) + (x ^ 2)))
                Else
                    newy = -Math.Sqrt(((y ^ 2) + (x ^ 2)))
                End If
            End If
            xd(i) = newx + PictureBox1.Width / 2   ' shifting back the x value
            yd(i) = PictureBox1.Height / 2 - newy ' and the y value to the center of the picture
        Next i

        DisplayStructure()

    End Sub

    ''' <summary>
    ''' Same turn as RotXY but in the x-z plane. Depth z is measured about Width / 2, like x.
    ''' </summary>
    Sub RotXZ(ByRef u As Short)
        Dim i As Short
        Dim theta As Double
        Dim newtheta As Double
        Dim x, z, newx, newz As Double

        theta = u * thetazero
        For i = 1 To NAtom
            x = xd(i) - PictureBox1.Width / 2
            z = PictureBox1.Width / 2 - zd(i)
            If x <> 0 Then
                theta = Math.Atan(z / x)         'finding all of the angles of the atoms from x axix.
                If x < 0 Then theta = theta + pi
            Else
                If z > 0 Then
                    theta = pi / 2
                ElseIf z < 0 Then
                    theta = 3 * pi / 2
                Else
                    ' An atom on the turning axis stays where it is.
                    Continue For
                End If
            End If
            If theta < 0 Then theta = 2 * pi + theta 'eliminating the negative angles
            newtheta = theta + (thetazero * u)
            If newtheta > 2 * pi Then newtheta = newtheta - 2 * pi
            If newtheta <> pi / 2 And newtheta <> 3 * pi / 2 Then
                newx = Math.Sqrt(((z ^ 2) + (x ^ 2))) * Math.Cos(newtheta)
                newz = newx * Math.Tan(newtheta)
            Else
                newx = 0
                If newtheta = pi / 2 Then
                    newz = Math.Sqrt(((z ^ 2) + (x ^ 2)))
                Else
                    newz = -Math.Sqrt(((z ^ 2) + (x ^ 2)))
                End If
            End If
            xd(i) = newx + PictureBox1.Width / 2   ' shifting back the x value
            zd(i) = PictureBox1.Width / 2 - newz ' and the z value to the center of the picture
        Next i

        DisplayStructure()

    End Sub

    ''' <summary>
    ''' Same turn in the z-y plane. Here z plays the part of x, and the variable x holds the new z.
    ''' </summary>
    Sub RotYZ(ByRef u As Int16)
        Dim i As Short
        Dim theta As Double
        Dim newtheta As Double
        Dim x, y, z As Double

        theta = u * thetazero
        For i = 1 To NAtom
            z = PictureBox1.Width / 2 - zd(i)
            y = PictureBox1.Height / 2 - yd(i)
            If z <> 0 Then
                theta = Math.Atan(y / z)         'finding all of the angles of the atoms from z axix.
                If z < 0 Then theta = theta + pi
            Else
                If y > 0 Then
                    theta = pi / 2
                ElseIf y < 0 Then
                    theta = 3 * pi / 2
                Else
                    ' An atom on the turning axis stays where it is.
                    Continue For
                End If
            End If
            If theta < 0 Then theta = 2 * pi + theta 'eliminating the negative angles
            newtheta = theta + (thetazero * u)
            If newtheta > 2 * pi Then newtheta = newtheta - 2 * pi
            If newtheta <> pi / 2 And newtheta <> 3 * pi / 2 Then
                x = Math.Sqrt(((y ^ 2) + (z ^ 2))) * Math.Cos(newtheta)
                y = x * Math.Tan(newtheta)
            Else
                x = 0
                If newtheta = pi / 2 Then
                    y = Math.Sqrt(((y ^ 2) + (z ^ 2)))
                Else
                    y = -Math.Sqrt(((y ^ 2) + (z ^ 2)))
                End If
            End If
            ' x holds the rotated z offset at this point.
            zd(i) = PictureBox1.Width / 2 - x ' shifting back the z value
            yd(i) = PictureBox1.Height / 2 - y ' and the y value to the center of the picture
        Next i

        DisplayStructure()
    End Sub

    Sub DihAngleMud()
        Dim em, ruk, chang, u, G, se, sr, pr, jf As Short
        Dim Str1 As String
        Dim Str2 As String
        Dim Str0 As String
        Dim indest As Short

        ' When FromDmx is set, neighbours and bond counts are not rebuilt here. NSB, NDB, NTB and
        ' WSB, WDB, WTB must already hold them.
        If FromDmx = True Then

        Else
            'Here it calculates the number of substituents and which atoms they are
            ReDim NSubst(NAtom)

            'Primeira passagem:
            ReDim QSubst(NAtom, 4)
            ' ReDim starts every bond count at zero, which the increments below rely on.
            ReDim NSB(NAtom)
            ReDim NDB(NAtom)
            ReDim NTB(NAtom)
            ReDim NPB(NAtom)
            ReDim WSB(NAtom, 4)
            ReDim WDB(NAtom, 4)
            ReDim WTB(NAtom, 4)
            ReDim WPB(NAtom, 4)

            For em = 1 To NAtom

                NSubst(em) = 0

                If NLC > 0 Then
                    For ruk = 1 To NLC
                        For chang = 1 To nvcp(ruk)

                            ' Ring members are linked only to the atoms before and after them in
                            ' the ncp list. The first and last positions of a ring each get one
                            ' neighbour from this loop.
                            If ncp(ruk, chang) = em Then
                                'Se for o 1∫ õtomo, sĂ pega o prµximo e pronto.
                                'Se for o 2∫, pega o 1∫ e 3∫ e pronto...
                                If chang > 1 Then
                                    NSubst(em) = NSubst(em) + 1
                                    ' QSubst has columns 1 to 4, so an atom may collect at most
                                    ' four neighbours across rings and substituent bonds.
                                    QSubst(em, NSubst(em)) = ncp(ruk, chang - 1)
                                End If
                                If chang < nvcp(ruk) Then
                                    NSubst(em) = NSubst(em) + 1
                                    QSubst(em, NSubst(em)) = ncp(ruk, chang + 1)
                                End If

                            End If

                        Next chang
                    Next ruk
                End If

                If NSC > 0 Then
                    For indest = 1 To NSC ' Verifica cada um dos indexes de ligacoes de substitucao.
                        ' Each substituent bond is recorded on both of its atoms, once as Lig1 and
                        ' once as Lig2.
                        If Lig1(indest) = em Then
                            NSubst(em) = NSubst(em) + 1
                            QSubst(em, NSubst(em)) = Lig2(indest)
                        End If

                        If Lig2(indest) = em Then
                            NSubst(em) = NSubst(em) + 1
                            QSubst(em, NSubst(em)) = Lig1(indest)
                        End If
                    Next indest
                End If

            Next em

            ListBox2.Items.Clear() ' Para nŃo adicionar varias vezes o mesmo valor!
            Form2.DataGridView1.Rows.Clear()
            ' Grid rows are indexed from 0 while atoms are indexed from 1, so atom u goes in row u
            ' - 1.
            Form2.DataGridView1.Rows.Add(NAtom)
            ListBox2.Items.Add("Esta é a ListBox2")
            ListBox2.Items.Add("Cada átomo com seus respectivos substituintes")

            For u = 1 To NAtom

                Form2.DataGridView1.Rows.Item(u - 1).Cells(0).Value() = u
                If FromDmx = True Then
                    Form2.DataGridView1.Rows.Item(u - 1).Cells(1).Value() = Sy(u)
                End If
                Form2.DataGridView1.Rows.Item(u - 1).Cells(2).Value() = NSubst(u)

                Str1 = ""
                Str0 = "Atom" & Str$(u) & " :" & Str$(NSubst(u)) & " Subst. [NSubst(" & CStr(u) & ") = " & CStr(NSubst(u)) & "]"
                SCopy = SCopy & Str0 & vbCrLf
                ListBox2.Items.Add(Str0)

                Str0 = ""

                For pr = 1 To NSubst(u)

                    If pr > 1 Then Str0 = Str0 & ", "
                    Str0 = Str0 & Str$(QSubst(u, pr))

                    Str1 = Str1 & "(QSubst(" & CStr(u) & ", " & CStr(pr) & ")) = " & CStr(QSubst(u, pr)) & "; "

                Next pr

                Form2.DataGridView1.Rows.Item(u - 1).Cells(3).Value() = Str0
                SCopy = SCopy & Str0 & vbCrLf & Str1 & vbCrLf
                ListBox2.Items.Add(Str0)
                ListBox2.Items.Add(Str1)
            Next u

            'Aqui agora eh para calcular as ligaóes simples, duplas ou triplas.
            For G = 1 To NAtom
                For se = 1 To NSubst(G)
                    ' The bond is single when neither atom has an extra bond, or when neither
                    ' atom's axb points at the other. Otherwise nxb = 1 on either end makes it
                    ' double and nxb = 2 makes it triple.
                    If (nxb(G) = 0 And nxb(QSubst(G, se)) = 0) Or (axb(G) <> QSubst(G, se) And axb(QSubst(G, se)) <> G) Then
                        NSB(G) = NSB(G) + 1
                        WSB(G, NSB(G)) = QSubst(G, se)
                    ElseIf nxb(G) = 1 Or nxb(QSubst(G, se)) = 1 Then
                        NDB(G) = NDB(G) + 1
                        WDB(G, NDB(G)) = QSubst(G, se)
                        TemDupla = True
                    ElseIf nxb(G) = 2 Or nxb(QSubst(G, se)) = 2 Then
                        NTB(G) = NTB(G) + 1
                        WTB(G, NTB(G)) = QSubst(G, se)
                        TemTripla = True
                    End If
                Next se
                Str0 = "Number of single bonds: NSB(" & CStr(G) & ") = " & CStr(NSB(G))
            Next G
        End If

        'A partir de agora é para associar.

        ReDim NSubst(NAtom)
        ReDim QSubst(NAtom, 4)
        For G = 1 To NAtom
            ' Rebuilds QSubst in a fixed order: single-bond partners first, then double, then
            ' triple. A neighbour that matched none of the three branches above is not carried
            ' over.
            NSubst(G) = NSB(G) + NDB(G) + NTB(G) 'Soma das ligacoes simples, duplas e triplas
            For se = 1 To NSB(G) 'Ligacoes simples
                QSubst(G, se) = WSB(G, se)
            Next se
            For se = 1 To NDB(G) 'Ligacoes duplas
                QSubst(G, se + NSB(G)) = WDB(G, se)
            Next se
            For se = 1 To NTB(G) 'Ligacoes triplas
                QSubst(G, se + NSB(G) + NDB(G)) = WTB(G, se)
            Next se
        Next G

        ' Each atom has at most 4 neighbours, so at most 4 x 4 x 4 = 64 chains can start from one
        ' atom, which bounds DS at NAtom * 64 rows.
        ReDim DS(NAtom * 64, 4)
        ntda = 0 ' Aqui nós trabalhamos com átomos ligados a átomos. Isso vai ser para fazer os ângulos diedros.
        For G = 1 To NAtom ' Isso vai repetir para reler todos os átomos NAtom vezes.
            For sr = 1 To NSubst(G)
                ' A chain G-B-C-D needs B and C to have further neighbours. A terminal atom (one
                ' neighbour) cannot be a middle atom of a torsion.
                If NSubst(QSubst(G, sr)) <> 1 Then
                    'Passa pelos substituintes do Substituinte sr do Substituido G
                    For pr = 1 To NSubst(QSubst(G, sr))
                        'Passa pelos substituintes dos Substituintes do Substituinte sr do Substituido G
                        If QSubst(QSubst(G, sr), pr) <> G Then
                            If NSubst(QSubst(QSubst(G, sr), pr)) <> 1 Then
                                For jf = 1 To NSubst(QSubst(QSubst(G, sr), pr))
                                    If QSubst(QSubst(QSubst(G, sr), pr), jf) <> QSubst(G, sr) Then

                                        ntda = ntda + 1
                                        DS(ntda, 1) = G
                                        DS(ntda, 2) = QSubst(G, sr)
                                        DS(ntda, 3) = QSubst(QSubst(G, sr), pr)

                                        DS(ntda, 4) = QSubst(QSubst(QSubst(G, sr), pr), jf)

                                    End If
                                Next jf
                            End If
                        End If
                    Next pr
                End If
            Next sr
        Next G
        Dim nt, vg, vgh As Short
        Dim ol As Int16
        ' Every torsion is found once from each end, e.g. 1-2-3-4 from atom 1 and 4-3-2-1 from
        ' atom 4. A later row that is the exact reverse of row vg is removed by shifting the rows
        ' after it up by one.
        For vg = 1 To ntda
            For vgh = vg + 1 To ntda
                If vgh > ntda Then Exit For
                ol = 0
                For nt = 1 To 4
                    ' Compares position nt with position 5 - nt of the other chain and stops at
                    ' the first mismatch, so ol reaches 4 only for a full reversal.
                    If DS(vg, nt) = DS(vgh, 5 - nt) Then
                        ol = ol + 1
                        If ol = 4 Then
                            For G = vgh To ntda 'Para todos os diedros seguintes
                                For sr = 1 To 4
                                    DS(G, sr) = DS(G + 1, sr)
                                Next sr
                            Next G
                            ntda = ntda - 1
                        End If
                    Else
                        Exit For
                    End If
                Next nt
            Next vgh
        Next vg

        ' Lists the neighbours again in the single, double, triple order built above.
        ListBox2.Items.Clear() ' Para nŃo adicionar varias vezes o mesmo valor!
        Form2.DataGridView1.Rows.Clear()
        Form2.DataGridView1.Rows.Add(NAtom)
        ListBox2.Items.Add("Esta é a ListBox2")
        ListBox2.Items.Add("Cada átomo com seus respectivos substituintes")

        For G = 1 To NAtom
            Form2.DataGridView1.Rows.Item(G - 1).Cells(0).Value() = G
            If FromDmx = True Then
                Form2.DataGridView1.Rows.Item(G - 1).Cells(1).Value() = Sy(G)
            End If
            Form2.DataGridView1.Rows.Item(G - 1).Cells(2).Value() = NSubst(G)

            Str1 = "" ' Zeroes the string for a new start
            Str0 = "Atom" & Str$(G) & " :" & Str$(NSubst(G)) & " Subst. [NSubst(" & CStr(G) & ") = " & CStr(NSubst(G)) & "]"
            SCopy = SCopy & Str0 & vbCrLf
            ListBox2.Items.Add(Str0)

            Str0 = ""

            For pr = 1 To NSubst(G)

                If pr > 1 Then Str0 = Str0 & ", "
                Str0 = Str0 & Str$(QSubst(G, pr))

                Str1 = Str1 & "(QSubst(" & CStr(G) & ", " & CStr(pr) & ")) = " & CStr(QSubst(G, pr)) & "; "

            Next pr

            Form2.DataGridView1.Rows.Item(G - 1).Cells(3).Value() = Str0
            SCopy = SCopy & Str0 & vbCrLf & Str1 & vbCrLf
            ListBox2.Items.Add(Str0)
            ListBox2.Items.Add(Str1)
        Next G
        ' Sized only after duplicates are removed, so both arrays match the final ntda.
        ReDim SelAngle(ntda), DhA(ntda)

        Form2.ListBox4.Items.Clear()
        Form2.ListBox4.Items.Add("Número total de ângulos diedros (ntda) = " & ntda)
        For G = 1 To ntda
            Form2.ListBox4.Items.Add("N = " & CStr(G) & "(vai de 1 a ntda)")
            Str0 = ""
            For sr = 1 To 4
                Form2.ListBox4.Items.Add("G = " & CStr(sr) & "(vai de 1 a 4)")
                If sr > 1 Then Str0 = Str0 & ","
                Str2 = Str$(DS(G, sr))
                Form2.ListBox4.Items.Add("Str(DS(" & CStr(G) & "," & CStr(sr) & ")) = " & Str$(DS(G, sr)))
                ' Str$ puts a leading space before positive numbers, so Str$(5) is " 5". The extra
                ' space gives "  5", which lines up with " 12".
                If DS(G, sr) < 10 Then Str2 = " " & Str2 ' Alinha os numeros de um digito
                Str0 = Str0 & Str2
                Form2.ListBox4.Items.Add(Str0)
            Next sr
        Next G

        ' Runs only after DS holds the final, duplicate-free chains.
        DihAngleCalc()

    End Sub

End Class
