''' <summary>
''' Builds the module string for a two-digit add-on: "1011", then each digit's seven modules from
''' the odd or even table, "01" between the digits, and nine trailing "0"s. The parity pair for both
''' digits comes from the whole value Mod 4.
''' </summary>
Public Class supp2
    Inherits barcode

    Public Function getsupppattern()

        Dim oddparity() As String = New String() {"0001101", "0011001", "0010011", "0111101", "0100011", "0110001", "0101111", "0111011", "0110111", "0001011"}
        Dim evenparity() As String = New String() {"0100111", "0110011", "0011011", "0100001", "0011101", "0111001", "0000101", "0010001", "0001001", "0010111"}
        Dim valuepattern As String = "1011"
        Dim lparity() As String = New String() {"OO", "OE", "EO", "EE"}
        Dim i As Integer = 0
        For i = 1 To Len(scode)

            ' For "13", 13 Mod 4 is 1, giving "OE": digit 1 takes the odd table and digit 3 the
            ' even table.
            If Mid(lparity(CType(scode, Integer) Mod 4), i, 1) = "O" Then
                valuepattern = valuepattern + oddparity(CType(Mid(scode, i, 1), Integer))
            ElseIf Mid(lparity(CType(scode, Integer) Mod 4), i, 1) = "E" Then
                valuepattern = valuepattern + evenparity(CType(Mid(scode, i, 1), Integer))
            End If

            If i < Len(scode) Then valuepattern = valuepattern + "01"

        Next

        Return valuepattern + "000000000"

    End Function

End Class
