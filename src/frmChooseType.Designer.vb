<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChooseType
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.lstChoose = New System.Windows.Forms.ListBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.numheight = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.numBar = New System.Windows.Forms.NumericUpDown()
        Me.comboRotate = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkCaption = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.comboAlign = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.picBar = New System.Windows.Forms.PictureBox()
        Me.picBack = New System.Windows.Forms.PictureBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.chkchkdig = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.numheight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(179, 202)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'lstChoose
        '
        Me.lstChoose.FormattingEnabled = True
        Me.lstChoose.Location = New System.Drawing.Point(12, 53)
        Me.lstChoose.Name = "lstChoose"
        Me.lstChoose.Size = New System.Drawing.Size(142, 108)
        Me.lstChoose.TabIndex = 1
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.Location = New System.Drawing.Point(13, 14)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(141, 33)
        Me.TextBox1.TabIndex = 2
        Me.TextBox1.Text = "What Type of BarCode Does This File Contain?"
        '
        'numheight
        '
        Me.numheight.Location = New System.Drawing.Point(259, 53)
        Me.numheight.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numheight.Name = "numheight"
        Me.numheight.Size = New System.Drawing.Size(61, 20)
        Me.numheight.TabIndex = 5
        Me.numheight.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(180, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Height"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(180, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Bar Width"
        '
        'numBar
        '
        Me.numBar.Location = New System.Drawing.Point(259, 79)
        Me.numBar.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.numBar.Name = "numBar"
        Me.numBar.Size = New System.Drawing.Size(61, 20)
        Me.numBar.TabIndex = 8
        Me.numBar.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'comboRotate
        '
        Me.comboRotate.FormattingEnabled = True
        Me.comboRotate.Items.AddRange(New Object() {"0", "90", "180", "270"})
        Me.comboRotate.Location = New System.Drawing.Point(259, 109)
        Me.comboRotate.Name = "comboRotate"
        Me.comboRotate.Size = New System.Drawing.Size(61, 21)
        Me.comboRotate.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(180, 109)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Rotation"
        '
        'chkCaption
        '
        Me.chkCaption.AutoSize = True
        Me.chkCaption.Location = New System.Drawing.Point(14, 167)
        Me.chkCaption.Name = "chkCaption"
        Me.chkCaption.Size = New System.Drawing.Size(62, 17)
        Me.chkCaption.TabIndex = 11
        Me.chkCaption.Text = "Caption"
        Me.chkCaption.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(90, 168)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Alignment"
        '
        'comboAlign
        '
        Me.comboAlign.FormattingEnabled = True
        Me.comboAlign.Items.AddRange(New Object() {"left", "center", "right"})
        Me.comboAlign.Location = New System.Drawing.Point(93, 189)
        Me.comboAlign.Name = "comboAlign"
        Me.comboAlign.Size = New System.Drawing.Size(61, 21)
        Me.comboAlign.TabIndex = 12
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(14, 189)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(60, 21)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "Font"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(210, 175)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(50, 13)
        Me.Label11.TabIndex = 53
        Me.Label11.Text = "Bar Color"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(210, 148)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(92, 13)
        Me.Label10.TabIndex = 52
        Me.Label10.Text = "Background Color"
        '
        'picBar
        '
        Me.picBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.picBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBar.Location = New System.Drawing.Point(183, 167)
        Me.picBar.Name = "picBar"
        Me.picBar.Size = New System.Drawing.Size(21, 21)
        Me.picBar.TabIndex = 51
        Me.picBar.TabStop = False
        '
        'picBack
        '
        Me.picBack.BackColor = System.Drawing.Color.White
        Me.picBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBack.Location = New System.Drawing.Point(183, 140)
        Me.picBack.Name = "picBack"
        Me.picBack.Size = New System.Drawing.Size(21, 21)
        Me.picBack.TabIndex = 50
        Me.picBack.TabStop = False
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox3.Location = New System.Drawing.Point(179, 14)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(141, 33)
        Me.TextBox3.TabIndex = 4
        Me.TextBox3.Text = "I Want All BarCodes in the File To Be..."
        '
        'chkchkdig
        '
        Me.chkchkdig.AutoSize = True
        Me.chkchkdig.Location = New System.Drawing.Point(14, 216)
        Me.chkchkdig.Name = "chkchkdig"
        Me.chkchkdig.Size = New System.Drawing.Size(149, 17)
        Me.chkchkdig.TabIndex = 54
        Me.chkchkdig.Text = "Add CheckDigit To Codes"
        Me.chkchkdig.UseVisualStyleBackColor = True
        '
        'frmChooseType
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(337, 243)
        Me.Controls.Add(Me.chkchkdig)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.picBar)
        Me.Controls.Add(Me.picBack)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.comboAlign)
        Me.Controls.Add(Me.chkCaption)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.comboRotate)
        Me.Controls.Add(Me.numBar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.numheight)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.lstChoose)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmChooseType"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Type Of BarCode?"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.numheight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lstChoose As System.Windows.Forms.ListBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents numheight As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents numBar As System.Windows.Forms.NumericUpDown
    Friend WithEvents comboRotate As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkCaption As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents comboAlign As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents picBar As System.Windows.Forms.PictureBox
    Friend WithEvents picBack As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents chkchkdig As System.Windows.Forms.CheckBox

End Class
