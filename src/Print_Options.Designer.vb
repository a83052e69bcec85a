<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Print_Options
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Print_Options))
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPgWidth = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtPgHeight = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtMrgTop = New System.Windows.Forms.TextBox
        Me.txtMrgBot = New System.Windows.Forms.TextBox
        Me.txtMrgLef = New System.Windows.Forms.TextBox
        Me.txtMrgRig = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.butPrev = New System.Windows.Forms.Button
        Me.butPrint = New System.Windows.Forms.Button
        Me.prtPrev = New System.Windows.Forms.PrintPreviewDialog
        Me.prtDoc = New System.Drawing.Printing.PrintDocument
        Me.txtlblwidth = New System.Windows.Forms.TextBox
        Me.txtlblheight = New System.Windows.Forms.TextBox
        Me.txtVertSpacing = New System.Windows.Forms.TextBox
        Me.txtHorizSpacing = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtcolumnspace = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtrowspace = New System.Windows.Forms.TextBox
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.butWord = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Items.AddRange(New Object() {"Print 1 Bar Code", "Print Page(s) of Current Bar Code", "Print Entire List of Bar Codes"})
        Me.ListBox1.Location = New System.Drawing.Point(25, 29)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(229, 43)
        Me.ListBox1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Print Option"
        '
        'txtPgWidth
        '
        Me.txtPgWidth.Location = New System.Drawing.Point(25, 100)
        Me.txtPgWidth.Name = "txtPgWidth"
        Me.txtPgWidth.Size = New System.Drawing.Size(60, 20)
        Me.txtPgWidth.TabIndex = 2
        Me.txtPgWidth.Text = "8.5"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(98, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Paper Size (inches)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(91, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(12, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "x"
        '
        'txtPgHeight
        '
        Me.txtPgHeight.Location = New System.Drawing.Point(109, 100)
        Me.txtPgHeight.Name = "txtPgHeight"
        Me.txtPgHeight.Size = New System.Drawing.Size(60, 20)
        Me.txtPgHeight.TabIndex = 3
        Me.txtPgHeight.Text = "11"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(23, 129)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Page Margins (inches)"
        '
        'txtMrgTop
        '
        Me.txtMrgTop.Location = New System.Drawing.Point(25, 145)
        Me.txtMrgTop.Name = "txtMrgTop"
        Me.txtMrgTop.Size = New System.Drawing.Size(60, 20)
        Me.txtMrgTop.TabIndex = 4
        Me.txtMrgTop.Text = ".5"
        '
        'txtMrgBot
        '
        Me.txtMrgBot.Location = New System.Drawing.Point(25, 172)
        Me.txtMrgBot.Name = "txtMrgBot"
        Me.txtMrgBot.Size = New System.Drawing.Size(60, 20)
        Me.txtMrgBot.TabIndex = 6
        Me.txtMrgBot.Text = ".5"
        '
        'txtMrgLef
        '
        Me.txtMrgLef.Location = New System.Drawing.Point(142, 145)
        Me.txtMrgLef.Name = "txtMrgLef"
        Me.txtMrgLef.Size = New System.Drawing.Size(60, 20)
        Me.txtMrgLef.TabIndex = 5
        Me.txtMrgLef.Text = ".5"
        '
        'txtMrgRig
        '
        Me.txtMrgRig.Location = New System.Drawing.Point(142, 171)
        Me.txtMrgRig.Name = "txtMrgRig"
        Me.txtMrgRig.Size = New System.Drawing.Size(60, 20)
        Me.txtMrgRig.TabIndex = 7
        Me.txtMrgRig.Text = ".5"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(209, 178)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Right"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(209, 152)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(25, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Left"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(91, 179)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 13)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Bottom"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(91, 152)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(26, 13)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Top"
        '
        'butPrev
        '
        Me.butPrev.Image = CType(resources.GetObject("butPrev.Image"), System.Drawing.Image)
        Me.butPrev.Location = New System.Drawing.Point(369, 181)
        Me.butPrev.Name = "butPrev"
        Me.butPrev.Size = New System.Drawing.Size(77, 24)
        Me.butPrev.TabIndex = 13
        Me.butPrev.Text = "Preview"
        Me.butPrev.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.butPrev.UseVisualStyleBackColor = True
        '
        'butPrint
        '
        Me.butPrint.Image = CType(resources.GetObject("butPrint.Image"), System.Drawing.Image)
        Me.butPrint.Location = New System.Drawing.Point(452, 181)
        Me.butPrint.Name = "butPrint"
        Me.butPrint.Size = New System.Drawing.Size(76, 24)
        Me.butPrint.TabIndex = 14
        Me.butPrint.Text = "Print"
        Me.butPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.butPrint.UseVisualStyleBackColor = True
        '
        'prtPrev
        '
        Me.prtPrev.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.prtPrev.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.prtPrev.ClientSize = New System.Drawing.Size(400, 300)
        Me.prtPrev.Enabled = True
        Me.prtPrev.Icon = CType(resources.GetObject("prtPrev.Icon"), System.Drawing.Icon)
        Me.prtPrev.Name = "prtPrev"
        Me.prtPrev.Visible = False
        '
        'prtDoc
        '
        '
        'txtlblwidth
        '
        Me.txtlblwidth.Enabled = False
        Me.txtlblwidth.Location = New System.Drawing.Point(26, 19)
        Me.txtlblwidth.Name = "txtlblwidth"
        Me.txtlblwidth.Size = New System.Drawing.Size(63, 20)
        Me.txtlblwidth.TabIndex = 8
        Me.txtlblwidth.Text = "3"
        '
        'txtlblheight
        '
        Me.txtlblheight.Enabled = False
        Me.txtlblheight.Location = New System.Drawing.Point(26, 44)
        Me.txtlblheight.Name = "txtlblheight"
        Me.txtlblheight.Size = New System.Drawing.Size(63, 20)
        Me.txtlblheight.TabIndex = 9
        Me.txtlblheight.Text = "2"
        '
        'txtVertSpacing
        '
        Me.txtVertSpacing.Enabled = False
        Me.txtVertSpacing.Location = New System.Drawing.Point(26, 69)
        Me.txtVertSpacing.Name = "txtVertSpacing"
        Me.txtVertSpacing.Size = New System.Drawing.Size(63, 20)
        Me.txtVertSpacing.TabIndex = 10
        Me.txtVertSpacing.Text = "3"
        '
        'txtHorizSpacing
        '
        Me.txtHorizSpacing.Enabled = False
        Me.txtHorizSpacing.Location = New System.Drawing.Point(26, 94)
        Me.txtHorizSpacing.Name = "txtHorizSpacing"
        Me.txtHorizSpacing.Size = New System.Drawing.Size(63, 20)
        Me.txtHorizSpacing.TabIndex = 11
        Me.txtHorizSpacing.Text = "2"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Enabled = False
        Me.Label13.Location = New System.Drawing.Point(92, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(104, 13)
        Me.Label13.TabIndex = 36
        Me.Label13.Text = "Label Width (inches)"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Enabled = False
        Me.Label14.Location = New System.Drawing.Point(92, 49)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(107, 13)
        Me.Label14.TabIndex = 37
        Me.Label14.Text = "Label Height (inches)"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Enabled = False
        Me.Label17.Location = New System.Drawing.Point(92, 74)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(115, 13)
        Me.Label17.TabIndex = 38
        Me.Label17.Text = "Number of Label Rows"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Enabled = False
        Me.Label18.Location = New System.Drawing.Point(92, 99)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(128, 13)
        Me.Label18.TabIndex = 39
        Me.Label18.Text = "Number of Label Columns"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.txtcolumnspace)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtHorizSpacing)
        Me.GroupBox1.Controls.Add(Me.txtrowspace)
        Me.GroupBox1.Controls.Add(Me.txtVertSpacing)
        Me.GroupBox1.Controls.Add(Me.txtlblheight)
        Me.GroupBox1.Controls.Add(Me.txtlblwidth)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(286, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(242, 172)
        Me.GroupBox1.TabIndex = 40
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Labels"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Enabled = False
        Me.Label11.Location = New System.Drawing.Point(92, 149)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(143, 13)
        Me.Label11.TabIndex = 46
        Me.Label11.Text = "Space Between Columns (in)"
        '
        'txtcolumnspace
        '
        Me.txtcolumnspace.Enabled = False
        Me.txtcolumnspace.Location = New System.Drawing.Point(26, 144)
        Me.txtcolumnspace.Name = "txtcolumnspace"
        Me.txtcolumnspace.Size = New System.Drawing.Size(63, 20)
        Me.txtcolumnspace.TabIndex = 45
        Me.txtcolumnspace.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Enabled = False
        Me.Label4.Location = New System.Drawing.Point(92, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, 13)
        Me.Label4.TabIndex = 44
        Me.Label4.Text = "Space Between Rows (in)"
        '
        'txtrowspace
        '
        Me.txtrowspace.Enabled = False
        Me.txtrowspace.Location = New System.Drawing.Point(26, 119)
        Me.txtrowspace.Name = "txtrowspace"
        Me.txtrowspace.Size = New System.Drawing.Size(63, 20)
        Me.txtrowspace.TabIndex = 43
        Me.txtrowspace.Text = "0"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(335, 186)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(21, 13)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "dpi"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(292, 180)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(37, 20)
        Me.TextBox1.TabIndex = 12
        '
        'butWord
        '
        Me.butWord.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!)
        Me.butWord.Location = New System.Drawing.Point(284, 181)
        Me.butWord.Name = "butWord"
        Me.butWord.Size = New System.Drawing.Size(79, 23)
        Me.butWord.TabIndex = 43
        Me.butWord.Text = "MS Word Print"
        Me.butWord.UseVisualStyleBackColor = True
        Me.butWord.Visible = False
        '
        'Print_Options
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 216)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.butWord)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.butPrint)
        Me.Controls.Add(Me.butPrev)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtMrgRig)
        Me.Controls.Add(Me.txtMrgLef)
        Me.Controls.Add(Me.txtMrgBot)
        Me.Controls.Add(Me.txtMrgTop)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtPgHeight)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtPgWidth)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Print_Options"
        Me.Text = "Print Options"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPgWidth As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPgHeight As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtMrgTop As System.Windows.Forms.TextBox
    Friend WithEvents txtMrgBot As System.Windows.Forms.TextBox
    Friend WithEvents txtMrgLef As System.Windows.Forms.TextBox
    Friend WithEvents txtMrgRig As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents butPrev As System.Windows.Forms.Button
    Friend WithEvents butPrint As System.Windows.Forms.Button
    Friend WithEvents prtPrev As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents prtDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents txtlblwidth As System.Windows.Forms.TextBox
    Friend WithEvents txtlblheight As System.Windows.Forms.TextBox
    Friend WithEvents txtVertSpacing As System.Windows.Forms.TextBox
    Friend WithEvents txtHorizSpacing As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtrowspace As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtcolumnspace As System.Windows.Forms.TextBox
    Friend WithEvents butWord As System.Windows.Forms.Button
End Class
