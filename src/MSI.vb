Public Class MSI
    Inherits barcode



    ''' <summary>
    ''' Even positions, counted from the left, are summed and doubled, and the digits of that
    ''' product are added. Then the odd-position digits are added. Example: "1234" gives 2+4 =
    ''' 6, 6*2 = 12, 1+2 = 3, then 3+1+3 = 7, so the check digit is 3.
    ''' </summary>
    Public Sub getcheck10()
        Dim total2 As Integer
        Dim total3 As Integer
        Dim total4 As Integer = 0
        Dim count As Integer
        Dim temp As Integer
        Dim outp As Integer
        Try
            If code.Length > 1 Then

                For count = 2 To code.Length Step 2
                    total2 = total2 + CDbl(Mid(code, count, 1))
                Next

                total3 = total2 * 2

                For count = 1 To CStr(total3).Length
                    total4 = total4 + CInt(Mid(CStr(total3), count, 1))
                Next

                temp = total4

                For count = 1 To code.Length Step 2
                    temp = temp + CInt(Mid(code, count, 1))
                Next

                outp = 10 - (temp Mod 10)
                If outp = 10 Then outp = 0
                code = code & outp
            ElseIf code.Length = 1 Then
                outp = 10 - (CInt(code) * 2)
                code = code & outp
            End If
        Catch ex As Exception
            MessageBox.Show("There was an error", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Weights run 2 to 7 from the rightmost digit, and the seventh digit is weighted 2.
    ''' Example: "123" gives 3*2 + 2*3 + 1*4 = 16, 16 Mod 11 = 5, so the check digit is 6.
    ''' </summary>
    Public Sub getcheck11()
        Dim total As Integer
        Dim count As Integer = 0
        Dim addon As Integer
        Try
            For count = 1 To code.Length
                If count Mod 7 = 0 Then
                    addon = addon + CInt(Mid(code, code.Length + 1 - count, 1)) * 2
                Else
                    addon = addon + CInt(Mid(code, code.Length + 1 - count, 1)) * (((count - 1) Mod 7) + 2)
                End If
            Next
            total = 11 - addon Mod 11
            If total = 11 Then total = 0
            code = code & total
        Catch ex As Exception
            MessageBox.Show("There was an error", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each call appends one digit, so the second check also covers the first.
    ''' </summary>
    Public Sub getcheck10double()
        getcheck10()
        getcheck10()
    End Sub

    Public Sub getcheck11then10()
        getcheck11()
        getcheck10()
    End Sub

    Public Overrides Function getpattern()
        Dim count As Integer = 0
        ' Each digit is four bits, where "1" is "110" and "0" is "100". The start is "110" and
        ' the stop is "1001".
        Dim pattern As String = "000000000110"
        Dim pattern1() As String = {"100100100100", "100100100110", "100100110100", "100100110110", "100110100100", _
                                    "100110100110", "100110110100", "100110110110", "110100100100", "110100100110"}
        Try
            For count = 1 To Len(code)
                pattern += pattern1(CInt(Mid(code, count, 1)))
            Next
            pattern = pattern & "1001000000000"
        Catch ex As Exception
            MessageBox.Show("There was an error", ex.Message)
        End Try
        Return pattern
    End Function

End Class
