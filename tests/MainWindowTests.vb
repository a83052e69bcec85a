''' <summary>
''' Drives the main window through its controls as a user would, using the UI helpers fresh, create,
''' answer and raise, and reads the results back from UPClist, UPClisttype, listView1 and
''' PictureBox1. Each test starts with fresh(), which clears the default forms, so no list or
''' setting carries over from another test. Any test that expects a message box calls answer first;
''' its timer closes the modal box and records the text in messages, and without it the modal call
''' would block the test thread.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub Start_opens_the_main_window_with_its_menus_and_list()
        Dim f As frmMain = fresh()
        Assert.True(f.Visible)
        Assert.Equal(3, f.MenuStrip1.Items.Count)
        Assert.True(f.listView1.Visible)
        ' Create starts disabled because no type is chosen yet; the supplement test below shows
        ' that choosing a type enables it.
        Assert.False(f.butCreate.Enabled)
        ' The real inputs lie over their disabled twins.
        Assert.True(f.Controls.GetChildIndex(f.txtCode) < f.Controls.GetChildIndex(f._txtCode2))
    End Sub

    <Fact>
    Public Sub Create_makes_each_of_the_18_types_and_lists_it_with_its_check_digit()
        Dim f As frmMain = fresh()
        ' The codes are index-aligned with comboboxType.Items, so entry i is created with type i.
        ' With the check box ticked, index 0 "03600029145" gains its check digit 2: odd positions
        ' 0+6+0+2+1+5=14, times 3 is 42, plus even positions 3+0+0+9+4=16 gives 58, and 60-58=2.
        Dim codes() As String = {"03600029145", "01234565", "400638133393", "9638507", "978030640615", "123", "123", "1212", _
            "123-45", "A1B", "ABC", "Abc", "1234", "Ab12", "A1", "Ab", "AB", "ab"}
        Dim i As Integer
        ' The loop assumes the combo box lists at least 18 types, in the order the codes above
        ' expect.
        For i = 0 To 17
            create(f, f.comboboxType.Items(i), codes(i), True)
            Assert.Equal(i + 1, f.UPClist.Length)
            Assert.Equal(f.comboboxType.Items(i), f.UPClisttype(i))
            ' Only the image's class is compared here, not its pixels.
            Assert.Same(f.currentupc.drawcode.GetType, f.PictureBox1.Image.GetType)
        Next
        Assert.Equal(18, f.listView1.Items.Count)
        Assert.Equal("036000291452", f.UPClist(0))
        Assert.Equal("4006381333931", f.UPClist(2))
        Assert.Equal("12120", f.UPClist(7))
        ' "A1B" comes back unchanged, so no check character is appended for type 9 even though the
        ' check box is ticked.
        Assert.Equal("A1B", f.UPClist(9))
        Assert.True(f.butDelete.Enabled And f.mprint.Enabled And f.mcopy.Enabled And f.msavelist.Enabled)
        ' The code already carries its check digit and the check box is unticked, so it is stored
        ' exactly as entered, as the 19th entry.
        create(f, "UPC-A", "036000291452")
        Assert.Equal("036000291452", f.UPClist(18))
    End Sub

    <Fact>
    Public Sub A_code_the_type_cannot_encode_or_an_empty_one_adds_nothing()
        Dim f As frmMain = fresh()
        ' Arm the timer before the bad codes so their error boxes are closed and counted instead
        ' of blocking.
        answer()
        create(f, "UPC-A", "ABCDEFGHIJK")
        create(f, "Codabar", "abc")
        create(f, "EAN13", "   ")
        Assert.Empty(f.UPClist)
        Assert.Equal(0, f.listView1.Items.Count)
        ' Three rejected inputs produce only two message boxes, so one of them is refused without
        ' a box.
        Assert.Equal(2, messages.Count)
        Assert.False(f.butDelete.Enabled)
        ' A code with letters under Code 128C also leaves the list empty, even with the check box
        ' ticked.
        create(f, "Code 128C", "12AB", True)
        Assert.Empty(f.UPClist)
        ' A valid code still goes through afterwards, so the earlier refusals did not leave Create
        ' disabled.
        create(f, "EAN8", "96385074")
        Assert.Single(f.UPClist)
    End Sub

    <Fact>
    Public Sub The_type_enables_the_supplement_and_check_digit_it_takes()
        Dim f As frmMain = fresh()
        ' Setting SelectedItem runs the type-change handler, which enables or disables each input
        ' for the chosen type.
        f.comboboxType.SelectedItem = "EAN13"
        Assert.True(f.txtsupp.Enabled And f.chkChkDig.Enabled And f.butCreate.Enabled And f.butRandom.Enabled)
        f.comboboxType.SelectedItem = "Code 39"
        Assert.False(f.txtsupp.Enabled)
        f.comboboxType.SelectedItem = "Codabar"
        Assert.False(f.chkChkDig.Enabled)
    End Sub

    <Fact>
    Public Sub A_supplement_of_2_or_5_digits_adds_its_bars()
        Dim f As frmMain = fresh()
        create(f, "UPC-A", "036000291452")
        ' The width without a supplement is the baseline. A two-digit supplement adds 29 pixels
        ' and a five-digit one adds 56.
        Dim plain As Integer = f.PictureBox1.Image.Width
        f.txtsupp.Text = "12"
        f.butCreate.PerformClick()
        Assert.Equal(plain + 29, f.PictureBox1.Image.Width)
        f.txtsupp.Text = "12345"
        f.butCreate.PerformClick()
        Assert.Equal(plain + 56, f.PictureBox1.Image.Width)
        ' Every Create press adds another entry, so the third press is at index 2, and its Tag
        ' keeps the supplement in scode.
        Assert.Equal("12345", f.listView1.Items(2).Tag.scode)
        answer()
        f.txtsupp.Text = "123"
        ' Three digits fit neither supplement length, so the LostFocus handler clears the field.
        ' The timer closes any box it shows.
        raise(f, "txtsupp_LostFocus")
        Assert.Equal("", f.txtsupp.Text)
    End Sub

    <Fact>
    Public Sub Title_caption_colours_and_a_changed_setting_redraw_the_preview()
        Dim f As frmMain = fresh()
        create(f, "EAN8", "96385074")
        Dim bars As Size = f.PictureBox1.Image.Size
        f.txtboxTitle.Text = "Title"
        f.txtBoxTitle2.Text = "Second"
        f.chkTitle.Checked = True
        ' Ticking chkTitle redraws with the title lines above the bars, so only the height is
        ' compared with the bare code.
        Assert.True(f.PictureBox1.Image.Height > bars.Height)
        f.txtboxCaption.Text = "A caption wider than the bars of this code"
        f.chkCaption.Checked = True
        f.radCapRight.Checked = True
        Assert.Equal("right", f.currentupc.captionalign)
        ' A caption wider than the bars widens the whole image.
        Assert.True(f.PictureBox1.Image.Width > bars.Width)
        f.numHeight.Value = 80
        f.comboboxRotation.SelectedItem = "90"
        ' After a 90-degree turn the 80-pixel bar height lies across, so the width exceeds 80 and
        ' the height exceeds the old width.
        Assert.True(f.PictureBox1.Image.Width > 80 And f.PictureBox1.Image.Height > bars.Width)
        f.picBar.BackColor = Color.Red
        Assert.Equal(Color.Red, f.b_color)
        Assert.Equal(Color.Red, f.currentupc.barcolor)
        ' Colour pickers of the type dialog that are cancelled change nothing.
        Dim back As Color = f.bk_color
        ' With no act given, every modal form that the handlers open is closed by the timer rather
        ' than answered.
        answer()
        raise(New frmChooseType, "picBar_Click")
        raise(New frmChooseType, "picBack_Click")
        Assert.Equal(Color.Red, f.b_color)
        Assert.Equal(back, f.bk_color)
        f.butDateT2.PerformClick()
        Assert.Equal(Now.ToShortDateString, f.txtBoxTitle2.Text)
        f.butTC1.PerformClick()
        Assert.Equal(Now.ToShortTimeString, f.txtboxCaption.Text)
    End Sub

    <Fact>
    Public Sub An_ISBN_goes_into_the_title_when_CheckBox3_is_ticked()
        Dim f As frmMain = fresh()
        f.txtCode.Text = "0-306-40615-2"
        f.comboboxType.SelectedItem = "ISBN"
        ' CheckBox3 is ticked as designed, so choosing ISBN copies the code, prefixed "ISBN ",
        ' into the title.
        Assert.Equal("ISBN 0-306-40615-2", f.txtboxTitle.Text)
        f.CheckBox3.Checked = False
        f.txtCode.Text = "9780306406157"
        raise(f, "txtCode_LostFocus")
        ' Once CheckBox3 is unticked, a new code no longer overwrites the title.
        Assert.Equal("ISBN 0-306-40615-2", f.txtboxTitle.Text)
    End Sub

    <Fact>
    Public Sub Random_adds_valid_codes_of_the_type_with_their_quantity()
        Dim f As frmMain = fresh()
        f.comboboxType.SelectedItem = "UPC-A"
        ' The check box is unticked, yet the loop below finds every random code complete, so
        ' Random appends the check digit itself.
        f.chkChkDig.Checked = False
        f.numRandToCreate.Value = 3
        f.numRandQty.Value = 2
        f.butRandom.PerformClick()
        Assert.Equal(3, f.UPClist.Length)
        For Each code As String In f.UPClist
            ' The check digit is recomputed from the first 11 digits with the upcA class,
            ' independently of the window.
            Dim check As New upcA With {.code = code.Substring(0, 11)}
            check.getcheckdigit()
            Assert.Equal(check.code, code)
        Next
        ' numRandQty becomes barQty on each random entry's Tag.
        Assert.Equal(2, f.listView1.Items(2).Tag.barQty)
    End Sub
End Class
