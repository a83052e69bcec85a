''' <summary>
''' Tests the barcode classes directly, without the window. make builds each one by type name
''' through Print_Options.newbarcode and fixes its height, thickness, colours and fonts; then
''' getcheckdigit, getpattern and drawcode are checked. The classes read fonts and bardpi from the
''' default frmMain and numKChk from the default frmdpi, so tests that change bardpi or numKChk set
''' them back afterwards. getpattern yields one character per module, and drawcode widens each
''' module by thickness, so UPC-A's 113 modules at thickness 2 make an image 226 pixels wide.
''' </summary>
Public Class SymbologyTests

    ''' <summary>The main window that the symbology classes draw through, on this thread.</summary>
    Friend Shared Function main() As frmMain
        Return Global.UPCGenerator1._5.My.MyProject.Forms.frmMain
    End Function

    ''' <summary>A barcode of type with code, in black on white, 40 high and 1 wide.</summary>
    Private Shared Function make(ByVal type As String, ByVal code As String) As barcode
        Dim b As barcode = Print_Options.newbarcode(type, Nothing)
        b.code = code
        b.height = 40
        b.thickness = 1
        b.barcolor = Color.Black
        b.backgroundcolor = Color.White
        ' Fonts come from the main window's default instance, since drawing a title or caption
        ' needs them.
        b.titlefont = main().t_font
        b.captionfont = main().c_font
        Return b
    End Function

    ''' <summary>
    ''' Worked example for EAN8 "9638507": weights 3,1 from the left give 27+6+9+8+15+0+21=86, and
    ''' 90-86 leaves the check digit 4.
    ''' </summary>
    <Theory>
    <InlineData("UPC-A", "03600029145", "036000291452")>
    <InlineData("EAN13", "400638133393", "4006381333931")>
    <InlineData("EAN8", "9638507", "96385074")>
    <InlineData("ISBN", "978030640615", "9780306406157")>
    <InlineData("Standard 2 of 5", "123", "1236")>
    <InlineData("Interleaved 2 of 5", "123", "1236")>
    <InlineData("UPC-E", "0123456", "01234565")>
    <InlineData("UPC-E", "0654321", "06543217")>
    <InlineData("Code 11", "123-45", "123-455")>
    <InlineData("Code 11", "1234567890", "123456789019")>
    <InlineData("Code 11", "123456789012", "123456789012-8")>
    <InlineData("Code 11", "987654321098", "98765432109818")>
    <InlineData("Code 128C", "1234", "123482")>
    <InlineData("Code 39", "A1", "A1B")>
    <InlineData("Postnet", "12345", "123455")>
    <InlineData("Code 93 Extended", "0123456789ABCDEFGHIJK", "0123456789ABCDEFGHIJK-E")>
    <InlineData("Code 128C", "0049", "0049" & ChrW(200))>
    <InlineData("Code 128", "5678", "567808")>
    <InlineData("Code 128", "0049", "0049{")>
    <InlineData("Code 39 Extended", "9U", "9U" & ChrW(193))>
    Public Sub getcheckdigit_appends_the_symbology_check(ByVal type As String, ByVal code As String, ByVal expected As String)
        Dim b As barcode = make(type, code)
        b.getcheckdigit()
        Assert.Equal(expected, b.code)
    End Sub

    <Fact>
    Public Sub getcheckdigit_leaves_a_complete_EAN_or_UPC_alone()
        ' The codes already have full length (12, 13 and 8 digits), so no further digit is
        ' appended.
        For Each t In {"UPC-A:036000291452", "EAN13:4006381333931", "EAN8:96385074"}
            Dim b As barcode = make(t.Split(":")(0), t.Split(":")(1))
            b.getcheckdigit()
            Assert.Equal(t.Split(":")(1), b.code)
        Next
    End Sub

    <Fact>
    Public Sub MSI_mod_10_and_mod_11_checks()
        Dim m As New MSI With {.code = "1212"}
        m.getcheck10()
        Assert.Equal("12120", m.code)
        For Each c In {"1234567:12345674", "1234:12344", "7:75"}
            m.code = c.Split(":")(0)
            m.getcheck10()
            Assert.Equal(c.Split(":")(1), m.code)
        Next
        m.code = "123"
        ' In mod 11, weights 2, 3, 4 from the right give 3*2+2*3+1*4=16; 16 mod 11 is 5, and
        ' 11-5=6.
        m.getcheck11()
        Assert.Equal("1236", m.code)
        m.code = "12345678"
        ' The weights run 2 to 7 and then repeat: 16+21+24+25+24+21+4+3=138; 138 mod 11 is 6, and
        ' 11-6=5.
        m.getcheck11()
        Assert.Equal("123456785", m.code)
        m.code = "123"
        ' The mod-11 digit 6 is appended first, and a mod-10 digit is then computed over "1236".
        m.getcheck11then10()
        Assert.Equal("12369", m.code)
        m.code = "1212"
        m.getcheck10double()
        ' Two mod-10 digits are appended, so only the length is asserted.
        Assert.Equal(6, m.code.Length)
    End Sub

    <Fact>
    Public Sub Code_11_adds_K_from_the_length_set_in_Options()
        Dim options As frmdpi = Global.UPCGenerator1._5.My.MyProject.Forms.frmdpi
        ' At 5, the six-character code is long enough for a K check after its C check.
        options.numKChk.Value = 5
        Dim b As barcode = make("Code 11", "123-45")
        b.getcheckdigit()
        Assert.Equal("123-4552", b.code)
        options.numKChk.Value = 10
    End Sub

    ''' <summary>
    ''' In UPC-A's 113 characters, its 95 standard modules sit between nine 0s on each side.
    ''' </summary>
    <Theory>
    <InlineData("UPC-A", "036000291452", "00000000010100011010111101010111100011010001101000110101010110110011101001100110101110010011101101100101000000000")>
    <InlineData("EAN13", "4006381333931", "00000000010100011010100111010111101111010001001011001101010100001010000101000010111010010000101100110101000000000")>
    <InlineData("EAN8", "96385074", "0000000001010001011010111101111010110111010101001110111001010001001011100101000000000")>
    <InlineData("Codabar", "BC", "000000000100100101101010010011000000000")>
    <InlineData("Code 39", "A", "00000000010010110110101101010010110100101101101000000000")>
    <InlineData("Postnet", "123455", "10001100101001100100101010010101")>
    <InlineData("Code 128", "Ab90", "0000000001101000010010100011000101111011101001000011011100101100100111011001100011101011000000000")>
    Public Sub getpattern_encodes_the_symbology(ByVal type As String, ByVal code As String, ByVal expected As String)
        Assert.Equal(expected, make(type, code).getpattern())
    End Sub

    <Theory>
    <InlineData("ISBN", "0-306-40615-2", 113)>
    <InlineData("Codabar", "A1B", 49)>
    <InlineData("Code 128C", "123482", 75)>
    <InlineData("Code 93 Extended", "ABV-", 75)>
    <InlineData("Code 93", "ABV-", 75)>
    <InlineData("UPC-E", "01234565", 69)>
    <InlineData("Code 128C", "0049" & ChrW(200), 75)>
    <InlineData("Code 39 Extended", "9U" & ChrW(193), 82)>
    Public Sub getpattern_has_the_symbology_length(ByVal type As String, ByVal code As String, ByVal length As Integer)
        Assert.Equal(length, Len(make(type, code).getpattern()))
    End Sub

    <Fact>
    Public Sub getpattern_of_a_character_outside_the_set_is_Nothing()
        ' A lowercase letter is outside Codabar's set, so no pattern is returned.
        Assert.Null(make("Codabar", "a1").getpattern())
        Assert.Null(make("Code 128B", vbLf).getpattern())
        For Each type In {"Code 128A", "Code 128B"}
            ' A character outside the A and B sets still yields Nothing after the check digit is
            ' added.
            Dim b As barcode = make(type, "A" & ChrW(233))
            b.getcheckdigit()
            Assert.Null(b.getpattern())
        Next
        ' The timer is armed because this Code 128 input can open a message box.
        answer()
        Assert.Null(make("Code 128", "A" & ChrW(163) & "B").getpattern())
    End Sub

    <Fact>
    Public Sub drawcode_draws_each_module_at_the_bar_width()
        ' With bardpi at the screen's horizontal dpi, the widths asserted below involve no
        ' rescaling.
        main().bardpi = Graphics.FromHwnd(main().Handle).DpiX
        Dim b As barcode = make("UPC-A", "036000291452")
        b.thickness = 2
        Dim bm As Bitmap = b.drawcode
        Assert.Equal(2 * 113, bm.Width)
        Assert.Equal(40, bm.Height)
        Assert.Equal(Color.White.ToArgb, bm.GetPixel(0, 20).ToArgb)
        ' The first dark column is 18 because the nine margin modules each take 2 pixels.
        Assert.Equal(Color.Black.ToArgb, bm.GetPixel(18, 20).ToArgb)
        b.rotation = 90
        ' A 90-degree turn moves the bar width into the height.
        Assert.Equal(2 * 113, b.drawcode.Height)
    End Sub

    <Fact>
    Public Sub drawcode_keeps_the_bars_and_the_supplement_inside_the_image()
        main().bardpi = Graphics.FromHwnd(main().Handle).DpiX
        Dim b As barcode = make("EAN8 Style 2", "96385074")
        Dim plain As Integer = b.drawcode.Width
        b.scode = "12"
        ' The supplement adds at least its own pattern length to the width.
        Assert.True(b.drawcode.Width >= plain + Len(New supp2 With {.scode = "12"}.getsupppattern))
        b = make("Postnet", "123455")
        b.caption = "A caption far wider than the bars of this code"
        b.captionon = True
        Dim bm As Bitmap = b.drawcode
        ' Row 5 lies inside the bars, so its dark columns mark their extent within the
        ' caption-widened image.
        Dim dark = Enumerable.Range(0, bm.Width).Where(Function(x) bm.GetPixel(x, 5).ToArgb = Color.Black.ToArgb).ToArray()
        ' The bars must be centred under the wide caption, with the left and right gaps within 8
        ' pixels of each other.
        Assert.InRange(dark.First - (bm.Width - 1 - dark.Last), -8, 8)
        ' A code getpattern cannot encode leaves the sizes unscaled for the next drawing.
        main().bardpi *= 2
        For Each t In {"EAN13:400638133393", "EAN13 Style 2:400638133393", "EAN8 Style 2:9638507", "Postnet:12A45"}
            b = make(t.Split(":")(0), t.Split(":")(1))
            Assert.ThrowsAny(Of Exception)(Function() b.drawcode)
            Assert.Equal(40, b.height)
            Assert.Equal(1, b.thickness)
        Next
        ' Set bardpi back so later tests draw at the screen's dpi.
        main().bardpi /= 2
    End Sub

    <Theory>
    <InlineData("UPC-A Style 2", "036000291452")>
    <InlineData("UPC-E Style 2", "01234565")>
    <InlineData("EAN13 Style 2", "4006381333931")>
    <InlineData("EAN8 Style 2", "96385074")>
    <InlineData("ISBN Style 2", "9780306406157")>
    <InlineData("JAN13", "4006381333931")>
    <InlineData("Postnet", "123455")>
    Public Sub drawcode_of_the_other_classes_gives_an_image(ByVal type As String, ByVal code As String)
        Dim bm As Bitmap = make(type, code).drawcode
        ' Only a plausible size is checked for these types.
        Assert.True(bm.Width > 30 And bm.Height >= 40)
    End Sub
End Class
