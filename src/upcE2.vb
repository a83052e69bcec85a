''' <summary>
''' Draws a UPC-E pattern into a bitmap at frmMain.bardpi, with an optional two- or five-digit
''' add-on built from scode. Text is measured on a screen Graphics and rescaled to bitmap pixels,
''' and the image is sized around the bars and the enabled text. Drawing then proceeds through the
''' titles, captions, outer digits, main bars and the add-on label and bars, and ends with one
''' cleared strip that holds six inner digits. thickness and height are scaled only while drawing
''' and are restored after rotation.
''' </summary>
Public Class upcE2
    Inherits upcE

    Public Overrides Function drawcode()


        Dim newSize As Size
        Dim captionSize As SizeF
        Dim captionSize2 As SizeF
        Dim titleSize As SizeF
        Dim titleSize2 As SizeF
        Dim codeSize As SizeF

        Dim coordinates As Point

        Dim linestart As Point

        Dim stringFormat As StringFormat
        Dim rectF As RectangleF

        Dim i As Integer

        Dim g As Graphics
        Dim msg As String = ""

        Dim codeFont As Font = New Font("Courier", 7.5)
        Dim codeFont1 As Font = New Font(codeFont.Name, CType(codeFont.Size - 0.5, Single))

        Dim bmp As Bitmap

        Dim textRectangle2 As Rectangle

        Dim digit0 As String
        Dim supppattern As String

        Dim codewithsupp As String
        Dim scale As Integer
        Dim fromleft As Integer
        Dim fromleftshift As Integer

        Dim supp2 As supp2
        Dim supp5 As supp5

        digit0 = ""
        fromleft = 0

        supppattern = ""
        codewithsupp = ""

        ' Lengths 2 and 5 select the add-on; any other scode length leaves supppattern empty and
        ' adds no modules.
        If Len(scode) = 2 Then
            supp2 = New supp2
            supp2.scode = scode
            supppattern = supp2.getsupppattern
        ElseIf Len(scode) = 5 Then
            supp5 = New supp5
            supp5.scode = scode
            supppattern = supp5.getsupppattern
        End If

        ' Measurement happens on the main form's Graphics at screen DPI, before the bitmap exists.
        g = Graphics.FromHwnd(frmMain.Handle)
        scale = CType(g.DpiX, Integer)

        msg = CType(getpattern(), String)
        Dim origheight As Integer = height
        Dim origthickness As Integer = thickness

        ' One module is rescaled from screen to bardpi pixels, and height follows the rounded
        ' thickness ratio: thickness 1 at 300 over 96 dpi becomes 3, so height 40 becomes 120.
        thickness = CType(thickness * (frmMain.bardpi / scale), Integer)
        height = CType((height * thickness) / origthickness, Integer)

        codewithsupp = msg + supppattern

        ' Each measured size is multiplied by bardpi / DpiX, which turns screen pixels into bitmap
        ' pixels.
        captionSize = g.MeasureString(caption, captionfont)
        captionSize2 = g.MeasureString(caption2, captionfont)

        captionSize2.Width = (captionSize2.Width * frmMain.bardpi) / scale
        captionSize2.Height = (captionSize2.Height * frmMain.bardpi) / scale

        captionSize.Width = (captionSize.Width * frmMain.bardpi) / scale
        captionSize.Height = (captionSize.Height * frmMain.bardpi) / scale

        titleSize = g.MeasureString(title, titlefont)
        titleSize.Width = (titleSize.Width * frmMain.bardpi) / scale
        titleSize.Height = (titleSize.Height * frmMain.bardpi) / scale

        titleSize2 = g.MeasureString(title2, titlefont)

        titleSize2.Width = (titleSize2.Width * frmMain.bardpi) / scale
        titleSize2.Height = (titleSize2.Height * frmMain.bardpi) / scale

        codeSize = g.MeasureString(code, codeFont)

        codeSize.Width = (codeSize.Width * frmMain.bardpi) / scale
        codeSize.Height = (codeSize.Height * frmMain.bardpi) / scale


        digit0 = Mid(code, 1, 1)
        fromleft = CType(g.MeasureString(digit0, codeFont1).Width * frmMain.bardpi / scale, Integer)


        newSize.Height = height

        If captionon Then
            newSize.Height = CType(newSize.Height + captionSize.Height, Integer)
            newSize.Height = CType(newSize.Height + captionSize2.Height, Integer)

        End If

        If titleon Then
            newSize.Height = CType(newSize.Height + titleSize.Height, Integer)
            newSize.Height = CType(newSize.Height + titleSize2.Height, Integer)
        End If

        ' Width starts as modules times thickness and is raised to any wider enabled title or
        ' caption line plus one pixel.
        newSize.Width = thickness * Len(codewithsupp)
        If titleSize.Width > newSize.Width And titleon Then newSize.Width = CType(titleSize.Width + 1, Integer)
        If captionSize.Width > newSize.Width And captionon Then newSize.Width = CType(captionSize.Width + 1, Integer)
        If titleSize2.Width > newSize.Width And titleon Then newSize.Width = CType(titleSize2.Width + 1, Integer)
        If captionSize2.Width > newSize.Width And captionon Then newSize.Width = CType(captionSize2.Width + 1, Integer)

        ' This is the margin of the centred pattern plus nine modules; for width 300, 100 modules
        ' and thickness 2 it is 50 + 18 = 68.
        fromleftshift = CType(((newSize.Width - Len(codewithsupp) * thickness) / 2) + thickness * 9, Integer)

        ' When the digit is wider than the margin, the image grows by twice the shortfall, so the
        ' centred bars move right by the whole shortfall and the digit's right edge moves to fromleft.
        If fromleft > fromleftshift Then
            newSize.Width = newSize.Width + 2 * (fromleft - fromleftshift)
            fromleftshift = fromleft
        End If

        ' make room for bottom quiet
        newSize.Height = CType(newSize.Height + codeSize.Height / 2, Integer)

        bmp = New Bitmap(newSize.Width, newSize.Height)

        ' The bardpi resolution makes point-sized fonts on this bitmap draw at the scale the
        ' measurements were converted to.
        bmp.SetResolution(frmMain.bardpi, frmMain.bardpi)

        ' The screen Graphics is disposed before a Graphics on the bitmap takes its place.
        g.Dispose()
        g = Graphics.FromImage(bmp)

        Dim backgroundBrush As New SolidBrush(backgroundcolor)
        g.FillRectangle(backgroundBrush, 0, 0, newSize.Width, CInt(newSize.Height))

        'fill the area with the background color
        rectF = New RectangleF(0, 0, CSng(newSize.Width), CSng(newSize.Height))

        ' Shared by every DrawString below; an unrecognised title or caption alignment leaves
        ' whatever alignment was set before.
        stringFormat = New StringFormat()
        stringFormat.Alignment = StringAlignment.Center

        If titleon Then
            If titlealign = "center" Then
                stringFormat.Alignment = StringAlignment.Center
            ElseIf titlealign = "left" Then
                stringFormat.Alignment = StringAlignment.Near
            ElseIf titlealign = "right" Then
                stringFormat.Alignment = StringAlignment.Far
            End If

            g.DrawString(title, titlefont, New SolidBrush(titlecolor), rectF, stringFormat)
            Dim rectF2 As New RectangleF(0, titleSize.Height, newSize.Width, newSize.Height - titleSize.Height)
            g.DrawString(title2, titlefont, New SolidBrush(titlecolor), rectF2, stringFormat)
        End If

        ' fromtop starts at the bar height and then gains the title lines; with captions on, half
        ' the code height is added so the captions sit under the digit row.
        Dim fromtop As Integer = height

        If captionon Then

            If captionalign = "center" Then
                stringFormat.Alignment = StringAlignment.Center
            ElseIf captionalign = "left" Then
                stringFormat.Alignment = StringAlignment.Near
            ElseIf captionalign = "right" Then
                stringFormat.Alignment = StringAlignment.Far
            End If

            If titleon Then
                fromtop = CType(fromtop + titleSize.Height, Integer)
                fromtop = CType(fromtop + titleSize2.Height, Integer)
            End If

            ' get vertical center coordinate and start just before it
            fromtop = CType(fromtop + (codeSize.Height / 2), Integer)


            g.DrawString(caption, captionfont, New SolidBrush(captioncolor), New RectangleF(0, fromtop, newSize.Width, newSize.Height), stringFormat)
            ' caption2 is placed one caption height lower without moving fromtop, which is why the
            ' later adjustment subtracts only codeSize.Height.
            g.DrawString(caption2, captionfont, New SolidBrush(captioncolor), New RectangleF(0, fromtop + captionSize.Height, newSize.Width, newSize.Height), stringFormat)
        Else
            If titleon Then
                fromtop = CType(fromtop + titleSize.Height, Integer)
                fromtop = CType(fromtop + titleSize2.Height, Integer)
            End If
        End If

        If captionon Then
            ' Both branches reach the bar bottom plus titles minus half the code height, where the
            ' digit row overlaps the bars.
            fromtop = CType(fromtop - codeSize.Height, Integer)
        Else
            fromtop = CType(fromtop - (codeSize.Height / 2), Integer)
        End If

        stringFormat.Alignment = StringAlignment.Near

        ' The first character ends at fromleftshift and drops by the height difference between the
        ' fonts, which keeps both digit sizes on one bottom line.
        g.DrawString(digit0, codeFont1, New SolidBrush(barcolor), fromleftshift - fromleft, fromtop + (codeSize.Height - g.MeasureString("tempch", codeFont1).Height), stringFormat)

        ' The eighth character is printed to the right of the bars, mirroring the first from the
        ' right edge and moved left by the add-on width.
        digit0 = Mid(code, 8, 1)
        stringFormat.Alignment = StringAlignment.Near
        stringFormat.LineAlignment = StringAlignment.Near

        g.DrawString(digit0, codeFont1, New SolidBrush(barcolor), newSize.Width - fromleftshift - Len(supppattern) * thickness, fromtop + (codeSize.Height - g.MeasureString("tempch", codeFont1).Height), stringFormat)


        coordinates.X = 0

        ' Main pattern and add-on are centred as one block, starting at x 0 when they fill the
        ' width.
        If Len(codewithsupp) * thickness < newSize.Width Then coordinates.X = CType(newSize.Width / 2 - ((Len(codewithsupp) * thickness) / 2), Integer)

        If titleon Then
            coordinates.Y = CType(titleSize.Height + titleSize2.Height, Integer)
        End If

        'draw the actual lines
        For i = 1 To Len(msg)

            ' A '1' draws a module-wide vertical line of the scaled height; other characters leave
            ' a gap, and x advances either way.
            If CType(Mid(msg, i, 1), Double) = 1 Then
                linestart.X = coordinates.X
                linestart.Y = coordinates.Y + height

                g.DrawLine(New Pen(barcolor, thickness), coordinates, linestart)
            End If

            coordinates.X = coordinates.X + thickness

        Next

        ' After the loop, X is where the add-on begins; the label box excludes its nine trailing
        ' modules, which supp2.getsupppattern fills with zeros.
        textRectangle2 = New Rectangle(coordinates.X, coordinates.Y, (CInt(Len(supppattern)) - 9) * thickness, CInt(g.MeasureString(supppattern, codeFont).Height))

        stringFormat.Alignment = StringAlignment.Center

        g.DrawString(scode, codeFont, New SolidBrush(barcolor), textRectangle2, stringFormat)
        If Len(scode) > 0 Then


            ' Add-on bars begin under the label and are shortened by the label height, so their
            ' bottoms match the main bars.
            coordinates.Y = CType(coordinates.Y + g.MeasureString(scode, codeFont).Height, Integer)

            For i = 1 To Len(supppattern)

                If CType(Mid(supppattern, i, 1), Double) = 1 Then
                    linestart.X = coordinates.X
                    linestart.Y = CType(coordinates.Y + height - g.MeasureString(scode, codeFont).Height, Integer)

                    g.DrawLine(New Pen(barcolor, thickness), coordinates, linestart)
                End If

                coordinates.X = coordinates.X + thickness

            Next
        End If

        ' carve out the space for 'code'
        Dim textRectangle As Rectangle

        ' A single strip 42 modules wide, starting 3 modules right of fromleftshift, is cleared to
        ' background and receives characters 2–7.
        textRectangle = New Rectangle(fromleftshift + 3 * thickness, fromtop, thickness * 42, CType(codeSize.Height, Integer))

        ' draw the code
        stringFormat.Alignment = StringAlignment.Center

        g.FillRectangle(New SolidBrush(backgroundcolor), textRectangle)

        g.DrawString(Mid(code, 2, 6), codeFont, New SolidBrush(barcolor), textRectangle, stringFormat)


        g.Dispose()
        ' Drawing is finished and its Graphics disposed before rotateimage gets the bitmap.
        rotateimage(bmp, rotation)

        ' restore height and width scale
        height = origheight
        ' Putting the fields back means the next call rescales from the original values.
        thickness = origthickness

        ' An optional resize through frmMain.resizebmp replaces bmp with the bitmap it returns.
        If frmMain.chkresize Then
            bmp = frmMain.resizebmp(frmMain.resizew, frmMain.resizeh, bmp)
        End If
        Return bmp

    End Function

End Class
