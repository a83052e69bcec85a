Public Class frmMain
    ''' <summary>Resolution of every drawn barcode; drawcode scales from the screen's to this.</summary>
    Public bardpi As Integer = 96
    ''' <summary>Set by the Options dialog: drawcode then resizes each image to resizew by resizeh.</summary>
    Public chkresize As Boolean
    Public resizew As Integer
    Public resizeh As Integer
    ''' <summary>The barcode in the preview.</summary>
    Public currentupc As barcode
    ''' <summary>
    ''' Each entry's code, with its check digit, and its type name. Both stay as long as, and in the
    ''' order of, listView1.Items, whose Tag holds the entry's barcode.
    ''' </summary>
    Public UPClist As String() = {}
    Public UPClisttype As String() = {}
    Public b_color As Color = Color.FromArgb(64, 0, 64)
    Public bk_color As Color = Color.White
    Public tcolor As Color = Color.Black
    Public ccolor As Color = Color.Black
    Public t_font As Font = Control.DefaultFont
    Public c_font As Font = Control.DefaultFont
    ''' <summary>Print_Options' fields as it last left them, in its designer's units (inches).</summary>
    Public _pageWidth As String = "8.5"
    Public _pageHeight As String = "11"
    Public _marginTop As String = ".5"
    Public _marginBottom As String = ".5"
    Public _marginLeft As String = ".5"
    Public _marginRight As String = ".5"
    Public _labelWidth As String = "3"
    Public _labelHeight As String = "2"
    Public _numRows As String = "3"
    Public _numColumns As String = "2"
    Public _rowSpacing As String = "0"
    Public _columnSpacing As String = "0"
    ''' <summary>The types whose symbologies take a 2- or 5-digit supplement.</summary>
    Private supptypes As String() = {"UPC-A", "UPC-E", "EAN13", "EAN8", "ISBN"}

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The designer's disabled twins lie on the real inputs and were added first, so on top.
        txtCode.BringToFront()
        txtsupp.BringToFront()
        comboboxType.BringToFront()
        chkChkDig.BringToFront()
        PictureBox1.SizeMode = PictureBoxSizeMode.AutoSize
        PictureBox1.ContextMenuStrip = ContextMenuStrip1
        listView1.View = View.List
        Randomize()
    End Sub

    Private Sub butCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCreate.Click
        addentry(comboboxType.Text, txtCode.Text, txtsupp.Text, numBarQty.Value, chkChkDig.Checked)
    End Sub

    ''' <summary>
    ''' Makes a barcode of type with the inputs' look, adds the check digit when chkdig, shows it
    ''' and adds it to the list. A code that the type cannot encode adds nothing.
    ''' </summary>
    Friend Sub addentry(ByVal type As String, ByVal code As String, ByVal supp As String, ByVal qty As Integer, ByVal chkdig As Boolean)
        If Trim(code) = "" Then Exit Sub
        Dim b As barcode = Print_Options.newbarcode(type, Nothing)
        If b Is Nothing Then Exit Sub
        b.code = Trim(code)
        b.scode = If(supptypes.Contains(type), supp, "")
        b.barQty = qty
        applystyle(b)
        Dim bm As Bitmap
        Try
            ' A check digit routine throws on a character its sum cannot read.
            If chkdig Then
                If TypeOf b Is MSI Then CType(b, MSI).getcheck10() Else b.getcheckdigit()
            End If
            ' Taken before getpattern, which rewrites an ISBN's code.
            code = b.code
            If b.getpattern() Is Nothing Then Throw New ArgumentException(code)
            bm = b.drawcode
        Catch ex As Exception
            MsgBox("This code cannot be made into a " & type & " barcode.", MsgBoxStyle.Exclamation, ex.Message)
            Exit Sub
        End Try
        currentupc = b
        PictureBox1.Image = bm
        UPClist = UPClist.Concat({code}).ToArray()
        UPClisttype = UPClisttype.Concat({type}).ToArray()
        listView1.Items.Add(code).Tag = b
        lstCodes.Items.Add(code)
        enablelist(True)
    End Sub

    ''' <summary>
    ''' Sets the look of b from the inputs, the way Print_Options sets a list entry's.
    ''' </summary>
    Private Sub applystyle(ByVal b As barcode)
        b.backgroundcolor = bk_color
        b.barcolor = b_color
        b.height = numHeight.Value
        b.thickness = numWidth.Value
        b.rotation = comboboxRotation.SelectedItem
        b.caption = txtboxCaption.Text
        b.caption2 = txtBoxCaption2.Text
        b.title = txtboxTitle.Text
        b.title2 = txtBoxTitle2.Text
        b.titlefont = t_font
        b.captionfont = c_font
        b.titleon = chkTitle.Checked
        b.captionon = chkCaption.Checked
        b.titlecolor = tcolor
        b.captioncolor = ccolor
        b.titlealign = If(radTitCent.Checked, "center", If(radTitRight.Checked, "right", "left"))
        b.captionalign = If(radCapLeft.Checked, "left", If(radCapRight.Checked, "right", "center"))
    End Sub

    ''' <summary>
    ''' The Save, Copy, Print and Delete items, and Export, need a list entry.
    ''' </summary>
    Private Sub enablelist(ByVal enable As Boolean)
        For Each item As Object In New Object() {msave, msavelist, msavebmp, msaveall, mnusavelist, mnusavecurrent, mnusaveall, _
                b_saves, b_saveslist, b_savesimage, b_savesall, butSaveBmp, butSaveAllBmp, butSaveFile, mcopy, mnucopy, b_copy, _
                butCopy, mprint, mnuprint, b_print, butPrint, mdelete, mnudelete, butDelete, mexportxl}
            item.Enabled = enable
        Next
    End Sub

    Private Sub comboboxType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboboxType.SelectedIndexChanged
        butCreate.Enabled = True
        butRandom.Enabled = True
        ' Only Codabar has no check digit.
        txtsupp.Enabled = supptypes.Contains(comboboxType.Text)
        chkChkDig.Enabled = comboboxType.Text <> "Codabar"
        txtCode_LostFocus(sender, e)
    End Sub

    Private Sub txtCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.LostFocus
        If CheckBox3.Checked And comboboxType.Text = "ISBN" Then txtboxTitle.Text = "ISBN " & txtCode.Text
    End Sub

    Private Sub txtsupp_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsupp.LostFocus
        If txtsupp.Text <> "" And Not (txtsupp.Text Like "##" Or txtsupp.Text Like "#####") Then
            MsgBox("A supplement has 2 or 5 digits.", MsgBoxStyle.Exclamation)
            txtsupp.Text = ""
        End If
    End Sub

    Private Sub comboboxRotation_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboboxRotation.LostFocus
        Select Case comboboxRotation.Text
            Case "0", "90", "180", "270"
            Case Else
                comboboxRotation.SelectedIndex = 0
        End Select
    End Sub

    ''' <summary>
    ''' A changed setting redraws the current barcode in the preview.
    ''' </summary>
    Private Sub restyle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkChkDig.CheckedChanged, chkTitle.CheckedChanged, _
            chkCaption.CheckedChanged, radTitLeft.CheckedChanged, radTitCent.CheckedChanged, radTitRight.CheckedChanged, radCapLeft.CheckedChanged, _
            radCapCent.CheckedChanged, radCapRight.CheckedChanged, numHeight.ValueChanged, numWidth.ValueChanged, comboboxRotation.SelectedIndexChanged
        If currentupc Is Nothing Then Exit Sub
        applystyle(currentupc)
        PictureBox1.Image = currentupc.drawcode
    End Sub

    Private Sub chkCaption_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCaption.CheckedChanged
        frmdpi.CheckBox2.Checked = chkCaption.Checked
    End Sub

    Private Sub butTitleFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTitleFont.Click
        If fontTitle.ShowDialog() = DialogResult.OK Then
            t_font = fontTitle.Font
            tcolor = fontTitle.Color
            restyle(sender, e)
        End If
    End Sub

    Private Sub butCapFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCapFont.Click
        If fontCaption.ShowDialog() = DialogResult.OK Then
            c_font = fontCaption.Font
            ccolor = fontCaption.Color
            restyle(sender, e)
        End If
    End Sub

    Private Sub picBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBar.Click, picBack.Click
        colorChooser.Color = sender.BackColor
        If colorChooser.ShowDialog() = DialogResult.OK Then sender.BackColor = colorChooser.Color
    End Sub

    ''' <summary>
    ''' The colour boxes hold the colours; frmChooseType sets them too.
    ''' </summary>
    Private Sub picBar_BackColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBar.BackColorChanged, picBack.BackColorChanged
        b_color = picBar.BackColor
        bk_color = picBack.BackColor
        restyle(sender, e)
    End Sub

    Private Sub butTT1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTT1.Click, butDateT1.Click, butTT2.Click, _
            butDateT2.Click, butTC1.Click, butDateC1.Click, butTC2.Click, butDateC2.Click
        Dim box As TextBox = txtboxTitle
        If sender Is butTT2 Or sender Is butDateT2 Then box = txtBoxTitle2
        If sender Is butTC1 Or sender Is butDateC1 Then box = txtboxCaption
        If sender Is butTC2 Or sender Is butDateC2 Then box = txtBoxCaption2
        box.Text = If(sender.Text = "Time", Now.ToShortTimeString, Now.ToShortDateString)
    End Sub

    Private Sub butRandom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRandom.Click
        Dim n As Integer
        ' The types whose symbology includes the check digit always get it.
        Dim chkdig As Boolean = chkChkDig.Checked Or supptypes.Contains(comboboxType.Text)
        For n = 1 To numRandToCreate.Value
            addentry(comboboxType.Text, randomcode(comboboxType.Text, chkdig), txtsupp.Text, numRandQty.Value, chkdig)
        Next
    End Sub

    ''' <summary>
    ''' Random digits as long as type takes them, less the check digit when chkdig will add one.
    ''' </summary>
    Private Function randomcode(ByVal type As String, ByVal chkdig As Boolean) As String
        Dim n As Integer = 10
        Select Case type
            Case "UPC-A"
                n = 12
            Case "UPC-E", "EAN8"
                n = 8
            Case "EAN13", "ISBN"
                n = 13
        End Select
        ' Code 128C's check adds two digits to an even count.
        If chkdig And type <> "Code 128C" Then n -= 1
        randomcode = ""
        For n = n To 1 Step -1
            randomcode &= Int(Rnd() * 10)
        Next
        If type = "UPC-E" Then randomcode = "0" & Mid(randomcode, 2)
        If type = "ISBN" Then randomcode = "978" & Mid(randomcode, 4)
    End Function

    ''' <summary>
    ''' Selecting an entry shows it and loads its code, type, supplement and quantity into the inputs,
    ''' where Print_Options reads them.
    ''' </summary>
    Private Sub lstCodes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstCodes.SelectedIndexChanged, listView1.SelectedIndexChanged
        Dim i As Integer = lstCodes.SelectedIndex
        If sender Is listView1 Then i = If(listView1.SelectedIndices.Count > 0, listView1.SelectedIndices(0), -1)
        If i < 0 Then Exit Sub
        currentupc = listView1.Items(i).Tag
        txtCode.Text = UPClist(i)
        comboboxType.SelectedItem = UPClisttype(i)
        txtsupp.Text = currentupc.scode
        numBarQty.Value = currentupc.barQty
        PictureBox1.Image = currentupc.drawcode
    End Sub

    Private Sub butDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDelete.Click, mdelete.Click, mnudelete.Click
        Dim i As Integer
        For i = listView1.Items.Count - 1 To 0 Step -1
            If listView1.Items(i).Selected Or lstCodes.GetSelected(i) Then
                listView1.Items.RemoveAt(i)
                lstCodes.Items.RemoveAt(i)
                UPClist = UPClist.Where(Function(c, j) j <> i).ToArray()
                UPClisttype = UPClisttype.Where(Function(c, j) j <> i).ToArray()
            End If
        Next
        If UPClist.Length = 0 Then mnew_Click(sender, e)
    End Sub

    Private Sub mnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnew.Click, NewToolStripMenuItem.Click, b_new.Click
        UPClist = {}
        UPClisttype = {}
        listView1.Items.Clear()
        lstCodes.Items.Clear()
        currentupc = Nothing
        PictureBox1.Image = Nothing
        enablelist(False)
    End Sub

    Private Sub mopen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mopen.Click, OpenFileToolStripMenuItem.Click, b_open.Click, _
            butOpenFile.Click, ImportFromTextFileToolStripMenuItem.Click
        If sender Is ImportFromTextFileToolStripMenuItem Then openFile.FilterIndex = 4
        If openFile.ShowDialog() = DialogResult.OK Then openlist(openFile.FileName)
    End Sub

    Private Sub mimportxl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mimportxl.Click, ImportExcelToolStripMenuItem.Click
        openFile.FilterIndex = 3
        mopen_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Reads a .bc list back into its entries; an Excel or text file's codes become new entries.
    ''' </summary>
    Friend Sub openlist(ByVal file As String)
        Select Case LCase(IO.Path.GetExtension(file))
            Case ".bc"
                For Each line As String In IO.File.ReadAllLines(file)
                    Dim f() As String = line.Split(vbTab)
                    If f.Length = 4 Then addentry(f(0), f(1), f(2), f(3), False)
                Next
            Case ".xls", ".xlsx"
                importcodes(readexcel(file))
            Case Else
                importcodes(IO.File.ReadAllLines(file))
        End Select
    End Sub

    ''' <summary>
    ''' Asks the type and look of all the codes once, through frmChooseType, then adds each as Create does.
    ''' </summary>
    Private Sub importcodes(ByVal codes As IEnumerable(Of String))
        If New frmChooseType().ShowDialog() <> DialogResult.OK Then Exit Sub
        For Each code As String In codes
            addentry(comboboxType.Text, code, "", numBarQty.Value, chkChkDig.Checked)
        Next
    End Sub

    Private Sub mnusavelist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusavelist.Click, b_saveslist.Click, butSaveFile.Click, _
            SaveBarcodeListToolStripMenuItem.Click, msavelist.Click
        If saveFile.ShowDialog() = DialogResult.OK Then savelist(saveFile.FileName)
    End Sub

    ''' <summary>
    ''' One line an entry: its type, code, supplement and quantity, split by tabs.
    ''' </summary>
    Friend Sub savelist(ByVal file As String)
        Dim lines As New List(Of String)
        Dim i As Integer
        For i = 0 To UPClist.Length - 1
            lines.Add(UPClisttype(i) & vbTab & UPClist(i) & vbTab & listView1.Items(i).Tag.scode & vbTab & listView1.Items(i).Tag.barQty)
        Next
        IO.File.WriteAllLines(file, lines)
    End Sub

    Private Sub mnusavecurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusavecurrent.Click, butSaveBmp.Click, msavebmp.Click, b_savesimage.Click
        If saveBmp.ShowDialog() = DialogResult.OK Then currentupc.drawcode.Save(saveBmp.FileName, imageformat(saveBmp.FilterIndex))
    End Sub

    ''' <summary>
    ''' The format of saveBmp's filter at index, from 1: bmp, tif, emf, jpg, wmf.
    ''' </summary>
    Friend Function imageformat(ByVal index As Integer) As Imaging.ImageFormat
        Return {Imaging.ImageFormat.Bmp, Imaging.ImageFormat.Tiff, Imaging.ImageFormat.Emf, Imaging.ImageFormat.Jpeg, Imaging.ImageFormat.Wmf}(index - 1)
    End Function

    Private Sub mnusaveall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusaveall.Click, butSaveAllBmp.Click, msaveall.Click, b_savesall.Click
        If saveAllBmp.ShowDialog() = DialogResult.OK Then saveall(saveAllBmp.SelectedPath)
    End Sub

    Friend Sub saveall(ByVal folder As String)
        Dim i As Integer
        For i = 0 To listView1.Items.Count - 1
            listView1.Items(i).Tag.drawcode.Save(IO.Path.Combine(folder, "barcode" & (i + 1) & ".bmp"), Imaging.ImageFormat.Bmp)
        Next
    End Sub

    Private Sub mcopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcopy.Click, mnucopy.Click, butCopy.Click, b_copy.Click, _
            CopyToClipboardToolStripMenuItem.Click
        If PictureBox1.Image IsNot Nothing Then Clipboard.SetImage(PictureBox1.Image)
    End Sub

    Private Sub mexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mexit.Click, ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub mexportxl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mexportxl.Click, ExportExcelToolStripMenuItem.Click
        Dim dialog As New SaveFileDialog With {.Filter = "Microsoft Excel File 2007 (*.xlsx)|*.xlsx|Microsoft Excel File 97-2003 (*.xls)|*.xls"}
        If dialog.ShowDialog() = DialogResult.OK Then exportexcel(dialog.FileName)
    End Sub

    ''' <summary>
    ''' Writes each entry's code, type, supplement and quantity to a row of the first sheet.
    ''' </summary>
    Friend Sub exportexcel(ByVal file As String)
        Dim xla As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.ApplicationClass
        Dim wb As Microsoft.Office.Interop.Excel.Workbook = xla.Workbooks.Add()
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = wb.Worksheets(1)
        Dim i As Integer
        For i = 0 To UPClist.Length - 1
            ws.Cells(i + 1, 1).Value = UPClist(i)
            ws.Cells(i + 1, 2).Value = UPClisttype(i)
            ws.Cells(i + 1, 3).Value = listView1.Items(i).Tag.scode
            ws.Cells(i + 1, 4).Value = listView1.Items(i).Tag.barQty
        Next
        wb.SaveAs(file)
        wb.Close()
        xla.Quit()
    End Sub

    ''' <summary>
    ''' The codes in one column of the first sheet: txtxlcol's number, or the first column when it is
    ''' empty, from row 2 when chkxlHead says row 1 is a header, down to the first empty cell.
    ''' </summary>
    Friend Function readexcel(ByVal file As String) As List(Of String)
        Dim xla As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.ApplicationClass
        Dim wb As Microsoft.Office.Interop.Excel.Workbook = xla.Workbooks.Open(file)
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = wb.Worksheets(1)
        Dim col As Integer = Math.Max(1, Val(txtxlcol.Text))
        Dim row As Integer = If(chkxlHead.Checked, 2, 1)
        readexcel = New List(Of String)
        Do While CStr(ws.Cells(row, col).Value) <> ""
            readexcel.Add(CStr(ws.Cells(row, col).Value))
            row += 1
        Loop
        wb.Close()
        xla.Quit()
    End Function

    ''' <summary>
    ''' A new Print_Options each time, with the fields it left in the main window.
    ''' </summary>
    Private Sub mnuprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuprint.Click, butPrint.Click, mprint.Click, b_print.Click
        Dim options As New Print_Options
        options.txtPgWidth.Text = _pageWidth
        options.txtPgHeight.Text = _pageHeight
        options.txtMrgTop.Text = _marginTop
        options.txtMrgBot.Text = _marginBottom
        options.txtMrgLef.Text = _marginLeft
        options.txtMrgRig.Text = _marginRight
        options.txtlblwidth.Text = _labelWidth
        options.txtlblheight.Text = _labelHeight
        options.txtVertSpacing.Text = _numRows
        options.txtHorizSpacing.Text = _numColumns
        options.txtrowspace.Text = _rowSpacing
        options.txtcolumnspace.Text = _columnSpacing
        options.ShowDialog()
    End Sub

    Private Sub moptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles moptions.Click, OptionsToolStripMenuItem.Click, b_options.Click
        frmdpi.ShowDialog()
        restyle(sender, e)
    End Sub

    Private Sub mhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mhelp.Click, HelpContentsToolStripMenuItem.Click, b_help.Click
        Dim help As New Form With {.Text = "Help", .Size = New Size(560, 440), .StartPosition = FormStartPosition.CenterParent}
        help.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill, _
            .Lines = IO.File.ReadAllLines(IO.Path.Combine(My.Application.Info.DirectoryPath, "Help.txt"))})
        help.ShowDialog()
    End Sub

    Private Sub mabout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mabout.Click, AboutToolStripMenuItem.Click
        MsgBox(My.Application.Info.Title & vbNewLine & "Version " & My.Application.Info.Version.ToString, MsgBoxStyle.Information, "About")
    End Sub

    ''' <summary>
    ''' Returns bmp drawn at width by height, keeping its resolution so that it prints at its size.
    ''' </summary>
    Public Function resizebmp(ByVal width As Integer, ByVal height As Integer, ByVal bmp As Bitmap) As Bitmap
        resizebmp = New Bitmap(bmp, width, height)
        resizebmp.SetResolution(bmp.HorizontalResolution, bmp.VerticalResolution)
    End Function
End Class
