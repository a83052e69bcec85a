''' <summary>
''' Turns a digit string into a bitmap of vertical bars. A subclass's getpattern supplies a string
''' of 0 and 1 modules, and drawcode draws one bar for each 1. When scode has two or five
''' characters, drawcode also appends add-on bars from supp2 or supp5. Titles go above the bars and
''' captions below them; they are measured on the main form's screen graphics and scaled by
''' frmMain.bardpi over the screen DPI, because the bitmap's resolution is set to bardpi. drawcode
''' overwrites height and thickness with scaled values while drawing and restores them afterwards.
''' Each getpattern reads the full digit count, including the check digit that getcheckdigit appends
''' to a code of the shorter length.
''' </summary>
Public Class barcode
    Private m_code As String
    Private m_height As Integer
    Private m_thickness As Integer
    Private m_rotation As Integer
    Private m_barcolor As Color
    Private m_backgroundcolor As Color
    Private m_title As String
    Private m_titleon As Boolean
    Private m_titlealign As String
    Private m_titlefont As Font
    Private m_caption As String
    Private m_caption2 As String
    Private m_title2 As String
    Private m_captionon As Boolean
    Private m_captionalign As String
    Private m_captionfont As Font
    Private m_captioncolor As Color
    Private m_titlecolor As Color
    Private m_dpi As Integer
    ''' <summary>
    ''' Add-on digits; drawcode encodes them after the main bars only when there are exactly two or
    ''' five of them.
    ''' </summary>
    Private m_scode As String
    Private m_barQty As String
    Public Property scode() As String
        Get
            scode = m_scode
        End Get
        Set(ByVal Value As String)
            m_scode = Value
        End Set
    End Property
    Public Property barQty() As Integer
        Get
            barQty = m_barQty
        End Get
        Set(ByVal Value As Integer)
            m_barQty = Value
        End Set
    End Property
    Public Property dpi() As Integer
        Get
            dpi = m_dpi
        End Get
        Set(ByVal Value As Integer)
            m_dpi = Value
        End Set
    End Property
    Public Property captioncolor() As Color
        Get
            captioncolor = m_captioncolor
        End Get
        Set(ByVal Value As Color)
            m_captioncolor = Value
        End Set
    End Property
    Public Property titlecolor() As Color
        Get
            titlecolor = m_titlecolor
        End Get
        Set(ByVal Value As Color)
            m_titlecolor = Value
        End Set
    End Property
    Public Property code() As String
        Get
            code = m_code
        End Get
        Set(ByVal Value As String)
            m_code = Value
        End Set
    End Property
    Public Property height() As Integer
        Get
            height = m_height
        End Get
        Set(ByVal Value As Integer)
            ' A zero or negative height is refused with a message box and the previous value is
            ' kept; drawcode writes its scaled height back through this setter, so the same check
            ' applies there.
            If Value > 0 Then
                m_height = Value
            Else
                MsgBox("Invalid height value.  Please try again.", MsgBoxStyle.Exclamation, "Error")
            End If
        End Set
    End Property
    Public Property thickness() As Integer
        Get
            thickness = m_thickness
        End Get
        Set(ByVal Value As Integer)
            ' Same rule as height. If scaling in drawcode rounds the thickness to 0 (for example 1
            ' × 48 / 96 = 0.5, which rounds to 0), the setter refuses it and the unscaled
            ' thickness stays in place.
            If Value > 0 Then
                m_thickness = Value
            Else
                MsgBox("Invalid thickness value.  Please try again.", MsgBoxStyle.Exclamation, "Error")
            End If
        End Set
    End Property
    Public Property rotation() As Integer
        Get
            rotation = m_rotation
        End Get
        Set(ByVal Value As Integer)
            ' Only the four right angles are accepted; rotateimage acts on 90, 180 and 270 and
            ' leaves the bitmap unrotated for 0.
            If Value = 0 Or Value = 90 Or Value = 180 Or Value = 270 Then
                m_rotation = Value
            Else
                MsgBox("Invalid rotation value.  Please try again.", MsgBoxStyle.Exclamation, "Error")
            End If
        End Set
    End Property
    Public Property barcolor() As Color
        Get
            barcolor = m_barcolor
        End Get
        Set(ByVal Value As Color)
            m_barcolor = Value
        End Set
    End Property
    Public Property backgroundcolor() As Color
        Get
            backgroundcolor = m_backgroundcolor
        End Get
        Set(ByVal Value As Color)
            m_backgroundcolor = Value
        End Set
    End Property
    Public Property title() As String
        Get
            title = m_title
        End Get
        Set(ByVal Value As String)
            ' An empty or Nothing value never changes the stored title, because the nested
            ' branches below take no action; once set, a title can only be replaced by other
            ' non-empty text.
            If Len(Value) > 0 Then
                m_title = Value
            Else
                If m_titleon = True And Len(m_title2) = 0 Then
                ElseIf m_titleon = False Then
                End If
            End If
        End Set
    End Property
    Public Property title2() As String
        Get
            title2 = m_title2
        End Get
        Set(ByVal Value As String)
            If Len(Value) > 0 Then
                m_title2 = Value
            Else
                If m_titleon = True And Len(m_title) = 0 Then
                ElseIf m_titleon = False Then
                End If
            End If
        End Set
    End Property
    Public Property titleon() As Boolean
        Get
            titleon = m_titleon
        End Get
        Set(ByVal Value As Boolean)
            m_titleon = Value
        End Set
    End Property
    Public Property titlealign() As String
        Get
            titlealign = m_titlealign
        End Get
        Set(ByVal Value As String)
            ' The comparison is case-sensitive, so "Left" is refused; drawcode maps these three
            ' words to Near, Far and Center.
            If Value = "left" Or Value = "right" Or Value = "center" Then
                m_titlealign = Value
            Else
                MsgBox("Invalid title alignment.  Please try again.", MsgBoxStyle.Exclamation, "Error")
            End If
        End Set
    End Property
    Public Property titlefont() As Font
        Get
            titlefont = m_titlefont
        End Get
        Set(ByVal Value As Font)
            m_titlefont = Value
        End Set
    End Property
    Public Property captionfont() As Font
        Get
            captionfont = m_captionfont
        End Get
        Set(ByVal Value As Font)
            m_captionfont = Value
        End Set
    End Property
    Public Property caption() As String
        Get
            caption = m_caption
        End Get
        Set(ByVal Value As String)
            ' As with titles, an empty value keeps the current caption.
            If Len(Value) > 0 Then
                m_caption = Value
            Else
                If m_captionon = True And Len(m_caption) = 0 Then
                ElseIf m_captionon = False Then
                End If
            End If
        End Set
    End Property

    Public Property caption2() As String
        Get
            caption2 = m_caption2
        End Get
        Set(ByVal Value As String)
            If Len(Value) > 0 Then
                m_caption2 = Value
            Else
                If m_captionon = True And Len(m_caption) = 0 Then
                ElseIf m_captionon = False Then
                End If
            End If
        End Set
    End Property

    Public Property captionon() As Boolean
        Get
            captionon = m_captionon
        End Get
        Set(ByVal Value As Boolean)
            m_captionon = Value
        End Set
    End Property
    Public Property captionalign() As String
        Get
            captionalign = m_captionalign
        End Get
        Set(ByVal Value As String)
            If Value = "left" Or Value = "right" Or Value = "center" Then
                m_captionalign = Value
            Else
                MsgBox("Invalid caption alignment.  Please try again.", MsgBoxStyle.Exclamation, "Error")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Declared without a type, so it returns the finished Bitmap as Object. It encodes the main
    ''' and add-on patterns, scales the sizes to bardpi, sizes the bitmap to fit bars and text,
    ''' paints the background, titles, captions and bars, then rotates the image, restores the
    ''' caller's sizes and optionally resizes.
    ''' </summary>
    Public Overridable Function drawcode()

        Dim code As String = ""
        Dim barsize As Size
        Dim measure1 As SizeF
        Dim measure2 As SizeF
        Dim titlefont2 As Font
        Dim cursor As Point
        Dim format1 As StringFormat
        Dim titlerectangle1 As RectangleF
        Dim endpoint As Point
        Dim bitmap1 As Bitmap
        Dim graphic As Graphics
        Dim graphics1 As Graphics
        Dim loop1 As Integer
        Dim curdpi As Integer
        Dim newcode, encodestr As String
        Dim supp2obj As supp2
        Dim supp5obj As supp5
        Dim tmpheight As Integer
        Dim tmpthickness As Integer
        Dim tmp_height As Integer
        Dim rectangle1 As SizeF
        Dim rectangle2 As SizeF
        tmpheight = 1
        tmpthickness = 1
        newcode = ""
        encodestr = ""
        ' Used only to measure the height of the add-on digits, which sets how far the add-on bars
        ' are lowered.
        titlefont2 = New Font("MS Sans Serif", 7)

        ' Any scode length other than two or five leaves newcode empty, so no add-on bars are
        ' drawn.
        If Len(scode) = 2 Then
            supp2obj = New supp2
            supp2obj.scode = scode
            newcode = supp2obj.getsupppattern

        ElseIf Len(scode) = 5 Then
            supp5obj = New supp5
            supp5obj.scode = scode
            newcode = supp5obj.getsupppattern
        End If
        ' The main form's screen graphics are used only to read the screen DPI and to measure
        ' text; every measured size is then scaled by bardpi / curdpi.
        graphics1 = Graphics.FromHwnd(frmMain.Handle)
        curdpi = graphics1.DpiX
        ' The pattern is taken before the scaling, so a code that getpattern cannot encode leaves
        ' height and thickness as they were.
        code = getpattern()
        tmpheight = height
        tmpthickness = thickness
        ' Worked example: with thickness 2, bardpi 300 and curdpi 96, thickness becomes 2 × 3.125
        ' = 6.25, stored as 6. Height 50 then becomes 50 × 6 / 2 = 150, which keeps the bar's
        ' height-to-width ratio after rounding.
        thickness = thickness * (frmMain.bardpi / curdpi)
        height = (height * (thickness)) / tmpthickness
        encodestr = code + newcode
        measure1 = graphics1.MeasureString(caption, captionfont)
        measure2 = graphics1.MeasureString(caption2, captionfont)
        ' Text drawn on a bitmap whose resolution is bardpi comes out bardpi / curdpi times larger
        ' in pixels than on screen, so each measurement is scaled by that factor.
        measure1.Width = measure1.Width * frmMain.bardpi / curdpi
        measure2.Width = measure2.Width * frmMain.bardpi / curdpi
        measure1.Height = measure1.Height * frmMain.bardpi / curdpi
        measure2.Height = measure2.Height * frmMain.bardpi / curdpi
        rectangle1 = graphics1.MeasureString(title, titlefont)
        rectangle2 = graphics1.MeasureString(title2, titlefont)
        rectangle1.Width = rectangle1.Width * frmMain.bardpi / curdpi
        rectangle2.Width = rectangle2.Width * frmMain.bardpi / curdpi
        rectangle1.Height = rectangle1.Height * frmMain.bardpi / curdpi
        rectangle2.Height = rectangle2.Height * frmMain.bardpi / curdpi

        ' Size fields are Integer, so each Single height added below is rounded on assignment. The
        ' total is the bars plus both title lines and both caption lines when they are shown.
        barsize.Height = height

        If captionon Then
            barsize.Height += (measure1.Height)
            barsize.Height += (measure2.Height)
        End If
        If titleon Then
            barsize.Height += (rectangle1.Height)
            barsize.Height += (rectangle2.Height)
        End If

        ' Each module takes thickness pixels: a 113-module EAN-13 pattern at thickness 6 gives 678
        ' pixels. A wider visible title or caption line widens the bitmap to that line's width
        ' plus 1.
        barsize.Width = thickness * Len(encodestr)
        If rectangle1.Width > barsize.Width And titleon = True Then
            barsize.Width = rectangle1.Width + 1
        End If
        If rectangle2.Width > barsize.Width And titleon = True Then
            barsize.Width = rectangle2.Width + 1
        End If
        If measure1.Width > barsize.Width And captionon = True Then
            barsize.Width = measure1.Width + 1
        End If
        If measure2.Width > barsize.Width And captionon = True Then
            barsize.Width = measure2.Width + 1
        End If

        bitmap1 = New Bitmap(barsize.Width, barsize.Height)
        bitmap1.SetResolution(frmMain.bardpi, frmMain.bardpi)
        graphic = Graphics.FromImage(bitmap1)
        Dim sbrush1 As New SolidBrush(backgroundcolor)
        graphic.FillRectangle(sbrush1, 0, 0, barsize.Width, barsize.Height)
        titlerectangle1 = New RectangleF(0, 0, barsize.Width, barsize.Height)
        format1 = New StringFormat
        ' Center stays in force when the align property holds none of the three words, such as an
        ' unset empty value.
        format1.Alignment = StringAlignment.Center
        If titleon = True Then

            If titlealign = "center" Then
                format1.Alignment = StringAlignment.Center
            ElseIf titlealign = "left" Then
                format1.Alignment = StringAlignment.Near
            ElseIf titlealign = "right" Then
                format1.Alignment = StringAlignment.Far
            End If
            graphic.DrawString(title, titlefont, New SolidBrush(titlecolor), titlerectangle1, format1)
            ' The second title line starts one first-line height lower.
            Dim titlerectangle2 As New RectangleF(0, rectangle1.Height, barsize.Width, barsize.Height - rectangle1.Height)
            graphic.DrawString(title2, titlefont, New SolidBrush(titlecolor), titlerectangle2, format1)

        End If
        ' format1 is shared with the titles, so when captionalign matches none of the three words,
        ' the captions keep the alignment last set for the titles.
        If captionon = True Then
            If captionalign = "center" Then
                format1.Alignment = StringAlignment.Center
            ElseIf captionalign = "left" Then
                format1.Alignment = StringAlignment.Near
            ElseIf captionalign = "right" Then
                format1.Alignment = StringAlignment.Far
            End If

            ' Captions sit under the bars: their top is the scaled bar height plus both title
            ' lines when titles are on.
            tmp_height = height
            If titleon = True Then
                tmp_height += rectangle1.Height
                tmp_height += rectangle2.Height
            End If

            graphic.DrawString(caption, captionfont, New SolidBrush(captioncolor), New RectangleF(0, tmp_height, barsize.Width, barsize.Height), format1)
            tmp_height += measure1.Height
            graphic.DrawString(caption2, captionfont, New SolidBrush(captioncolor), New RectangleF(0, tmp_height, barsize.Width, barsize.Height), format1)

        End If


        cursor.X = 0

        '----------------------------------------
        '   Pad left if smaller than minimum size
        If (Len(encodestr) * thickness) < barsize.Width Then
            ' Example: 95 modules × 2 = 190 pixels in a 251-pixel bitmap gives CInt(125.5 − 95) =
            ' CInt(30.5) = 30, because CInt rounds halves to even.
            cursor.X = CInt(barsize.Width / 2 - ((Len(encodestr) * thickness) / 2))
        End If

        ' Bars start below both title lines; without titles cursor.Y stays 0.
        If titleon = True Then
            cursor.Y = rectangle1.Height
            cursor.Y += rectangle2.Height
        End If
        For loop1 = 1 To Len(code)
            ' Each character is compared numerically with 1. Every 1 draws a bar thickness pixels
            ' wide and height tall, and cursor.X advances by thickness for every module, so gaps
            ' keep their width.
            If Mid(code, loop1, 1) = 1 Then
                endpoint.X = cursor.X
                endpoint.Y = cursor.Y + height
                graphic.drawline(New Pen(barcolor, thickness), cursor, endpoint)
            End If
            cursor.X = cursor.X + thickness
        Next loop1
        If Len(scode) > 0 Then
            ' Add-on bars start lower by the height of the add-on digits in the small font, scaled
            ' to bardpi. Their bottom still lines up with the main bars.
            Dim suppdigitheight As Single = graphics1.MeasureString(scode, titlefont2).Height * frmMain.bardpi / curdpi
            cursor.Y += suppdigitheight


            ' The add-on continues from where the main bars ended, because cursor.X is not reset.
            For loop1 = 1 To Len(newcode)
                If Mid(newcode, loop1, 1) = 1 Then
                    endpoint.X = cursor.X
                    endpoint.Y = cursor.Y + height - suppdigitheight
                    graphic.drawline(New Pen(barcolor, thickness), cursor, endpoint)
                End If
                cursor.X = cursor.X + thickness
            Next loop1


        End If
        graphics1.Dispose()
        graphic.Dispose()
        ' RotateFlip rotates bitmap1 in place; for 90 and 270 its width and height swap.
        rotateimage(bitmap1, rotation)
        ' Restores the caller's unscaled values so that the next drawcode call scales from them
        ' rather than from values that are already scaled.
        height = tmpheight
        thickness = tmpthickness
        ' The optional resize comes after rotation, so resizew and resizeh apply to the rotated
        ' image.
        If frmMain.chkresize = True Then
            bitmap1 = frmMain.resizebmp(frmMain.resizew, frmMain.resizeh, bitmap1)
        End If

        drawcode = bitmap1

    End Function
    ''' <summary>
    ''' Returns "-1" here; each subclass overrides it to return its string of 0 and 1 modules,
    ''' including quiet zones and guards.
    ''' </summary>
    Public Overridable Function getpattern()
        getpattern = "-1"
    End Function
    Public Function rotateimage(ByVal bmp1 As Bitmap, ByVal rotation As Integer)
        ' RotateFlip turns clockwise, so the requested angle acts counter-clockwise: 90 maps to
        ' Rotate270FlipNone and 270 to Rotate90FlipNone. Any other value leaves the bitmap
        ' unchanged.
        Select Case rotation
            Case 90
                bmp1.RotateFlip(RotateFlipType.Rotate270FlipNone)
            Case 180
                bmp1.RotateFlip(RotateFlipType.Rotate180FlipNone)
            Case 270
                bmp1.RotateFlip(RotateFlipType.Rotate90FlipNone)
        End Select
        rotateimage = bmp1
    End Function
    ''' <summary>
    ''' The value that table, indexed by Asc, holds for character c, or -1 when Asc(c) lies outside
    ''' the table.
    ''' </summary>
    Protected Shared Function tablevalue(ByVal table() As Integer, ByVal c As String) As Integer
        ' Asc gives the character's code in the current ANSI code page; with a 128-entry table,
        ' for example, any character whose code is above 127 yields -1.
        Return If(Asc(c) < 0 Or Asc(c) > UBound(table), -1, table(Asc(c)))
    End Function
    ''' <summary>
    ''' Does nothing here; each subclass appends its check digit only when code has the length that
    ''' subclass expects.
    ''' </summary>
    Public Overridable Sub getcheckdigit()

    End Sub
End Class
''' <summary>
''' EAN-13: getcheckdigit completes 12 digits to 13, and getpattern turns 13 digits into 113 modules
''' (12 + 42 + 5 + 42 + 12).
''' </summary>
Public Class EAN13
    Inherits barcode

    Public Overrides Sub getcheckdigit()
        Dim loop1 As Integer
        Dim total As Integer
        loop1 = 0
        total = 0
        ' Only a 12-digit code gets a check digit; any other length, including 13, is left
        ' unchanged. CInt raises an exception on a non-digit character.
        If Len(code) = 12 Then
            ' Even positions 2 to 12 weigh 3 and odd positions 1 to 11 weigh 1. For 400638133393,
            ' the evens give 0+6+8+3+3+3 = 23, × 3 = 69, and the odds give 4+0+3+1+3+9 = 20. The
            ' total is 89, 89 mod 10 = 9, so the check digit is 10 − 9 = 1.
            loop1 = 2
            Do
                total = total + CInt(Mid(code, loop1, 1))
                loop1 = loop1 + 1
                loop1 = loop1 + 1
            Loop Until loop1 > 12
            total = total * 3
            loop1 = 1
            Do
                total = total + CInt(Mid(code, loop1, 1))
                loop1 = loop1 + 1
                loop1 = loop1 + 1
            Loop Until loop1 > 12
            ' A remainder of 0 gives check digit 0 rather than 10.
            total = total Mod 10
            If total <> 0 Then
                total = 10 - total
            End If
            code = code & total
        End If
    End Sub

    Public Overrides Function getpattern()
        Dim total As Integer
        Dim ptlot(), ptlot2(), ptlot3() As String
        ' The local code shadows the property, which is read as Me.code. The pattern starts with
        ' nine quiet-zone zeros and the 101 start guard.
        Dim code As String = "000000000101"
        Dim firstdigit() As String
        Dim loop1 As Integer
        ' ptlot, ptlot2 and ptlot3 are the EAN left-odd, left-even and right sets, indexed by
        ' digit; the one-character string from Mid is converted to the index implicitly.
        ptlot = {"0001101", "0011001", "0010011", "0111101", "0100011", "0110001", "0101111", "0111011", "0110111", "0001011"}
        ptlot2 = {"0100111", "0110011", "0011011", "0100001", "0011101", "0111001", "0000101", "0010001", "0001001", "0010111"}
        ptlot3 = {"1110010", "1100110", "1101100", "1000010", "1011100", "1001110", "1010000", "1000100", "1001000", "1110100"}
        ' The first digit is not drawn; it chooses the odd or even set for digits 2 to 7. For
        ' first digit 4, OEOOEE encodes digits 3, 6 and 7 with ptlot2 and the others with ptlot.
        firstdigit = {"OOOOOO", "OOEOEE", "OOEEOE", "OOEEEO", "OEOOEE", "OEEOOE", "OEEEOO", "OEOEOE", "OEOEEO", "OEEOEO"}
        total = 0
        loop1 = 2
        For total = 1 To 6
            If Mid(firstdigit(Mid(Me.code, 1, 1)), total, 1) = "O" Then
                code = code + ptlot(Mid(Me.code, loop1, 1))
            ElseIf Mid(firstdigit(Mid(Me.code, 1, 1)), total, 1) = "E" Then
                code = code + ptlot2(Mid(Me.code, loop1, 1))
            Else
                MsgBox("There was an error creating the Bar Code.", MsgBoxStyle.Exclamation, Nothing)
            End If
            loop1 = loop1 + 1
        Next total
        ' Center guard, then digits 8 to 13 in the right set; this reads Me.code up to position
        ' 13.
        code = code + "01010"
        For total = 8 To 13
            code = code + ptlot3(Mid(Me.code, total, 1))
        Next total
        ' End guard 101, then nine trailing quiet-zone zeros.
        code = code + "101000000000"
        getpattern = code
    End Function
End Class
''' <summary>
''' EAN-8: getcheckdigit completes 7 digits to 8, and getpattern encodes digits 1 to 4 in the left
''' set and 5 to 8 in the right set, 85 modules in all.
''' </summary>
Public Class EAN8
    Inherits barcode

    Public Overrides Sub getcheckdigit()
        Dim loop1, total As Integer
        loop1 = 0
        If Len(code) = 7 Then
            ' The extra increment inside each For makes the loop step by 2: positions 1, 3, 5 and
            ' 7 weigh 3, then 2, 4 and 6 weigh 1. For 9638507, (9+3+5+7) × 3 = 72, plus 6+8+0 =
            ' 14, gives 86, so the check digit is 10 − 6 = 4.
            For loop1 = 1 To 7
                total = total + (CInt(Mid(code, loop1, 1)) * 3)
                loop1 = loop1 + 1
            Next loop1
            For loop1 = 2 To 7
                total = total + CInt(Mid(code, loop1, 1))
                loop1 = loop1 + 1
            Next loop1
            total = total Mod 10
            If total <> 0 Then
                total = 10 - total
            End If
            code = code & total
        End If
    End Sub

    Public Overrides Function getpattern()
        Dim loop1 As Integer
        Dim ptlot(), ptlot2() As String
        Dim code As String = "000000000101"
        ptlot = {"0001101", "0011001", "0010011", "0111101", "0100011", "0110001", "0101111", "0111011", "0110111", "0001011"}
        ptlot2 = {"1110010", "1100110", "1101100", "1000010", "1011100", "1001110", "1010000", "1000100", "1001000", "1110100"}
        loop1 = 0
        For loop1 = 1 To 4
            code = code + ptlot(Mid(Me.code, loop1, 1))
        Next loop1
        code = code + "01010"
        For loop1 = 5 To 8
            code = code + ptlot2(Mid(Me.code, loop1, 1))
        Next loop1
        code = code + "101000000000"
        getpattern = code

    End Function
End Class
''' <summary>
''' Uses the EAN-13 encoding and check digit, inherited unchanged.
''' </summary>
Public Class JAN
    Inherits EAN13

End Class
''' <summary>
''' UPC-A: 11 digits get a check digit, and 12 digits become 113 modules, six in the left set and
''' six in the right set.
''' </summary>
Public Class upcA
    Inherits barcode

    Public Overrides Sub getcheckdigit()
        Dim loop1, total As Integer
        Dim parsestr As String
        loop1 = 0
        ' Odd positions weigh 3 and even positions 1; Val turns a non-digit into 0 instead of
        ' failing. For 03600029145, the odds give 0+6+0+2+1+5 = 14, × 3 = 42, and the evens
        ' 3+0+0+9+4 = 16. The total is 58, so the check digit is (10 − 8) mod 10 = 2.
        If Len(code) = 11 Then
            For loop1 = 1 To Len(code)
                parsestr = Mid(code, loop1, 1)
                If loop1 Mod 2 = 0 Then
                    total = total + Val(parsestr)
                Else
                    total = total + (Val(parsestr) * 3)
                End If
            Next loop1
            ' The outer Mod 10 turns a remainder of 0 into check digit 0 rather than 10.
            total = (10 - (total Mod 10)) Mod 10
            code = code & total
        End If
    End Sub

    Public Overrides Function getpattern()
        Dim loop1 As Integer
        Dim ptlot(), ptlot2() As String
        Dim code As String = "000000000101"
        ptlot = {"0001101", "0011001", "0010011", "0111101", "0100011", "0110001", "0101111", "0111011", "0110111", "0001011"}
        ptlot2 = {"1110010", "1100110", "1101100", "1000010", "1011100", "1001110", "1010000", "1000100", "1001000", "1110100"}
        loop1 = 0
        For loop1 = 1 To 6
            code = code + ptlot(Mid(Me.code, loop1, 1))
        Next loop1
        code = code + "01010"
        For loop1 = 7 To 12
            code = code + ptlot2(Val(Mid(Me.code, loop1, 1)))
        Next loop1
        code = code + "101000000000"
        getpattern = code
    End Function
End Class
''' <summary>
''' UPC-E: a number-system digit, six data digits and a check digit. The check digit comes from the
''' expanded UPC-A form and is not drawn; it is shown through the parity of the six data digits.
''' </summary>
Public Class upcE
    Inherits barcode
    ''' <summary>
    ''' Only 7 digits get a check digit: that of the UPC-A the code expands to, chosen by the
    ''' sixth data digit.
    ''' </summary>
    Public Overrides Sub getcheckdigit()
        Dim expanded As New upcA
        If Len(code) <> 7 Then Exit Sub
        ' Example: 0123452 ends in 2, so it expands to 012 & 2 & 0000 & 345 = 01220000345. That
        ' UPC-A check digit is 3, which gives 01234523. Each case yields 11 digits.
        Select Case Mid(code, 7, 1)
            Case "0", "1", "2"
                expanded.code = Mid(code, 1, 3) & Mid(code, 7, 1) & "0000" & Mid(code, 4, 3)
            Case "3"
                expanded.code = Mid(code, 1, 4) & "00000" & Mid(code, 5, 2)
            Case "4"
                expanded.code = Mid(code, 1, 5) & "00000" & Mid(code, 6, 1)
            Case Else
                expanded.code = Mid(code, 1, 6) & "0000" & Mid(code, 7, 1)
        End Select
        expanded.getcheckdigit()
        ' Mid from position 12 takes only the appended check digit from the 12-digit expansion.
        code = code & Mid(expanded.code, 12)
    End Sub

    Public Overrides Function getpattern()
        Dim parity As String
        Dim firstdigit() As String
        Dim ptlot(), ptlot2(), ptlot3() As String
        Dim code As String = "000000000101"
        Dim loop1 As Integer

        ' Both parity tables are indexed by the check digit, the eighth character. firstdigit
        ' serves number system 0 and ptlot number system 1, and each entry is the other's E/O
        ' swap.
        firstdigit = {"EEEOOO", "EEOEOO", "EEOOEO", "EEOOOE", "EOEEOO", "EOOEEO", "EOOOEE", "EOEOEO", "EOEOOE", "EOOEOE"}
        ptlot = {"OOOEEE", "OOEOEE", "OOEEOE", "OOEEEO", "OEOOEE", "OEEOOE", "OEEEOO", "OEOEOE", "OEOEEO", "OEEOEO"}

        ' ptlot2 is the left-odd set and ptlot3 the left-even set, indexed by digit.
        ptlot2 = {"0001101", "0011001", "0010011", "0111101", "0100011", "0110001", "0101111", "0111011", "0110111", "0001011"}

        ptlot3 = {"0100111", "0110011", "0011011", "0100001", "0011101", "0111001", "0000101", "0010001", "0001001", "0010111"}
        parity = ""
        Try
            ' Example: for 01234523, number system 0 and check digit 3 pick EEOOOE. Data digits 1
            ' and 2 then use ptlot3, 3, 4 and 5 use ptlot2, and the final 2 uses ptlot3.
            If Val(Mid(Me.code, 1, 1)) = 1 Then
                parity = ptlot(Val(Mid(Me.code, 8, 1)))
            ElseIf Val(Mid(Me.code, 1, 1)) = 0 Then
                parity = firstdigit(Val(Mid(Me.code, 8, 1)))
            Else
                MsgBox("UPC-E must have 8 digits, starting with a zero or one.")
            End If
            ' E selects ptlot3 and O selects ptlot2. With any other first digit, parity stays
            ' empty and no digit modules are added.
            For loop1 = 2 To 7
                If Mid(parity, loop1 - 1, 1) = "E" Then
                    code = code + ptlot3(Val(Mid(Me.code, loop1, 1)))


                End If
                If Mid(parity, loop1 - 1, 1) = "O" Then
                    code = code + ptlot2(Val(Mid(Me.code, loop1, 1)))
                End If
            Next loop1
            ' No center guard: the 010101 end guard follows the six digits, then nine quiet-zone
            ' zeros, for 69 modules in all.
            code = code + "010101000000000"
        Catch myerror As Exception
            MessageBox.Show("Please enter a valid format for a UPC.", myerror.Message)

        End Try
        getpattern = code
    End Function
End Class
