Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.SavePictureAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveHighResolutionPictureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyPictureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyHighResolution300DpiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DisplayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BondsOnlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowAtomsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.SolidColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NumbersAndBondsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SymbolsAndBondsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ShowAtomNumbersInAdditionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ChooseIndividualAtomsToBeMarkedBlinkingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.ShowButtonsForRotationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowDihedralAnglesAndSubstituentsTablesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem
        Me.ColorizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AlignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MoveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowRotationButtonsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ChooseIndividualAtomsToBeMarkedBlinkingToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PeriodicTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.ExtraGlossOnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExtraGloss2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NoExtraGlossToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.ListBox3 = New System.Windows.Forms.ListBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CopyToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.BondWidthToolStripSplitButton = New System.Windows.Forms.ToolStripSplitButton
        Me.IncreaseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DecreaseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DefaultValue10ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TypeAValueBetween3And50ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton14 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton15 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton23 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton16 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton17 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton24 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton18 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton19 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.AtomSizeToolStripSplitButton = New System.Windows.Forms.ToolStripSplitButton
        Me.IncreaseAtomSizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DecreaseAtomSizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DefaultValue13ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TypeAValueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripTextBox2 = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripButton20 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton21 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton22 = New System.Windows.Forms.ToolStripButton
        Me.ZoomToolStripLabel = New System.Windows.Forms.ToolStripLabel
        Me.ZoomToolStripComboBox = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripButton27 = New System.Windows.Forms.ToolStripButton
        Me.Label8 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Label100 = New System.Windows.Forms.Label
        Me.Label101 = New System.Windows.Forms.Label
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.TimerDelay = New System.Windows.Forms.Timer(Me.components)
        Me.TimerMove = New System.Windows.Forms.Timer(Me.components)
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.SaddleBrown
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Button10)
        Me.Panel1.Controls.Add(Me.Button9)
        Me.Panel1.Controls.Add(Me.Button8)
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(12, 77)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(992, 949)
        Me.Panel1.TabIndex = 0
        '
        'Button10
        '
        Me.Button10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button10.Image = My.Resources.Resources.Baixo
        Me.Button10.Location = New System.Drawing.Point(438, 897)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(47, 35)
        Me.Button10.TabIndex = 20
        Me.Button10.UseVisualStyleBackColor = True
        Me.Button10.Visible = False
        '
        'Button9
        '
        Me.Button9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button9.Image = My.Resources.Resources.Esq
        Me.Button9.Location = New System.Drawing.Point(17, 384)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(35, 47)
        Me.Button9.TabIndex = 19
        Me.Button9.UseVisualStyleBackColor = True
        Me.Button9.Visible = False
        '
        'Button8
        '
        Me.Button8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button8.Image = My.Resources.Resources.Dir
        Me.Button8.Location = New System.Drawing.Point(897, 384)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(35, 47)
        Me.Button8.TabIndex = 18
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        '
        'Button7
        '
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button7.Image = My.Resources.Resources.Cima
        Me.Button7.Location = New System.Drawing.Point(438, 17)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(47, 35)
        Me.Button7.TabIndex = 17
        Me.Button7.UseVisualStyleBackColor = True
        Me.Button7.Visible = False
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label25.Location = New System.Drawing.Point(950, 512)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(25, 25)
        Me.Label25.TabIndex = 16
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Yellow
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label24.Location = New System.Drawing.Point(950, 480)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(25, 25)
        Me.Label24.TabIndex = 15
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Black
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label23.Location = New System.Drawing.Point(950, 448)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(25, 25)
        Me.Label23.TabIndex = 14
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.White
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label22.Location = New System.Drawing.Point(950, 416)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(25, 25)
        Me.Label22.TabIndex = 13
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Fuchsia
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label21.Location = New System.Drawing.Point(950, 384)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(25, 25)
        Me.Label21.TabIndex = 12
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label20.Location = New System.Drawing.Point(950, 352)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(25, 25)
        Me.Label20.TabIndex = 11
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Purple
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.Location = New System.Drawing.Point(950, 320)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(25, 25)
        Me.Label19.TabIndex = 10
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Blue
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Location = New System.Drawing.Point(950, 288)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(25, 25)
        Me.Label18.TabIndex = 9
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.Location = New System.Drawing.Point(950, 256)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(25, 25)
        Me.Label17.TabIndex = 8
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Navy
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Location = New System.Drawing.Point(950, 224)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(25, 25)
        Me.Label16.TabIndex = 7
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Location = New System.Drawing.Point(950, 192)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(25, 25)
        Me.Label15.TabIndex = 6
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Teal
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Location = New System.Drawing.Point(950, 160)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(25, 25)
        Me.Label14.TabIndex = 5
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Location = New System.Drawing.Point(950, 128)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(25, 25)
        Me.Label13.TabIndex = 4
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Green
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Location = New System.Drawing.Point(950, 96)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(25, 25)
        Me.Label12.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Location = New System.Drawing.Point(950, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(25, 25)
        Me.Label11.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Olive
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Location = New System.Drawing.Point(950, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(25, 25)
        Me.Label9.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Location = New System.Drawing.Point(17, 17)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(915, 915)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.DisplayToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.ToolStripMenuItem9, Me.ToolStripMenuItem5, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1702, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.ToolStripSeparator17, Me.SaveToolStripMenuItem, Me.ToolStripMenuItem8, Me.ToolStripMenuItem2, Me.ToolStripSeparator18, Me.SavePictureAsToolStripMenuItem, Me.SaveHighResolutionPictureToolStripMenuItem, Me.ToolStripSeparator19, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(370, 22)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(367, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(370, 22)
        Me.SaveToolStripMenuItem.Text = "Save Data for Molecule in its Original Position (as *.dmx)"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(370, 22)
        Me.ToolStripMenuItem8.Text = "Save Data for Molecule in its Current Position (as *.dmx)"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(370, 22)
        Me.ToolStripMenuItem2.Text = "Fazer Arquivo de Carregar Estrutura Inicial"
        Me.ToolStripMenuItem2.Visible = False
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(367, 6)
        '
        'SavePictureAsToolStripMenuItem
        '
        Me.SavePictureAsToolStripMenuItem.Name = "SavePictureAsToolStripMenuItem"
        Me.SavePictureAsToolStripMenuItem.Size = New System.Drawing.Size(370, 22)
        Me.SavePictureAsToolStripMenuItem.Text = "Save Picture (as seen in the screen)"
        '
        'SaveHighResolutionPictureToolStripMenuItem
        '
        Me.SaveHighResolutionPictureToolStripMenuItem.Name = "SaveHighResolutionPictureToolStripMenuItem"
        Me.SaveHighResolutionPictureToolStripMenuItem.Size = New System.Drawing.Size(370, 22)
        Me.SaveHighResolutionPictureToolStripMenuItem.Text = "Save High Resolution Picture"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(367, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(370, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyPictureToolStripMenuItem, Me.CopyHighResolution300DpiToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'CopyPictureToolStripMenuItem
        '
        Me.CopyPictureToolStripMenuItem.Name = "CopyPictureToolStripMenuItem"
        Me.CopyPictureToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.CopyPictureToolStripMenuItem.Text = "Copy Picture"
        '
        'CopyHighResolution300DpiToolStripMenuItem
        '
        Me.CopyHighResolution300DpiToolStripMenuItem.Name = "CopyHighResolution300DpiToolStripMenuItem"
        Me.CopyHighResolution300DpiToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.CopyHighResolution300DpiToolStripMenuItem.Text = "Copy High Resolution (300 dpi) Picture"
        '
        'DisplayToolStripMenuItem
        '
        Me.DisplayToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BondsOnlyToolStripMenuItem, Me.ShowAtomsToolStripMenuItem, Me.ToolStripMenuItem1, Me.NumbersAndBondsToolStripMenuItem, Me.SymbolsAndBondsToolStripMenuItem1, Me.ToolStripSeparator4, Me.ShowAtomNumbersInAdditionToolStripMenuItem, Me.ToolStripSeparator5, Me.ToolStripMenuItem3, Me.ChooseIndividualAtomsToBeMarkedBlinkingToolStripMenuItem, Me.ToolStripMenuItem4, Me.ShowButtonsForRotationToolStripMenuItem})
        Me.DisplayToolStripMenuItem.Name = "DisplayToolStripMenuItem"
        Me.DisplayToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.DisplayToolStripMenuItem.Text = "Display"
        '
        'BondsOnlyToolStripMenuItem
        '
        Me.BondsOnlyToolStripMenuItem.Name = "BondsOnlyToolStripMenuItem"
        Me.BondsOnlyToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.BondsOnlyToolStripMenuItem.Text = "Bonds Only"
        '
        'ShowAtomsToolStripMenuItem
        '
        Me.ShowAtomsToolStripMenuItem.Name = "ShowAtomsToolStripMenuItem"
        Me.ShowAtomsToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.ShowAtomsToolStripMenuItem.Text = "Show Atoms"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem6, Me.ToolStripMenuItem7, Me.SolidColorToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(334, 22)
        Me.ToolStripMenuItem1.Text = "Atom/Bond Fill"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Image = CType(resources.GetObject("ToolStripMenuItem6.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(149, 22)
        Me.ToolStripMenuItem6.Text = "Soft Shadow"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Image = My.Resources.Resources.FosforoSombrSharp
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(149, 22)
        Me.ToolStripMenuItem7.Text = "Sharp Shadow"
        '
        'SolidColorToolStripMenuItem
        '
        Me.SolidColorToolStripMenuItem.Image = CType(resources.GetObject("SolidColorToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SolidColorToolStripMenuItem.Name = "SolidColorToolStripMenuItem"
        Me.SolidColorToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.SolidColorToolStripMenuItem.Text = "Solid Color"
        '
        'NumbersAndBondsToolStripMenuItem
        '
        Me.NumbersAndBondsToolStripMenuItem.Name = "NumbersAndBondsToolStripMenuItem"
        Me.NumbersAndBondsToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.NumbersAndBondsToolStripMenuItem.Text = "Numbers and Bonds"
        '
        'SymbolsAndBondsToolStripMenuItem1
        '
        Me.SymbolsAndBondsToolStripMenuItem1.Name = "SymbolsAndBondsToolStripMenuItem1"
        Me.SymbolsAndBondsToolStripMenuItem1.Size = New System.Drawing.Size(334, 22)
        Me.SymbolsAndBondsToolStripMenuItem1.Text = "Symbols and Bonds"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(331, 6)
        '
        'ShowAtomNumbersInAdditionToolStripMenuItem
        '
        Me.ShowAtomNumbersInAdditionToolStripMenuItem.Name = "ShowAtomNumbersInAdditionToolStripMenuItem"
        Me.ShowAtomNumbersInAdditionToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.ShowAtomNumbersInAdditionToolStripMenuItem.Text = "Show Atom Numbers in Addition"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(331, 6)
        Me.ToolStripSeparator5.Visible = False
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(334, 22)
        Me.ToolStripMenuItem3.Text = "Show XYZ Table"
        '
        'ChooseIndividualAtomsToBeMarkedBlinkingToolStripMenuItem
        '
        Me.ChooseIndividualAtomsToBeMarkedBlinkingToolStripMenuItem.Name = "ChooseIndividualAtomsToBeMarkedBlinkingToolStripMenuItem"
        Me.ChooseIndividualAtomsToBeMarkedBlinkingToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.ChooseIndividualAtomsToBeMarkedBlinkingToolStripMenuItem.Text = "Choose Individual Atoms to be Marked (Blinking)"
        Me.ChooseIndividualAtomsToBeMarkedBlinkingToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(331, 6)
        Me.ToolStripMenuItem4.Visible = False
        '
        'ShowButtonsForRotationToolStripMenuItem
        '
        Me.ShowButtonsForRotationToolStripMenuItem.Name = "ShowButtonsForRotationToolStripMenuItem"
        Me.ShowButtonsForRotationToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.ShowButtonsForRotationToolStripMenuItem.Text = "Show Buttons for Rotation"
        Me.ShowButtonsForRotationToolStripMenuItem.Visible = False
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowDihedralAnglesAndSubstituentsTablesToolStripMenuItem, Me.ToolStripMenuItem11, Me.ColorizeToolStripMenuItem, Me.AlignToolStripMenuItem, Me.MoveToolStripMenuItem, Me.ShowRotationButtonsToolStripMenuItem, Me.ChooseIndividualAtomsToBeMarkedBlinkingToolStripMenuItem1, Me.PeriodicTableToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'ShowDihedralAnglesAndSubstituentsTablesToolStripMenuItem
        '
        Me.ShowDihedralAnglesAndSubstituentsTablesToolStripMenuItem.Name = "ShowDihedralAnglesAndSubstituentsTablesToolStripMenuItem"
        Me.ShowDihedralAnglesAndSubstituentsTablesToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.ShowDihedralAnglesAndSubstituentsTablesToolStripMenuItem.Text = "Show Dihedral Angles and Substituents Tables"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(334, 22)
        Me.ToolStripMenuItem11.Text = "Measure Distances And Angles"
        '
        'ColorizeToolStripMenuItem
        '
        Me.ColorizeToolStripMenuItem.Name = "ColorizeToolStripMenuItem"
        Me.ColorizeToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.ColorizeToolStripMenuItem.Text = "Colorize"
        '
        'AlignToolStripMenuItem
        '
        Me.AlignToolStripMenuItem.Name = "AlignToolStripMenuItem"
        Me.AlignToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.AlignToolStripMenuItem.Text = "Align"
        '
        'MoveToolStripMenuItem
        '
        Me.MoveToolStripMenuItem.Name = "MoveToolStripMenuItem"
        Me.MoveToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.MoveToolStripMenuItem.Text = "Show Buttons For Moving"
        '
        'ShowRotationButtonsToolStripMenuItem
        '
        Me.ShowRotationButtonsToolStripMenuItem.Name = "ShowRotationButtonsToolStripMenuItem"
        Me.ShowRotationButtonsToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.ShowRotationButtonsToolStripMenuItem.Text = "Show Buttons For Rotation"
        '
        'ChooseIndividualAtomsToBeMarkedBlinkingToolStripMenuItem1
        '
        Me.ChooseIndividualAtomsToBeMarkedBlinkingToolStripMenuItem1.Name = "ChooseIndividualAtomsToBeMarkedBlinkingToolStripMenuItem1"
        Me.ChooseIndividualAtomsToBeMarkedBlinkingToolStripMenuItem1.Size = New System.Drawing.Size(334, 22)
        Me.ChooseIndividualAtomsToBeMarkedBlinkingToolStripMenuItem1.Text = "Choose Individual Atoms to be Marked (Blinking)"
        '
        'PeriodicTableToolStripMenuItem
        '
        Me.PeriodicTableToolStripMenuItem.Name = "PeriodicTableToolStripMenuItem"
        Me.PeriodicTableToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.PeriodicTableToolStripMenuItem.Text = "Periodic Table"
        Me.PeriodicTableToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExtraGlossOnToolStripMenuItem, Me.ExtraGloss2ToolStripMenuItem, Me.NoExtraGlossToolStripMenuItem})
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(61, 20)
        Me.ToolStripMenuItem9.Text = "Options"
        '
        'ExtraGlossOnToolStripMenuItem
        '
        Me.ExtraGlossOnToolStripMenuItem.Name = "ExtraGlossOnToolStripMenuItem"
        Me.ExtraGlossOnToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.ExtraGlossOnToolStripMenuItem.Text = "Extra Gloss 1"
        '
        'ExtraGloss2ToolStripMenuItem
        '
        Me.ExtraGloss2ToolStripMenuItem.Name = "ExtraGloss2ToolStripMenuItem"
        Me.ExtraGloss2ToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.ExtraGloss2ToolStripMenuItem.Text = "Extra Gloss 2"
        '
        'NoExtraGlossToolStripMenuItem
        '
        Me.NoExtraGlossToolStripMenuItem.Name = "NoExtraGlossToolStripMenuItem"
        Me.NoExtraGlossToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.NoExtraGlossToolStripMenuItem.Text = "No Extra Gloss"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(82, 20)
        Me.ToolStripMenuItem5.Text = "Align/Move"
        Me.ToolStripMenuItem5.Visible = False
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem10, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(263, 22)
        Me.ToolStripMenuItem10.Text = "How to install the ""Examples"" folder"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.AboutToolStripMenuItem.Text = "About ..."
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Azure
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Location = New System.Drawing.Point(1058, 75)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(366, 339)
        Me.Panel2.TabIndex = 2
        Me.Panel2.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(1010, 436)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(485, 199)
        Me.ListBox1.TabIndex = 17
        Me.ListBox1.Visible = False
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.Location = New System.Drawing.Point(1010, 641)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(506, 381)
        Me.ListBox2.TabIndex = 18
        Me.ListBox2.Visible = False
        '
        'ListBox3
        '
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.Location = New System.Drawing.Point(1152, 332)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(278, 82)
        Me.ListBox3.TabIndex = 19
        Me.ListBox3.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripButton, Me.toolStripSeparator1, Me.CopyToolStripButton, Me.ToolStripSeparator2, Me.ToolStripSeparator3, Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripSeparator14, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripSeparator9, Me.ToolStripButton6, Me.ToolStripButton7, Me.ToolStripSeparator10, Me.ToolStripButton8, Me.ToolStripButton9, Me.ToolStripButton10, Me.ToolStripSeparator15, Me.ToolStripButton11, Me.ToolStripSeparator16, Me.ToolStripButton12, Me.ToolStripButton13, Me.ToolStripLabel1, Me.BondWidthToolStripSplitButton, Me.ToolStripSeparator20, Me.ToolStripButton14, Me.ToolStripButton15, Me.ToolStripButton23, Me.ToolStripSeparator21, Me.ToolStripButton16, Me.ToolStripButton17, Me.ToolStripButton24, Me.ToolStripSeparator6, Me.ToolStripButton18, Me.ToolStripButton19, Me.ToolStripLabel2, Me.AtomSizeToolStripSplitButton, Me.ToolStripButton20, Me.ToolStripButton21, Me.ToolStripButton22, Me.ZoomToolStripLabel, Me.ZoomToolStripComboBox, Me.ToolStripButton27})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1702, 36)
        Me.ToolStrip1.TabIndex = 20
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStripButton.Image = CType(resources.GetObject("OpenToolStripButton.Image"), System.Drawing.Image)
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(23, 33)
        Me.OpenToolStripButton.Text = "&Open"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(6, 36)
        '
        'CopyToolStripButton
        '
        Me.CopyToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CopyToolStripButton.Image = CType(resources.GetObject("CopyToolStripButton.Image"), System.Drawing.Image)
        Me.CopyToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CopyToolStripButton.Name = "CopyToolStripButton"
        Me.CopyToolStripButton.Size = New System.Drawing.Size(23, 33)
        Me.CopyToolStripButton.Text = "&Copy"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 36)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 36)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(68, 33)
        Me.ToolStripButton1.Text = "Dih Angles"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.ToolStripButton1.ToolTipText = "Dihedral Angles and Substituents"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(60, 33)
        Me.ToolStripButton2.Text = "Crosshair"
        Me.ToolStripButton2.ToolTipText = "Crosshair reference lines" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(X and Y axes)"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 33)
        Me.ToolStripButton3.Text = "#"
        Me.ToolStripButton3.ToolTipText = "Numbers of the atoms in the file"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 36)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(33, 33)
        Me.ToolStripButton4.Text = "Rotate Z"
        Me.ToolStripButton4.ToolTipText = "Try both mouse buttons; try also press shift + mouse buttons"
        Me.ToolStripButton4.Visible = False
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(33, 33)
        Me.ToolStripButton5.Text = "Rotate -Z"
        Me.ToolStripButton5.ToolTipText = "Try both mouse buttons; try also press shift + mouse buttons"
        Me.ToolStripButton5.Visible = False
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 36)
        Me.ToolStripSeparator9.Visible = False
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(36, 33)
        Me.ToolStripButton6.Text = "Rotate Y"
        Me.ToolStripButton6.ToolTipText = "Try both mouse buttons; try also press shift + mouse buttons"
        Me.ToolStripButton6.Visible = False
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(36, 33)
        Me.ToolStripButton7.Text = "Rotate -Y"
        Me.ToolStripButton7.ToolTipText = "Try both mouse buttons; try also press shift + mouse buttons"
        Me.ToolStripButton7.Visible = False
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 36)
        Me.ToolStripSeparator10.Visible = False
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(31, 33)
        Me.ToolStripButton8.Text = "Rotate X"
        Me.ToolStripButton8.ToolTipText = "Try both mouse buttons; try also press shift + mouse buttons"
        Me.ToolStripButton8.Visible = False
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(31, 33)
        Me.ToolStripButton9.Text = "Rotate -X"
        Me.ToolStripButton9.ToolTipText = "Try both mouse buttons; try also press shift + mouse buttons"
        Me.ToolStripButton9.Visible = False
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton10.Image = CType(resources.GetObject("ToolStripButton10.Image"), System.Drawing.Image)
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(38, 33)
        Me.ToolStripButton10.Text = "Rand"
        Me.ToolStripButton10.ToolTipText = "Start or stop random movements of the molecule" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(only rotations around the axes)"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 36)
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton11.Image = CType(resources.GetObject("ToolStripButton11.Image"), System.Drawing.Image)
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(44, 33)
        Me.ToolStripButton11.Text = "Home"
        Me.ToolStripButton11.ToolTipText = "Puts the molecule in its original position"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 36)
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton12.Image = CType(resources.GetObject("ToolStripButton12.Image"), System.Drawing.Image)
        Me.ToolStripButton12.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(36, 33)
        Me.ToolStripButton12.Text = "Increase"
        Me.ToolStripButton12.ToolTipText = "Increase bond width"
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton13.Image = CType(resources.GetObject("ToolStripButton13.Image"), System.Drawing.Image)
        Me.ToolStripButton13.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(36, 33)
        Me.ToolStripButton13.Text = "Decrease"
        Me.ToolStripButton13.ToolTipText = "Decrease bond width"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripLabel1.Image = CType(resources.GetObject("ToolStripLabel1.Image"), System.Drawing.Image)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(88, 33)
        Me.ToolStripLabel1.Text = "Bond Width: 10"
        '
        'BondWidthToolStripSplitButton
        '
        Me.BondWidthToolStripSplitButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IncreaseToolStripMenuItem1, Me.DecreaseToolStripMenuItem1, Me.DefaultValue10ToolStripMenuItem, Me.TypeAValueBetween3And50ToolStripMenuItem})
        Me.BondWidthToolStripSplitButton.Name = "BondWidthToolStripSplitButton"
        Me.BondWidthToolStripSplitButton.Size = New System.Drawing.Size(16, 33)
        '
        'IncreaseToolStripMenuItem1
        '
        Me.IncreaseToolStripMenuItem1.Image = CType(resources.GetObject("IncreaseToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.IncreaseToolStripMenuItem1.Name = "IncreaseToolStripMenuItem1"
        Me.IncreaseToolStripMenuItem1.Size = New System.Drawing.Size(236, 22)
        Me.IncreaseToolStripMenuItem1.Text = "Increase Bond Width"
        '
        'DecreaseToolStripMenuItem1
        '
        Me.DecreaseToolStripMenuItem1.Image = CType(resources.GetObject("DecreaseToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.DecreaseToolStripMenuItem1.Name = "DecreaseToolStripMenuItem1"
        Me.DecreaseToolStripMenuItem1.Size = New System.Drawing.Size(236, 22)
        Me.DecreaseToolStripMenuItem1.Text = "Decrease Bond Width"
        '
        'DefaultValue10ToolStripMenuItem
        '
        Me.DefaultValue10ToolStripMenuItem.Name = "DefaultValue10ToolStripMenuItem"
        Me.DefaultValue10ToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.DefaultValue10ToolStripMenuItem.Text = "Bond Width Default Value (10) "
        '
        'TypeAValueBetween3And50ToolStripMenuItem
        '
        Me.TypeAValueBetween3And50ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripTextBox1})
        Me.TypeAValueBetween3And50ToolStripMenuItem.Name = "TypeAValueBetween3And50ToolStripMenuItem"
        Me.TypeAValueBetween3And50ToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.TypeAValueBetween3And50ToolStripMenuItem.Text = "Type a Value Between 3 and 50"
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(100, 23)
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(6, 36)
        '
        'ToolStripButton14
        '
        Me.ToolStripButton14.AutoSize = False
        Me.ToolStripButton14.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton14.Image = CType(resources.GetObject("ToolStripButton14.Image"), System.Drawing.Image)
        Me.ToolStripButton14.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton14.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton14.Name = "ToolStripButton14"
        Me.ToolStripButton14.Size = New System.Drawing.Size(34, 34)
        Me.ToolStripButton14.Text = "ToolStripButton14"
        Me.ToolStripButton14.ToolTipText = "Decrease the distance between the two bonds of a double bond"
        '
        'ToolStripButton15
        '
        Me.ToolStripButton15.AutoSize = False
        Me.ToolStripButton15.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton15.Image = CType(resources.GetObject("ToolStripButton15.Image"), System.Drawing.Image)
        Me.ToolStripButton15.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton15.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton15.Name = "ToolStripButton15"
        Me.ToolStripButton15.Size = New System.Drawing.Size(34, 34)
        Me.ToolStripButton15.Text = "ToolStripButton15"
        Me.ToolStripButton15.ToolTipText = "Increase the distance between the two bonds of a double bond"
        '
        'ToolStripButton23
        '
        Me.ToolStripButton23.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton23.Image = CType(resources.GetObject("ToolStripButton23.Image"), System.Drawing.Image)
        Me.ToolStripButton23.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton23.Name = "ToolStripButton23"
        Me.ToolStripButton23.Size = New System.Drawing.Size(49, 33)
        Me.ToolStripButton23.Text = "Default"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(6, 36)
        '
        'ToolStripButton16
        '
        Me.ToolStripButton16.AutoSize = False
        Me.ToolStripButton16.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton16.Image = CType(resources.GetObject("ToolStripButton16.Image"), System.Drawing.Image)
        Me.ToolStripButton16.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton16.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton16.Name = "ToolStripButton16"
        Me.ToolStripButton16.Size = New System.Drawing.Size(34, 34)
        Me.ToolStripButton16.Text = "ToolStripButton16"
        Me.ToolStripButton16.ToolTipText = "Decrease the distance between the bonds of a triple bond"
        '
        'ToolStripButton17
        '
        Me.ToolStripButton17.AutoSize = False
        Me.ToolStripButton17.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton17.Image = CType(resources.GetObject("ToolStripButton17.Image"), System.Drawing.Image)
        Me.ToolStripButton17.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton17.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton17.Name = "ToolStripButton17"
        Me.ToolStripButton17.Size = New System.Drawing.Size(34, 34)
        Me.ToolStripButton17.Text = "ToolStripButton17"
        Me.ToolStripButton17.ToolTipText = "Increase the distance between the bonds of a triple bond"
        '
        'ToolStripButton24
        '
        Me.ToolStripButton24.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton24.Image = CType(resources.GetObject("ToolStripButton24.Image"), System.Drawing.Image)
        Me.ToolStripButton24.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton24.Name = "ToolStripButton24"
        Me.ToolStripButton24.Size = New System.Drawing.Size(49, 33)
        Me.ToolStripButton24.Text = "Default"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 36)
        '
        'ToolStripButton18
        '
        Me.ToolStripButton18.AutoSize = False
        Me.ToolStripButton18.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton18.Image = CType(resources.GetObject("ToolStripButton18.Image"), System.Drawing.Image)
        Me.ToolStripButton18.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton18.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton18.Name = "ToolStripButton18"
        Me.ToolStripButton18.Size = New System.Drawing.Size(34, 34)
        Me.ToolStripButton18.Text = "ToolStripButton18"
        Me.ToolStripButton18.ToolTipText = "Increase atom size"
        '
        'ToolStripButton19
        '
        Me.ToolStripButton19.AutoSize = False
        Me.ToolStripButton19.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton19.Image = CType(resources.GetObject("ToolStripButton19.Image"), System.Drawing.Image)
        Me.ToolStripButton19.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton19.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton19.Name = "ToolStripButton19"
        Me.ToolStripButton19.Size = New System.Drawing.Size(34, 34)
        Me.ToolStripButton19.Text = "ToolStripButton19"
        Me.ToolStripButton19.ToolTipText = "Decrease atom size"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.AutoSize = False
        Me.ToolStripLabel2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel2.BackgroundImage = CType(resources.GetObject("ToolStripLabel2.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripLabel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ToolStripLabel2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(80, 33)
        Me.ToolStripLabel2.ToolTipText = "Relative Atom Size"
        '
        'AtomSizeToolStripSplitButton
        '
        Me.AtomSizeToolStripSplitButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.AtomSizeToolStripSplitButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IncreaseAtomSizeToolStripMenuItem, Me.DecreaseAtomSizeToolStripMenuItem, Me.DefaultValue13ToolStripMenuItem, Me.TypeAValueToolStripMenuItem})
        Me.AtomSizeToolStripSplitButton.Image = CType(resources.GetObject("AtomSizeToolStripSplitButton.Image"), System.Drawing.Image)
        Me.AtomSizeToolStripSplitButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AtomSizeToolStripSplitButton.Name = "AtomSizeToolStripSplitButton"
        Me.AtomSizeToolStripSplitButton.Size = New System.Drawing.Size(16, 33)
        Me.AtomSizeToolStripSplitButton.Text = "ToolStripDropDownButton1"
        '
        'IncreaseAtomSizeToolStripMenuItem
        '
        Me.IncreaseAtomSizeToolStripMenuItem.Image = CType(resources.GetObject("IncreaseAtomSizeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.IncreaseAtomSizeToolStripMenuItem.Name = "IncreaseAtomSizeToolStripMenuItem"
        Me.IncreaseAtomSizeToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.IncreaseAtomSizeToolStripMenuItem.Text = "Increase Atom Size"
        '
        'DecreaseAtomSizeToolStripMenuItem
        '
        Me.DecreaseAtomSizeToolStripMenuItem.Image = CType(resources.GetObject("DecreaseAtomSizeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DecreaseAtomSizeToolStripMenuItem.Name = "DecreaseAtomSizeToolStripMenuItem"
        Me.DecreaseAtomSizeToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.DecreaseAtomSizeToolStripMenuItem.Text = "Decrease Atom Size"
        '
        'DefaultValue13ToolStripMenuItem
        '
        Me.DefaultValue13ToolStripMenuItem.Name = "DefaultValue13ToolStripMenuItem"
        Me.DefaultValue13ToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.DefaultValue13ToolStripMenuItem.Text = "Default Value (13)"
        '
        'TypeAValueToolStripMenuItem
        '
        Me.TypeAValueToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripTextBox2})
        Me.TypeAValueToolStripMenuItem.Name = "TypeAValueToolStripMenuItem"
        Me.TypeAValueToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.TypeAValueToolStripMenuItem.Text = "Type a Value Between 5 and 70"
        '
        'ToolStripTextBox2
        '
        Me.ToolStripTextBox2.Name = "ToolStripTextBox2"
        Me.ToolStripTextBox2.Size = New System.Drawing.Size(100, 23)
        '
        'ToolStripButton20
        '
        Me.ToolStripButton20.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton20.Image = CType(resources.GetObject("ToolStripButton20.Image"), System.Drawing.Image)
        Me.ToolStripButton20.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton20.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton20.Name = "ToolStripButton20"
        Me.ToolStripButton20.Size = New System.Drawing.Size(36, 33)
        Me.ToolStripButton20.Text = "ToolStripButton20"
        Me.ToolStripButton20.ToolTipText = "Sharp shadow"
        '
        'ToolStripButton21
        '
        Me.ToolStripButton21.AutoSize = False
        Me.ToolStripButton21.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton21.Image = CType(resources.GetObject("ToolStripButton21.Image"), System.Drawing.Image)
        Me.ToolStripButton21.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton21.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton21.Name = "ToolStripButton21"
        Me.ToolStripButton21.Size = New System.Drawing.Size(34, 34)
        Me.ToolStripButton21.Text = "ToolStripButton21"
        Me.ToolStripButton21.ToolTipText = "Soft shadow"
        '
        'ToolStripButton22
        '
        Me.ToolStripButton22.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton22.Image = CType(resources.GetObject("ToolStripButton22.Image"), System.Drawing.Image)
        Me.ToolStripButton22.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton22.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton22.Name = "ToolStripButton22"
        Me.ToolStripButton22.Size = New System.Drawing.Size(36, 33)
        Me.ToolStripButton22.Text = "ToolStripButton22"
        Me.ToolStripButton22.ToolTipText = "Solid Color"
        '
        'ZoomToolStripLabel
        '
        Me.ZoomToolStripLabel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ZoomToolStripLabel.Image = CType(resources.GetObject("ZoomToolStripLabel.Image"), System.Drawing.Image)
        Me.ZoomToolStripLabel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ZoomToolStripLabel.Name = "ZoomToolStripLabel"
        Me.ZoomToolStripLabel.Size = New System.Drawing.Size(42, 33)
        Me.ZoomToolStripLabel.Text = "Zoom:"
        '
        'ZoomToolStripComboBox
        '
        Me.ZoomToolStripComboBox.Items.AddRange(New Object() {"50 %", "70 %", "80 %", "90 %", "95 %", "100 %", "105 %", "110 %", "120 %", "150 %", "200 %"})
        Me.ZoomToolStripComboBox.Name = "ZoomToolStripComboBox"
        Me.ZoomToolStripComboBox.Size = New System.Drawing.Size(75, 36)
        Me.ZoomToolStripComboBox.Text = "100 %"
        '
        'ToolStripButton27
        '
        Me.ToolStripButton27.AutoSize = False
        Me.ToolStripButton27.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton27.Image = CType(resources.GetObject("ToolStripButton27.Image"), System.Drawing.Image)
        Me.ToolStripButton27.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton27.Name = "ToolStripButton27"
        Me.ToolStripButton27.Size = New System.Drawing.Size(71, 33)
        Me.ToolStripButton27.Text = "Stop Blinking"
        Me.ToolStripButton27.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(1149, 59)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 13)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Label8"
        Me.Label8.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(1064, 88)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(37, 20)
        Me.TextBox1.TabIndex = 24
        Me.TextBox1.Visible = False
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(1249, 59)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(47, 13)
        Me.Label100.TabIndex = 25
        Me.Label100.Text = "label100"
        Me.Label100.Visible = False
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(1129, 86)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(51, 13)
        Me.Label101.TabIndex = 26
        Me.Label101.Text = "Label101"
        Me.Label101.Visible = False
        '
        'Timer4
        '
        Me.Timer4.Interval = 200
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(1158, 1002)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(82, 23)
        Me.Button1.TabIndex = 27
        Me.Button1.Text = "Cores sólidas"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        Me.DataGridView1.Location = New System.Drawing.Point(1058, 239)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(578, 309)
        Me.DataGridView1.TabIndex = 28
        Me.DataGridView1.Visible = False
        '
        'Column1
        '
        Me.Column1.HeaderText = "Atom number"
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.HeaderText = "xd()"
        Me.Column2.Name = "Column2"
        '
        'Column3
        '
        Me.Column3.HeaderText = "yd()"
        Me.Column3.Name = "Column3"
        '
        'Column4
        '
        Me.Column4.HeaderText = "zd()"
        Me.Column4.Name = "Column4"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(1067, 641)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(139, 28)
        Me.Button2.TabIndex = 29
        Me.Button2.Text = "Fazer xd(1) = xd(2)"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(1080, 562)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(68, 21)
        Me.Button3.TabIndex = 30
        Me.Button3.Text = "Close"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(1011, 143)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(73, 25)
        Me.Button4.TabIndex = 31
        Me.Button4.Text = "Alinha X"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1008, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Label1"
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(1011, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Label2"
        Me.Label2.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(1008, 116)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Label3"
        Me.Label3.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(1014, 181)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(69, 25)
        Me.Button5.TabIndex = 35
        Me.Button5.Text = "Alinha Y"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(1015, 223)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(69, 25)
        Me.Button6.TabIndex = 36
        Me.Button6.Text = "Alinha Z"
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button6.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(1469, 91)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(102, 20)
        Me.TextBox2.TabIndex = 37
        Me.TextBox2.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(1468, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "Label4"
        Me.Label4.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(1468, 143)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 39
        Me.Label5.Text = "Label5"
        Me.Label5.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(1466, 165)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 40
        Me.Label6.Text = "Label6"
        Me.Label6.Visible = False
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(1019, 335)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(63, 17)
        Me.RadioButton1.TabIndex = 41
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Triangle"
        Me.RadioButton1.UseVisualStyleBackColor = True
        Me.RadioButton1.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(1019, 370)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(56, 17)
        Me.RadioButton2.TabIndex = 42
        Me.RadioButton2.Text = "TriCap"
        Me.RadioButton2.UseVisualStyleBackColor = True
        Me.RadioButton2.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1702, 1062)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label101)
        Me.Controls.Add(Me.Label100)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.ListBox3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "Display mmx 2010"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
