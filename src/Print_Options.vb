''' <summary>
''' Collects page size, margins, a label grid and a barcode resolution, then prints or previews
''' barcodes laid out on that grid. Each size box's LostFocus handler first cleans every box with
''' turnBlanksIntoZero, then checks the fit with checkdim, and then copies the text into a field on
''' frmMain. The print and preview buttons turn the inch values into a PageSettings in hundredths of
''' an inch and give it to prtDoc. prtDoc's PrintPage handler draws one code, the whole list, or a
''' page of the current code, depending on ListBox1. Printing the list spans pages through the
''' fields k and currentBarQty, which survive between PrintPage calls, while previewonlyflag tells
''' PrintPage whether to subtract the printer's hard margins.
''' </summary>
Public Class Print_Options

    Private Sub butPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrint.Click

        Dim po As Drawing.Printing.PageSettings = New Drawing.Printing.PageSettings

        ' checkforzero returns 0 only when the page, label and grid sizes meet its minimums;
        ' otherwise it has already shown a message and nothing is printed or closed.
        If checkforzero() = 0 Then

            prtDoc.DocumentName = "BarCode"
            ' Inch values are multiplied by 100 because PaperSize and Margins take hundredths of
            ' an inch; 8.5 by 11 becomes 850 by 1100.
            po.PaperSize = New Drawing.Printing.PaperSize("Custom", CDec(txtPgWidth.Text) * 100, CDec(txtPgHeight.Text) * 100)
            po.Margins.Top = CDec(txtMrgTop.Text) * 100
            po.Margins.Bottom = CDec(txtMrgBot.Text) * 100
            po.Margins.Left = CDec(txtMrgLef.Text) * 100
            po.Margins.Right = CDec(txtMrgRig.Text) * 100

            ' These bounds come from the default printer; for a real print, PrintPage recomputes
            ' them from the printer picked in the dialog.
            maxtop = CInt(po.PrinterSettings.DefaultPageSettings.PrintableArea.Top)
            maxbottom = CInt(po.PrinterSettings.DefaultPageSettings.PrintableArea.Bottom)
            maxleft = CInt(po.PrinterSettings.DefaultPageSettings.PrintableArea.Left)
            maxright = CInt(po.PrinterSettings.DefaultPageSettings.PrintableArea.Right)


            ' Set before the dialog because PrintPage reads paper size and margins back from
            ' prtDoc.DefaultPageSettings.
            prtDoc.DefaultPageSettings = po

            Try

                PrintDialog1.Document = prtDoc
                Dim result As DialogResult = PrintDialog1.ShowDialog()
                If (result = DialogResult.OK) Then
                    ' Mono's preview leaves its own controller on the document, which prints nothing.
                    prtDoc.PrintController = New Drawing.Printing.StandardPrintController
                    prtDoc.Print()
                End If

            Catch ex As Exception
                ' The second argument of MessageBox.Show is the caption, so the exception text
                ' appears in the title bar.
                MessageBox.Show("Sorry--there is a problem printing", ex.ToString())
            End Try


            ' The form closes whether the dialog was confirmed or cancelled, but stays open when
            ' checkforzero rejected the sizes.
            Me.Close()
        End If
    End Sub
    Private Sub butPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrev.Click
        Try
            If checkforzero() = 0 Then
                ' Set before the preview so every PrintPage call it makes takes the hard margins
                ' as zero; cleared afterwards and in the Catch so a later real print does not
                ' inherit it.
                previewonlyflag = True
                Dim po As Drawing.Printing.PageSettings = New Drawing.Printing.PageSettings
                po.PaperSize = New Drawing.Printing.PaperSize("Custom", CDec(txtPgWidth.Text) * 100, CDec(txtPgHeight.Text) * 100)
                po.Margins.Top = CDec(txtMrgTop.Text) * 100
                po.Margins.Bottom = CDec(txtMrgBot.Text) * 100
                po.Margins.Left = CDec(txtMrgLef.Text) * 100
                po.Margins.Right = CDec(txtMrgRig.Text) * 100

                prtDoc.DefaultPageSettings = po
                prtPrev.Document = prtDoc
                ' ShowDialog blocks until the preview window closes, so the flag stays set for
                ' every page the preview renders.
                prtPrev.ShowDialog()
                previewonlyflag = False
            End If
        Catch ex As Exception
            previewonlyflag = False
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub chkLabels_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Print_Options_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A zero page height or width falls back to 11 by 8.5 inches.
        If CDec(txtPgHeight.Text) = 0 Then
            txtPgHeight.Text = "11"
        End If
        If CDec(txtPgWidth.Text) = 0 Then
            txtPgWidth.Text = "8.5"
        End If
        ' Setting the index raises SelectedIndexChanged, and index 0 takes its Else branch, which
        ' disables the label grid controls.
        ListBox1.SelectedIndex = 0

        ' Shows the resolution the main form holds; TextBox1_LostFocus writes edits back to it.
        TextBox1.Text = frmMain.bardpi

        ' nomessageflag starts True, so checkdim stays silent for anything run during loading;
        ' from here on its warnings are shown.
        nomessageflag = False

    End Sub


    ''' <summary>
    ''' While True, checkdim still corrects values but shows no messages.
    ''' </summary>
    Public nomessageflag As Boolean = True
    ''' <summary>
    ''' Index of the next entry of frmMain.UPClist to print. It persists across PrintPage calls so
    ''' each page resumes where the last one stopped, and it returns to 0 once the list is done.
    ''' </summary>
    Dim k As Integer = 0
    ''' <summary>
    ''' Copy number, counted from 1, of entry k to draw next; when a page fills partway through an
    ''' entry's copies, the next page starts from this number.
    ''' </summary>
    Dim currentBarQty As Integer = 1

    ''' <summary>
    ''' Printer hard limits in hundredths of an inch from PrintableArea: left and top are the
    ''' unprintable strips, right and bottom are the far edges of the printable area.
    ''' </summary>
    Public maxtop As Integer = 0
    Public maxleft As Integer = 0
    Public maxright As Integer = 0
    Public maxbottom As Integer = 0
    ''' <summary>
    ''' True only while the preview dialog is open; PrintPage then treats the hard margins as zero.
    ''' </summary>
    Public previewonlyflag As Boolean = False

    Private Sub prtDoc_PrintPage(ByVal sender As Object, _
        ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
        Handles prtDoc.PrintPage

        Dim col As Integer = 0

        ' All page values here are in hundredths of an inch, as butPrint or butPrev set them.
        Dim leftmarg As Integer = prtDoc.DefaultPageSettings.Margins.Left
        Dim topmarg As Integer = prtDoc.DefaultPageSettings.Margins.Top
        Dim rightmarg As Integer = prtDoc.DefaultPageSettings.Margins.Right
        Dim bottmarg As Integer = prtDoc.DefaultPageSettings.Margins.Bottom
        Dim pageheight As Integer = prtDoc.DefaultPageSettings.PaperSize.Height
        Dim pagewidth As Integer = prtDoc.DefaultPageSettings.PaperSize.Width

        ' txtVertSpacing holds the row count and txtHorizSpacing the column count, as checkdim's
        ' fit formulas use them; label sizes and gaps are inches scaled to hundredths.
        Dim numvert As Integer = txtVertSpacing.Text
        Dim numhoriz As Integer = txtHorizSpacing.Text
        Dim lblwidth As Integer = CDec(txtlblwidth.Text) * 100
        Dim lblheight As Integer = CDec(txtlblheight.Text) * 100
        Dim vertspace As Integer = CDec(txtrowspace.Text) * 100
        Dim horizspace As Integer = CDec(txtcolumnspace.Text) * 100

        Dim po As Drawing.Printing.PageSettings = New Drawing.Printing.PageSettings

        ' The preview draws from the page corner, so the printer's hard margins are taken as zero
        ' there. For a real print they come from the printer chosen for prtDoc in the print
        ' dialog, which po takes over.
        If previewonlyflag = False Then
            po.PaperSize = New Drawing.Printing.PaperSize("Custom", CDec(txtPgWidth.Text) * 100, CDec(txtPgHeight.Text) * 100)
            po.Margins.Top = CDec(txtMrgTop.Text) * 100
            po.Margins.Bottom = CDec(txtMrgBot.Text) * 100
            po.Margins.Left = CDec(txtMrgLef.Text) * 100
            po.Margins.Right = CDec(txtMrgRig.Text) * 100

            po.PrinterSettings = prtDoc.PrinterSettings
            maxtop = CInt(po.PrinterSettings.DefaultPageSettings.PrintableArea.Top)
            maxbottom = CInt(po.PrinterSettings.DefaultPageSettings.PrintableArea.Bottom)
            maxleft = CInt(po.PrinterSettings.DefaultPageSettings.PrintableArea.Left)
            maxright = CInt(po.PrinterSettings.DefaultPageSettings.PrintableArea.Right)
        Else

            maxtop = 0
            maxbottom = 0
            maxleft = 0
            maxright = 0

        End If

        Dim currentX As Integer = 0  'current upper left X coordinate for the barcode
        Dim currentXR As Integer = 0 'current upper right X coordinate for the barcode
        Dim currentY As Integer = 0  'current upper left Y coordinate for the barcode
        Dim currentYL As Integer = 0 'current lower left Y coordinate for the barcode

        Dim x As Integer = 0
        Dim y As Integer = 0
        Dim barcodeprint As Boolean = False
        Dim xx As Integer = 0
        Dim i As Integer = 0


        ' For a real print the drawing origin sits at the printable area, so only the part of the
        ' margin beyond the hard margin is added. A 0.5 inch margin (50) with a hard margin of 25
        ' draws at 25, and a margin inside the hard margin becomes 0.
        If leftmarg > maxleft Then
            leftmarg = leftmarg - maxleft
        Else
            leftmarg = 0
        End If

        If topmarg > maxtop Then
            topmarg = topmarg - maxtop
        Else
            topmarg = 0
        End If

        ' pageheight minus PrintableArea.Bottom is the unprintable strip at the bottom: with 1100
        ' and 1075 it is 25, so a 50 margin leaves 25. The right margin works the same way with
        ' the width.
        If bottmarg > pageheight - maxbottom Then
            bottmarg = bottmarg - (pageheight - maxbottom)
        Else
            bottmarg = 0
        End If

        If rightmarg > pagewidth - maxright Then
            rightmarg = rightmarg - (pagewidth - maxright)
        Else
            rightmarg = 0
        End If

        currentX = leftmarg
        currentXR = leftmarg + lblwidth

        currentY = topmarg
        currentYL = topmarg + lblheight

        x = currentX
        y = currentY

        col = 0
        barcodeprint = False
        xx = 0
        Dim b As New barcode
        Dim resumeflag As Boolean = False


        Try
            ' The case labels must match the ListBox1 item text exactly; an item matching none of
            ' them draws nothing.
            Select Case ListBox1.SelectedItem
                Case "Print 1 Bar Code"
                    ' One code is drawn at the top-left corner inside the margins, without
                    ' centring in a label cell.
                    Dim bm As Bitmap = frmMain.currentupc.drawcode
                    x = leftmarg
                    y = topmarg
                    e.Graphics.DrawImageUnscaled(bm, x, y)

                Case "Print Entire List of Bar Codes"

                    ' An empty list draws nothing and leaves HasMorePages at its default of False,
                    ' which ends the job.
                    If frmMain.UPClist.Length > 0 Then
                        ' MultiSelect is off while rows are selected one at a time below, and it
                        ' is turned back on once the page is done.
                        frmMain.listView1.MultiSelect = False
                        currentY = topmarg
                        currentYL = topmarg + lblheight
                        ' i counts rows and col counts columns; the copy loop below may also
                        ' advance both, and the adjustments after each loop make up for that.
                        For i = 1 To numvert
                            ' A fresh row starts at the left margin; after copies have already
                            ' moved currentX, the row continues from where they left it.
                            If barcodeprint = False Then
                                currentX = leftmarg
                                currentXR = lblwidth + leftmarg
                            Else
                                xx = col
                                resumeflag = False
                            End If
                            For col = 1 To numhoriz
                                If barcodeprint = True And resumeflag = True Then
                                    col = xx
                                    resumeflag = False
                                End If

                                ' Cleared for each cell; it is set again only if the item in this
                                ' cell has more than one copy.
                                barcodeprint = False


                                ' Once the list is used up, the remaining cells stay empty but the
                                ' position still moves on.
                                If k < frmMain.UPClist.Length Then
                                    frmMain.listView1.Items(k).Selected = True
                                    ' A barcode object of the entry's type is made and then filled
                                    ' from the main form's current controls. Row k is selected
                                    ' first, and with MultiSelect off it is the only selected row.
                                    b = newbarcode(frmMain.UPClisttype(k), b)
                                    b.backgroundcolor = frmMain.bk_color
                                    b.barcolor = frmMain.b_color
                                    b.code = frmMain.txtCode.Text
                                    b.height = frmMain.numHeight.Value
                                    b.thickness = frmMain.numWidth.Value
                                    b.rotation = frmMain.comboboxRotation.SelectedItem
                                    b.caption = frmMain.txtboxCaption.Text
                                    b.caption2 = frmMain.txtBoxCaption2.Text
                                    b.title = frmMain.txtboxTitle.Text
                                    b.title2 = frmMain.txtBoxTitle2.Text
                                    b.titlefont = frmMain.t_font
                                    b.captionfont = frmMain.c_font
                                    b.titleon = frmMain.chkTitle.CheckState
                                    b.captionon = frmMain.chkCaption.CheckState
                                    b.titlecolor = frmMain.tcolor
                                    b.captioncolor = frmMain.ccolor
                                    b.scode = frmMain.txtsupp.Text
                                    b.barQty = frmMain.numBarQty.Value

                                    ' If more than one button were checked, the last test would
                                    ' win; with none checked, the alignment stays as the new
                                    ' object has it.
                                    If frmMain.radTitCent.Checked = True Then
                                        b.titlealign = "center"
                                    End If
                                    If frmMain.radTitLeft.Checked = True Then
                                        b.titlealign = "left"
                                    End If
                                    If frmMain.radTitRight.Checked = True Then
                                        b.titlealign = "right"
                                    End If
                                    If frmMain.radCapCent.Checked = True Then
                                        b.captionalign = "center"
                                    End If
                                    If frmMain.radCapLeft.Checked = True Then
                                        b.captionalign = "left"
                                    End If
                                    If frmMain.radCapRight.Checked = True Then
                                        b.captionalign = "right"
                                    End If

                                    'lastly, get barcode
                                    Dim bm As Bitmap = b.drawcode
                                    Dim barq As Integer
                                    ' Starting from currentBarQty lets an entry cut off by a full
                                    ' page resume with its next copy. With 3 columns, 2 rows and
                                    ' barQty 10, copies 1 to 6 fill the page, currentBarQty ends
                                    ' at 7 and k stays the same, so the next page draws copies 7
                                    ' to 10.
                                    For barq = currentBarQty To b.barQty
                                        ' Centres the bitmap in its cell: its size in pixels
                                        ' divided by its dpi, times 100, gives hundredths of an
                                        ' inch. An image 300 pixels wide at 300 dpi measures 100,
                                        ' so in a label 200 wide it starts 50 to the right of
                                        ' currentX.
                                        x = (lblwidth - bm.Width / (bm.HorizontalResolution) * 100) / 2 + currentX
                                        y = (lblheight - bm.Height / (bm.VerticalResolution) * 100) / 2 + currentY
                                        e.Graphics.DrawImageUnscaled(bm, x, y)
                                        ' Each copy after the first takes its own cell, moving col
                                        ' and currentX on, and wraps to the next row when col
                                        ' passes the column count.
                                        If b.barQty > 1 Then
                                            barcodeprint = True
                                            col += 1
                                            If col > numhoriz Then
                                                col = 1
                                                currentX = leftmarg
                                                currentXR = lblwidth + leftmarg
                                                i += 1
                                                currentY = currentY + lblheight + vertspace
                                                currentYL = currentYL + lblheight + vertspace

                                                ' Past the last row the page is full, so barq, col
                                                ' and i are pushed to their loop limits; together
                                                ' with the step-backs below, every loop then ends.
                                                If i > numvert Then
                                                    barq = (b.barQty)
                                                    col = numhoriz + 1
                                                    i = numvert + 1
                                                End If
                                            Else
                                                currentX = currentX + lblwidth + horizspace
                                                currentXR = currentXR + lblwidth + horizspace
                                            End If
                                        End If
                                        currentBarQty += 1
                                    Next
                                    ' Each entry's bitmap is released once its copies on this page
                                    ' are drawn; a new one is drawn for each entry on each page.
                                    bm.Dispose()
                                    ' The list moves to the next entry only after all of its
                                    ' copies are out, and the copy count is reset to 1.
                                    If currentBarQty > b.barQty Then
                                        k += 1
                                        currentBarQty = 1
                                    End If

                                End If

                                ' A single copy has not moved the position, so the cell is
                                ' advanced here. After several copies, col already points to the
                                ' next free cell, so it is stepped back by one to cancel the For
                                ' loop's own increment; in the page-full case numhoriz+1 becomes
                                ' numhoriz and the loop ends.
                                If barcodeprint = False Then

                                    currentX = currentX + lblwidth + horizspace
                                    currentXR = currentXR + lblwidth + horizspace
                                Else
                                    col = col - 1
                                End If


                            Next
                            ' Likewise, if copies already moved down rows, currentY is left alone
                            ' and i is stepped back, so a full page's numvert+1 drops to numvert
                            ' and the outer loop ends.
                            If barcodeprint = False Then
                                currentY = currentY + lblheight + vertspace
                                currentYL = currentYL + lblheight + vertspace
                            Else
                                i = i - 1
                            End If

                        Next

                        ' More pages are requested while k is below the main list's item count; k
                        ' and currentBarQty carry over to the next call.
                        If k < frmMain.listView1.Items.Count Then
                            e.HasMorePages = True
                        Else
                            e.HasMorePages = False

                        End If

                        frmMain.listView1.MultiSelect = True
                    End If


                ' Every cell of the grid gets the same bitmap of the current code, centred as in
                ' the list case; HasMorePages stays False, so this prints one page.
                Case "Print Page(s) of Current Bar Code"
                    Dim row As Integer = 1
                    Dim pcd As Bitmap
                    pcd = frmMain.currentupc.drawcode
                    currentY = topmarg
                    currentYL = topmarg + lblheight

                    For row = 1 To numvert
                        currentX = leftmarg
                        currentXR = lblwidth + leftmarg


                        For col = 1 To numhoriz
                            x = (lblwidth - pcd.Width / (pcd.HorizontalResolution) * 100) / 2 + currentX
                            y = (lblheight - pcd.Height / (pcd.VerticalResolution) * 100) / 2 + currentY
                            e.Graphics.DrawImageUnscaled(pcd, x, y)
                            currentX = currentX + lblwidth + horizspace
                            currentXR = currentXR + lblwidth + horizspace

                        Next
                        currentY = currentY + lblheight + vertspace
                        currentYL = currentYL + lblheight + vertspace
                    Next
            End Select
            ' Once the whole list is printed, k goes back to 0 so the next job starts at the first
            ' entry.
            If k >= frmMain.UPClist.Length Then k = 0
        Catch ex As Exception
            MessageBox.Show("There was an error printing your barcodes.  Please save your work and restart the program.", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The barcode class of a type name as the list keeps it. An unknown name shows a message and
    ''' returns b unchanged.
    ''' </summary>
    Public Shared Function newbarcode(ByVal type As String, ByVal b As barcode) As barcode
        Select Case type
            Case "UPC-A"
                b = New upcA
            Case "UPC-E"
                b = New upcE
            Case "UPC-A Style 2"
                b = New upcA2
            Case "UPC-E Style 2"
                b = New upcE2
            ' Both names give the same class, and the same holds for the Style 2 pair below.
            Case "EAN13", "JAN13"
                b = New EAN13
            Case "EAN13 Style 2", "JAN13 Style 2"
                b = New EAN13b
            Case "ISBN"
                b = New ISBN
            Case "ISBN Style 2"
                b = New ISBNb
            Case "EAN8"
                b = New EAN8
            Case "EAN8 Style 2"
                b = New EAN8b
            Case "Standard 2 of 5"
                b = New std2of5
            Case "Interleaved 2 of 5"
                b = New int2of5
            Case "MSI"
                b = New MSI
            Case "Code 11"
                b = New code11
            Case "Postnet"
                b = New postnet
            Case "Codabar"
                b = New codabar
            Case "Code 128"
                b = New code128
            Case "Code 128A"
                b = New code128A
            Case "Code 128B"
                b = New code128B
            Case "Code 128C"
                b = New code128C
            Case "Code 39"
                b = New code39
            Case "Code 39 Extended"
                b = New code39ext
            Case "Code 93"
                b = New code93ext
            Case "Code 93 Extended"
                b = New code93ext
            Case Else
                MsgBox("There has been an error, please try again!")
        End Select
        Return b
    End Function

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Indexes 1 and 2 use the label grid, so its size, count and spacing controls are enabled;
        ' any other index disables them.
        If ListBox1.SelectedIndex = 1 Or ListBox1.SelectedIndex = 2 Then
            txtlblheight.Enabled = True
            txtlblwidth.Enabled = True
            txtHorizSpacing.Enabled = True
            txtVertSpacing.Enabled = True
            Label13.Enabled = True
            Label14.Enabled = True
            Label17.Enabled = True
            Label18.Enabled = True
            txtrowspace.Enabled = True
            txtcolumnspace.Enabled = True
            GroupBox1.Enabled = True
            Label4.Enabled = True
            Label11.Enabled = True

        Else
            GroupBox1.Enabled = False
            txtlblheight.Enabled = False
            txtlblwidth.Enabled = False
            txtHorizSpacing.Enabled = False
            txtVertSpacing.Enabled = False
            Label13.Enabled = False
            Label14.Enabled = False
            Label17.Enabled = False
            Label18.Enabled = False
            txtrowspace.Enabled = False
            txtcolumnspace.Enabled = False
            Label4.Enabled = False
            Label11.Enabled = False
        End If

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.LostFocus
        Dim dpi As Integer
        ' X resolution of the printer prtDoc currently holds, used only for the warning below.
        dpi = prtDoc.PrinterSettings.DefaultPageSettings.PrinterResolution.X
        Try
            ' An empty box becomes 96 here, so CInt gets a number; text such as "1.2.3" still
            ' fails and lands in the Catch.
            turnBlanksIntoZero()
            ' This is only a warning; the value is still accepted.
            If dpi < CInt(TextBox1.Text) Then
                MsgBox("Your current printer resolution is only set to " & dpi & " dpi.  Continuing may produce an inaccurate printout.", MsgBoxStyle.Exclamation)
            End If
            ' Values from 72 to 4800 are kept and others are clamped: 5000 becomes 4800, and 50
            ' becomes 72.
            If CInt(TextBox1.Text) <= 4800 And CInt(TextBox1.Text) >= 72 Then
                frmMain.bardpi = CInt(TextBox1.Text)
            Else
                MsgBox("Please type a resolution under 4800 dpi, and greater than 72 dpi.", MsgBoxStyle.Exclamation)

                If CInt(TextBox1.Text) > 4800 Then
                    TextBox1.Text = "4800"
                ElseIf CInt(TextBox1.Text) < 4800 Then
                    TextBox1.Text = "72"
                End If
            End If
            ' Written again so the clamped value also reaches the main form.
            frmMain.bardpi = CInt(TextBox1.Text)
        Catch ex As Exception
            MessageBox.Show("Please enter a number between 72 and 4800", "Invalid Resolution")
        End Try

    End Sub

    Private Sub txtPgWidth_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPgWidth.LostFocus
        ' This follows the pattern of every size box: clean all boxes, check the fit with this box
        ' as the one to correct, then store its text on the main form.
        turnBlanksIntoZero()
        checkdim(txtPgWidth)
        frmMain._pageWidth = txtPgWidth.Text
    End Sub
    Private Function checkforzero()
        ' The minimums are page sides of 0.25 inch, label sides of 0.1 inch, and at least one row
        ' and one column; the function returns -1 after the message, otherwise 0.
        If CDec(txtPgHeight.Text) < 0.25 Or CDec(txtPgWidth.Text) < 0.25 Or CDec(txtlblheight.Text) < 0.1 Or CDec(txtlblwidth.Text) < 0.1 Or CDec(txtVertSpacing.Text) < 1 Or CDec(txtHorizSpacing.Text) < 1 Then
            MsgBox("Either the label or page size isn't big enough.  Please change your settings and try again." & vbNewLine & _
                    "If you aren't printing on a label, still enter a label size big enough to fit your barcode, number of rows=1, and number of columns=1, and just put in a sheet of paper.")
            Return -1
        End If
        Return 0
    End Function
    Private Function checkdim(ByVal sender As TextBox)
        Try
            ' An empty box reads as 0 and a lone point as "0.", which CDec can parse.
            If sender.Text = vbNullString Or sender.Text = "" Then
                sender.Text = "0"
            ElseIf sender.Text = "." Then
                sender.Text = "0."
            End If
            ' A negative value is replaced: page height or width by a total derived from the
            ' margins and the grid, and any other box by 0.
            If CDec(txtPgHeight.Text) < 0 Or CDec(txtMrgTop.Text) < 0 Or CDec(txtMrgBot.Text) < 0 Or CDec(txtVertSpacing.Text) < 0 Or CDec(txtlblheight.Text) < 0 Or CDec(txtPgWidth.Text) < 0 Or CDec(txtMrgLef.Text) < 0 Or CDec(txtMrgRig.Text) < 0 Or CDec(txtHorizSpacing.Text) < 0 Or CDec(txtlblwidth.Text) < 0 Or CDec(txtrowspace.Text) < 0 Or CDec(txtcolumnspace.Text) < 0 Then
                If sender Is txtPgHeight Then
                    'if the page height is negative, calculate the correct value then put it back in the textbox.
                    sender.Text = CDec(txtPgHeight.Text) + CDec(txtMrgTop.Text) + CDec(txtMrgBot.Text) + CDec(txtVertSpacing.Text) * CDec(txtlblheight.Text) + ((CDec(txtVertSpacing.Text) - 1) * CDec(txtrowspace.Text))
                ElseIf sender Is txtPgWidth Then
                    sender.Text = CDec(txtPgWidth.Text) + CDec(txtMrgLef.Text) + CDec(txtMrgRig.Text) + CDec(txtHorizSpacing.Text) * CDec(txtlblwidth.Text) + (CDec(txtHorizSpacing.Text) - 1) * CDec(txtcolumnspace.Text)
                Else
                    sender.Text = "0"
                End If
                If nomessageflag Then
                Else
                    MessageBox.Show("Measurement must be greater than zero.", "Measurement less than zero!")
                End If
            End If

            ' Vertical fit: height minus the top and bottom margins, rows times label height, and
            ' the gaps between rows must not go below 0. With a height of 11, margins of 0.5 each,
            ' 10 rows of 1 inch and 0.1 gaps, 11 - 1 - 10 - 0.9 = -0.9, so the check fails.
            If CDec(txtPgHeight.Text) - CDec(txtMrgTop.Text) - CDec(txtMrgBot.Text) - (CDec(txtVertSpacing.Text) * CDec(txtlblheight.Text)) - (CDec(txtVertSpacing.Text) - 1) * CDec(txtrowspace.Text) < 0 Then
                ' If the page height is the box being checked, it grows to the needed size, 11.9
                ' in that example; if another box caused the overflow, that box is set to 0.
                If sender Is txtPgHeight Then
                    sender.Text = CDec(txtMrgTop.Text) + CDec(txtMrgBot.Text) + (CDec(txtVertSpacing.Text) * CDec(txtlblheight.Text)) + (CDec(txtVertSpacing.Text) - 1) * CDec(txtrowspace.Text)
                Else
                    sender.Text = "0"
                End If
                If nomessageflag Then
                Else
                    MsgBox("The vertical dimensions of this page are invalid.  Please modify.", MsgBoxStyle.Exclamation)
                End If
            End If
            ' The horizontal check mirrors the vertical one, using width, left and right margins,
            ' columns, label width and column gap.
            If CDec(txtPgWidth.Text) - CDec(txtMrgLef.Text) - CDec(txtMrgRig.Text) - (CDec(txtHorizSpacing.Text) * CDec(txtlblwidth.Text)) - ((CDec(txtHorizSpacing.Text) - 1) * CDec(txtcolumnspace.Text)) < 0 Then
                If sender Is txtPgWidth Then
                    sender.Text = CDec(txtMrgLef.Text) + CDec(txtMrgRig.Text) + (CDec(txtHorizSpacing.Text) * CDec(txtlblwidth.Text)) + ((CDec(txtHorizSpacing.Text) - 1) * CDec(txtcolumnspace.Text))
                Else
                    sender.Text = "0"
                End If
                If nomessageflag Then
                Else
                    MsgBox("The horizontal dimensions of this page are invalid.  Please modify.", MsgBoxStyle.Exclamation)
                End If
            End If
        Catch ex As Exception
            ' Any parse failure, such as "1.2.3", resets the checked box to 0.
            If nomessageflag Then
            Else
                MessageBox.Show("Please input a valid number for that measurement.", ex.Message)
            End If
            sender.Text = "0"
        End Try

        Return 0
    End Function
    Private Sub txtlblheight_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtlblheight.LostFocus
        turnBlanksIntoZero()
        checkdim(txtlblheight)
        frmMain._labelHeight = txtlblheight.Text
    End Sub
    Private Sub txtHorizSpacing_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHorizSpacing.LostFocus
        turnBlanksIntoZero()
        checkdim(txtHorizSpacing)
        frmMain._numColumns = txtHorizSpacing.Text
    End Sub
    Private Sub txtlblwidth_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtlblwidth.LostFocus
        turnBlanksIntoZero()
        checkdim(txtlblwidth)
        frmMain._labelWidth = txtlblwidth.Text
    End Sub

    Private Sub txtMrgBot_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMrgBot.LostFocus
        turnBlanksIntoZero()

        Dim po As Drawing.Printing.PageSettings = New Drawing.Printing.PageSettings
        po.PaperSize = New Drawing.Printing.PaperSize("Custom", CDec(txtPgWidth.Text) * 100, CDec(txtPgHeight.Text) * 100)

        ' A new PageSettings reads the default printer, so the bound comes from that printer's
        ' default page. Page height minus PrintableArea.Bottom is the bottom strip: 1100 - 1075 =
        ' 25, so a margin of 0.1 inch (10) prompts.
        Dim maxb As Single = (po.PrinterSettings.DefaultPageSettings.PrintableArea.Bottom)
        If CSng(CDec(txtMrgBot.Text) * 100) < CSng(CDec(txtPgHeight.Text) * 100) - maxb Then
            Dim fix = MsgBox("Your page margins are outside of your printer's capabilities." & vbNewLine & _
                    "Continuing to print may yield a result that doesn't look right.  Press 'YES' to fix the margins, or 'NO' to continue.", MsgBoxStyle.YesNo, "Margins Outside Acceptable Range")
            If fix = MsgBoxResult.Yes Then
                ' Yes raises the margin to exactly the hard margin, converted back to inches, 0.25
                ' in that example.
                txtMrgBot.Text = (CSng(CDec(txtPgHeight.Text) * 100) - maxb) / 100
            End If
        End If
        ' The fit check runs after any correction, so a raised margin is also checked against the
        ' page.
        checkdim(txtMrgBot)
        frmMain._marginBottom = txtMrgBot.Text
    End Sub

    Private Sub txtMrgLef_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMrgLef.LostFocus
        turnBlanksIntoZero()
        Dim po As Drawing.Printing.PageSettings = New Drawing.Printing.PageSettings
        po.PaperSize = New Drawing.Printing.PaperSize("Custom", CDec(txtPgWidth.Text) * 100, CDec(txtPgHeight.Text) * 100)

        ' PrintableArea.Left is itself the hard left margin: with 25, any margin under 0.25 inch
        ' prompts.
        Dim maxl As Single = (po.PrinterSettings.DefaultPageSettings.PrintableArea.Left)
        If CSng(CDec(txtMrgLef.Text) * 100) < maxl Then
            Dim fix = MsgBox("Your page margins are outside of your printer's capabilities." & vbNewLine & _
                    "Continuing to print may yield a result that doesn't look right.  Press 'YES' to fix the margins, or 'NO' to continue.", MsgBoxStyle.YesNo, "Margins Outside Acceptable Range")
            If fix = MsgBoxResult.Yes Then
                txtMrgLef.Text = (maxl / 100)
            End If
        End If
        checkdim(txtMrgLef)
        frmMain._marginLeft = txtMrgLef.Text
    End Sub

    Private Sub txtMrgRig_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMrgRig.LostFocus
        turnBlanksIntoZero()
        Dim po As Drawing.Printing.PageSettings = New Drawing.Printing.PageSettings
        po.PaperSize = New Drawing.Printing.PaperSize("Custom", CDec(txtPgWidth.Text) * 100, CDec(txtPgHeight.Text) * 100)

        Dim maxr As Single = (po.PrinterSettings.DefaultPageSettings.PrintableArea.Right)
        ' This works like the bottom margin, using the page width and PrintableArea.Right.
        If CSng(CDec(txtMrgRig.Text) * 100) < CSng(CDec(txtPgWidth.Text) * 100) - maxr Then
            Dim fix = MsgBox("Your page margins are outside of your printer's capabilities." & vbNewLine & _
                    "Continuing to print may yield a result that doesn't look right.  Press 'YES' to fix the margins, or 'NO' to continue.", MsgBoxStyle.YesNo, "Margins Outside Acceptable Range")
            If fix = MsgBoxResult.Yes Then
                txtMrgRig.Text = (CSng(CDec(txtPgWidth.Text) * 100) - maxr) / 100
            End If
        End If
        checkdim(txtMrgRig)
        frmMain._marginRight = txtMrgRig.Text
    End Sub

    Private Sub txtMrgTop_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMrgTop.LostFocus
        turnBlanksIntoZero()

        Dim po As Drawing.Printing.PageSettings = New Drawing.Printing.PageSettings
        po.PaperSize = New Drawing.Printing.PaperSize("Custom", CDec(txtPgWidth.Text) * 100, CDec(txtPgHeight.Text) * 100)

        Dim maxt As Single = (po.PrinterSettings.DefaultPageSettings.PrintableArea.Top)
        ' PrintableArea.Top is the hard top margin and is compared directly, like the left one.
        If CSng(CDec(txtMrgTop.Text) * 100) < maxt Then

            Dim fix = MsgBox("Your page margins are outside of your printer's capabilities." & vbNewLine & _
                    "Continuing to print may yield a result that doesn't look right.  Press 'YES' to fix the margins, or 'NO' to continue.", MsgBoxStyle.YesNo, "Margins Outside Acceptable Range")

            If fix = MsgBoxResult.Yes Then
                txtMrgTop.Text = maxt / 100

            End If
        End If
        checkdim(txtMrgTop)
        frmMain._marginTop = txtMrgTop.Text
    End Sub
    ''' <summary>
    ''' Each box keeps only its digits and points, and an empty box becomes "0", so the CDec calls
    ''' that follow do not fail. An empty resolution box becomes 96. Always returns 0.
    ''' </summary>
    Public Function turnBlanksIntoZero()
        Dim cleantext As String

        ' Only digits and points survive: "-2" becomes "2" and "0.5in" becomes "0.5", so no box
        ' leaves here holding a negative value.
        cleantext = System.Text.RegularExpressions.Regex.Replace(txtMrgTop.Text, "[^.0-9]", "")
        txtMrgTop.Text = If(cleantext.Length = 0, "0", cleantext)

        cleantext = System.Text.RegularExpressions.Regex.Replace(txtMrgBot.Text, "[^.0-9]", "")
        txtMrgBot.Text = If(cleantext.Length = 0, "0", cleantext)

        cleantext = System.Text.RegularExpressions.Regex.Replace(txtMrgLef.Text, "[^.0-9]", "")
        txtMrgLef.Text = If(cleantext.Length = 0, "0", cleantext)

        cleantext = System.Text.RegularExpressions.Regex.Replace(txtMrgRig.Text, "[^.0-9]", "")
        txtMrgRig.Text = If(cleantext.Length = 0, "0", cleantext)

        cleantext = System.Text.RegularExpressions.Regex.Replace(txtPgWidth.Text, "[^.0-9]", "")
        txtPgWidth.Text = If(cleantext.Length = 0, "0", cleantext)

        cleantext = System.Text.RegularExpressions.Regex.Replace(txtPgHeight.Text, "[^.0-9]", "")
        txtPgHeight.Text = If(cleantext.Length = 0, "0", cleantext)

        cleantext = System.Text.RegularExpressions.Regex.Replace(txtlblwidth.Text, "[^.0-9]", "")
        txtlblwidth.Text = If(cleantext.Length = 0, "0", cleantext)

        cleantext = System.Text.RegularExpressions.Regex.Replace(txtlblheight.Text, "[^.0-9]", "")
        txtlblheight.Text = If(cleantext.Length = 0, "0", cleantext)

        cleantext = System.Text.RegularExpressions.Regex.Replace(txtcolumnspace.Text, "[^.0-9]", "")
        txtcolumnspace.Text = If(cleantext.Length = 0, "0", cleantext)

        cleantext = System.Text.RegularExpressions.Regex.Replace(txtHorizSpacing.Text, "[^.0-9]", "")
        txtHorizSpacing.Text = If(cleantext.Length = 0, "0", cleantext)

        cleantext = System.Text.RegularExpressions.Regex.Replace(txtrowspace.Text, "[^.0-9]", "")
        txtrowspace.Text = If(cleantext.Length = 0, "0", cleantext)

        cleantext = System.Text.RegularExpressions.Regex.Replace(txtVertSpacing.Text, "[^.0-9]", "")
        txtVertSpacing.Text = If(cleantext.Length = 0, "0", cleantext)

        cleantext = System.Text.RegularExpressions.Regex.Replace(TextBox1.Text, "[^.0-9]", "")
        ' The resolution box alone falls back to 96 rather than 0.
        TextBox1.Text = If(cleantext.Length = 0, "96", cleantext)

        Return 0

    End Function
    Private Sub txtPgHeight_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPgHeight.LostFocus
        turnBlanksIntoZero()
        checkdim(txtPgHeight)
        frmMain._pageHeight = txtPgHeight.Text
    End Sub
    Private Sub txtVertSpacing_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVertSpacing.LostFocus
        turnBlanksIntoZero()
        checkdim(txtVertSpacing)
        frmMain._numRows = txtVertSpacing.Text
    End Sub
    Private Sub txtcolumnspace_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcolumnspace.LostFocus
        turnBlanksIntoZero()
        checkdim(txtcolumnspace)
        frmMain._columnSpacing = txtcolumnspace.Text
    End Sub

    Private Sub txtrowspace_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtrowspace.LostFocus
        turnBlanksIntoZero()
        checkdim(txtrowspace)
        frmMain._rowSpacing = txtrowspace.Text
    End Sub

    Private Sub butWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butWord.Click

        Dim wa As Microsoft.Office.Interop.Word.Application
        Dim wd As Microsoft.Office.Interop.Word.Document
        Dim xla As Microsoft.Office.Interop.Excel.Application

        Dim ss As String

        frmMain.listView1.MultiSelect = False

        xla = New Microsoft.Office.Interop.Excel.ApplicationClass

        ' The spreadsheet is expected in a folder under the user's application data. The folder is
        ' created if it is missing, but this method does not write the file, so OpenDataSource
        ' needs it to exist already.
        ss = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        ss = ss & "\123BarcodeMaker"
        If System.IO.Directory.Exists(ss) Then
            'Exists
        Else
            System.IO.Directory.CreateDirectory(ss)
        End If

        ss = ss & "\_tempExcel.xlsx"
        wa = CreateObject("Word.Application")
        wd = wa.Documents.Add
        ' Word stays hidden; only its address block dialog is shown to the user.
        wa.Visible = False
        ' The new document becomes a mailing-labels main document whose records come from the
        ' spreadsheet.
        wd.MailMerge.MainDocumentType = Microsoft.Office.Interop.Word.WdMailMergeMainDocType.wdMailingLabels
        wd.MailMerge.OpenDataSource(ss)
        ' The user picks the address block fields in Word's dialog before the merge runs.
        wa.Dialogs(Microsoft.Office.Interop.Word.WdWordDialog.wdDialogMailMergeInsertAddressBlock).Show()
        ' The merge result goes to a new document rather than a printer, and Execute then produces
        ' it.
        wd.MailMerge.Destination = Microsoft.Office.Interop.Word.WdMailMergeDestination.wdSendToNewDocument

        wd.MailMerge.Execute()
        wd.Close()
        wd.Close()

        ' Closes the Word application through a late-bound call, after which both references are
        ' dropped.
        CObj(wa).close()

        wd = Nothing
        wa = Nothing

    End Sub

    Private Sub Print_Options_PaddingChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PaddingChanged

    End Sub

    Private Sub prtPrev_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles prtPrev.Load

    End Sub

    Private Sub butPrev_PreviewKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles butPrev.PreviewKeyDown

    End Sub
End Class
