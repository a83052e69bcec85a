Public Class code11
    Inherits barcode



    ''' <summary>
    ''' The C check is the weighted sum Mod 11, with weights 1 to 10 from the rightmost
    ''' character, repeating; a check of 10 is appended as "-".
    ''' </summary>
    Public Overrides Sub getcheckdigit()
        Dim total As Integer = 0
        Dim count As Integer = 0
        Dim total2 As Integer = 0

        For count = 1 To Len(code)
            If Mid(code, Len(code) + 1 - count, 1) = "-" Then
                total = total + (10 * ((count - 1) Mod 10 + 1))
            Else
                total = total + (CInt(Mid(code, Len(code) + 1 - count, 1)) * ((count - 1) Mod 10 + 1))
            End If
        Next

        total = total Mod 11
        code = code & If(total = 10, "-", CStr(total))

        ' The K check is added only when code, now including C, is at least as long as
        ' frmdpi.numKChk. This makes the result depend on that form's setting.
        If Len(code) >= frmdpi.numKChk.Value Then
            For count = 1 To Len(code)
                If Mid(code, Len(code) + 1 - count, 1) = "-" Then
                    total2 = total2 + (10 * ((count - 1) Mod 9 + 1))
                Else
                    total2 = total2 + (CInt(Mid(code, Len(code) + 1 - count, 1)) * ((count - 1) Mod 9 + 1))
                End If
            Next
            ' K weights run 1 to 9 from the right, repeating, and K is taken Mod 11 like C.
            total2 = total2 Mod 11

            code = code & If(total2 = 10, "-", CStr(total2))
        End If

    End Sub

    Public Overrides Function getpattern()
        Dim count As Integer = 0

        ' Nine quiet-zone zeros and then the start character. Every character is followed by a
        ' "0" gap. A hyphen uses marker, and any other non-digit makes CInt throw.
        Dim startstop As String = "00000000010110010"
        Dim code11() As String = {"101011", "1101011", "1001011", "1100101", "1011011", "1101101", _
                                  "1001101", "1010011", "1101001", "110101"}
        Dim marker As String = "101101"

        For count = 1 To Len(code)
            If Mid(code, count, 1) = "-" Then
                startstop = startstop & marker & "0"
            Else
                startstop = startstop & code11((CInt(Mid(code, count, 1)))) & "0"
            End If
        Next

        startstop = startstop + "10110010000000000"
        Return startstop
    End Function
End Class
