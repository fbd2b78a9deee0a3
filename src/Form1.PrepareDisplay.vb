' Fits a molecule's atom coordinates xc/yc/zc into PictureBox1 and gives each atom a symbol, base
' radius, scaled radius and image index for drawing. PrepDispStrucAntiga maps numeric type codes
' in Typ1 to symbols, while PrepDispStrucPDB reads symbols already stored in Sy. Both find the
' bounding box, set the scale MultXYZ and the offsets DispAdd so the box centre falls at half the
' picture width, then cut the scale by 10% until every atom's x and y sit at least 28 pixels
' inside the picture. AjustarJanela repeats only that fitting step, so the bounds and maxL must
' already be set when it runs. The fitted positions land in the shared arrays xd/yd/zd and their
' copies xds/yds/zds.
Imports System.Math
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When FromDmx is False, Sy, Rad, RadHR and RadOrig are redimensioned to indices 0..NAtom,
    ''' which clears them; index 0 goes unused because the loops run 1..NAtom. When FromDmx is True,
    ''' those arrays are kept, and once the bounds are known the work passes to AjustarJanela. That
    ''' path skips the listbox, the type mapping and the Form2 grid.
    ''' </summary>
    Public Sub PrepDispStrucAntiga()

        If FromDmx = False Then
            ReDim Sy(NAtom)
            ReDim Rad(NAtom)
            ReDim RadHR(NAtom)
            ReDim RadOrig(NAtom)
        End If

        ' A zero multiplier would make every radius zero, so it falls back to the default.
        If AtSizMult = 0 Then
            AtSizMult = AtSizMultDefault
        End If

        ' Each bound starts past the other end of any coordinate, so the first atom replaces it.
        xmax = -1.0E+30 : ymax = -1.0E+30 : zmax = -1.0E+30
        xmin = 1.0E+30 : ymin = 1.0E+30 : zmin = 1.0E+30

        ' One grid row per atom: row i-1 holds atom number i, because grid rows count from 0 while
        ' the atom arrays start at 1.
        DataGridView1.Rows.Clear()
        DataGridView1.Rows.Add(NAtom)

        Dim i As Int16
        For i = 1 To NAtom
            DataGridView1.Rows(i - 1).Cells(0).Value = i
            If xc(i) > xmax Then xmax = xc(i)
            If yc(i) > ymax Then ymax = yc(i)
            If zc(i) > zmax Then zmax = zc(i)
            If xc(i) < xmin Then xmin = xc(i)
            If yc(i) < ymin Then ymin = yc(i)
            If zc(i) < zmin Then zmin = zc(i)
        Next

        ' After at least one atom, each max is at least its min. With NAtom = 0 the starting
        ' values remain, so Abs turns the span into 2E+30.
        difmaxX = Abs(xmax - xmin)
        difmaxY = Abs(ymax - ymin)
        difmaxZ = Abs(zmax - zmin)

        ' One scale serves all three axes, so proportions are kept. For example, spans 4, 10 and 6
        ' give maxL 10, and in a 500-pixel-wide picture the first scale is 0.7*500/10 = 35 pixels
        ' per unit.
        maxL = difmaxX
        If difmaxY > maxL Then maxL = difmaxY
        If difmaxZ > maxL Then maxL = difmaxZ
        ' A single atom, or atoms all at one point, have no span; one unit stands in for it.
        If maxL = 0 Then maxL = 1

        If FromDmx = True Then
            AjustarJanela()
            Exit Sub
        End If


        ' The starting scale makes the longest span fill 70% of the picture width.
        MultXYZ = 0.7 * PictureBox1.Width / maxL

FAZNOVAMENTE:

        ' Each offset puts the midpoint of its axis range at half the picture width; the y and z
        ' offsets also use the width. For example, xmin -2, xmax 4 and scale 35 in a width of 500
        ' give DispAdd(1) = 250 - 35*2/2 = 215, so x = 1 maps to 35 + 215 = 250.
        DispAdd(1) = (PictureBox1.Width / 2) - MultXYZ * (xmin + xmax) / 2
        DispAdd(2) = (PictureBox1.Width / 2) - MultXYZ * (ymin + ymax) / 2
        DispAdd(3) = (PictureBox1.Width / 2) - MultXYZ * (zmin + zmax) / 2

        For i = 1 To NAtom
            xd(i) = xc(i) * MultXYZ + DispAdd(1)
            yd(i) = yc(i) * MultXYZ + DispAdd(2)
            zd(i) = zc(i) * MultXYZ + DispAdd(3)
            xds(i) = xd(i)
            yds(i) = yd(i)
            zds(i) = zd(i)
            ' These lines are appended on every pass, retries included, and nothing here clears
            ' the list, so each retry logs the coordinates again.
            ListBox1.Items.Add("xc(" & i & ") = " & xc(i))
            ListBox1.Items.Add("yc(" & i & ") = " & yc(i))
            ListBox1.Items.Add("zc(" & i & ") = " & zc(i))
        Next

        ' Only x and y are tested against the 28-pixel margin. One atom outside is enough to cut
        ' the scale by 10% and recompute the offsets and every position, for example 35, then
        ' 31.5, then 28.35.
        For i = 1 To NAtom
            If xd(i) < 28 Or xd(i) > PictureBox1.Width - 28 Or yd(i) < 28 Or yd(i) > PictureBox1.Height - 28 Then
                MultXYZ = 0.9 * MultXYZ
                GoTo FAZNOVAMENTE
            End If
        Next

        ' These arrays are recreated empty, sized for atom numbers 1..NAtom.
        ReDim ImgDatIndex(NAtom)
        ReDim OldImgDatIndex(NAtom)
        ReDim NewImgDatIndex(NAtom)
        ReDim AtomBlink(NAtom)

        For i = 1 To NAtom
            ' Several type codes collapse to one symbol. The carbon variants "C.", "C+" and "C-"
            ' share the carbon radius and image 0. Any code not listed becomes "?" with RadOther
            ' and image 12.
            If Typ1(i) <= 4 Or Typ1(i) = 22 Then
                ImgDatIndex(i) = 0
                Sy(i) = "C"
                RadOrig(i) = RadCarbon
                Rad(i) = RadOrig(i) * AtSizMult
            ElseIf Typ1(i) = 29 Then
                ImgDatIndex(i) = 0
                Sy(i) = "C."
                RadOrig(i) = RadCarbon
                Rad(i) = RadOrig(i) * AtSizMult
            ElseIf Typ1(i) = 30 Then
                ImgDatIndex(i) = 0
                Sy(i) = "C+"
                RadOrig(i) = RadCarbon
                Rad(i) = RadOrig(i) * AtSizMult
            ElseIf Typ1(i) = 48 Then
                ImgDatIndex(i) = 0
                Sy(i) = "C-"
                RadOrig(i) = RadCarbon
                Rad(i) = RadOrig(i) * AtSizMult
            ElseIf Typ1(i) = 5 Or Typ1(i) = 21 Or Typ1(i) = 23 Or Typ1(i) = 24 Or Typ1(i) = 28 Then
                ImgDatIndex(i) = 1
                Sy(i) = "H"
                RadOrig(i) = RadHydrogen
                Rad(i) = RadOrig(i) * AtSizMult
            ElseIf Typ1(i) = 6 Or Typ1(i) = 7 Then
                ImgDatIndex(i) = 2
                Sy(i) = "O"
                RadOrig(i) = RadOxygen
                Rad(i) = RadOrig(i) * AtSizMult
            ElseIf Typ1(i) = 20 Then
                ImgDatIndex(i) = 3
                Sy(i) = ":"
                RadOrig(i) = RadElecPair
                Rad(i) = RadOrig(i) * AtSizMult
            ElseIf Typ1(i) = 9 Or Typ1(i) = 10 Or Typ1(i) = 37 Or Typ1(i) = 8 Then
                ImgDatIndex(i) = 4
                Sy(i) = "N"
                RadOrig(i) = RadNitrogen
                Rad(i) = RadOrig(i) * AtSizMult
            ElseIf Typ1(i) = 15 Or Typ1(i) = 17 Or Typ1(i) = 18 Then
                ImgDatIndex(i) = 5
                Sy(i) = "S"
                RadOrig(i) = RadSulfur
                Rad(i) = RadOrig(i) * AtSizMult
            ElseIf Typ1(i) = 11 Then
                ImgDatIndex(i) = 6
                Sy(i) = "F"
                RadOrig(i) = RadFluorine
                Rad(i) = RadOrig(i) * AtSizMult
            ElseIf Typ1(i) = 12 Then
                ImgDatIndex(i) = 7
                Sy(i) = "Cl"
                RadOrig(i) = RadChlorine
                Rad(i) = RadOrig(i) * AtSizMult
            ElseIf Typ1(i) = 13 Then
                ImgDatIndex(i) = 8
                Sy(i) = "Br"
                RadOrig(i) = RadBromine
                Rad(i) = RadOrig(i) * AtSizMult
            ElseIf Typ1(i) = 14 Then
                ImgDatIndex(i) = 9
                Sy(i) = "I"
                RadOrig(i) = RadIodine
                Rad(i) = RadOrig(i) * AtSizMult
            ElseIf Typ1(i) = 25 Then
                ImgDatIndex(i) = 10
                Sy(i) = "P"
                RadOrig(i) = RadPhosphorus
                Rad(i) = RadOrig(i) * AtSizMult
            ElseIf Typ1(i) = 80 Then
                ImgDatIndex(i) = 11
                Sy(i) = "Cu"
                RadOrig(i) = RadCopper
                Rad(i) = RadOrig(i) * AtSizMult
            Else
                ImgDatIndex(i) = 12
                Sy(i) = "?"
                RadOrig(i) = RadOther
                Rad(i) = RadOrig(i) * AtSizMult
            End If
            ' Form2's grid must already have at least NAtom rows, since nothing here adds rows to
            ' it.
            Form2.DataGridView1.Rows(i - 1).Cells(1).Value = Sy(i)
        Next

    End Sub
    ''' <summary>
    ''' Unlike PrepDispStrucAntiga, this does not redimension Sy, Rad, RadOrig or ImgDatIndex, so
    ''' they must already hold NAtom entries, with Sy filled. It has no FromDmx branch and writes
    ''' nothing to Form2.
    ''' </summary>
    Public Sub PrepDispStrucPDB()

        If AtSizMult = 0 Then
            AtSizMult = AtSizMultDefault
        End If

        xmax = -1.0E+30 : ymax = -1.0E+30 : zmax = -1.0E+30
        xmin = 1.0E+30 : ymin = 1.0E+30 : zmin = 1.0E+30


        DataGridView1.Rows.Clear()
        DataGridView1.Rows.Add(NAtom)

        Dim i As Int16
        For i = 1 To NAtom
            DataGridView1.Rows(i - 1).Cells(0).Value = i
            If xc(i) > xmax Then xmax = xc(i)
            If yc(i) > ymax Then ymax = yc(i)
            If zc(i) > zmax Then zmax = zc(i)
            If xc(i) < xmin Then xmin = xc(i)
            If yc(i) < ymin Then ymin = yc(i)
            If zc(i) < zmin Then zmin = zc(i)
        Next

        difmaxX = Abs(xmax - xmin)
        difmaxY = Abs(ymax - ymin)
        difmaxZ = Abs(zmax - zmin)

        maxL = difmaxX
        If difmaxY > maxL Then maxL = difmaxY
        If difmaxZ > maxL Then maxL = difmaxZ
        ' A single atom, or atoms all at one point, have no span, so one unit stands in for it.
        If maxL = 0 Then maxL = 1


        ' The fitting below matches PrepDispStrucAntiga step for step: start at 70% of the width,
        ' centre the box, then shrink by 10% until every atom clears the 28-pixel margin.
        MultXYZ = 0.7 * PictureBox1.Width / maxL

FAZNOVAMENTE:

        DispAdd(1) = (PictureBox1.Width / 2) - MultXYZ * (xmin + xmax) / 2
        DispAdd(2) = (PictureBox1.Width / 2) - MultXYZ * (ymin + ymax) / 2
        DispAdd(3) = (PictureBox1.Width / 2) - MultXYZ * (zmin + zmax) / 2

        For i = 1 To NAtom
            xd(i) = xc(i) * MultXYZ + DispAdd(1)
            yd(i) = yc(i) * MultXYZ + DispAdd(2)
            zd(i) = zc(i) * MultXYZ + DispAdd(3)
            xds(i) = xd(i)
            yds(i) = yd(i)
            zds(i) = zd(i)
            ListBox1.Items.Add("xc(" & i & ") = " & xc(i))
            ListBox1.Items.Add("yc(" & i & ") = " & yc(i))
            ListBox1.Items.Add("zc(" & i & ") = " & zc(i))
        Next

        For i = 1 To NAtom
            If xd(i) < 28 Or xd(i) > PictureBox1.Width - 28 Or yd(i) < 28 Or yd(i) > PictureBox1.Height - 28 Then
                MultXYZ = 0.9 * MultXYZ
                GoTo FAZNOVAMENTE
            End If
        Next

        For i = 1 To NAtom
            ' Symbols must match these strings exactly. Any other symbol is overwritten with "?",
            ' so later readers of Sy see "?" rather than the original text.
            If Sy(i) = "C" Then
                ImgDatIndex(i) = 0
                RadOrig(i) = RadCarbon
                Rad(i) = RadOrig(i) * AtSizMult
            ElseIf Sy(i) = "H" Then
                ImgDatIndex(i) = 1
                RadOrig(i) = RadHydrogen
                Rad(i) = RadOrig(i) * AtSizMult
            ElseIf Sy(i) = "O" Then
                ImgDatIndex(i) = 2
                RadOrig(i) = RadOxygen
                Rad(i) = RadOrig(i) * AtSizMult
            ElseIf Sy(i) = "N" Then
                ImgDatIndex(i) = 4
                RadOrig(i) = RadNitrogen
                Rad(i) = RadOrig(i) * AtSizMult
            ElseIf Sy(i) = "S" Then
                ImgDatIndex(i) = 5
                RadOrig(i) = RadSulfur
                Rad(i) = RadOrig(i) * AtSizMult
            ElseIf Sy(i) = "F" Then
                ImgDatIndex(i) = 6
                RadOrig(i) = RadFluorine
                Rad(i) = RadOrig(i) * AtSizMult
            ElseIf Sy(i) = "Cl" Then
                ImgDatIndex(i) = 7
                RadOrig(i) = RadChlorine
                Rad(i) = RadOrig(i) * AtSizMult
            ElseIf Sy(i) = "Br" Then
                ImgDatIndex(i) = 8
                RadOrig(i) = RadBromine
                Rad(i) = RadOrig(i) * AtSizMult
            ElseIf Sy(i) = "I" Then
                ImgDatIndex(i) = 9
                RadOrig(i) = RadIodine
                Rad(i) = RadOrig(i) * AtSizMult
            ElseIf Sy(i) = "P" Then
                ImgDatIndex(i) = 10
                RadOrig(i) = RadPhosphorus
                Rad(i) = RadOrig(i) * AtSizMult
            ElseIf Sy(i) = "Cu" Then
                ImgDatIndex(i) = 11
                RadOrig(i) = RadCopper
                Rad(i) = RadOrig(i) * AtSizMult
            ElseIf Sy(i) = "Na" Then
                ImgDatIndex(i) = 13
                RadOrig(i) = RadSodium
                Rad(i) = RadOrig(i) * AtSizMult
            Else
                ImgDatIndex(i) = 12
                Sy(i) = "?"
                RadOrig(i) = RadOther
                Rad(i) = RadOrig(i) * AtSizMult
            End If
        Next
    End Sub
    ''' <summary>
    ''' Reuses maxL and the six bounds from an earlier preparation and recomputes nothing from
    ''' xc/yc/zc bounds. Each call restarts from the 70% scale, so a later call can enlarge the
    ''' scale again, and nothing is logged to the listbox.
    ''' </summary>
    Public Sub AjustarJanela()

        MultXYZ = 0.7 * PictureBox1.Width / maxL

FAZNOVAMENTE:

        DispAdd(1) = (PictureBox1.Width / 2) - MultXYZ * (xmin + xmax) / 2
        DispAdd(2) = (PictureBox1.Width / 2) - MultXYZ * (ymin + ymax) / 2
        DispAdd(3) = (PictureBox1.Width / 2) - MultXYZ * (zmin + zmax) / 2

        For i = 1 To NAtom
            xd(i) = xc(i) * MultXYZ + DispAdd(1)
            yd(i) = yc(i) * MultXYZ + DispAdd(2)
            zd(i) = zc(i) * MultXYZ + DispAdd(3)
            xds(i) = xd(i)
            yds(i) = yd(i)
            zds(i) = zd(i)
        Next

        ' As in the other two routines, any atom whose x or y falls inside the 28-pixel border
        ' shrinks the scale by 10% and restarts from the offsets.
        For i = 1 To NAtom
            If xd(i) < 28 Or xd(i) > PictureBox1.Width - 28 Or yd(i) < 28 Or yd(i) > PictureBox1.Height - 28 Then
                MultXYZ = 0.9 * MultXYZ
                GoTo FAZNOVAMENTE
            End If
        Next
    End Sub
End Class
