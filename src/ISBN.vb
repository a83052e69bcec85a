''' <summary>
''' Turns an ISBN into an EAN-13 code: hyphens are removed, and a ten-digit number loses its own
''' check digit and gains the 978 prefix and a new check digit, then EAN13 builds the pattern.
''' </summary>
Public Class ISBN
    Inherits EAN13

    Public Overrides Sub getcheckdigit()
        Dim checksum As Integer = 0
        Dim count As Integer = 0
        checksum = 0
        'Add in up digits
        If Len(code) = 12 Then
            ' Even positions get weight 3 and odd ones weight 1; e.g. 978030640615 gives 22*3 + 27
            ' = 93, so the check digit is 7.
            For count = 2 To 12 Step 2
                checksum = checksum + CInt(Mid(code, count, 1))
            Next
            checksum = checksum * 3
            For count = 1 To 12 Step 2
                checksum = checksum + CInt(Mid(code, count, 1))
            Next
            checksum = checksum Mod 10
            If checksum <> 0 Then
                checksum = 10 - checksum
            End If
            code = code & checksum

        End If
    End Sub

    Public Overrides Function getpattern()
        Dim count As Integer = 0

        For count = 1 To Len(code)
            If Mid(code, count, 1) = "-" Then
                code = Mid(code, 1, count - 1) & Mid(code, count + 1, Len(code))
                count = count - 1
            End If
        Next
        If Len(code) = 10 Then
            code = Mid(code, 1, Len(code) - 1)
            code = "978" & code
            getcheckdigit()
        End If
        Return MyBase.getpattern()

    End Function
End Class
