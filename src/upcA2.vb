''' <summary>
''' Renders a UPC-A pattern, plus an optional two- or five-digit add-on built from scode, into a
''' bitmap at frmMain.bardpi. Text is measured on a screen Graphics and rescaled to bitmap pixels,
''' and the image is sized and centred from those sizes. Drawing then runs through the titles,
''' captions, outer digits, main bars and the add-on label and bars, and finally blanks two strips
''' for the inner digits. The inherited thickness and height fields stay scaled only during the call
''' and are put back after rotation.
''' </summary>
Public Class upcA2
    Inherits upcA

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
        Dim its5digit As Boolean

        Dim i As Integer

        Dim g As Graphics
        Dim msg As String = ""

        Dim codeFont As Font
        Dim codeFont1 As Font

        Dim bmp As Bitmap

        Dim textRectangle, textRectangle2 As Rectangle

        Dim digit0 As String
        Dim supppattern As String = ""
        Dim supp2 As supp2
        Dim supp5 As supp5

        Dim codewithsupp As String = ""

        ' Only scode lengths 2 and 5 choose a supplement generator; any other length leaves
        ' supppattern empty, so nothing is added to the width or drawn as add-on bars.
        If Len(scode) = 2 Then
            supp2 = New supp2
            supp2.scode = scode
            supppattern = supp2.getsupppattern
        ElseIf Len(scode) = 5 Then
            supp5 = New supp5
            supp5.scode = scode
            supppattern = supp5.getsupppattern
        End If

        Dim scale As Integer

        Dim fromleft As Integer
        Dim fromleftshift As Integer

        codeFont = New Font("Courier", 7.5)
        codeFont1 = New Font(codeFont.Name, CType(codeFont.Size - 0.5, Single))
        digit0 = ""
        fromleft = 0

        ' The form-bound Graphics only measures text and reads the screen DPI; it is swapped for a
        ' bitmap Graphics once the size is known.
        g = Graphics.FromHwnd(frmMain.Handle)
        scale = CType(g.DpiX, Integer)

        msg = CType(getpattern(), String)
        Dim origheight As Integer = height
        Dim origthickness As Integer = thickness

        ' Example: thickness 2, bardpi 300 and DpiX 96 give 6.25, rounded to 6; height is scaled
        ' by the rounded ratio, so 50 becomes 50 × 6 / 2 = 150.
        thickness = CType(thickness * (frmMain.bardpi / scale), Integer)
        height = CType((height * thickness) / origthickness, Integer)


        codewithsupp = msg + supppattern

        ' MeasureString reports screen pixels, so each size is multiplied by bardpi / DpiX to
        ' match text drawn on the bardpi bitmap.
        captionSize = g.MeasureString(caption, captionfont)
        captionSize2 = g.MeasureString(caption2, captionfont)

        captionSize.Width = (captionSize.Width * frmMain.bardpi) / scale
        captionSize.Height = (captionSize.Height * frmMain.bardpi) / scale

        captionSize2.Width = (captionSize2.Width * frmMain.bardpi) / scale
        captionSize2.Height = (captionSize2.Height * frmMain.bardpi) / scale

        titleSize = g.MeasureString(title, titlefont)
        titleSize2 = g.MeasureString(title2, titlefont)

        titleSize.Width = (titleSize.Width * frmMain.bardpi) / scale
        titleSize2.Width = (titleSize2.Width * frmMain.bardpi) / scale

        titleSize.Height = (titleSize.Height * frmMain.bardpi) / scale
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

        ' Width is modules times thickness, widened to the widest enabled title or caption line
        ' plus one pixel.
        newSize.Width = thickness * Len(codewithsupp)
        If titleSize.Width > newSize.Width And titleon Then newSize.Width = CType(titleSize.Width + 1, Integer)
        If titleSize2.Width > newSize.Width And titleon Then newSize.Width = CType(titleSize2.Width + 1, Integer)
        If captionSize.Width > newSize.Width And captionon Then newSize.Width = CType(captionSize.Width + 1, Integer)
        If captionSize2.Width > newSize.Width And captionon Then newSize.Width = CType(captionSize2.Width + 1, Integer)

        ' fromleftshift is the side margin of the centred pattern plus nine modules, and the first
        ' digit ends there: width 400, 120 modules and thickness 3 give 20 + 27 = 47.
        fromleftshift = CType(((newSize.Width - Len(codewithsupp) * thickness) / 2) + (thickness * 9), Integer)

        ' With fromleft 60 against 47, the width grows by 26, so the bars shift right 13 and the
        ' first digit starts at x 0.
        If fromleft > fromleftshift Then
            newSize.Width = newSize.Width + 2 * (fromleft - fromleftshift)
            fromleftshift = fromleft
        End If

        ' make room for bottom quiet
        newSize.Height = CType(newSize.Height + codeSize.Height / 2, Integer)

        bmp = New Bitmap(newSize.Width, newSize.Height)

        ' Setting the resolution makes point-sized fonts draw at bardpi, which matches the
        ' rescaled measurements.
        bmp.SetResolution(frmMain.bardpi, frmMain.bardpi)

        g.Dispose()
        g = Graphics.FromImage(bmp)

        Dim backgroundBrush As New SolidBrush(backgroundcolor)
        g.FillRectangle(backgroundBrush, 0, 0, newSize.Width, CInt(newSize.Height))

        'fill the area with the background color
        rectF = New RectangleF(0, 0, CSng(newSize.Width), CSng(newSize.Height))

        ' This StringFormat is shared by all text; an unrecognised titlealign keeps Center, and an
        ' unrecognised captionalign keeps the title's alignment.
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
            fromtop = CType(fromtop + captionSize.Height, Integer)
            g.DrawString(caption2, captionfont, New SolidBrush(captioncolor), New RectangleF(0, fromtop, newSize.Width, newSize.Height), stringFormat)

        Else
            If titleon Then
                fromtop = CType(fromtop + titleSize.Height, Integer)
                fromtop = CType(fromtop + titleSize2.Height, Integer)
            End If
        End If


        ' Both branches end at the bar bottom plus titles minus half the code height: the caption
        ' branch removes the codeSize.Height / 2 and captionSize.Height it added, so the digit row
        ' overlaps the lower half of the bars.
        If captionon Then
            fromtop = CType(fromtop - codeSize.Height - captionSize.Height, Integer)
        Else
            fromtop = CType(fromtop - (codeSize.Height / 2), Integer)
        End If

        stringFormat.Alignment = StringAlignment.Near

        ' The first character's right edge meets fromleftshift, and it is lowered by the height
        ' gap between the two fonts so both digit sizes share a bottom line.
        g.DrawString(digit0, codeFont1, New SolidBrush(barcolor), fromleftshift - fromleft, fromtop + (codeSize.Height - g.MeasureString("tempch", codeFont1).Height), stringFormat)

        digit0 = Mid(code, 12, 1)

        ' The twelfth character mirrors the first from the right edge and is moved further left by
        ' the add-on's width.
        g.DrawString(digit0, codeFont1, New SolidBrush(barcolor), newSize.Width - fromleftshift - (Len(supppattern) * thickness), fromtop + (codeSize.Height - g.MeasureString("tempch", codeFont1).Height), stringFormat)


        coordinates.X = 0

        ' Pattern and add-on are centred together; if they fill the width, drawing starts at x 0.
        If ((Len(codewithsupp) * thickness)) < newSize.Width Then coordinates.X = CType(newSize.Width / 2 - (((Len(codewithsupp) * thickness)) / 2), Integer)

        If titleon Then
            coordinates.Y = CType(titleSize.Height, Integer)
            coordinates.Y = CType(coordinates.Y + titleSize2.Height, Integer)
        End If

        'draw the actual lines
        For i = 1 To Len(msg)

            ' Each '1' draws a vertical line one module wide and height tall; every character
            ' advances x by one module.
            If CType(Mid(msg, i, 1), Double) = 1 Then
                linestart.X = coordinates.X
                linestart.Y = coordinates.Y + height

                g.DrawLine(New Pen(barcolor, thickness), coordinates, linestart)
            End If

            coordinates.X = coordinates.X + thickness

        Next

        ' X now marks the end of the main pattern; the label box spans the add-on minus the nine
        ' trailing modules that supp2.getsupppattern pads with zeros.
        textRectangle2 = New Rectangle(coordinates.X, coordinates.Y, CInt(Len(supppattern) - 9) * thickness, CInt(g.MeasureString(supppattern, codeFont).Height))

        stringFormat.Alignment = StringAlignment.Center

        g.DrawString(scode, codeFont, New SolidBrush(barcolor), textRectangle2, stringFormat)
        If Len(scode) > 0 Then

            ' Add-on bars start below the label and lose the same label height, so they end level
            ' with the main bars.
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
        textRectangle = New Rectangle(fromleftshift + 10 * thickness, fromtop, thickness * 35, CType(codeSize.Height, Integer))
        ' Two 35-module strips, 10 and 49 modules right of fromleftshift, are painted with
        ' background to clear the bars under the inner digits.
        textRectangle2 = New Rectangle(fromleftshift + 49 * thickness, fromtop, thickness * 35, CType(codeSize.Height, Integer))

        ' draw the code
        stringFormat.Alignment = StringAlignment.Center

        g.FillRectangle(New SolidBrush(backgroundcolor), textRectangle)
        g.FillRectangle(New SolidBrush(backgroundcolor), textRectangle2)

        its5digit = False

        'check to see if string will fit on uncharted territory, if not, they shrink font size

        If g.MeasureString(Mid(code, 2, 5), codeFont).Width > (thickness * 35) Then
            ' Only one 0.5-point reduction is tried when the five digits measure wider than a
            ' strip.
            codeFont = New Font(codeFont.Name, CType(codeFont.Size - 0.5, Single))
            codeFont1 = New Font(codeFont1.Name, CType(codeFont.Size - 0.5, Single))
            its5digit = True
        End If

        ' Characters 2–6 fill the left strip and 7–11 the right; characters 1 and 12 sit outside
        ' the bars.
        g.DrawString(Mid(code, 2, 5), codeFont, New SolidBrush(barcolor), textRectangle, stringFormat)
        g.DrawString(Mid(code, 7, 5), codeFont, New SolidBrush(barcolor), textRectangle2, stringFormat)

        If its5digit = True Then

            its5digit = False
            codeFont = New Font(codeFont.Name, CType(codeFont.Size + 0.5, Single))
            codeFont1 = New Font(codeFont1.Name, CType(codeFont.Size + 0.5, Single))

        End If

        g.Dispose()
        rotateimage(bmp, rotation)

        ' restore height and width scale
        height = origheight
        ' Restoring the fields keeps a later call from compounding the bardpi / DpiX scaling.
        thickness = origthickness

        ' When frmMain.chkresize is set, the bitmap from frmMain.resizebmp replaces the drawn one.
        If frmMain.chkresize Then
            bmp = frmMain.resizebmp(frmMain.resizew, frmMain.resizeh, bmp)
        End If
        Return bmp

    End Function


End Class
