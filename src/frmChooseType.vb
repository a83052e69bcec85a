''' <summary>
''' A setup dialog that pushes barcode settings into the open frmMain instance as soon as each
''' control changes, and mirrors the caption flag into frmdpi as well. On load it copies the type
''' list from frmMain.comboboxType and clears the selection, so OK stays disabled until a type is
''' picked. Each handler writes straight into frmMain's controls, so Cancel only closes the dialog
''' and keeps every change already made. The rotation and alignment combos reset invalid typed text
''' when they lose focus, and that reset then pushes the default through their own change handlers.
''' </summary>
Public Class frmChooseType
    Dim c_font As Font
    Dim b_col As Color
    Dim f_col As Color
    
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK


        ' Repeats the push already made in lstChoose_SelectedIndexChanged; OK is enabled only once
        ' an item is selected.
        frmMain.comboboxType.SelectedItem = lstChoose.SelectedItem

    
        Me.Close()
    End Sub


    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub lstChoose_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstChoose.LostFocus

    End Sub

    Private Sub lstChoose_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstChoose.SelectedIndexChanged
        
        ' Pushed on every selection change, before OK, so browsing the list already changes
        ' frmMain.
        frmMain.comboboxType.SelectedItem = lstChoose.SelectedItem
        If lstChoose.SelectedIndex >= 0 Then
            OK_Button.Enabled = True
        Else
            OK_Button.Enabled = False
        End If
        ' Read after the type is pushed, so it mirrors whatever enabled state frmMain holds at
        ' that point.
        chkchkdig.Enabled = frmMain.chkChkDig.Enabled

    End Sub


    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Cancelling the font dialog keeps the previous c_font.
        If FontDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        c_font = FontDialog1.Font
    End Sub

    Private Sub picBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBack.Click
        If ColorDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' The swatch's colour is what gets copied, so swatch and frmMain stay alike.
        picBack.BackColor = ColorDialog1.Color
        frmMain.picBack.BackColor = picBack.BackColor
        

    End Sub

    Private Sub picBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBar.Click
        If ColorDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        picBar.BackColor = ColorDialog1.Color
        frmMain.picBar.BackColor = picBar.BackColor
    End Sub

    Private Sub numheight_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numheight.ValueChanged
        ' A value of 0 only shows the message; frmMain keeps its previous height.
        If numheight.Value > 0 Then
            frmMain.numHeight.Value = numheight.Value
        Else
            MessageBox.Show("Please enter a valid height above zero")
        End If
    End Sub

    Private Sub numBar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numBar.ValueChanged
        If numBar.Value > 0 Then
            frmMain.numWidth.Value = numBar.Value
        Else
            MsgBox("Please enter a valid bar width above zero.  Alternatively, you can save the image at a higher resolution.  This will look better.", MsgBoxStyle.Exclamation, Nothing)
        

        End If
    End Sub

    Private Sub comboRotate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboRotate.LostFocus
        ' Typed text such as "45" matches no case, so index 0 is selected, which fires
        ' comboRotate_SelectedIndexChanged and pushes that item to frmMain.
        Select Case comboRotate.Text
            Case "0", "90", "180", "270"
            Case Else
                comboRotate.SelectedIndex = 0
        End Select

    End Sub

    Private Sub comboRotate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboRotate.SelectedIndexChanged
        frmMain.comboboxRotation.SelectedItem = comboRotate.SelectedItem
    End Sub

    Private Sub chkCaption_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCaption.CheckedChanged

        frmMain.chkCaption.Checked = chkCaption.Checked
        frmdpi.CheckBox2.Checked = chkCaption.Checked

    End Sub

    Private Sub comboAlign_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboAlign.LostFocus
        Select Case comboAlign.Text
            Case "center", "left", "right"
            Case Else
                ' Setting "center" fires comboAlign_SelectedIndexChanged, which checks radCapCent
                ' on frmMain.
                comboAlign.SelectedItem = "center"
        End Select

    End Sub

    Private Sub comboAlign_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboAlign.SelectedIndexChanged
        ' Any item other than the three names leaves frmMain's alignment buttons as they were.
        Select Case comboAlign.SelectedItem
            Case "left"
                frmMain.radCapLeft.Checked = True
            Case "center"
                frmMain.radCapCent.Checked = True
            Case "right"
                frmMain.radCapRight.Checked = True
        End Select


    End Sub

    Private Sub frmChooseType_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub frmChooseType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim x As Integer = 0
        ' Items are copied in order; an empty source leaves the list empty.
        If frmMain.comboboxType.Items.Count <> 0 Then

            For x = 0 To frmMain.comboboxType.Items.Count - 1
                Me.lstChoose.Items.Add(frmMain.comboboxType.Items.Item(x))

            Next
        End If
        ' No selection means OK starts disabled until the user picks a type.
        lstChoose.SelectedIndex = -1
        OK_Button.Enabled = False

        frmMain.chkCaption.Checked = chkCaption.Checked
        frmdpi.CheckBox2.Checked = chkCaption.Checked
        chkchkdig.Checked = frmMain.chkChkDig.Checked

        ' Also checks radCapCent on frmMain through the alignment change handler.
        comboAlign.SelectedItem = "center"
        ' Copying frmMain's rotation fires comboRotate_SelectedIndexChanged, which writes the same
        ' item back.
        comboRotate.SelectedItem = frmMain.comboboxRotation.SelectedItem
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click

    End Sub

    Private Sub chkchkdig_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkchkdig.CheckedChanged
        ' Kept in step with frmMain in both directions: Load reads it, and this handler writes it
        ' back.
        frmMain.chkChkDig.Checked = chkchkdig.Checked
    End Sub
End Class
