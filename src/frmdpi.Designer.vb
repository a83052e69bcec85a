<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmdpi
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.numKChk = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.chkResize = New System.Windows.Forms.CheckBox()
        Me.numResizeW = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.numResizeH = New System.Windows.Forms.NumericUpDown()
        Me.OK_Button = New System.Windows.Forms.Button()
        CType(Me.numKChk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numResizeW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numResizeH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Code 11: K check from code length"
        '
        'numKChk
        '
        Me.numKChk.Location = New System.Drawing.Point(200, 12)
        Me.numKChk.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numKChk.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numKChk.Name = "numKChk"
        Me.numKChk.Size = New System.Drawing.Size(60, 20)
        Me.numKChk.TabIndex = 1
        Me.numKChk.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(15, 42)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(62, 17)
        Me.CheckBox2.TabIndex = 2
        Me.CheckBox2.Text = "Caption"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'chkResize
        '
        Me.chkResize.AutoSize = True
        Me.chkResize.Location = New System.Drawing.Point(15, 70)
        Me.chkResize.Name = "chkResize"
        Me.chkResize.Size = New System.Drawing.Size(120, 17)
        Me.chkResize.TabIndex = 3
        Me.chkResize.Text = "Resize images to"
        Me.chkResize.UseVisualStyleBackColor = True
        '
        'numResizeW
        '
        Me.numResizeW.Location = New System.Drawing.Point(140, 68)
        Me.numResizeW.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numResizeW.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numResizeW.Name = "numResizeW"
        Me.numResizeW.Size = New System.Drawing.Size(55, 20)
        Me.numResizeW.TabIndex = 4
        Me.numResizeW.Value = New Decimal(New Integer() {300, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(198, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "x"
        '
        'numResizeH
        '
        Me.numResizeH.Location = New System.Drawing.Point(212, 68)
        Me.numResizeH.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numResizeH.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numResizeH.Name = "numResizeH"
        Me.numResizeH.Size = New System.Drawing.Size(55, 20)
        Me.numResizeH.TabIndex = 6
        Me.numResizeH.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'OK_Button
        '
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Location = New System.Drawing.Point(200, 100)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 7
        Me.OK_Button.Text = "OK"
        '
        'frmdpi
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(280, 135)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.numKChk)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.chkResize)
        Me.Controls.Add(Me.numResizeW)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.numResizeH)
        Me.Controls.Add(Me.OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmdpi"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        CType(Me.numKChk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numResizeW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numResizeH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents numKChk As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkResize As System.Windows.Forms.CheckBox
    Friend WithEvents numResizeW As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents numResizeH As System.Windows.Forms.NumericUpDown
    Friend WithEvents OK_Button As System.Windows.Forms.Button
End Class
