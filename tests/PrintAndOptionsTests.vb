''' <summary>
''' Exercises the Print_Options dialog and the frmdpi options dialog through the main window's menu
''' and buttons. pages opens Print with mprint while answer's timer hands the modal dialog to a
''' callback, which sets fields, swaps in a PreviewPrintController, prints and closes; the page
''' count therefore comes from the preview and not from a printer. Values typed into the dialog are
''' kept on frmMain (_labelHeight, _marginBottom, _marginTop) and come back at the next opening.
''' Tests that change frmdpi's default instance set those fields back at the end, because tests that
''' never call fresh share that instance.
''' </summary>
Public Class PrintAndOptionsTests

    ''' <summary>Opens Print through the menu, lets act set its fields, and prints into a preview.</summary>
    Private Shared Function pages(ByVal f As frmMain, ByVal act As Action(Of Print_Options)) As Drawing.Printing.PreviewPageInfo()
        pages = Nothing
        ' The lambda captures result. It stays Nothing if the dialog never opens.
        Dim result As Drawing.Printing.PreviewPageInfo() = Nothing
        ' The callback runs on a timer tick inside mprint's modal loop, so PerformClick below
        ' returns only after options.Close.
        answer(Sub(dialog)
                   Dim options As Print_Options = dialog
                   act(options)
                   Dim preview As New Drawing.Printing.PreviewPrintController
                   options.prtDoc.PrintController = preview
                   options.previewonlyflag = True
                   options.prtDoc.Print()
                   ' The preview controller keeps one PreviewPageInfo for each page printed, which
                   ' the tests count.
                   result = preview.GetPreviewPageInfo()
                   options.Close()
               End Sub)
        f.mprint.PerformClick()
        Return result
    End Function

    ''' <summary>
    ''' The mode and the two spacing fields set the label grid. For example, six labels on a 2 by 2
    ''' grid need 2 pages, and on 1 by 2 they need 3.
    ''' </summary>
    Private Shared Sub grid(ByVal options As Print_Options, ByVal rows As String, ByVal columns As String)
        options.ListBox1.SelectedItem = "Print Entire List of Bar Codes"
        options.txtVertSpacing.Text = rows
        options.txtHorizSpacing.Text = columns
    End Sub

    <Fact>
    Public Sub The_entire_list_prints_on_a_label_grid_with_more_pages_as_needed()
        Dim f As frmMain = fresh()
        For Each code As String In {"4006381333931", "9780306406157", "5012345678900", "4012345678901"}
            create(f, "EAN13", code)
        Next
        ' Four codes, one label each, fill a single 2 by 2 page.
        Assert.Single(pages(f, Sub(o) grid(o, "2", "2")))
        ' The quantity applies to the next entry created, so the EAN8 adds two labels for six in
        ' all.
        f.numBarQty.Value = 2
        create(f, "EAN8", "96385074")
        Assert.Equal(2, pages(f, Sub(o) grid(o, "2", "2")).Length)
        Assert.Equal(3, pages(f, Sub(o) grid(o, "1", "2")).Length)
    End Sub

    <Fact>
    Public Sub One_barcode_and_a_page_of_the_current_one_print_a_page_each()
        Dim f As frmMain = fresh()
        create(f, "UPC-A", "036000291452")
        Assert.Single(pages(f, Sub(o) o.ListBox1.SelectedItem = "Print 1 Bar Code"))
        Assert.Single(pages(f, Sub(o) o.ListBox1.SelectedItem = "Print Page(s) of Current Bar Code"))
    End Sub

    <Fact>
    Public Sub A_changed_field_is_kept_for_the_next_opening_and_a_too_small_page_corrected()
        Dim f As frmMain = fresh()
        create(f, "UPC-A", "036000291452")
        pages(f, Sub(o)
                     o.nomessageflag = True
                     o.txtlblheight.Text = "2.5"
                     ' Without a real focus change the LostFocus handlers never run, so raise
                     ' calls them directly.
                     raise(o, "txtlblheight_LostFocus")
                     o.txtPgHeight.Text = "4"
                     raise(o, "txtPgHeight_LostFocus")
                 End Sub)
        ' The label height set in the dialog is stored on frmMain as text.
        Assert.Equal("2.5", f._labelHeight)
        Dim height As String = ""
        pages(f, Sub(o) height = o.txtlblheight.Text & " " & o.txtPgHeight.Text)
        ' Three rows of 2.5 inches between half-inch margins need an 8.5-inch page.
        Assert.Equal("2.5 8.5", height)
        ' A margin as long as the page is no page size to rebuild, so it becomes 0.
        pages(f, Sub(o)
                     o.nomessageflag = True
                     ' Setting the bottom margin equal to the whole page height makes a layout
                     ' with no room for labels.
                     o.txtMrgBot.Text = o.txtPgHeight.Text
                     raise(o, "txtMrgBot_LostFocus")
                 End Sub)
        Assert.Equal("0", f._marginBottom)
        ' Letters in a margin are dropped before the margin is read.
        pages(f, Sub(o)
                     o.nomessageflag = True
                     o.txtMrgTop.Text = "abc"
                     raise(o, "txtMrgTop_LostFocus")
                 End Sub)
        Assert.Equal("0", f._marginTop)
    End Sub

    <Fact>
    Public Sub Print_names_the_document_it_prints()
        Dim f As frmMain = fresh()
        create(f, "UPC-A", "036000291452")
        Dim options As Print_Options = Nothing
        answer(Sub(dialog)
                   ' The first modal form is Print_Options. Any later one, such as the print
                   ' dialog that butPrint opens, is closed.
                   If options Is Nothing Then
                       options = dialog
                       ' Run after this tick, so that the next ticks reach the print dialog.
                       options.BeginInvoke(Sub() options.butPrint.PerformClick())
                   ElseIf dialog IsNot options Then
                       dialog.Close()
                   End If
               End Sub)
        f.mprint.PerformClick()
        ' DocumentName is set by the time butPrint has run.
        Assert.Equal("BarCode", options.prtDoc.DocumentName)
    End Sub

    <Fact>
    Public Sub Options_resize_every_image_and_keep_the_caption_in_step()
        Dim f As frmMain = fresh()
        answer(Sub(dialog)
                   Dim options As frmdpi = dialog
                   options.numResizeW.Value = 300
                   options.numResizeH.Value = 100
                   options.chkResize.Checked = True
                   ' CheckBox2 is the dialog's caption switch; the assert below shows that it
                   ' ticks chkCaption on the main window.
                   options.CheckBox2.Checked = True
                   options.OK_Button.PerformClick()
               End Sub)
        f.b_options.PerformClick()
        Assert.True(f.chkCaption.Checked)
        create(f, "EAN8", "96385074")
        ' With chkResize ticked, the drawn image takes the set size whatever the code's own size
        ' is.
        Assert.Equal(New Size(300, 100), f.PictureBox1.Image.Size)
        f.chkCaption.Checked = False
        ' The link works both ways: unticking chkCaption also unticks CheckBox2 on the default
        ' frmdpi.
        Assert.False(Global.UPCGenerator1._5.My.MyProject.Forms.frmdpi.CheckBox2.Checked)
        ' Turn resizing off again so later drawings through this shared instance are not resized.
        Global.UPCGenerator1._5.My.MyProject.Forms.frmdpi.chkResize.Checked = False
    End Sub

    <Fact>
    Public Sub Code_11_gets_its_K_check_from_the_length_set_in_Options()
        Dim f As frmMain = fresh()
        Dim options As frmdpi = Global.UPCGenerator1._5.My.MyProject.Forms.frmdpi
        ' A K check is appended once the code is at least numKChk long. At 10, the 12-character
        ' code gets C and K (14 characters); at 20 it gets only C (13).
        options.numKChk.Value = 10
        create(f, "Code 11", "12345678-012", True)
        options.numKChk.Value = 20
        create(f, "Code 11", "12345678-012", True)
        Assert.Equal(14, f.UPClist(0).Length)
        Assert.Equal(13, f.UPClist(1).Length)
        options.numKChk.Value = 10
    End Sub

    <Fact>
    Public Sub Help_and_About_open_and_close()
        Dim f As frmMain = fresh()
        Dim help As String = ""
        answer(Sub(dialog)
                   ' The help form's first control holds its text, which is read before closing
                   ' it.
                   help = dialog.Text & ": " & dialog.Controls(0).Text
                   dialog.Close()
               End Sub)
        f.mhelp.PerformClick()
        Assert.StartsWith("Help: Help", help)
        Assert.Contains("Create a barcode", help)
        ' The About box is a message box, and messages.Single requires that exactly one appears.
        answer()
        f.mabout.PerformClick()
        Assert.Contains("UPC Generator", messages.Single())
        Assert.Contains("1.5", messages.Single())
    End Sub
End Class
