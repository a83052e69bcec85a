''' <summary>
''' EAN-8 drawn with two 4-digit blocks over the bar bottoms and an optional 2- or 5-digit
''' supplement to the right. It has no separate leading digit.
''' </summary>
Public Class EAN8b
    Inherits EAN8

    Overrides Function drawcode()
        Dim barpattern As String = ""   'the main pattern of bar code
        Dim font, calffont As Font      'font families for captions and numbers and calculate font
        Dim tempsize As SizeF       'temp save the size of the character array
        Dim captionsize As SizeF    'size of the first caption line
        Dim captionsize2 As SizeF                        'size of the second caption line
        Dim startpoint, endpoint As Point 'point varibles (contains x,y coordinates)
        Dim sformat As StringFormat       'string format
        Dim rectf As RectangleF           'rectangle float
        Dim codecount As Integer          'counter
        Dim Bcode As Bitmap               'bitmap object to draw
        Dim graph As Graphics             'the surface to draw
        Dim stbarcode As String 'starting barcode pattern
        Dim csize As Size
        Dim strsuppcode As String          'supplemental code
        Dim leftdigits As System.Drawing.Rectangle
        Dim calfactor As Integer           'factor to calculate dpi
        Dim leadingdigit As String  'first char of the code to print
        Dim leadingdigitwidth As Integer
        Dim screengraph As Graphics
        Dim originalheight, originalthickness As Integer
        Dim supp2 As supp2
        Dim supp5 As supp5
        Dim titlesize, titlesize2 As SizeF
        Dim guardx, texty As Integer
        Dim rectfstarttitle As RectangleF
        Dim rightdigits As Rectangle

        font = New Font("Courier", 7.5)
        calffont = New Font(font.Name, font.Size - 0.5)

        leadingdigit = ""
        leadingdigitwidth = 0
        strsuppcode = ""
        stbarcode = ""

        'get pattern of the supplemental code
        If Len(scode) = 2 Then
            supp2 = New supp2
            supp2.scode = scode
            strsuppcode = supp2.getsupppattern


        ElseIf Len(scode) = 5 Then
            supp5 = New supp5
            supp5.scode = scode
            strsuppcode = supp5.getsupppattern

        End If

        ' All text is measured on the main form's screen surface and then scaled by bardpi /
        ' screen DpiX to match the bitmap resolution.
        screengraph = Graphics.FromHwnd(frmMain.Handle)

        calfactor = screengraph.DpiX

        barpattern = Me.getpattern
        originalheight = Me.height
        originalthickness = Me.thickness

        ' Module width is scaled to the print resolution. For example, a screen DpiX of 96, bardpi
        ' of 300 and thickness 2 give 6.25.
        Me.thickness *= (frmMain.bardpi / calfactor)

        ' Height is scaled by the same ratio as thickness to keep proportions. The original
        ' thickness must not be zero.
        Me.height = (Me.height * Me.thickness) / originalthickness


        stbarcode = barpattern + strsuppcode

        'we need to calculate the width and height before draw the actual image
        'so we  need to calculate the size of the characters of the caption

        captionsize = screengraph.MeasureString(caption, captionfont)
        captionsize2 = screengraph.MeasureString(caption2, captionfont)

        captionsize2.Width = (captionsize2.Width * frmMain.bardpi) / calfactor
        captionsize2.Height = (captionsize2.Height * frmMain.bardpi) / calfactor

        captionsize.Width = (captionsize.Width * frmMain.bardpi) / calfactor
        captionsize.Height = (captionsize.Height * frmMain.bardpi) / calfactor

        'the actuall size of the image will be larger than calculated
        'so to be sure to draw in bitmap array without cut the draw we need to increase the size

        'varibles for the size of titles on screen
        titlesize = screengraph.MeasureString(title, titlefont)
        titlesize2 = screengraph.MeasureString(title2, titlefont)

        titlesize.Width = (titlesize.Width * frmMain.bardpi) / calfactor
        titlesize2.Width = (titlesize2.Width * frmMain.bardpi) / calfactor

        titlesize2.Height = (titlesize2.Height * frmMain.bardpi) / calfactor
        titlesize.Height = (titlesize.Height * frmMain.bardpi) / calfactor
        '................................................................................

        tempsize = screengraph.MeasureString(Me.code, font)
        tempsize.Width = (tempsize.Width * frmMain.bardpi) / calfactor
        tempsize.Height = (tempsize.Height * frmMain.bardpi) / calfactor

        leadingdigit = Mid(Me.code, 1, 1)

        leadingdigitwidth = (screengraph.MeasureString(leadingdigit, calffont).Width * frmMain.bardpi) / calfactor

        csize.Height = Me.height

        If Me.captionon Then
            csize.Height += captionsize.Height
            csize.Height += captionsize2.Height

        End If

        If Me.titleon Then
            csize.Height += titlesize.Height
            csize.Height += titlesize2.Height
        End If

        ' The base width counts the main pattern and the supplement modules.
        csize.Width = Me.thickness * Len(stbarcode)

        If titlesize.Width > csize.Width And Me.titleon Then
            csize.Width = titlesize.Width + 1

        End If

        If titlesize2.Width > csize.Width And Me.titleon Then
            csize.Width = titlesize2.Width + 1
        End If

        If captionsize.Width > csize.Width And Me.captionon Then
            csize.Width = captionsize.Width + 1

        End If

        If captionsize2.Width > csize.Width And Me.captionon Then
            csize.Width = captionsize2.Width
        End If

        ' guardx is the reference x for the digit blocks: 9 modules right of where the centred full
        ' pattern would start. For example, width 200, 80 modules and thickness 2 give (200 - 160)
        ' / 2 + 18 = 38.
        guardx = (csize.Width - (Len(stbarcode) * thickness)) / 2 + thickness * 9

        ' The first digit is measured and can widen the image on both sides, although this method
        ' never draws it separately.
        If leadingdigitwidth > guardx Then
            csize.Width += 2 * (leadingdigitwidth - guardx)
            guardx = leadingdigitwidth

        End If

        csize.Height += tempsize.Height / 2   'we add the size of the first digit over container to not cut when rotate and not fully when without rotation

        Bcode = New Bitmap(csize.Width, csize.Height)
        ' Setting the resolution makes the bitmap print at bardpi, matching the scaled sizes.
        Bcode.SetResolution(frmMain.bardpi, frmMain.bardpi)

        graph = Graphics.FromImage(Bcode)

        Dim brush As New SolidBrush(Me.backgroundcolor)    'indicate the background (brush not draw a thing)

        'fill rectangle to draw all entire the main area
        graph.FillRectangle(brush, 0, 0, csize.Width, csize.Height)
        rectf = New RectangleF(0, 0, csize.Width, csize.Height)

        sformat = New StringFormat()
        sformat.Alignment = System.Drawing.StringAlignment.Center

        If Me.titleon Then   'print title
            If Me.titlealign = "center" Then
                sformat.Alignment = System.Drawing.StringAlignment.Center

            ElseIf Me.titlealign = "left" Then
                sformat.Alignment = System.Drawing.StringAlignment.Near

            ElseIf Me.titlealign = "right" Then
                sformat.Alignment = System.Drawing.StringAlignment.Far
            End If

            graph.DrawString(Me.title, Me.titlefont, _
              New SolidBrush(Me.titlecolor), rectf, sformat)

            ' The second title starts directly below the measured height of the first.
            rectfstarttitle = New RectangleF(0, titlesize.Height, csize.Width, csize.Height - titlesize.Height)

            graph.DrawString(Me.title2, Me.titlefont, _
                   New SolidBrush(Me.titlecolor), rectfstarttitle, sformat)
        End If

        ' texty becomes the y of the caption and digit row: bar height plus titles.
        texty = Me.height

        If Me.captionon Then

            If Me.captionalign = "center" Then
                sformat.Alignment = System.Drawing.StringAlignment.Center

            ElseIf Me.captionalign = "left" Then
                sformat.Alignment = System.Drawing.StringAlignment.Near

            ElseIf Me.captionalign = "right" Then
                sformat.Alignment = System.Drawing.StringAlignment.Far
            End If


            If Me.titleon Then
                texty += titlesize.Height
                texty += titlesize2.Height
            End If

            ' Captions start half a digit height below the bar bottoms.
            texty += (tempsize.Height / 2)

            graph.DrawString(Me.caption, Me.captionfont, _
               New SolidBrush(Me.captioncolor), New RectangleF(0, texty, csize.Width, csize.Height), sformat)

            graph.DrawString(caption2, Me.captionfont, _
               New SolidBrush(Me.captioncolor), New RectangleF(0, texty + captionsize.Height, csize.Width, csize.Height), sformat)

        Else

            If Me.titleon Then
                texty += titlesize.Height
                texty += titlesize2.Height
            End If

        End If

        ' Both branches leave texty at the bar bottom minus half a digit height, so the digits
        ' overlap the bar ends the same way either way.
        If Me.captionon Then
            texty -= tempsize.Height
        Else
            texty -= tempsize.Height / 2

        End If

        sformat.Alignment = StringAlignment.Near

        startpoint.X = 0

        ' The bars start at x = 0 unless the main pattern is narrower than the image; then they
        ' are offset by half the full pattern including the supplement.
        If (Len(barpattern) * thickness) < csize.Width Then
            startpoint.X = csize.Width / 2 - Len(stbarcode) * thickness / 2
        End If

        If Me.titleon Then   'if print header then start the bars below the titles
            startpoint.Y = titlesize.Height  'the height of titles label will be the height of the originalsize
            startpoint.Y += titlesize2.Height  'the height of titles label will be the height of the originalsize
        End If


        'draw the bars and rectangle to put the characters
        For codecount = 1 To Len(barpattern)

            If Mid(barpattern, codecount, 1) = 1 Then
                'draw a line of pixels at this point
                'the x coordinate is the actual position if the pixel
                'the starty is the position where starting the drawing of the line and endy is position to end drawing the line

                endpoint.X = startpoint.X
                endpoint.Y = startpoint.Y + Me.height

                graph.DrawLine(New Pen(Me.barcolor, Me.thickness), startpoint, endpoint)

            End If


            startpoint.X += thickness

        Next



        Dim supprect As Rectangle
        ' The supplement digits go in a box that starts where the main bars end, 9 modules
        ' narrower than the supplement pattern.
        supprect = New Rectangle(startpoint.X, _
          startpoint.Y, (Len(strsuppcode) - 9) * Me.thickness, graph.MeasureString(strsuppcode, font).Height)


        sformat.Alignment = StringAlignment.Center

        graph.DrawString(Me.scode, font, New SolidBrush(Me.barcolor), supprect, sformat)

        If Len(Me.scode) > 0 Then

            ' Supplement bars start below their digits, and their bottoms line up with the main
            ' bars.
            startpoint.Y += graph.MeasureString(Me.scode, font).Height 'barcode of supplement start at this point


            'draw the bars and rectangle to put the characters
            For codecount = 1 To Len(strsuppcode)

                If Mid(strsuppcode, codecount, 1) = 1 Then


                    'draw a line of pixels at this point
                    'the x coordinate is the actual position if the pixel
                    'the starty is the position where starting the drawing of the line and endy is position to end drawing the line

                    endpoint.X = startpoint.X
                    endpoint.Y = startpoint.Y + Me.height - graph.MeasureString(Me.scode, font).Height
                    graph.DrawLine(New Pen(Me.barcolor, Me.thickness), startpoint, endpoint)

                End If


                startpoint.X += thickness

            Next


        End If

        'drawstring for bloques
        leftdigits = New Rectangle(guardx + 3 * Me.thickness, texty, Me.thickness * 28, tempsize.Height)
        rightdigits = New Rectangle(guardx + 35 * Me.thickness, texty, Me.thickness * 28, tempsize.Height)
        sformat.Alignment = StringAlignment.Center


        ' Background fill cuts the bar ends under each block so the digits are readable.
        graph.FillRectangle(New SolidBrush(backgroundcolor), leftdigits)
        graph.FillRectangle(New SolidBrush(backgroundcolor), rightdigits)

        graph.DrawString(Mid(code, 1, 4), font, New SolidBrush(Me.barcolor), leftdigits, sformat)
        ' Mid returns only the characters that exist, so an 8-digit code yields digits 5-8 here.
        graph.DrawString(Mid(code, 5, 8), font, New SolidBrush(Me.barcolor), rightdigits, sformat)

        'end of bloques


        screengraph.Dispose()
        graph.Dispose()
        rotateimage(Bcode, Me.rotation)

        'restore original height and thickness
        Me.height = originalheight
        Me.thickness = originalthickness

        'resize image by a specified height and width in frmmain form
        If frmMain.chkresize Then
            Bcode = frmMain.resizebmp(frmMain.resizew, frmMain.resizeh, Bcode)
        End If

        Return Bcode


    End Function

End Class
