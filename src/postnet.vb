''' <summary>
''' Produces a bar code where every element has the same width and only its height varies:
''' getcheckdigit makes the digit sum a multiple of 10, getpattern turns digits into full and half
''' bars, and drawcode renders them at the output resolution in frmMain.bardpi. Hyphens are accepted
''' in code and ignored by both.
''' </summary>
Public Class postnet
    Inherits barcode


    Public Overrides Sub getcheckdigit()
        Dim count As Integer
        Dim total As Integer

        total = 0

        For count = 1 To Len(code)
            If Mid(code, count, 1) = "-" Then
            Else
                total = total + CInt(Mid(code, count, 1))
            End If
        Next
        ' The outer Mod 10 keeps a sum already ending in 0 from adding 10; e.g. 12345 sums to 15,
        ' so 5 is appended.
        code = code & ((10 - total Mod 10) Mod 10)
    End Sub

    Public Overrides Function getpattern()
        Dim count As Integer
        Dim pattern As String = ""
        Dim action(9) As String
        ' Each digit is five bars, exactly two of them full height ("1"); the rest are half
        ' height.
        action(0) = "11000"
        action(1) = "00011"
        action(2) = "00101"
        action(3) = "00110"
        action(4) = "01001"
        action(5) = "01010"
        action(6) = "01100"
        action(7) = "10001"
        action(8) = "10010"
        action(9) = "10100"

        count = 0

        ' A full frame bar opens and closes the code, so the first drawn bar is always full
        ' height.
        pattern = pattern & "1"
        For count = 1 To Len(code)
            If Mid(code, count, 1) = "-" Then
            Else
                pattern = pattern & action(CInt(Mid(code, count, 1)))
            End If
        Next
        pattern = pattern & "1"
        Return pattern
    End Function


    Public Overrides Function drawcode()
        Dim newpattern As String = ""
        Dim myGraphics As System.Drawing.Graphics
        myGraphics = System.Drawing.Graphics.FromHwnd(frmMain.Handle)
        Dim tempdpi As Integer = myGraphics.DpiX
        Dim tempheight As Integer = height
        Dim textsize As SizeF
        Dim temptextsize As Size
        Dim tempthickness As Integer = thickness
        newpattern = getpattern()
        ' Scales the bar width from screen to output resolution; e.g. thickness 1 at 300 dpi on a
        ' 96 dpi screen becomes 3, and height is multiplied by the same 3.
        thickness = thickness * (frmMain.bardpi / tempdpi)
        height = height * thickness / tempthickness
        textsize = myGraphics.MeasureString(caption, captionfont)
        textsize.Width = textsize.Width * frmMain.bardpi / tempdpi
        textsize.Height = textsize.Height * frmMain.bardpi / tempdpi
        temptextsize = TextRenderer.MeasureText(title, titlefont)
        temptextsize.Width = temptextsize.Width * frmMain.bardpi / tempdpi
        temptextsize.Height = temptextsize.Height * frmMain.bardpi / tempdpi
        Dim Imgsize As System.Drawing.Size
        Imgsize.Height = height
        If captionon = True Then
            Imgsize.Height = Imgsize.Height + textsize.Height
        End If
        If titleon = True Then
            Imgsize.Height = Imgsize.Height + temptextsize.Height
        End If
        ' Each pattern character takes four thickness units: a bar two units wide plus a two-unit
        ' gap.
        Imgsize.Width = thickness * Len(newpattern) * 4
        ' The image is as wide as the widest of bars, title and caption.
        If temptextsize.Width > Imgsize.Width Then
            Imgsize.Width = temptextsize.Width
        End If
        If textsize.Width > Imgsize.Width Then Imgsize.Width = textsize.Width
        Dim bitBarCode As Bitmap
        bitBarCode = New Bitmap(Imgsize.Width, Imgsize.Height)
        bitBarCode.SetResolution(frmMain.bardpi, frmMain.bardpi)
        Dim myGraph1 As System.Drawing.Graphics
        Dim lastPoint As Point
        Dim currentPoint As Point
        myGraph1 = System.Drawing.Graphics.FromImage(bitBarCode)
        Dim count As Integer
        Dim backgroundbrush As SolidBrush = New SolidBrush(backgroundcolor)
        myGraph1.FillRectangle(backgroundbrush, 0, 0, Imgsize.Width, Imgsize.Height)
        Dim newRectangleF As RectangleF = New RectangleF(0, 0, Imgsize.Width, Imgsize.Height)
        Dim myStringFormat As New StringFormat
        myStringFormat.Alignment = StringAlignment.Center
        If titleon = True Then
            If titlealign = "center" Then
                myStringFormat.Alignment = StringAlignment.Center
            ElseIf titlealign = "left" Then
                myStringFormat.Alignment = StringAlignment.Near
            ElseIf titlealign = "right" Then
                myStringFormat.Alignment = StringAlignment.Far
            End If
            myGraph1.DrawString(title, titlefont, New SolidBrush(titlecolor), newRectangleF, myStringFormat)
        End If
        If captionon = True Then
            If captionalign = "center" Then
                myStringFormat.Alignment = StringAlignment.Center
            ElseIf captionalign = "left" Then
                myStringFormat.Alignment = StringAlignment.Near
            ElseIf captionalign = "right" Then
                myStringFormat.Alignment = StringAlignment.Far
            End If
            ' The caption sits just under the bars, which follow the title.
            Dim top As Integer = height
            If titleon = True Then
                top = top + temptextsize.Height
            End If

            myGraph1.DrawString(caption, captionfont, New SolidBrush(captioncolor), New RectangleF(0, top, Imgsize.Width, Imgsize.Height), myStringFormat)
        End If
        currentPoint.X = 1
        If Len(newpattern) * thickness * 4 < Imgsize.Width Then
            ' Centers the bars when the title or caption made the image wider.
            currentPoint.X = Imgsize.Width / 2 - ((Len(newpattern) * thickness * 4) / 2)
        End If

        currentPoint.Y = 1
        If titleon = True Then
            currentPoint.Y = temptextsize.Height
        End If
        For count = 1 To Len(newpattern)
            ' A "1" draws from the top of the bar row down the full height.
            If Mid(newpattern, count, 1) = 1 Then
                lastPoint.X = currentPoint.X
                lastPoint.Y = currentPoint.Y + height
            ElseIf Mid(newpattern, count, 1) = 0 Then
                lastPoint.X = currentPoint.X
                currentPoint.Y = currentPoint.Y + (height / 2)
            End If
            myGraph1.DrawLine(New Pen(barcolor, thickness * 2), currentPoint, lastPoint)
            If Mid(newpattern, count, 1) = 0 Then
                currentPoint.Y = currentPoint.Y - (height / 2)
            End If
            ' Moves right by four units per character, matching the width reserved for the image.
            currentPoint.X = currentPoint.X + thickness * 4
        Next
        myGraphics.Dispose()
        myGraph1.Dispose()
        ' height and thickness were overwritten for scaling and are restored after rotation so
        ' later calls start from the caller's values.
        rotateimage(bitBarCode, rotation)
        height = tempheight
        thickness = tempthickness
        Return bitBarCode
    End Function

End Class
