''' <summary>
''' Builds the five-digit supplement pattern from scode, where a weighted digit sum chooses the odd
''' or even parity set for each digit.
''' </summary>
Public Class supp5
    Inherits barcode

    Public Function getsupppattern()
        Dim total As Integer = 0
        Dim count As Integer = 0
        Dim oddparity() As String = {"0001101", "0011001", "0010011", "0111101", "0100011", _
                                "0110001", "0101111", "0111011", "0110111", "0001011"}
        Dim evenparity() As String = {"0100111", "0110011", "0011011", "0100001", "0011101", _
                                  "0111001", "0000101", "0010001", "0001001", "0010111"}
        ' Supplement start guard; nine blank modules close the pattern at the end.
        Dim valuepattern As String = "1011"
        Dim patterns() As String = {"EEOOO", "EOEOO", "EOOEO", "EOOOE", "OEEOO", _
                                    "OOEEO", "OOOEE", "OEOEO", "OEOOE", "OOEOE"}
        ' Positions 1, 3 and 5 weigh 3, and positions 2 and 4 weigh 9; e.g. 52495 gives 42 + 99 =
        ' 141, so parity row 1, EOEOO.
        For count = 1 To 5 Step 2
            total = total + CInt(Mid(scode, count, 1)) * 3
        Next
        For count = 2 To 5 Step 2
            total = total + CInt(Mid(scode, count, 1)) * 9
        Next
        total = total Mod 10
        For count = 1 To 5 Step 1
            If Mid((patterns(total)), count, 1) = "E" Then
                valuepattern = valuepattern & evenparity(CInt(Mid(scode, count, 1)))
            ElseIf Mid(patterns(total), count, 1) = "O" Then
                valuepattern = valuepattern & oddparity(CInt(Mid(scode, count, 1)))
            End If
            ' The 01 separator goes between digits only, none after the fifth.
            If count < Len(scode) Then
                valuepattern = valuepattern & "01"
            End If
        Next
        Return valuepattern & "000000000"
    End Function

End Class
