''' <summary>
''' Builds a binary bar pattern from the inherited code string, one 12-digit table entry per
''' character. getpattern wraps the character patterns in "*" delimiters, single "0" gaps and
''' nine-zero margins. getcheckdigit appends a table character derived from the code, so it must run
''' before getpattern for that character to appear in the bars.
''' </summary>
Public Class code39
    Inherits UPCGenerator1._5.barcode

    ''' <summary>
    ''' The row index is each character's check value: "0"-"9" are 0-9, "A" is 10 and "*" is 43.
    ''' </summary>
    Dim encoding2(,) As String = {{"0", "101001101101"}, {"1", "110100101011"}, {"2", "101100101011"}, {"3", "110110010101"}, {"4", "101001101011"}, {"5", "110100110101"}, {"6", "101100110101"}, {"7", "101001011011"}, {"8", "110100101101"}, {"9", "101100101101"}, {"A", "110101001011"}, {"B", "101101001011"}, {"C", "110110100101"}, {"D", "101011001011"}, {"E", "110101100101"}, {"F", "101101100101"}, {"G", "101010011011"}, {"H", "110101001101"}, {"I", "101101001101"}, {"J", "101011001101"}, {"K", "110101010011"}, {"L", "101101010011"}, {"M", "110110101001"}, {"N", "101011010011"}, {"O", "110101101001"}, {"P", "101101101001"}, {"Q", "101010110011"}, {"R", "110101011001"}, {"S", "101101011001"}, {"T", "101011011001"}, {"U", "110010101011"}, {"V", "100110101011"}, {"W", "110011010101"}, {"X", "100101101011"}, {"Y", "110010110101"}, {"Z", "100110110101"}, {"-", "100101011011"}, {".", "110010101101"}, {" ", "100110101101"}, {"$", "100100100101"}, {"/", "100100101001"}, {"+", "100101001001"}, {"%", "101001001001"}, {"*", "100101101101"}}
    Dim enc_i As Integer = 0
    Public Sub New()
        MyBase.New()
    End Sub
    Public Function getcpattern(ByVal c As String)
        Dim pattern As String = ""
        Dim j As Integer
        ' Length counts all 88 cells, so halving it gives the 44 rows.
        For j = 0 To (encoding2.Length / 2) - 1
            ' A character missing from the table matches no row and adds an empty pattern.
            If encoding2(j, 0) = c Then
                pattern = pattern & encoding2(j, 1)
            End If
        Next
        Return pattern
    End Function
    Public Overrides Function getpattern()
        Dim i As Integer
        Dim encoded_symbol As String = "000000000"
        i = 0
        encoded_symbol += getcpattern("*") + "0"
        For i = 1 To Len(code)
            encoded_symbol += getcpattern(Mid(code, i, 1))
            If i <= Len(code) Then encoded_symbol += "0"
        Next
        encoded_symbol += getcpattern("*") + "000000000"
        Return encoded_symbol
    End Function
    Public Overrides Sub getcheckdigit()
        Dim checkd As Integer = 0
        Dim i As Integer = 1
        Dim j As Integer = 1

        ' Sums the matching row indices; starting j at 1 loses nothing, because row 0 adds zero.
        For i = 1 To Len(code)
            For j = 1 To (encoding2.Length / 2) - 1
                If encoding2(j, 0) = Mid(code, i, 1) Then checkd += j
            Next
        Next
        ' Gives 0-42, so "*" is never appended. For example, "AB" gives 10+11=21, which appends
        ' "L".
        checkd = checkd Mod 43
        code = code + encoding2(checkd, 0)
    End Sub

End Class
