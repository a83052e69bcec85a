Public Class MSI
    Inherits barcode



    ''' <summary>
    ''' The Luhn rule: from the rightmost digit, every second digit is doubled, and the digits of
    ''' the products and the other digits are added. Example: "1234" gives 8 + 3 + 4 + 1 = 16, so
    ''' the check digit is 4.
    ''' </summary>
    Public Sub getcheck10()
        Dim total2 As Integer
        Dim count As Integer
        Dim temp As Integer
        Dim outp As Integer
        Try
            If code.Length > 0 Then

                For count = 1 To code.Length
                    temp = CInt(Mid(code, code.Length + 1 - count, 1)) * (1 + count Mod 2)
                    total2 = total2 + temp \ 10 + temp Mod 10
                Next

                outp = (10 - total2 Mod 10) Mod 10
                code = code & outp
            End If
        Catch ex As Exception
            MessageBox.Show("There was an error", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Weights run 2 to 7 from the rightmost digit, then start again at 2.
    ''' Example: "123" gives 3*2 + 2*3 + 1*4 = 16, 16 Mod 11 = 5, so the check digit is 6.
    ''' </summary>
    Public Sub getcheck11()
        Dim total As Integer
        Dim count As Integer = 0
        Dim addon As Integer
        Try
            For count = 1 To code.Length
                addon = addon + CInt(Mid(code, code.Length + 1 - count, 1)) * (((count - 1) Mod 6) + 2)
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
            Return Nothing
        End Try
        Return pattern
    End Function

End Class
