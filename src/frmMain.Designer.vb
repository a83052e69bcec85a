<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.comboboxType = New System.Windows.Forms.ComboBox
        Me.txtCode = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lstCodes = New System.Windows.Forms.ListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.butCreate = New System.Windows.Forms.Button
        Me.txtboxTitle = New System.Windows.Forms.TextBox
        Me.chkTitle = New System.Windows.Forms.CheckBox
        Me.chkCaption = New System.Windows.Forms.CheckBox
        Me.txtboxCaption = New System.Windows.Forms.TextBox
        Me.numHeight = New System.Windows.Forms.NumericUpDown
        Me.numWidth = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.butSaveAllBmp = New System.Windows.Forms.Button
        Me.butPrint = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.comboboxRotation = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.radCapLeft = New System.Windows.Forms.RadioButton
        Me.radCapCent = New System.Windows.Forms.RadioButton
        Me.radCapRight = New System.Windows.Forms.RadioButton
        Me.radTitLeft = New System.Windows.Forms.RadioButton
        Me.radTitCent = New System.Windows.Forms.RadioButton
        Me.radTitRight = New System.Windows.Forms.RadioButton
        Me.butSaveBmp = New System.Windows.Forms.Button
        Me.butOpenFile = New System.Windows.Forms.Button
        Me.grpTitle = New System.Windows.Forms.GroupBox
        Me.butDateT2 = New System.Windows.Forms.Button
        Me.butTT2 = New System.Windows.Forms.Button
        Me.butDateT1 = New System.Windows.Forms.Button
        Me.butTT1 = New System.Windows.Forms.Button
        Me.txtBoxTitle2 = New System.Windows.Forms.TextBox
        Me.butTitleFont = New System.Windows.Forms.Button
        Me.grpCaption = New System.Windows.Forms.GroupBox
        Me.butDateC2 = New System.Windows.Forms.Button
        Me.butTC2 = New System.Windows.Forms.Button
        Me.butDateC1 = New System.Windows.Forms.Button
        Me.butTC1 = New System.Windows.Forms.Button
        Me.txtBoxCaption2 = New System.Windows.Forms.TextBox
        Me.butCapFont = New System.Windows.Forms.Button
        Me.fontTitle = New System.Windows.Forms.FontDialog
        Me.fontCaption = New System.Windows.Forms.FontDialog
        Me.saveFile = New System.Windows.Forms.SaveFileDialog
        Me.butSaveFile = New System.Windows.Forms.Button
        Me.openFile = New System.Windows.Forms.OpenFileDialog
        Me.saveBmp = New System.Windows.Forms.SaveFileDialog
        Me.saveAllBmp = New System.Windows.Forms.FolderBrowserDialog
        Me.colorChooser = New System.Windows.Forms.ColorDialog
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.chkxlHead = New System.Windows.Forms.CheckBox
        Me.txtxlcol = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.butCopy = New System.Windows.Forms.Button
        Me.chkembed = New System.Windows.Forms.CheckBox
        Me.chkcapcopy = New System.Windows.Forms.CheckBox
        Me.chkChkDig = New System.Windows.Forms.CheckBox
        Me.txtsupp = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnew = New System.Windows.Forms.ToolStripMenuItem
        Me.mopen = New System.Windows.Forms.ToolStripMenuItem
        Me.msave = New System.Windows.Forms.ToolStripMenuItem
        Me.msavelist = New System.Windows.Forms.ToolStripMenuItem
        Me.msavebmp = New System.Windows.Forms.ToolStripMenuItem
        Me.msaveall = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.mimportxl = New System.Windows.Forms.ToolStripMenuItem
        Me.mexportxl = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportFromTextFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.mprint = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.mexit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mcopy = New System.Windows.Forms.ToolStripMenuItem
        Me.mdelete = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.moptions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mhelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mabout = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.RegisterToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveBarcodeListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnusavelist = New System.Windows.Forms.ToolStripMenuItem
        Me.mnusavecurrent = New System.Windows.Forms.ToolStripMenuItem
        Me.mnusaveall = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuprint = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ImportExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnucopy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnudelete = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.b_new = New System.Windows.Forms.ToolStripButton
        Me.b_open = New System.Windows.Forms.ToolStripButton
        Me.b_saves = New System.Windows.Forms.ToolStripSplitButton
        Me.b_saveslist = New System.Windows.Forms.ToolStripMenuItem
        Me.b_savesimage = New System.Windows.Forms.ToolStripMenuItem
        Me.b_savesall = New System.Windows.Forms.ToolStripMenuItem
        Me.b_copy = New System.Windows.Forms.ToolStripButton
        Me.b_print = New System.Windows.Forms.ToolStripButton
        Me.b_options = New System.Windows.Forms.ToolStripButton
        Me.b_help = New System.Windows.Forms.ToolStripButton
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picBar = New System.Windows.Forms.PictureBox
        Me.picBack = New System.Windows.Forms.PictureBox
        Me.butDelete = New System.Windows.Forms.Button
        Me.butRandom = New System.Windows.Forms.Button
        Me._txtCode2 = New System.Windows.Forms.TextBox
        Me._txtsupp2 = New System.Windows.Forms.TextBox
        Me._comboboxtype2 = New System.Windows.Forms.ComboBox
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.grpRandom = New System.Windows.Forms.GroupBox
        Me.numRandQty = New System.Windows.Forms.NumericUpDown
        Me.numRandToCreate = New System.Windows.Forms.NumericUpDown
        Me.lblrandnum = New System.Windows.Forms.Label
        Me.lblrandqty = New System.Windows.Forms.Label
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.listView1 = New System.Windows.Forms.ListView
        Me.numBarQty = New System.Windows.Forms.NumericUpDown
        Me.Label14 = New System.Windows.Forms.Label
        Me.numEditQty = New System.Windows.Forms.NumericUpDown
        Me._chkchkdig2 = New System.Windows.Forms.CheckBox
        CType(Me.numHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTitle.SuspendLayout()
        Me.grpCaption.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.picBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpRandom.SuspendLayout()
        CType(Me.numRandQty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRandToCreate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBarQty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numEditQty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'comboboxType
        '
        Me.comboboxType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboboxType.FormattingEnabled = True
        Me.comboboxType.Items.AddRange(New Object() {"UPC-A", "UPC-E", "EAN13", "EAN8", "ISBN", "Standard 2 of 5", "Interleaved 2 of 5", "MSI", "Code 11", "Codabar", "Code 128A", "Code 128B", "Code 128C", "Code 128", "Code 39", "Code 39 Extended", "Code 93", "Code 93 Extended"})
        Me.comboboxType.Location = New System.Drawing.Point(12, 166)
        Me.comboboxType.Name = "comboboxType"
        Me.comboboxType.Size = New System.Drawing.Size(125, 21)
        Me.comboboxType.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.comboboxType, "What Type of Barcode do you need?")
        '
        'txtCode
        '
        Me.txtCode.Location = New System.Drawing.Point(12, 73)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(125, 20)
        Me.txtCode.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtCode, "Enter Your Barcode here")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Bar Code"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 150)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Type"
        '
        'lstCodes
        '
        Me.lstCodes.FormattingEnabled = True
        Me.lstCodes.HorizontalScrollbar = True
        Me.lstCodes.Location = New System.Drawing.Point(571, 72)
        Me.lstCodes.Name = "lstCodes"
        Me.lstCodes.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstCodes.Size = New System.Drawing.Size(123, 381)
        Me.lstCodes.TabIndex = 8
        Me.lstCodes.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(568, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Entered Codes"
        Me.Label3.Visible = False
        '
        'butCreate
        '
        Me.butCreate.DialogResult = System.Windows.Forms.DialogResult.Retry
        Me.butCreate.Enabled = False
        Me.butCreate.Location = New System.Drawing.Point(84, 195)
        Me.butCreate.Name = "butCreate"
        Me.butCreate.Size = New System.Drawing.Size(53, 30)
        Me.butCreate.TabIndex = 6
        Me.butCreate.Text = "Create"
        Me.butCreate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.butCreate, "Add your barcode to the list")
        Me.butCreate.UseVisualStyleBackColor = True
        '
        'txtboxTitle
        '
        Me.txtboxTitle.Location = New System.Drawing.Point(8, 43)
        Me.txtboxTitle.Name = "txtboxTitle"
        Me.txtboxTitle.Size = New System.Drawing.Size(160, 20)
        Me.txtboxTitle.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.txtboxTitle, "Enter your title here")
        '
        'chkTitle
        '
        Me.chkTitle.AutoSize = True
        Me.chkTitle.Location = New System.Drawing.Point(8, 21)
        Me.chkTitle.Name = "chkTitle"
        Me.chkTitle.Size = New System.Drawing.Size(40, 17)
        Me.chkTitle.TabIndex = 10
        Me.chkTitle.Text = "On"
        Me.ToolTip1.SetToolTip(Me.chkTitle, "Do you want a title?")
        Me.chkTitle.UseVisualStyleBackColor = True
        '
        'chkCaption
        '
        Me.chkCaption.AutoSize = True
        Me.chkCaption.Location = New System.Drawing.Point(9, 21)
        Me.chkCaption.Name = "chkCaption"
        Me.chkCaption.Size = New System.Drawing.Size(40, 17)
        Me.chkCaption.TabIndex = 16
        Me.chkCaption.Text = "On"
        Me.ToolTip1.SetToolTip(Me.chkCaption, "Do you want a caption?")
        Me.chkCaption.UseVisualStyleBackColor = True
        '
        'txtboxCaption
        '
        Me.txtboxCaption.Location = New System.Drawing.Point(8, 42)
        Me.txtboxCaption.Name = "txtboxCaption"
        Me.txtboxCaption.Size = New System.Drawing.Size(160, 20)
        Me.txtboxCaption.TabIndex = 17
        '
        'numHeight
        '
        Me.numHeight.Location = New System.Drawing.Point(16, 243)
        Me.numHeight.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numHeight.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numHeight.Name = "numHeight"
        Me.numHeight.Size = New System.Drawing.Size(111, 20)
        Me.numHeight.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.numHeight, "Height, in pixels, of bars")
        Me.numHeight.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'numWidth
        '
        Me.numWidth.Location = New System.Drawing.Point(16, 285)
        Me.numWidth.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.numWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numWidth.Name = "numWidth"
        Me.numWidth.Size = New System.Drawing.Size(111, 20)
        Me.numWidth.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.numWidth, "Width, in pixels, of bars")
        Me.numWidth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 224)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 13)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Bar Height"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 269)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 13)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Bar Width"
        '
        'butSaveAllBmp
        '
        Me.butSaveAllBmp.Enabled = False
        Me.butSaveAllBmp.Location = New System.Drawing.Point(70, 206)
        Me.butSaveAllBmp.Name = "butSaveAllBmp"
        Me.butSaveAllBmp.Size = New System.Drawing.Size(103, 35)
        Me.butSaveAllBmp.TabIndex = 31
        Me.butSaveAllBmp.TabStop = False
        Me.butSaveAllBmp.Text = "Save All Images"
        Me.butSaveAllBmp.UseVisualStyleBackColor = True
        Me.butSaveAllBmp.Visible = False
        '
        'butPrint
        '
        Me.butPrint.Enabled = False
        Me.butPrint.Location = New System.Drawing.Point(139, 195)
        Me.butPrint.Name = "butPrint"
        Me.butPrint.Size = New System.Drawing.Size(103, 35)
        Me.butPrint.TabIndex = 33
        Me.butPrint.TabStop = False
        Me.butPrint.Text = "Print"
        Me.butPrint.UseVisualStyleBackColor = True
        Me.butPrint.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(13, 311)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(0, 13)
        Me.Label8.TabIndex = 35
        '
        'comboboxRotation
        '
        Me.comboboxRotation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboboxRotation.FormattingEnabled = True
        Me.comboboxRotation.Items.AddRange(New Object() {"0", "90", "180", "270"})
        Me.comboboxRotation.Location = New System.Drawing.Point(16, 327)
        Me.comboboxRotation.Name = "comboboxRotation"
        Me.comboboxRotation.Size = New System.Drawing.Size(110, 21)
        Me.comboboxRotation.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.comboboxRotation, "Rotation of image")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(13, 311)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(47, 13)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "Rotation"
        '
        'radCapLeft
        '
        Me.radCapLeft.AutoSize = True
        Me.radCapLeft.Location = New System.Drawing.Point(11, 100)
        Me.radCapLeft.Name = "radCapLeft"
        Me.radCapLeft.Size = New System.Drawing.Size(43, 17)
        Me.radCapLeft.TabIndex = 19
        Me.radCapLeft.Text = "Left"
        Me.ToolTip1.SetToolTip(Me.radCapLeft, "Caption alignment")
        Me.radCapLeft.UseVisualStyleBackColor = True
        '
        'radCapCent
        '
        Me.radCapCent.AutoSize = True
        Me.radCapCent.Checked = True
        Me.radCapCent.Location = New System.Drawing.Point(56, 100)
        Me.radCapCent.Name = "radCapCent"
        Me.radCapCent.Size = New System.Drawing.Size(56, 17)
        Me.radCapCent.TabIndex = 20
        Me.radCapCent.TabStop = True
        Me.radCapCent.Text = "Center"
        Me.radCapCent.UseVisualStyleBackColor = True
        '
        'radCapRight
        '
        Me.radCapRight.AutoSize = True
        Me.radCapRight.Location = New System.Drawing.Point(117, 100)
        Me.radCapRight.Name = "radCapRight"
        Me.radCapRight.Size = New System.Drawing.Size(50, 17)
        Me.radCapRight.TabIndex = 21
        Me.radCapRight.Text = "Right"
        Me.radCapRight.UseVisualStyleBackColor = True
        '
        'radTitLeft
        '
        Me.radTitLeft.AutoSize = True
        Me.radTitLeft.Checked = True
        Me.radTitLeft.Location = New System.Drawing.Point(11, 100)
        Me.radTitLeft.Name = "radTitLeft"
        Me.radTitLeft.Size = New System.Drawing.Size(43, 17)
        Me.radTitLeft.TabIndex = 13
        Me.radTitLeft.TabStop = True
        Me.radTitLeft.Text = "Left"
        Me.ToolTip1.SetToolTip(Me.radTitLeft, "Title Alignment")
        Me.radTitLeft.UseVisualStyleBackColor = True
        '
        'radTitCent
        '
        Me.radTitCent.AutoSize = True
        Me.radTitCent.Location = New System.Drawing.Point(56, 100)
        Me.radTitCent.Name = "radTitCent"
        Me.radTitCent.Size = New System.Drawing.Size(56, 17)
        Me.radTitCent.TabIndex = 14
        Me.radTitCent.Text = "Center"
        Me.radTitCent.UseVisualStyleBackColor = True
        '
        'radTitRight
        '
        Me.radTitRight.AutoSize = True
        Me.radTitRight.Location = New System.Drawing.Point(117, 100)
        Me.radTitRight.Name = "radTitRight"
        Me.radTitRight.Size = New System.Drawing.Size(50, 17)
        Me.radTitRight.TabIndex = 15
        Me.radTitRight.Text = "Right"
        Me.radTitRight.UseVisualStyleBackColor = True
        '
        'butSaveBmp
        '
        Me.butSaveBmp.Enabled = False
        Me.butSaveBmp.Location = New System.Drawing.Point(1, 145)
        Me.butSaveBmp.Name = "butSaveBmp"
        Me.butSaveBmp.Size = New System.Drawing.Size(103, 35)
        Me.butSaveBmp.TabIndex = 37
        Me.butSaveBmp.TabStop = False
        Me.butSaveBmp.Text = "Save Image"
        Me.butSaveBmp.UseVisualStyleBackColor = True
        Me.butSaveBmp.Visible = False
        '
        'butOpenFile
        '
        Me.butOpenFile.Location = New System.Drawing.Point(254, 167)
        Me.butOpenFile.Name = "butOpenFile"
        Me.butOpenFile.Size = New System.Drawing.Size(94, 23)
        Me.butOpenFile.TabIndex = 39
        Me.butOpenFile.TabStop = False
        Me.butOpenFile.Text = "Open/Import BarCodes"
        Me.butOpenFile.UseVisualStyleBackColor = True
        Me.butOpenFile.Visible = False
        '
        'grpTitle
        '
        Me.grpTitle.Controls.Add(Me.butDateT2)
        Me.grpTitle.Controls.Add(Me.butTT2)
        Me.grpTitle.Controls.Add(Me.butDateT1)
        Me.grpTitle.Controls.Add(Me.butTT1)
        Me.grpTitle.Controls.Add(Me.txtBoxTitle2)
        Me.grpTitle.Controls.Add(Me.butTitleFont)
        Me.grpTitle.Controls.Add(Me.radTitRight)
        Me.grpTitle.Controls.Add(Me.radTitCent)
        Me.grpTitle.Controls.Add(Me.radTitLeft)
        Me.grpTitle.Controls.Add(Me.chkTitle)
        Me.grpTitle.Controls.Add(Me.txtboxTitle)
        Me.grpTitle.Location = New System.Drawing.Point(16, 352)
        Me.grpTitle.Name = "grpTitle"
        Me.grpTitle.Size = New System.Drawing.Size(271, 128)
        Me.grpTitle.TabIndex = 42
        Me.grpTitle.TabStop = False
        Me.grpTitle.Text = "Title"
        '
        'butDateT2
        '
        Me.butDateT2.Location = New System.Drawing.Point(220, 68)
        Me.butDateT2.Name = "butDateT2"
        Me.butDateT2.Size = New System.Drawing.Size(44, 23)
        Me.butDateT2.TabIndex = 20
        Me.butDateT2.Text = "Date"
        Me.butDateT2.UseVisualStyleBackColor = True
        '
        'butTT2
        '
        Me.butTT2.Location = New System.Drawing.Point(172, 68)
        Me.butTT2.Name = "butTT2"
        Me.butTT2.Size = New System.Drawing.Size(44, 23)
        Me.butTT2.TabIndex = 19
        Me.butTT2.Text = "Time"
        Me.butTT2.UseVisualStyleBackColor = True
        '
        'butDateT1
        '
        Me.butDateT1.Location = New System.Drawing.Point(220, 40)
        Me.butDateT1.Name = "butDateT1"
        Me.butDateT1.Size = New System.Drawing.Size(44, 23)
        Me.butDateT1.TabIndex = 18
        Me.butDateT1.Text = "Date"
        Me.butDateT1.UseVisualStyleBackColor = True
        '
        'butTT1
        '
        Me.butTT1.Location = New System.Drawing.Point(172, 40)
        Me.butTT1.Name = "butTT1"
        Me.butTT1.Size = New System.Drawing.Size(44, 23)
        Me.butTT1.TabIndex = 17
        Me.butTT1.Text = "Time"
        Me.butTT1.UseVisualStyleBackColor = True
        '
        'txtBoxTitle2
        '
        Me.txtBoxTitle2.Location = New System.Drawing.Point(8, 68)
        Me.txtBoxTitle2.Name = "txtBoxTitle2"
        Me.txtBoxTitle2.Size = New System.Drawing.Size(160, 20)
        Me.txtBoxTitle2.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.txtBoxTitle2, "Enter your title here")
        '
        'butTitleFont
        '
        Me.butTitleFont.Image = CType(resources.GetObject("butTitleFont.Image"), System.Drawing.Image)
        Me.butTitleFont.Location = New System.Drawing.Point(240, 100)
        Me.butTitleFont.Name = "butTitleFont"
        Me.butTitleFont.Size = New System.Drawing.Size(21, 20)
        Me.butTitleFont.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.butTitleFont, "Change the title font")
        Me.butTitleFont.UseVisualStyleBackColor = True
        '
        'grpCaption
        '
        Me.grpCaption.Controls.Add(Me.butDateC2)
        Me.grpCaption.Controls.Add(Me.butTC2)
        Me.grpCaption.Controls.Add(Me.butDateC1)
        Me.grpCaption.Controls.Add(Me.butTC1)
        Me.grpCaption.Controls.Add(Me.txtBoxCaption2)
        Me.grpCaption.Controls.Add(Me.butCapFont)
        Me.grpCaption.Controls.Add(Me.radCapRight)
        Me.grpCaption.Controls.Add(Me.radCapCent)
        Me.grpCaption.Controls.Add(Me.radCapLeft)
        Me.grpCaption.Controls.Add(Me.chkCaption)
        Me.grpCaption.Controls.Add(Me.txtboxCaption)
        Me.grpCaption.Location = New System.Drawing.Point(292, 352)
        Me.grpCaption.Name = "grpCaption"
        Me.grpCaption.Size = New System.Drawing.Size(271, 128)
        Me.grpCaption.TabIndex = 43
        Me.grpCaption.TabStop = False
        Me.grpCaption.Text = "Caption"
        '
        'butDateC2
        '
        Me.butDateC2.Location = New System.Drawing.Point(220, 68)
        Me.butDateC2.Name = "butDateC2"
        Me.butDateC2.Size = New System.Drawing.Size(44, 23)
        Me.butDateC2.TabIndex = 26
        Me.butDateC2.Text = "Date"
        Me.butDateC2.UseVisualStyleBackColor = True
        '
        'butTC2
        '
        Me.butTC2.Location = New System.Drawing.Point(172, 68)
        Me.butTC2.Name = "butTC2"
        Me.butTC2.Size = New System.Drawing.Size(44, 23)
        Me.butTC2.TabIndex = 25
        Me.butTC2.Text = "Time"
        Me.butTC2.UseVisualStyleBackColor = True
        '
        'butDateC1
        '
        Me.butDateC1.Location = New System.Drawing.Point(220, 40)
        Me.butDateC1.Name = "butDateC1"
        Me.butDateC1.Size = New System.Drawing.Size(44, 23)
        Me.butDateC1.TabIndex = 24
        Me.butDateC1.Text = "Date"
        Me.butDateC1.UseVisualStyleBackColor = True
        '
        'butTC1
        '
        Me.butTC1.Location = New System.Drawing.Point(172, 40)
        Me.butTC1.Name = "butTC1"
        Me.butTC1.Size = New System.Drawing.Size(44, 23)
        Me.butTC1.TabIndex = 23
        Me.butTC1.Text = "Time"
        Me.butTC1.UseVisualStyleBackColor = True
        '
        'txtBoxCaption2
        '
        Me.txtBoxCaption2.Location = New System.Drawing.Point(8, 68)
        Me.txtBoxCaption2.Name = "txtBoxCaption2"
        Me.txtBoxCaption2.Size = New System.Drawing.Size(160, 20)
        Me.txtBoxCaption2.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.txtBoxCaption2, "Enter your title here")
        '
        'butCapFont
        '
        Me.butCapFont.Image = CType(resources.GetObject("butCapFont.Image"), System.Drawing.Image)
        Me.butCapFont.Location = New System.Drawing.Point(240, 100)
        Me.butCapFont.Name = "butCapFont"
        Me.butCapFont.Size = New System.Drawing.Size(21, 20)
        Me.butCapFont.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.butCapFont, "Caption Font")
        Me.butCapFont.UseVisualStyleBackColor = True
        '
        'fontTitle
        '
        Me.fontTitle.FontMustExist = True
        Me.fontTitle.ShowColor = True
        '
        'fontCaption
        '
        Me.fontCaption.ShowColor = True
        '
        'saveFile
        '
        Me.saveFile.DefaultExt = "bc"
        Me.saveFile.FileName = "*.bc"
        Me.saveFile.Filter = "UPC Generator Barcode List (*.bc)|*.bc"
        '
        'butSaveFile
        '
        Me.butSaveFile.Location = New System.Drawing.Point(254, 136)
        Me.butSaveFile.Name = "butSaveFile"
        Me.butSaveFile.Size = New System.Drawing.Size(94, 23)
        Me.butSaveFile.TabIndex = 45
        Me.butSaveFile.TabStop = False
        Me.butSaveFile.Text = "Save List"
        Me.butSaveFile.UseVisualStyleBackColor = True
        Me.butSaveFile.Visible = False
        '
        'openFile
        '
        Me.openFile.FileName = "*.bc"
        Me.openFile.Filter = "UPC Generator Barcode List (*.bc)|*.bc|Microsoft Excel File 97-2003 (*.xls)|*.xl" & _
            "s|Microsoft Excel File 2007 (*.xlsx)|*.xlsx|Text File (*.txt)|*.txt"
        '
        'saveBmp
        '
        Me.saveBmp.FileName = "*bmp"
        Me.saveBmp.Filter = "Bitmap (*.bmp)|*.bmp|TIF (*.tif, *.tiff)|*.tif;*.tiff|EMF (*.emf)|*.emf|Jpeg (*.jpg" & _
            ", *.jpeg)|*.jpg;*.jpeg|WMF (*.wmf)|*.wmf"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(448, 497)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(92, 13)
        Me.Label10.TabIndex = 48
        Me.Label10.Text = "Background Color"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(448, 524)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(50, 13)
        Me.Label11.TabIndex = 49
        Me.Label11.Text = "Bar Color"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToClipboardToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(174, 26)
        '
        'CopyToClipboardToolStripMenuItem
        '
        Me.CopyToClipboardToolStripMenuItem.Name = "CopyToClipboardToolStripMenuItem"
        Me.CopyToClipboardToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.CopyToClipboardToolStripMenuItem.Text = "Copy To Clipboard"
        '
        'chkxlHead
        '
        Me.chkxlHead.AutoSize = True
        Me.chkxlHead.Location = New System.Drawing.Point(111, 122)
        Me.chkxlHead.Name = "chkxlHead"
        Me.chkxlHead.Size = New System.Drawing.Size(85, 17)
        Me.chkxlHead.TabIndex = 50
        Me.chkxlHead.TabStop = False
        Me.chkxlHead.Text = "xlheadTrue?"
        Me.chkxlHead.UseVisualStyleBackColor = True
        Me.chkxlHead.Visible = False
        '
        'txtxlcol
        '
        Me.txtxlcol.Location = New System.Drawing.Point(5, 119)
        Me.txtxlcol.Name = "txtxlcol"
        Me.txtxlcol.Size = New System.Drawing.Size(100, 20)
        Me.txtxlcol.TabIndex = 51
        Me.txtxlcol.TabStop = False
        Me.txtxlcol.Visible = False
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.butPrint)
        Me.Panel1.Controls.Add(Me.butSaveAllBmp)
        Me.Panel1.Controls.Add(Me.butCopy)
        Me.Panel1.Controls.Add(Me.butOpenFile)
        Me.Panel1.Controls.Add(Me.butSaveBmp)
        Me.Panel1.Controls.Add(Me.butSaveFile)
        Me.Panel1.Controls.Add(Me.chkxlHead)
        Me.Panel1.Controls.Add(Me.txtxlcol)
        Me.Panel1.Controls.Add(Me.chkembed)
        Me.Panel1.Controls.Add(Me.chkcapcopy)
        Me.Panel1.Location = New System.Drawing.Point(159, 63)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(396, 277)
        Me.Panel1.TabIndex = 53
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(1, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(395, 276)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'butCopy
        '
        Me.butCopy.Enabled = False
        Me.butCopy.Location = New System.Drawing.Point(179, 184)
        Me.butCopy.Name = "butCopy"
        Me.butCopy.Size = New System.Drawing.Size(103, 35)
        Me.butCopy.TabIndex = 32
        Me.butCopy.TabStop = False
        Me.butCopy.Text = "to Clipboard"
        Me.butCopy.UseVisualStyleBackColor = True
        Me.butCopy.Visible = False
        '
        'chkembed
        '
        Me.chkembed.AutoSize = True
        Me.chkembed.Location = New System.Drawing.Point(0, 121)
        Me.chkembed.Name = "chkembed"
        Me.chkembed.Size = New System.Drawing.Size(140, 17)
        Me.chkembed.TabIndex = 56
        Me.chkembed.TabStop = False
        Me.chkembed.Text = "Embed Number in Bars?"
        Me.chkembed.UseVisualStyleBackColor = True
        Me.chkembed.Visible = False
        '
        'chkcapcopy
        '
        Me.chkcapcopy.AutoSize = True
        Me.chkcapcopy.Location = New System.Drawing.Point(146, 122)
        Me.chkcapcopy.Name = "chkcapcopy"
        Me.chkcapcopy.Size = New System.Drawing.Size(111, 17)
        Me.chkcapcopy.TabIndex = 58
        Me.chkcapcopy.TabStop = False
        Me.chkcapcopy.Text = "Copy To Caption?"
        Me.chkcapcopy.UseVisualStyleBackColor = True
        Me.chkcapcopy.Visible = False
        '
        'chkChkDig
        '
        Me.chkChkDig.AutoSize = True
        Me.chkChkDig.Location = New System.Drawing.Point(12, 127)
        Me.chkChkDig.Name = "chkChkDig"
        Me.chkChkDig.Size = New System.Drawing.Size(104, 17)
        Me.chkChkDig.TabIndex = 4
        Me.chkChkDig.Text = "Add Checkdigit?"
        Me.chkChkDig.UseVisualStyleBackColor = True
        '
        'txtsupp
        '
        Me.txtsupp.Enabled = False
        Me.txtsupp.Location = New System.Drawing.Point(84, 99)
        Me.txtsupp.MaxLength = 5
        Me.txtsupp.Name = "txtsupp"
        Me.txtsupp.Size = New System.Drawing.Size(53, 20)
        Me.txtsupp.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtsupp, "Enter a Supplement Here")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Supplement"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuStrip1.Size = New System.Drawing.Size(744, 24)
        Me.MenuStrip1.TabIndex = 59
        Me.MenuStrip1.Text = "mnuMain"
        '
        'mnuFile
        '
        Me.mnuFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnew, Me.mopen, Me.msave, Me.ToolStripSeparator5, Me.mimportxl, Me.mexportxl, Me.ImportFromTextFileToolStripMenuItem, Me.ToolStripSeparator6, Me.mprint, Me.ToolStripSeparator8, Me.mexit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(35, 20)
        Me.mnuFile.Text = "File"
        '
        'mnew
        '
        Me.mnew.Image = CType(resources.GetObject("mnew.Image"), System.Drawing.Image)
        Me.mnew.Name = "mnew"
        Me.mnew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnew.Size = New System.Drawing.Size(200, 22)
        Me.mnew.Text = "Clear/New"
        Me.mnew.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mopen
        '
        Me.mopen.Image = CType(resources.GetObject("mopen.Image"), System.Drawing.Image)
        Me.mopen.Name = "mopen"
        Me.mopen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mopen.Size = New System.Drawing.Size(200, 22)
        Me.mopen.Text = "Open/Import"
        '
        'msave
        '
        Me.msave.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msavelist, Me.msavebmp, Me.msaveall})
        Me.msave.Enabled = False
        Me.msave.Image = CType(resources.GetObject("msave.Image"), System.Drawing.Image)
        Me.msave.Name = "msave"
        Me.msave.Size = New System.Drawing.Size(200, 22)
        Me.msave.Text = "Save"
        '
        'msavelist
        '
        Me.msavelist.Enabled = False
        Me.msavelist.Name = "msavelist"
        Me.msavelist.Size = New System.Drawing.Size(224, 22)
        Me.msavelist.Text = "Save Barcode List (*.bc)"
        '
        'msavebmp
        '
        Me.msavebmp.Enabled = False
        Me.msavebmp.Name = "msavebmp"
        Me.msavebmp.Size = New System.Drawing.Size(224, 22)
        Me.msavebmp.Text = "Save Current Barcode Image"
        '
        'msaveall
        '
        Me.msaveall.Enabled = False
        Me.msaveall.Name = "msaveall"
        Me.msaveall.Size = New System.Drawing.Size(224, 22)
        Me.msaveall.Text = "Save All Barcode Images"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(197, 6)
        '
        'mimportxl
        '
        Me.mimportxl.Name = "mimportxl"
        Me.mimportxl.Size = New System.Drawing.Size(200, 22)
        Me.mimportxl.Text = "Import From Excel..."
        '
        'mexportxl
        '
        Me.mexportxl.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mexportxl.Enabled = False
        Me.mexportxl.Name = "mexportxl"
        Me.mexportxl.Size = New System.Drawing.Size(200, 22)
        Me.mexportxl.Text = "Export To Excel..."
        '
        'ImportFromTextFileToolStripMenuItem
        '
        Me.ImportFromTextFileToolStripMenuItem.Name = "ImportFromTextFileToolStripMenuItem"
        Me.ImportFromTextFileToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ImportFromTextFileToolStripMenuItem.Text = "Import From Text File..."
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(197, 6)
        '
        'mprint
        '
        Me.mprint.Enabled = False
        Me.mprint.Image = CType(resources.GetObject("mprint.Image"), System.Drawing.Image)
        Me.mprint.Name = "mprint"
        Me.mprint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mprint.Size = New System.Drawing.Size(200, 22)
        Me.mprint.Text = "Print"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(197, 6)
        '
        'mexit
        '
        Me.mexit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mexit.Name = "mexit"
        Me.mexit.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.mexit.Size = New System.Drawing.Size(200, 22)
        Me.mexit.Text = "Exit"
        '
        'mnuEdit
        '
        Me.mnuEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mcopy, Me.mdelete, Me.ToolStripSeparator7, Me.moptions})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(37, 20)
        Me.mnuEdit.Text = "Edit"
        '
        'mcopy
        '
        Me.mcopy.Enabled = False
        Me.mcopy.Image = CType(resources.GetObject("mcopy.Image"), System.Drawing.Image)
        Me.mcopy.Name = "mcopy"
        Me.mcopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mcopy.Size = New System.Drawing.Size(212, 22)
        Me.mcopy.Text = "Copy To Clipboard"
        '
        'mdelete
        '
        Me.mdelete.Enabled = False
        Me.mdelete.Image = CType(resources.GetObject("mdelete.Image"), System.Drawing.Image)
        Me.mdelete.Name = "mdelete"
        Me.mdelete.Size = New System.Drawing.Size(212, 22)
        Me.mdelete.Text = "Delete"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(209, 6)
        '
        'moptions
        '
        Me.moptions.Image = CType(resources.GetObject("moptions.Image"), System.Drawing.Image)
        Me.moptions.Name = "moptions"
        Me.moptions.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.moptions.Size = New System.Drawing.Size(212, 22)
        Me.moptions.Text = "Options"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mhelp, Me.mabout, Me.ToolStripSeparator9, Me.RegisterToolStripMenuItem1})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(40, 20)
        Me.mnuHelp.Text = "Help"
        '
        'mhelp
        '
        Me.mhelp.Image = CType(resources.GetObject("mhelp.Image"), System.Drawing.Image)
        Me.mhelp.Name = "mhelp"
        Me.mhelp.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mhelp.Size = New System.Drawing.Size(125, 22)
        Me.mhelp.Text = "Help"
        '
        'mabout
        '
        Me.mabout.Name = "mabout"
        Me.mabout.Size = New System.Drawing.Size(125, 22)
        Me.mabout.Text = "About"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(122, 6)
        '
        'RegisterToolStripMenuItem1
        '
        Me.RegisterToolStripMenuItem1.Name = "RegisterToolStripMenuItem1"
        Me.RegisterToolStripMenuItem1.Size = New System.Drawing.Size(125, 22)
        Me.RegisterToolStripMenuItem1.Text = "Register"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenFileToolStripMenuItem, Me.SaveBarcodeListToolStripMenuItem, Me.mnuprint, Me.ToolStripSeparator4, Me.ImportExcelToolStripMenuItem, Me.ExportExcelToolStripMenuItem, Me.ToolStripSeparator2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Image = CType(resources.GetObject("NewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.NewToolStripMenuItem.Text = "Clear"
        '
        'OpenFileToolStripMenuItem
        '
        Me.OpenFileToolStripMenuItem.Image = CType(resources.GetObject("OpenFileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenFileToolStripMenuItem.Name = "OpenFileToolStripMenuItem"
        Me.OpenFileToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenFileToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.OpenFileToolStripMenuItem.Text = "Open/Import List"
        '
        'SaveBarcodeListToolStripMenuItem
        '
        Me.SaveBarcodeListToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnusavelist, Me.mnusavecurrent, Me.mnusaveall})
        Me.SaveBarcodeListToolStripMenuItem.Image = CType(resources.GetObject("SaveBarcodeListToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveBarcodeListToolStripMenuItem.Name = "SaveBarcodeListToolStripMenuItem"
        Me.SaveBarcodeListToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.SaveBarcodeListToolStripMenuItem.Text = "Save"
        '
        'mnusavelist
        '
        Me.mnusavelist.Enabled = False
        Me.mnusavelist.Name = "mnusavelist"
        Me.mnusavelist.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.mnusavelist.Size = New System.Drawing.Size(260, 22)
        Me.mnusavelist.Text = "Save Barcode List (*.bc)"
        Me.mnusavelist.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'mnusavecurrent
        '
        Me.mnusavecurrent.Enabled = False
        Me.mnusavecurrent.Name = "mnusavecurrent"
        Me.mnusavecurrent.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.mnusavecurrent.Size = New System.Drawing.Size(260, 22)
        Me.mnusavecurrent.Text = "Save Current Barcode Image"
        '
        'mnusaveall
        '
        Me.mnusaveall.Enabled = False
        Me.mnusaveall.Name = "mnusaveall"
        Me.mnusaveall.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnusaveall.Size = New System.Drawing.Size(260, 22)
        Me.mnusaveall.Text = "Save All Barcode Images"
        '
        'mnuprint
        '
        Me.mnuprint.Enabled = False
        Me.mnuprint.Image = CType(resources.GetObject("mnuprint.Image"), System.Drawing.Image)
        Me.mnuprint.Name = "mnuprint"
        Me.mnuprint.Size = New System.Drawing.Size(206, 22)
        Me.mnuprint.Text = "Print"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(203, 6)
        '
        'ImportExcelToolStripMenuItem
        '
        Me.ImportExcelToolStripMenuItem.Name = "ImportExcelToolStripMenuItem"
        Me.ImportExcelToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.ImportExcelToolStripMenuItem.Text = "Import From Excel..."
        '
        'ExportExcelToolStripMenuItem
        '
        Me.ExportExcelToolStripMenuItem.Name = "ExportExcelToolStripMenuItem"
        Me.ExportExcelToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.ExportExcelToolStripMenuItem.Text = "Export To Excel..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(203, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnucopy, Me.mnudelete, Me.ToolStripSeparator3, Me.OptionsToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'mnucopy
        '
        Me.mnucopy.Enabled = False
        Me.mnucopy.Image = CType(resources.GetObject("mnucopy.Image"), System.Drawing.Image)
        Me.mnucopy.Name = "mnucopy"
        Me.mnucopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnucopy.Size = New System.Drawing.Size(212, 22)
        Me.mnucopy.Text = "Copy To Clipboard"
        '
        'mnudelete
        '
        Me.mnudelete.Enabled = False
        Me.mnudelete.Image = CType(resources.GetObject("mnudelete.Image"), System.Drawing.Image)
        Me.mnudelete.Name = "mnudelete"
        Me.mnudelete.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mnudelete.Size = New System.Drawing.Size(212, 22)
        Me.mnudelete.Text = "Delete From List"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(209, 6)
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Image = CType(resources.GetObject("OptionsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.OptionsToolStripMenuItem.Text = "Options..."
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpContentsToolStripMenuItem, Me.RegisterToolStripMenuItem, Me.ToolStripSeparator1, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'HelpContentsToolStripMenuItem
        '
        Me.HelpContentsToolStripMenuItem.Image = CType(resources.GetObject("HelpContentsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.HelpContentsToolStripMenuItem.Name = "HelpContentsToolStripMenuItem"
        Me.HelpContentsToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.HelpContentsToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.HelpContentsToolStripMenuItem.Text = "Help Contents"
        '
        'RegisterToolStripMenuItem
        '
        Me.RegisterToolStripMenuItem.Name = "RegisterToolStripMenuItem"
        Me.RegisterToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.RegisterToolStripMenuItem.Text = "Purchase/ Register"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(173, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.b_new, Me.b_open, Me.b_saves, Me.b_copy, Me.b_print, Me.b_options, Me.b_help})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(744, 25)
        Me.ToolStrip1.TabIndex = 60
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'b_new
        '
        Me.b_new.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.b_new.Image = CType(resources.GetObject("b_new.Image"), System.Drawing.Image)
        Me.b_new.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.b_new.Name = "b_new"
        Me.b_new.Size = New System.Drawing.Size(23, 22)
        Me.b_new.Text = "Clear"
        '
        'b_open
        '
        Me.b_open.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.b_open.Image = CType(resources.GetObject("b_open.Image"), System.Drawing.Image)
        Me.b_open.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.b_open.Name = "b_open"
        Me.b_open.Size = New System.Drawing.Size(23, 22)
        Me.b_open.Text = "Open/Import List"
        '
        'b_saves
        '
        Me.b_saves.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.b_saves.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.b_saveslist, Me.b_savesimage, Me.b_savesall})
        Me.b_saves.Enabled = False
        Me.b_saves.Image = CType(resources.GetObject("b_saves.Image"), System.Drawing.Image)
        Me.b_saves.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.b_saves.Name = "b_saves"
        Me.b_saves.Size = New System.Drawing.Size(32, 22)
        Me.b_saves.Text = "Save List or Images"
        '
        'b_saveslist
        '
        Me.b_saveslist.Enabled = False
        Me.b_saveslist.Name = "b_saveslist"
        Me.b_saveslist.Size = New System.Drawing.Size(224, 22)
        Me.b_saveslist.Text = "Save Barcode List (*.bc)"
        '
        'b_savesimage
        '
        Me.b_savesimage.Enabled = False
        Me.b_savesimage.Name = "b_savesimage"
        Me.b_savesimage.Size = New System.Drawing.Size(224, 22)
        Me.b_savesimage.Text = "Save Current Barcode Image"
        '
        'b_savesall
        '
        Me.b_savesall.Enabled = False
        Me.b_savesall.Name = "b_savesall"
        Me.b_savesall.Size = New System.Drawing.Size(224, 22)
        Me.b_savesall.Text = "Save All Barcode Images"
        '
        'b_copy
        '
        Me.b_copy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.b_copy.Enabled = False
        Me.b_copy.Image = CType(resources.GetObject("b_copy.Image"), System.Drawing.Image)
        Me.b_copy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.b_copy.Name = "b_copy"
        Me.b_copy.Size = New System.Drawing.Size(23, 22)
        Me.b_copy.Text = "Copy To Clipboard"
        '
        'b_print
        '
        Me.b_print.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.b_print.Enabled = False
        Me.b_print.Image = CType(resources.GetObject("b_print.Image"), System.Drawing.Image)
        Me.b_print.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.b_print.Name = "b_print"
        Me.b_print.Size = New System.Drawing.Size(23, 22)
        Me.b_print.Text = "Print"
        '
        'b_options
        '
        Me.b_options.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.b_options.Image = CType(resources.GetObject("b_options.Image"), System.Drawing.Image)
        Me.b_options.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.b_options.Name = "b_options"
        Me.b_options.Size = New System.Drawing.Size(23, 22)
        Me.b_options.Text = "Options"
        '
        'b_help
        '
        Me.b_help.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.b_help.Image = CType(resources.GetObject("b_help.Image"), System.Drawing.Image)
        Me.b_help.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.b_help.Name = "b_help"
        Me.b_help.Size = New System.Drawing.Size(23, 22)
        Me.b_help.Text = "Help"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AllowMerge = False
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 546)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(744, 22)
        Me.StatusStrip1.TabIndex = 61
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Checked = True
        Me.CheckBox3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox3.Location = New System.Drawing.Point(229, 230)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(218, 17)
        Me.CheckBox3.TabIndex = 62
        Me.CheckBox3.Text = "Automatically Copy ISBN Number to Title"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'picBar
        '
        Me.picBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.picBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBar.Location = New System.Drawing.Point(421, 516)
        Me.picBar.Name = "picBar"
        Me.picBar.Size = New System.Drawing.Size(21, 21)
        Me.picBar.TabIndex = 47
        Me.picBar.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picBar, "Color of bars and code text")
        '
        'picBack
        '
        Me.picBack.BackColor = System.Drawing.Color.White
        Me.picBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBack.Location = New System.Drawing.Point(421, 489)
        Me.picBack.Name = "picBack"
        Me.picBack.Size = New System.Drawing.Size(21, 21)
        Me.picBack.TabIndex = 46
        Me.picBack.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picBack, "Background Color of image")
        '
        'butDelete
        '
        Me.butDelete.BackgroundImage = CType(resources.GetObject("butDelete.BackgroundImage"), System.Drawing.Image)
        Me.butDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.butDelete.Enabled = False
        Me.butDelete.Location = New System.Drawing.Point(644, 516)
        Me.butDelete.Name = "butDelete"
        Me.butDelete.Size = New System.Drawing.Size(94, 20)
        Me.butDelete.TabIndex = 9
        Me.butDelete.Text = "  Delete UPC"
        Me.ToolTip1.SetToolTip(Me.butDelete, "Delete the selected barcode")
        Me.butDelete.UseVisualStyleBackColor = True
        '
        'butRandom
        '
        Me.butRandom.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.butRandom.Enabled = False
        Me.butRandom.Location = New System.Drawing.Point(308, 12)
        Me.butRandom.Name = "butRandom"
        Me.butRandom.Size = New System.Drawing.Size(57, 30)
        Me.butRandom.TabIndex = 7
        Me.butRandom.Text = "Random"
        Me.butRandom.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.butRandom, "Add your barcode to the list")
        Me.butRandom.UseVisualStyleBackColor = True
        '
        '_txtCode2
        '
        Me._txtCode2.Cursor = System.Windows.Forms.Cursors.Default
        Me._txtCode2.Enabled = False
        Me._txtCode2.Location = New System.Drawing.Point(12, 73)
        Me._txtCode2.Name = "_txtCode2"
        Me._txtCode2.Size = New System.Drawing.Size(125, 20)
        Me._txtCode2.TabIndex = 72
        Me.ToolTip1.SetToolTip(Me._txtCode2, "Enter Your Barcode here")
        '
        '_txtsupp2
        '
        Me._txtsupp2.Enabled = False
        Me._txtsupp2.Location = New System.Drawing.Point(84, 99)
        Me._txtsupp2.MaxLength = 5
        Me._txtsupp2.Name = "_txtsupp2"
        Me._txtsupp2.Size = New System.Drawing.Size(53, 20)
        Me._txtsupp2.TabIndex = 73
        Me.ToolTip1.SetToolTip(Me._txtsupp2, "Enter a Supplement Here")
        '
        '_comboboxtype2
        '
        Me._comboboxtype2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._comboboxtype2.Enabled = False
        Me._comboboxtype2.FormattingEnabled = True
        Me._comboboxtype2.Items.AddRange(New Object() {"UPC-A", "UPC-E", "EAN13", "EAN8", "ISBN", "Standard 2 of 5", "Interleaved 2 of 5", "MSI", "Code 11", "Codabar", "Code 128A", "Code 128B", "Code 128C", "Code 128", "Code 39", "Code 39 Extended", "Code 93", "Code 93 Extended"})
        Me._comboboxtype2.Location = New System.Drawing.Point(12, 166)
        Me._comboboxtype2.Name = "_comboboxtype2"
        Me._comboboxtype2.Size = New System.Drawing.Size(125, 21)
        Me._comboboxtype2.TabIndex = 75
        Me.ToolTip1.SetToolTip(Me._comboboxtype2, "What Type of Barcode do you need?")
        '
        'Timer1
        '
        Me.Timer1.Interval = 2800
        '
        'grpRandom
        '
        Me.grpRandom.Controls.Add(Me.numRandQty)
        Me.grpRandom.Controls.Add(Me.numRandToCreate)
        Me.grpRandom.Controls.Add(Me.lblrandnum)
        Me.grpRandom.Controls.Add(Me.butRandom)
        Me.grpRandom.Controls.Add(Me.lblrandqty)
        Me.grpRandom.Location = New System.Drawing.Point(16, 484)
        Me.grpRandom.Name = "grpRandom"
        Me.grpRandom.Size = New System.Drawing.Size(376, 52)
        Me.grpRandom.TabIndex = 63
        Me.grpRandom.TabStop = False
        Me.grpRandom.Text = "Random Generator"
        '
        'numRandQty
        '
        Me.numRandQty.Location = New System.Drawing.Point(248, 16)
        Me.numRandQty.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numRandQty.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numRandQty.Name = "numRandQty"
        Me.numRandQty.Size = New System.Drawing.Size(44, 20)
        Me.numRandQty.TabIndex = 12
        Me.numRandQty.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numRandToCreate
        '
        Me.numRandToCreate.Location = New System.Drawing.Point(100, 16)
        Me.numRandToCreate.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numRandToCreate.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numRandToCreate.Name = "numRandToCreate"
        Me.numRandToCreate.Size = New System.Drawing.Size(56, 20)
        Me.numRandToCreate.TabIndex = 11
        Me.numRandToCreate.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblrandnum
        '
        Me.lblrandnum.AutoSize = True
        Me.lblrandnum.Location = New System.Drawing.Point(4, 20)
        Me.lblrandnum.Name = "lblrandnum"
        Me.lblrandnum.Size = New System.Drawing.Size(97, 13)
        Me.lblrandnum.TabIndex = 8
        Me.lblrandnum.Text = "Number To Create:"
        '
        'lblrandqty
        '
        Me.lblrandqty.AutoSize = True
        Me.lblrandqty.Location = New System.Drawing.Point(160, 20)
        Me.lblrandqty.Name = "lblrandqty"
        Me.lblrandqty.Size = New System.Drawing.Size(89, 13)
        Me.lblrandqty.TabIndex = 10
        Me.lblrandqty.Text = "Quantity of Each:"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(696, 72)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(44, 381)
        Me.ListBox1.TabIndex = 64
        Me.ListBox1.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(696, 56)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(23, 13)
        Me.Label13.TabIndex = 65
        Me.Label13.Text = "Qty"
        Me.Label13.Visible = False
        '
        'listView1
        '
        Me.listView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.listView1.Location = New System.Drawing.Point(568, 64)
        Me.listView1.Name = "listView1"
        Me.listView1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.listView1.Size = New System.Drawing.Size(172, 444)
        Me.listView1.TabIndex = 67
        Me.listView1.UseCompatibleStateImageBehavior = False
        '
        'numBarQty
        '
        Me.numBarQty.Location = New System.Drawing.Point(32, 196)
        Me.numBarQty.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numBarQty.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numBarQty.Name = "numBarQty"
        Me.numBarQty.Size = New System.Drawing.Size(48, 20)
        Me.numBarQty.TabIndex = 68
        Me.numBarQty.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 196)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(26, 13)
        Me.Label14.TabIndex = 69
        Me.Label14.Text = "Qty:"
        '
        'numEditQty
        '
        Me.numEditQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numEditQty.Location = New System.Drawing.Point(604, 520)
        Me.numEditQty.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numEditQty.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numEditQty.Name = "numEditQty"
        Me.numEditQty.Size = New System.Drawing.Size(40, 20)
        Me.numEditQty.TabIndex = 70
        Me.numEditQty.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numEditQty.Visible = False
        '
        '_chkchkdig2
        '
        Me._chkchkdig2.AutoSize = True
        Me._chkchkdig2.Enabled = False
        Me._chkchkdig2.Location = New System.Drawing.Point(12, 127)
        Me._chkchkdig2.Name = "_chkchkdig2"
        Me._chkchkdig2.Size = New System.Drawing.Size(104, 17)
        Me._chkchkdig2.TabIndex = 74
        Me._chkchkdig2.Text = "Add Checkdigit?"
        Me._chkchkdig2.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(744, 568)
        Me.Controls.Add(Me._txtCode2)
        Me.Controls.Add(Me._txtsupp2)
        Me.Controls.Add(Me.numBarQty)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me._chkchkdig2)
        Me.Controls.Add(Me.numEditQty)
        Me.Controls.Add(Me.listView1)
        Me.Controls.Add(Me._comboboxtype2)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.grpRandom)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtsupp)
        Me.Controls.Add(Me.grpCaption)
        Me.Controls.Add(Me.chkChkDig)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.comboboxRotation)
        Me.Controls.Add(Me.picBar)
        Me.Controls.Add(Me.picBack)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.grpTitle)
        Me.Controls.Add(Me.numWidth)
        Me.Controls.Add(Me.numHeight)
        Me.Controls.Add(Me.butCreate)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.butDelete)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.comboboxType)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.lstCodes)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "123 Barcode Maker"
        CType(Me.numHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTitle.ResumeLayout(False)
        Me.grpTitle.PerformLayout()
        Me.grpCaption.ResumeLayout(False)
        Me.grpCaption.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.picBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpRandom.ResumeLayout(False)
        Me.grpRandom.PerformLayout()
        CType(Me.numRandQty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRandToCreate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBarQty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numEditQty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ImportFromTextFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents RegisterToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _chkchkdig2 As System.Windows.Forms.CheckBox
    Friend WithEvents _comboboxtype2 As System.Windows.Forms.ComboBox
    Friend WithEvents _txtCode2 As System.Windows.Forms.TextBox
    Friend WithEvents _txtsupp2 As System.Windows.Forms.TextBox
    Friend WithEvents b_copy As System.Windows.Forms.ToolStripButton
    Friend WithEvents b_help As System.Windows.Forms.ToolStripButton
    Friend WithEvents b_options As System.Windows.Forms.ToolStripButton
    Friend WithEvents b_print As System.Windows.Forms.ToolStripButton
    Friend WithEvents b_savesall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents b_savesimage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents butDateC1 As System.Windows.Forms.Button
    Friend WithEvents butDateC2 As System.Windows.Forms.Button
    Friend WithEvents butDateT1 As System.Windows.Forms.Button
    Friend WithEvents butDateT2 As System.Windows.Forms.Button
    Friend WithEvents butRandom As System.Windows.Forms.Button
    Friend WithEvents butTC1 As System.Windows.Forms.Button
    Friend WithEvents butTC2 As System.Windows.Forms.Button
    Friend WithEvents butTT1 As System.Windows.Forms.Button
    Friend WithEvents butTT2 As System.Windows.Forms.Button
    Friend WithEvents grpRandom As System.Windows.Forms.GroupBox
    Friend WithEvents lblrandnum As System.Windows.Forms.Label
    Friend WithEvents lblrandqty As System.Windows.Forms.Label
    Friend WithEvents listView1 As System.Windows.Forms.ListView
    Friend WithEvents mprint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msaveall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msavebmp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msavelist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents numBarQty As System.Windows.Forms.NumericUpDown
    Friend WithEvents numEditQty As System.Windows.Forms.NumericUpDown
    Friend WithEvents numRandQty As System.Windows.Forms.NumericUpDown
    Friend WithEvents numRandToCreate As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtBoxCaption2 As System.Windows.Forms.TextBox
    Friend WithEvents txtBoxTitle2 As System.Windows.Forms.TextBox
End Class
