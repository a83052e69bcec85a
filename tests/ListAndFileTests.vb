Public Class ListAndFileTests

    ''' <summary>
    ''' Builds three entries: a UPC-A whose check digit makes 036000291452, with no supplement and
    ''' quantity 1; an EAN13 with supplement 12345 and quantity 4; and a Code 39, which takes no
    ''' supplement, with quantity 2.
    ''' </summary>
    Private Shared Function three() As frmMain
        Dim f As frmMain = fresh()
        create(f, "UPC-A", "03600029145", True)
        f.txtsupp.Text = "12345"
        f.numBarQty.Value = 4
        create(f, "EAN13", "4006381333931")
        f.txtsupp.Text = ""
        f.numBarQty.Value = 2
        create(f, "Code 39", "AB-1")
        Return f
    End Function

    Private Shared Function temp(ByVal name As String) As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "upcgen-tests")
        IO.Directory.CreateDirectory(folder)
        Return IO.Path.Combine(folder, name)
    End Function

    <Fact>
    Public Sub A_saved_list_cleared_and_opened_again_has_the_same_entries()
        Dim f As frmMain = three()
        f.savelist(temp("list.bc"))
        f.b_new.PerformClick()
        Assert.Empty(f.UPClist)
        Assert.Equal(0, f.listView1.Items.Count)
        Assert.Null(f.PictureBox1.Image)
        ' These two are among the items that enablelist(False) turns off.
        Assert.False(f.mnudelete.Enabled Or f.b_print.Enabled)
        ' A .bc line carries its own type, so Codabar here must not leak in; addentry reads each
        ' line with no check digit, so 036000291452 keeps its twelve digits.
        f.comboboxType.SelectedItem = "Codabar"
        f.openlist(temp("list.bc"))
        Assert.Equal({"036000291452", "4006381333931", "AB-1"}, f.UPClist)
        Assert.Equal({"UPC-A", "EAN13", "Code 39"}, f.UPClisttype)
        Assert.Equal("12345", f.listView1.Items(1).Tag.scode)
        Assert.Equal({1, 4, 2}, f.listView1.Items.Cast(Of ListViewItem).Select(Function(i) CInt(i.Tag.barQty)).ToArray())
    End Sub

    <Fact>
    Public Sub Selecting_an_entry_shows_it_and_loads_the_inputs()
        Dim f As frmMain = three()
        ' Index 1 loads UPClist(1), UPClisttype(1) and the Tag barcode's scode and barQty into the
        ' inputs.
        f.listView1.Items(1).Selected = True
        Application.DoEvents()
        Assert.Equal("4006381333931", f.txtCode.Text)
        Assert.Equal("EAN13", f.comboboxType.Text)
        Assert.Equal("12345", f.txtsupp.Text)
        Assert.Equal(4, f.numBarQty.Value)
        Assert.Same(f.listView1.Items(1).Tag, f.currentupc)
        f.lstCodes.SelectedIndex = 0
        ' The first entry was made while txtsupp was still empty, so selecting it clears the box.
        Assert.Equal("036000291452", f.txtCode.Text)
        Assert.Equal("", f.txtsupp.Text)
    End Sub

    <Fact>
    Public Sub Deleting_two_of_three_leaves_one_in_every_list()
        Dim f As frmMain = three()
        ' butDelete_Click walks from the last index down, so removing entry 2 leaves index 0
        ' pointing at the same entry.
        f.listView1.Items(0).Selected = True
        f.listView1.Items(2).Selected = True
        f.butDelete.PerformClick()
        Assert.Equal({"4006381333931"}, f.UPClist)
        Assert.Equal({"EAN13"}, f.UPClisttype)
        Assert.Equal(1, f.listView1.Items.Count)
        Assert.Equal(1, f.lstCodes.Items.Count)
        f.listView1.Items(0).Selected = True
        ' Deleting the last entry empties UPClist, so mnew_Click runs and enablelist(False)
        ' disables Delete.
        f.mdelete.PerformClick()
        Assert.False(f.butDelete.Enabled)
    End Sub

    <Fact>
    Public Sub A_text_file_imports_one_code_a_line_as_the_type_chosen()
        Dim f As frmMain = fresh()
        ' addentry drops the blank line at its Trim check with no message; ABCDEFGH cannot be an
        ' EAN8 and raises the single message box.
        IO.File.WriteAllLines(temp("codes.txt"), {"96385074", "12345670", "", "ABCDEFGH"})
        Dim types As Integer
        answer(Sub(dialog)
                   Dim choose As frmChooseType = dialog
                   types = choose.lstChoose.Items.Count
                   choose.lstChoose.SelectedItem = "EAN8"
                   choose.chkchkdig.Checked = False
                   choose.OK_Button.PerformClick()
               End Sub)
        f.openlist(temp("codes.txt"))
        Assert.Equal({"96385074", "12345670"}, f.UPClist)
        Assert.Equal({"EAN8", "EAN8"}, f.UPClisttype)
        Assert.Single(messages)
        ' Each import asks through a new dialog, which lists the 18 types once.
        f.openlist(temp("codes.txt"))
        Assert.Equal(18, types)
    End Sub

    <Fact>
    Public Sub The_current_image_saves_in_each_format_and_all_images_into_a_folder()
        Dim f As frmMain = three()
        Dim i As Integer
        For i = 1 To 5
            ' File i uses imageformat(i); its list counts from 1, so 1 is bmp and 5 is wmf.
            Dim file As String = temp("image" & i & "." & {"bmp", "tif", "emf", "jpg", "wmf"}(i - 1))
            f.currentupc.drawcode.Save(file, f.imageformat(i))
            Using image As Image = Image.FromFile(file)
                Assert.Equal(f.PictureBox1.Image.Width, image.Width)
            End Using
        Next
        Dim folder As String = temp("all")
        ' The folder is emptied first so that only saveall's barcode1.bmp to barcode3.bmp are
        ' counted.
        If IO.Directory.Exists(folder) Then IO.Directory.Delete(folder, True)
        IO.Directory.CreateDirectory(folder)
        f.saveall(folder)
        Assert.Equal(3, IO.Directory.GetFiles(folder).Length)
    End Sub

    <Fact>
    Public Sub Copy_puts_the_image_on_the_clipboard_and_Exit_closes()
        Dim f As frmMain = three()
        Clipboard.Clear()
        f.b_copy.PerformClick()
        Assert.True(Clipboard.ContainsImage())
        ' Ctrl+X in the code box cuts its text and leaves the window open.
        f.txtCode.Focus()
        ' Sends Ctrl+X through the form's ProcessCmdKey as a key press would; the window must stay
        ' open, and only Exit's Close hides it.
        f.GetType().GetMethod("ProcessCmdKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {New Message With {.HWnd = f.txtCode.Handle}, Keys.Control Or Keys.X})
        Assert.True(f.Visible)
        f.mexit.PerformClick()
        Assert.False(f.Visible)
    End Sub
End Class
