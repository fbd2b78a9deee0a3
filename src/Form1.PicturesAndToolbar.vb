' Handles the form's menu and toolbar commands for copying and saving the drawn structure as an
' image, writing the structure to a text file, and changing drawing settings such as bond width,
' atom size, shading and bond separation. High-resolution output scales the shared per-atom arrays
' xd, yd, zd and Rad, plus AtSizMult and LWidth, by 1772 divided by the picture box width. It
' keeps copies of the original values, sets CopiandoHR during a DisplayStructure call, reads
' CpyHRBitmap, and then restores everything. Most setting handlers follow one order: change a
' shared field, call DesenhaAtSombrBase, then call DisplayStructure.
Imports System.Drawing.Imaging

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub CopyPictureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyPictureToolStripMenuItem.Click
        ' When Rando is set, ToolStripButton10_Click runs first with the same arguments, before
        ' MainBitmap is copied.
        If Rando = True Then
            ToolStripButton10_Click(sender, e)
        End If
        ' The clipboard is cleared before the new image is set. MainBitmap is copied at the size
        ' of the on-screen drawing.
        Clipboard.Clear()
        Clipboard.SetImage(MainBitmap)

    End Sub

    ''' <summary>
    ''' Scale factor example: a PictureBox1 width of 443 gives ZoomFator = 1772 / 443 = 4. An atom
    ''' at xd = 100 with Rad = 10 is then drawn at 400 with radius 40, filling the 1772 by 1772
    ''' bitmap at the same layout as the screen.
    ''' </summary>
    Private Sub CopyHighResolution300DpiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyHighResolution300DpiToolStripMenuItem.Click
        ' Each call creates a new bitmap and assigns it to CpyHRBitmap, replacing the reference
        ' from any earlier copy.
        CpyHRBitmap = New Bitmap(1772, 1772)
        Dim i As Short
        Dim ZoomFator, AsmTmp As Single
        Cursor = Cursors.WaitCursor
        ZoomFator = 1772.0# / PictureBox1.Width
        ' The original coordinates and radii are saved in xds, yds, zds and RadHR before scaling.
        ' The loop at the end restores them from those copies. With NAtom = 0 neither loop runs.
        For i = 1 To NAtom
            xds(i) = xd(i) : xd(i) = xds(i) * ZoomFator
            yds(i) = yd(i) : yd(i) = yds(i) * ZoomFator
            zds(i) = zd(i) : zd(i) = zds(i) * ZoomFator
            RadHR(i) = Rad(i)
            Rad(i) = RadHR(i) * ZoomFator
        Next i
        ' AtSizMult is scaled only for the DesenhaAtSombrBase call and is restored before
        ' DisplayStructure. LWidth stays scaled until after the image is on the clipboard.
        AsmTmp = AtSizMult
        AtSizMult = AtSizMult * ZoomFator
        LWidthtemp = LWidth
        LWidth = LWidth * ZoomFator
        DesenhaAtSombrBase()
        AtSizMult = AsmTmp
        ' CopiandoHR is set only for this DisplayStructure call, and the clipboard then receives
        ' CpyHRBitmap.
        CopiandoHR = True
        DisplayStructure()
        Clipboard.Clear()
        Clipboard.SetImage(CpyHRBitmap)
        ' LWidth is restored, and DesenhaAtSombrBase runs again at normal scale before the atom
        ' arrays are put back.
        LWidth = LWidthtemp
        DesenhaAtSombrBase()
        ' Restores the screen-scale positions and radii. Without this step, every later redraw
        ' would use the values multiplied by ZoomFator.
        For i = 1 To NAtom
            xd(i) = xds(i)
            yd(i) = yds(i)
            zd(i) = zds(i)
            Rad(i) = RadHR(i)
        Next i
        CopiandoHR = False
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Runs the same scale, draw and restore sequence as the high-resolution copy, but leaves the
    ''' result in CpyHRBitmap for the caller instead of putting it on the clipboard.
    ''' </summary>
    Sub GerarBitmapAltaRes()
        CpyHRBitmap = New Bitmap(1772, 1772)
        Dim i As Short
        Dim ZoomFator, AsmTmp As Single
        Cursor = Cursors.WaitCursor
        ZoomFator = 1772.0# / PictureBox1.Width
        For i = 1 To NAtom
            xds(i) = xd(i) : xd(i) = xds(i) * ZoomFator
            yds(i) = yd(i) : yd(i) = yds(i) * ZoomFator
            zds(i) = zd(i) : zd(i) = zds(i) * ZoomFator
            RadHR(i) = Rad(i)
            Rad(i) = RadHR(i) * ZoomFator
        Next i
        AsmTmp = AtSizMult
        AtSizMult = AtSizMult * ZoomFator
        LWidthtemp = LWidth
        LWidth = LWidth * ZoomFator
        DesenhaAtSombrBase()
        AtSizMult = AsmTmp
        CopiandoHR = True
        DisplayStructure()
        LWidth = LWidthtemp
        DesenhaAtSombrBase()
        For i = 1 To NAtom
            xd(i) = xds(i)
            yd(i) = yds(i)
            zd(i) = zds(i)
            Rad(i) = RadHR(i)
        Next i
        CopiandoHR = False
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes MainBitmap, the same screen-size image that Copy Picture uses, not CpyHRBitmap.
    ''' </summary>
    Private Sub SavePictureAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavePictureAsToolStripMenuItem.Click
        Dim savefile1 As String
        Dim myStream As System.IO.FileStream
        SaveFileDialog1.Filter = "Bitmap files (*.bmp)|*.bmp|JPEG files (*.jpg)|*.jpg|Portable Network Graphics (*.png)|*.png|Tagged Image File Format (TIFF, *.tif)|*.tif|All files (*.*)|*.*"
        SaveFileDialog1.Title = "Save a High Resolution Image File"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        ' FileName is cleared before the dialog opens, so an empty name afterwards means no file
        ' was chosen and nothing is written.
        If SaveFileDialog1.FileName <> "" Then
            SaveFileDialog1.AddExtension = True
            savefile1 = SaveFileDialog1.FileName
            myStream = SaveFileDialog1.OpenFile()
            ' FilterIndex counts from 1 and follows the order of the filter string: 1 bmp, 2 jpg,
            ' 3 png, 4 tif. Index 5, "All files", falls to Case Else and is written as PNG
            ' whatever the extension.
            Select Case SaveFileDialog1.FilterIndex
                Case 1
                    MainBitmap.Save(myStream, ImageFormat.Bmp)
                Case 2
                    MainBitmap.Save(myStream, ImageFormat.Jpeg)
                Case 3
                    MainBitmap.Save(myStream, ImageFormat.Png)
                Case 4
                    MainBitmap.Save(myStream, ImageFormat.Tiff)
                Case Else
                    MainBitmap.Save(myStream, ImageFormat.Png)
            End Select
            myStream.Close()
        End If
    End Sub

    ''' <summary>
    ''' End stops the application at once, without the normal form closing sequence.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        End
    End Sub

    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        ' RandoSta keeps the state at entry. ToolStripButton10_Click is run again after the dialog,
        ' saved or cancelled, only if Rando was set then.
        Dim RandoSta As Boolean
        RandoSta = Rando
        If Rando = True Then
            Rando = False
        End If
        SaveFileDialog1.Filter = "Text files (*.txt)|*.txt|Files from this program (*.dmx)|*.dmx|All files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 2 'This line is to indicate which file filter will appear first in the "Save Files as type:" box
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog() 'In this line the SaveFileDialog1 win is open by clicking on the "Save" tooltip
        ' The next dialog opens in the folder of the file just chosen. SaveCurrentStructW reads
        ' SaveFileDialog1.FileName, so it must run after the dialog.
        If SaveFileDialog1.FileName <> "" Then
            SaveFileDialog1.InitialDirectory = IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
            SaveCurrentStructW()
        End If
        If RandoSta = True Then
            ToolStripButton10_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Writes the structure with WriteLine on file number 1, one value per line, in a fixed order.
    ''' The order is: a header of NAtom, MultXYZ, the three DispAdd values, AtSizMult,
    ''' ImgDatIndexMax and a blank line; one block per atom; 20 ColNE/RadNE pairs; the named element
    ''' colours and radii; and NAtomBlink. Any reader must take the fields back in exactly this
    ''' order. Output mode replaces an existing file.
    ''' </summary>
    Sub SaveCurrentStructW()
        Dim i, j As Integer

        FileOpen(1, SaveFileDialog1.FileName, OpenMode.Output) 'open to write *.dmx file
        WriteLine(1, NAtom)
        WriteLine(1, MultXYZ)
        WriteLine(1, DispAdd(1))
        WriteLine(1, DispAdd(2))
        WriteLine(1, DispAdd(3))

        WriteLine(1, AtSizMult)
        WriteLine(1, ImgDatIndexMax)
        WriteLine(1)
        For i = 1 To NAtom 'writes all the main atom data
            ' Coordinates are stored with the display offset removed and the scaling undone. For
            ' example, xd = 250, DispAdd(1) = 50 and MultXYZ = 20 store 10. The header keeps
            ' DispAdd and MultXYZ so the screen positions can be rebuilt.
            WriteLine(1, (xd(i) - DispAdd(1)) / MultXYZ)
            WriteLine(1, (yd(i) - DispAdd(2)) / MultXYZ)
            WriteLine(1, (zd(i) - DispAdd(3)) / MultXYZ)
            WriteLine(1, axb(i))
            ' Each bond count comes before its list, so the number of entries that follow is
            ' known. A count of 0 writes no entries for that bond type.
            WriteLine(1, nxb(i))
            WriteLine(1, NSubst(i))
            WriteLine(1, NSB(i))
            WriteLine(1, NDB(i))
            WriteLine(1, NTB(i))
            For j = 1 To NSB(i) 'sequencially writes all single bonds
                WriteLine(1, WSB(i, j))
            Next j
            For j = 1 To NDB(i) 'sequencially writes all double bonds
                WriteLine(1, WDB(i, j))
            Next j
            For j = 1 To NTB(i) 'sequencially writes all triple bonds
                WriteLine(1, WTB(i, j))
            Next j
            WriteLine(1, ImgDatIndex(i))
            WriteLine(1, OldImgDatIndex(i))
            WriteLine(1, NewImgDatIndex(i))
            WriteLine(1, AtomBlink(i))
            WriteLine(1, Sy(i))
            ' Both RadOrig and the current Rad are written. Elsewhere in this form Rad is set to
            ' RadOrig times AtSizMult.
            WriteLine(1, RadOrig(i))
            WriteLine(1, Rad(i))
            WriteLine(1) 'writes and tag to detect the and of the atom section

        Next i
        'writes all the atom default attributes
        For i = 1 To 20 'first the specific for the different atom types
            WriteLine(1, ColNE(i))
            WriteLine(1, RadNE(i))
        Next i
        WriteLine(1, ColCarbon) 'carbon
        WriteLine(1, RadCarbon)
        WriteLine(1, ColHydrogen) 'hydrogen
        WriteLine(1, RadHydrogen)
        WriteLine(1, ColOxygen) 'oxygen
        WriteLine(1, RadOxygen)
        WriteLine(1, ColElecPair) 'electron pair
        WriteLine(1, RadElecPair)
        WriteLine(1, ColNitrogen) 'nitrogen
        WriteLine(1, RadNitrogen)
        WriteLine(1, ColSulfur) 'sulphur
        WriteLine(1, RadSulfur)
        WriteLine(1, ColFluorine) 'fluorine
        WriteLine(1, RadFluorine)
        WriteLine(1, ColChlorine) 'chlorine
        WriteLine(1, RadChlorine)
        WriteLine(1, ColBromine) 'bromine
        WriteLine(1, RadBromine)
        WriteLine(1, ColIodine) 'iodine
        WriteLine(1, RadIodine)
        WriteLine(1, ColPhosphorus) 'fosforus
        WriteLine(1, RadPhosphorus)
        WriteLine(1, ColCopper) 'copper
        WriteLine(1, RadCopper)
        WriteLine(1, ColOther) 'other atoms
        WriteLine(1, RadOther)
        WriteLine(1, NAtomBlink) 'write the star node of the atom blink
        FileClose(1)
    End Sub

    ''' <summary>
    ''' The high-resolution bitmap is built before the dialog opens, so it is generated even if the
    ''' dialog is cancelled.
    ''' </summary>
    Private Sub SaveHighResolutionPictureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveHighResolutionPictureToolStripMenuItem.Click
        Dim savefile1 As String
        Dim myStream As System.IO.FileStream
        GerarBitmapAltaRes()
        SaveFileDialog1.Filter = "Bitmap files (*.bmp)|*.bmp|JPEG files (*.jpg)|*.jpg|Portable Network Graphics (*.png)|*.png|Tagged Image File Format (TIFF, *.tif)|*.tif|All files (*.*)|*.*"
        SaveFileDialog1.Title = "Save a High Resolution Image File"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName <> "" Then
            SaveFileDialog1.AddExtension = True
            savefile1 = SaveFileDialog1.FileName
            myStream = SaveFileDialog1.OpenFile()
            Select Case SaveFileDialog1.FilterIndex
                Case 1
                    CpyHRBitmap.Save(myStream, ImageFormat.Bmp)
                Case 2
                    CpyHRBitmap.Save(myStream, ImageFormat.Jpeg)
                Case 3
                    CpyHRBitmap.Save(myStream, ImageFormat.Png)
                Case 4
                    CpyHRBitmap.Save(myStream, ImageFormat.Tiff)
                Case Else
                    CpyHRBitmap.Save(myStream, ImageFormat.Png)
            End Select
            myStream.Close()
        End If
    End Sub

    Private Sub CopyToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripButton.Click
        CopyPictureToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Multiplies LWidth by 1.2 and redraws, without updating ToolStripLabel1 as
    ''' ToolStripButton12_Click does.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LWidth = LWidth * 1.2
        DesenhaAtSombrBase()
        DisplayStructure()
    End Sub

    ''' <summary>
    ''' Each click multiplies the bond width by 1.2, with no upper limit. For example, 10 becomes 12
    ''' and then 14.4.
    ''' </summary>
    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        LWidth = LWidth * 1.2
        ToolStripLabel1.Text = "Bond Width: " & LWidth
        DesenhaAtSombrBase()
        DisplayStructure()
    End Sub

    ''' <summary>
    ''' A step that would go below 3 is undone. temp is Short, so the width put back is LWidth
    ''' converted to a whole number. For example, 3.4 / 1.2 ≈ 2.83 is below 3, so LWidth becomes 3.
    ''' </summary>
    Private Sub ToolStripButton13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton13.Click
        Dim temp As Short
        temp = LWidth
        LWidth = LWidth / 1.2
        If LWidth < 3 Then LWidth = temp

        ToolStripLabel1.Text = "Bond Width: " & LWidth
        DesenhaAtSombrBase()
        DisplayStructure()
    End Sub

    Private Sub IncreaseToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IncreaseToolStripMenuItem1.Click
        LWidth = LWidth * 1.2
        ToolStripLabel1.Text = "Bond Width: " & LWidth
        DesenhaAtSombrBase()
        DisplayStructure()
    End Sub

    ''' <summary>
    ''' Keeps the same lower limit of 3 and the same Short rounding of the restored width as
    ''' ToolStripButton13_Click.
    ''' </summary>
    Private Sub DecreaseToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DecreaseToolStripMenuItem1.Click
        Dim temp As Short
        temp = LWidth
        LWidth = LWidth / 1.2
        If LWidth < 3 Then LWidth = temp

        ToolStripLabel1.Text = "Bond Width: " & LWidth
        DesenhaAtSombrBase()
        DisplayStructure()
    End Sub

    ''' <summary>
    ''' Sets the bond width straight back to 10, whatever steps came before.
    ''' </summary>
    Private Sub DefaultValue10ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultValue10ToolStripMenuItem.Click
        LWidth = 10
        ToolStripLabel1.Text = "Bond Width: " & LWidth
        DesenhaAtSombrBase()
        DisplayStructure()
    End Sub

    Private Sub ToolStripTextBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBox1.Click

    End Sub

    Private Sub ToolStripTextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ToolStripTextBox1.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            ' Enter applies the value only when it is strictly between 2 and 60. Val reads the
            ' leading number, so text that is not a number gives 0 and is ignored.
            If Val(ToolStripTextBox1.Text) > 2 And Val(ToolStripTextBox1.Text) < 60 Then
                LWidth = Val(ToolStripTextBox1.Text)
                ToolStripLabel1.Text = "Bond Width: " & LWidth
                DesenhaAtSombrBase()
                DisplayStructure()
            End If
        End If
    End Sub

    Private Sub ToolStripLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel1.Click

    End Sub

    Private Sub ToolStripTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBox1.TextChanged
        ' Applies the same range on every edit, so the width follows the text as it is typed.
        ' Typing "25" first gives "2", which is rejected, then "25", which is applied.
        If Val(ToolStripTextBox1.Text) > 2 And Val(ToolStripTextBox1.Text) < 60 Then
            LWidth = Val(ToolStripTextBox1.Text)
            ToolStripLabel1.Text = "Bond Width: " & LWidth
            DesenhaAtSombrBase()
            DisplayStructure()
        End If
    End Sub

    ''' <summary>
    ''' Turns on shading with ShadowDiv 1.5 and ShadowMult 1.1. Menu item 7 is highlighted and the
    ''' other two style items are cleared, so one style shows as selected at a time.
    ''' </summary>
    Private Sub ToolStripButton20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton20.Click, ToolStripMenuItem7.Click
        Sombrear = True
        SolidColor = False
        ShadowDiv = 1.5
        ShadowMult = 1.1
        ToolStripMenuItem7.BackColor = Color.Aquamarine
        ToolStripMenuItem6.BackColor = Color.Transparent
        SolidColorToolStripMenuItem.BackColor = Color.Transparent
        DesenhaAtSombrBase()
        DisplayStructure()
    End Sub

    ''' <summary>
    ''' Shading with ShadowDiv 3 and ShadowMult 1.0. The highlight moves to menu item 6.
    ''' </summary>
    Private Sub ToolStripButton21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton21.Click, ToolStripMenuItem6.Click
        Sombrear = True
        SolidColor = False
        ShadowDiv = 3
        ShadowMult = 1.0
        ToolStripMenuItem7.BackColor = Color.Transparent
        ToolStripMenuItem6.BackColor = Color.Aquamarine
        SolidColorToolStripMenuItem.BackColor = Color.Transparent
        DesenhaAtSombrBase()
        DisplayStructure()
    End Sub

    ''' <summary>
    ''' Solid colours call FazerCoresSolidas instead of DesenhaAtSombrBase. ShadowDiv and ShadowMult
    ''' keep their last values for when shading is turned back on.
    ''' </summary>
    Private Sub ToolStripButton22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton22.Click, SolidColorToolStripMenuItem.Click, Button1.Click
        Sombrear = False
        SolidColor = True
        SolidColorToolStripMenuItem.BackColor = Color.Aquamarine
        ToolStripMenuItem7.BackColor = Color.Transparent
        ToolStripMenuItem6.BackColor = Color.Transparent
        FazerCoresSolidas()
        DisplayStructure()
    End Sub

    ''' <summary>
    ''' Grows the size multiplier by 8% with no upper limit. The label shows it as a whole percent:
    ''' 0.5 becomes 0.54, shown as 54. Each Rad is recomputed from RadOrig, so repeated steps do not
    ''' compound on an already scaled radius.
    ''' </summary>
    Private Sub IncreaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer
        AtSizMult = AtSizMult * 1.08
        ToolStripLabel2.Text = Int(AtSizMult * 100)
        DesenhaAtSombrBase()
        For i = 1 To NAtom
            Rad(i) = RadOrig(i) * AtSizMult
        Next i
        DisplayStructure()
    End Sub

    Private Sub ToolStripButton18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton18.Click
        IncreaseToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub DecreaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The limit is checked before dividing. For example, 0.054 / 1.08 = 0.05 is allowed, while
        ' 0.053 / 1.08 ≈ 0.049 leaves everything unchanged.
        If AtSizMult / 1.08 >= 0.05 Then 'blocks the decrease below 0.05
            Dim i As Integer
            AtSizMult = AtSizMult / 1.08
            ToolStripLabel2.Text = Int(AtSizMult * 100)
            DesenhaAtSombrBase()
            For i = 1 To NAtom
                Rad(i) = RadOrig(i) * AtSizMult
            Next i
            DisplayStructure()
        End If
    End Sub

    Private Sub ToolStripButton19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton19.Click
        DecreaseToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub IncreaseAtomSizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IncreaseAtomSizeToolStripMenuItem.Click
        IncreaseToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub DecreaseAtomSizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DecreaseAtomSizeToolStripMenuItem.Click
        DecreaseToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub DefaultValue13ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultValue13ToolStripMenuItem.Click
        Dim i As Integer
        ' Resets to AtSizMultDefault and rebuilds every radius from RadOrig, as the step handlers
        ' do.
        AtSizMult = AtSizMultDefault
        ToolStripLabel2.Text = Int(AtSizMult * 100)
        DesenhaAtSombrBase()
        For i = 1 To NAtom
            Rad(i) = RadOrig(i) * AtSizMult
        Next i
        DisplayStructure()
    End Sub

    Private Sub ToolStripTextBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBox2.Click

    End Sub

    Private Sub ToolStripTextBox2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ToolStripTextBox2.KeyPress

    End Sub

    Private Sub ToolStripTextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBox2.TextChanged
        Dim i As Integer
        ' Accepts 5 to 70 inclusive as a percentage, so 35 gives AtSizMult = 0.35. The Increase
        ' handler can push the multiplier past 0.70; this box cannot.
        If Val(ToolStripTextBox2.Text) >= 5 And Val(ToolStripTextBox2.Text) <= 70 Then
            AtSizMult = Val(ToolStripTextBox2.Text) / 100
            ToolStripLabel2.Text = Int(AtSizMult * 100)
            DesenhaAtSombrBase()
            For i = 1 To NAtom
                Rad(i) = RadOrig(i) * AtSizMult
            Next i
            DisplayStructure()
        End If
    End Sub

    Private Sub ToolStripButton23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton23.Click
        ' Resets the double-bond separation without calling DisplayStructure, so the change shows
        ' on the next redraw.
        DistSepDupla = DistSepDuplaDefault
    End Sub

    Private Sub ToolStripButton24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton24.Click
        ' Resets the triple-bond separation; like the double-bond reset, it shows on the next
        ' redraw.
        DistSepTripla = DistSepTriplaDefault
    End Sub

    Private Sub ToolStripButton14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton14.Click
        ' Separation steps divide or multiply by 1.2 with no limit and call only DisplayStructure,
        ' not DesenhaAtSombrBase.
        DistSepDupla = DistSepDupla / 1.2
        DisplayStructure()
    End Sub

    Private Sub ToolStripButton15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton15.Click
        DistSepDupla = DistSepDupla * 1.2
        DisplayStructure()
    End Sub

    Private Sub ToolStripButton16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton16.Click
        DistSepTripla = DistSepTripla / 1.2
        DisplayStructure()
    End Sub

    Private Sub ToolStripButton17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton17.Click
        DistSepTripla = DistSepTripla * 1.2
        DisplayStructure()
    End Sub

    Private Sub NumbersAndBondsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumbersAndBondsToolStripMenuItem.Click
        ' Labels bonds with numbers rather than symbols. LigNumb and LigSymb are set as opposites,
        ' and exactly one of the four display menu items stays checked.
        ShowAt = False  'removes the necessity to show atoms when showing the bonds only
        LigNumb = True
        LigSymb = False
        NumbersAndBondsToolStripMenuItem.Checked = True
        ShowAtomsToolStripMenuItem.Checked = False
        SymbolsAndBondsToolStripMenuItem1.Checked = False
        BondsOnlyToolStripMenuItem.Checked = False
        DisplayStructure()
    End Sub

    Private Sub SymbolsAndBondsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SymbolsAndBondsToolStripMenuItem1.Click
        ' The symbol mode mirrors the number mode, with the LigNumb and LigSymb values swapped.
        ShowAt = False  'removes the necessity to show atoms when showing the bonds only
        LigNumb = False
        LigSymb = True
        NumbersAndBondsToolStripMenuItem.Checked = False
        ShowAtomsToolStripMenuItem.Checked = False
        SymbolsAndBondsToolStripMenuItem1.Checked = True
        BondsOnlyToolStripMenuItem.Checked = False
        DisplayStructure()
    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' Show opens the about box modelessly, so the main form stays usable.
        AboutBox1.Show()
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click

        ' Shows the coordinate grid and Button3, then sets ShowXYZ. In Visual Basic, 1 / 2 is a
        ' floating-point division, so Zoom receives 0.5.
        DataGridView1.Visible = True
        Button3.Visible = True
        ShowXYZ = True
        Zoom(1 / 2)

    End Sub

End Class
