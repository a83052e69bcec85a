''' <summary>
''' Turns the inherited code string into a string of 1s and 0s for a barcode, with one fixed bar and
''' space pattern per character. getcheckdigit computes a weighted modulo-103 check value over code
''' and appends it to code as one more character. getpattern must therefore run after it for the
''' check symbol to be drawn, and calling getcheckdigit twice appends two such characters.
''' getpattern maps each character through a value table to a symbol value from 0 to 106, expands
''' that value's b/s pattern into 1/0 and wraps the result in fixed leading and trailing bits. Each
''' method holds its own copy of the lookup table, and the two copies must stay identical.
''' </summary>
Public Class code128B
    Inherits barcode
    ''' <summary>
    ''' Builds the bit string from left to right: a fixed lead-in, then one expanded pattern per
    ''' character of code, then a fixed tail.
    ''' </summary>
    Public Overrides Function getpattern()
        ' Maps an index to a symbol value. Indices 0 to 31 and 127 to 194 hold -1. Indices 32 to
        ' 126 hold 0 to 94 (the index minus 32), and indices 195 to 206 hold 95 to 106 (the index
        ' minus 100). New Integer(206) declares 207 slots, which matches the 207 initialisers, so
        ' adding or removing an entry stops this from compiling.
        Dim valuetable() As Integer = New Integer(206) {
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, _
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, _
            0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31, 32, 33, 34, 35, 36, 37, 38, 39, _
            40, 41, 42, 43, 44, 45, 46, 47, 48, 49, 50, 51, 52, 53, 54, 55, 56, 57, 58, 59, 60, 61, 62, 63, 64, 65, 66, 67, 68, 69, 70, 71, 72, 73, 74, 75, 76, 77, 78, 79, 80, 81, 82, 83, 84, 85, 86, 87, 88, 89, 90, 91, 92, 93, 94, _
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, _
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, _
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, _
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, _
            95, 96, 97, 98, 99, 100, 101, 102, 103, 104, 105, 106}
        Dim tempstring As String = ""
        Dim looper = 0
        ' These are nine 0s of margin followed by 11010010000, the same bit run that case 104
        ' produces below. So every result opens with the symbol for value 104, and getcheckdigit
        ' seeds its total with 104 to match.
        Dim finalbinary As String = "00000000011010010000"
        Dim tempdigit As Integer = 0
        Dim loop2 As Integer = 0

        ' Each character of code adds one pattern. An empty code yields only the fixed leading and
        ' trailing bits, which are 20 plus 22 characters.
        For looper = 1 To code.Length
            ' tempdigit is whatever tablevalue returns for this character. Any value outside 0 to
            ' 106, including the table's -1 entries, falls through to Case Else.
            tempdigit = tablevalue(valuetable, Mid(code, looper, 1))
            ' Case 106's pattern is 13 elements long, two more than case 0's. That is why the tail
            ' appended after the loop starts with those same 13 elements.
            Select Case tempdigit
                Case 0
                    tempstring = "bbsbbssbbss"
                Case 1
                    tempstring = "bbssbbsbbss"
                Case 2
                    tempstring = "bbssbbssbbs"
                Case 3
                    tempstring = "bssbssbbsss"
                Case 4
                    tempstring = "bssbsssbbss"
                Case 5
                    tempstring = "bsssbssbbss"
                Case 6
                    tempstring = "bssbbssbsss"
                Case 7
                    tempstring = "bssbbsssbss"
                Case 8
                    tempstring = "bsssbbssbss"
                Case 9
                    tempstring = "bbssbssbsss"
                Case 10
                    tempstring = "bbssbsssbss"
                Case 11
                    tempstring = "bbsssbssbss"
                Case 12
                    tempstring = "bsbbssbbbss"
                Case 13
                    tempstring = "bssbbsbbbss"
                Case 14
                    tempstring = "bssbbssbbbs"
                Case 15
                    tempstring = "bsbbbssbbss"
                Case 16
                    tempstring = "bssbbbsbbss"
                Case 17
                    tempstring = "bssbbbssbbs"
                Case 18
                    tempstring = "bbssbbbssbs"
                Case 19
                    tempstring = "bbssbsbbbss"
                Case 20
                    tempstring = "bbssbssbbbs"
                Case 21
                    tempstring = "bbsbbbssbss"
                Case 22
                    tempstring = "bbssbbbsbss"
                Case 23
                    tempstring = "bbbsbbsbbbs"
                Case 24
                    tempstring = "bbbsbssbbss"
                Case 25
                    tempstring = "bbbssbsbbss"
                Case 26
                    tempstring = "bbbssbssbbs"
                Case 27
                    tempstring = "bbbsbbssbss"
                Case 28
                    tempstring = "bbbssbbsbss"
                Case 29
                    tempstring = "bbbssbbssbs"
                Case 30
                    tempstring = "bbsbbsbbsss"
                Case 31
                    tempstring = "bbsbbsssbbs"
                Case 32
                    tempstring = "bbsssbbsbbs"
                Case 33
                    tempstring = "bsbsssbbsss"
                Case 34
                    tempstring = "bsssbsbbsss"
                Case 35
                    tempstring = "bsssbsssbbs"
                Case 36
                    tempstring = "bsbbsssbsss"
                Case 37
                    tempstring = "bsssbbsbsss"
                Case 38
                    tempstring = "bsssbbsssbs"
                Case 39
                    tempstring = "bbsbsssbsss"
                Case 40
                    tempstring = "bbsssbsbsss"
                Case 41
                    tempstring = "bbsssbsssbs"
                Case 42
                    tempstring = "bsbbsbbbsss"
                Case 43
                    tempstring = "bsbbsssbbbs"
                Case 44
                    tempstring = "bsssbbsbbbs"
                Case 45
                    tempstring = "bsbbbsbbsss"
                Case 46
                    tempstring = "bsbbbsssbbs"
                Case 47
                    tempstring = "bsssbbbsbbs"
                Case 48
                    tempstring = "bbbsbbbsbbs"
                Case 49
                    tempstring = "bbsbsssbbbs"
                Case 50
                    tempstring = "bbsssbsbbbs"
                Case 51
                    tempstring = "bbsbbbsbsss"
                Case 52
                    tempstring = "bbsbbbsssbs"
                Case 53
                    tempstring = "bbsbbbsbbbs"
                Case 54
                    tempstring = "bbbsbsbbsss"
                Case 55
                    tempstring = "bbbsbsssbbs"
                Case 56
                    tempstring = "bbbsssbsbbs"
                Case 57
                    tempstring = "bbbsbbsbsss"
                Case 58
                    tempstring = "bbbsbbsssbs"
                Case 59
                    tempstring = "bbbsssbbsbs"
                Case 60
                    tempstring = "bbbsbbbbsbs"
                Case 61
                    tempstring = "bbssbssssbs"
                Case 62
                    tempstring = "bbbbsssbsbs"
                Case 63
                    tempstring = "bsbssbbssss"
                Case 64
                    tempstring = "bsbssssbbss"
                Case 65
                    tempstring = "bssbsbbssss"
                Case 66
                    tempstring = "bssbssssbbs"
                Case 67
                    tempstring = "bssssbsbbss"
                Case 68
                    tempstring = "bssssbssbbs"
                Case 69
                    tempstring = "bsbbssbssss"
                Case 70
                    tempstring = "bsbbssssbss"
                Case 71
                    tempstring = "bssbbsbssss"
                Case 72
                    tempstring = "bssbbssssbs"
                Case 73
                    tempstring = "bssssbbsbss"
                Case 74
                    tempstring = "bssssbbssbs"
                Case 75
                    tempstring = "bbssssbssbs"
                Case 76
                    tempstring = "bbssbsbssss"
                Case 77
                    tempstring = "bbbbsbbbsbs"
                Case 78
                    tempstring = "bbssssbsbss"
                Case 79
                    tempstring = "bsssbbbbsbs"
                Case 80
                    tempstring = "bsbssbbbbss"
                Case 81
                    tempstring = "bssbsbbbbss"
                Case 82
                    tempstring = "bssbssbbbbs"
                Case 83
                    tempstring = "bsbbbbssbss"
                Case 84
                    tempstring = "bssbbbbsbss"
                Case 85
                    tempstring = "bssbbbbssbs"
                Case 86
                    tempstring = "bbbbsbssbss"
                Case 87
                    tempstring = "bbbbssbsbss"
                Case 88
                    tempstring = "bbbbssbssbs"
                Case 89
                    tempstring = "bbsbbsbbbbs"
                Case 90
                    tempstring = "bbsbbbbsbbs"
                Case 91
                    tempstring = "bbbbsbbsbbs"
                Case 92
                    tempstring = "bsbsbbbbsss"
                Case 93
                    tempstring = "bsbsssbbbbs"
                Case 94
                    tempstring = "bsssbsbbbbs"
                Case 95
                    tempstring = "bsbbbbsbsss"
                Case 96
                    tempstring = "bsbbbbsssbs"
                Case 97
                    tempstring = "bbbbsbsbsss"
                Case 98
                    tempstring = "bbbbsbsssbs"
                Case 99
                    tempstring = "bsbbbsbbbbs"
                Case 100
                    tempstring = "bsbbbbsbbbs"
                Case 101
                    tempstring = "bbbsbsbbbbs"
                Case 102
                    tempstring = "bbbbsbsbbbs"
                Case 103
                    tempstring = "bbsbssssbss"
                Case 104
                    tempstring = "bbsbssbssss"
                Case 105
                    tempstring = "bbsbssbbbss"
                Case 106
                    tempstring = "bbsssbbbsbsbb"
                Case Else
                    ' One unmapped character abandons the whole pattern. The function returns
                    ' Nothing rather than a partial string, so callers must handle that result.
                    Return Nothing
            End Select
            ' Expands the letters into bits, b to 1 and s to 0. Any other letter would be skipped
            ' without adding a bit.
            For loop2 = 1 To Len(tempstring)
                Select Case Mid(tempstring, loop2, 1)
                    Case "b"
                        finalbinary &= "1"
                    Case "s"
                        finalbinary &= "0"
                End Select
            Next
        Next
        ' Together with the next line, this appends 1100011101011, the 13 elements that case 106
        ' produces. Nine 0s of margin follow, matching the nine at the start.
        finalbinary &= "11000111010"
        finalbinary &= "11000000000"

        ' The function declares no return type, so it returns Object. The value here is either
        ' this String or Nothing.
        Return finalbinary
    End Function
    ''' <summary>
    ''' Computes the check value from the characters currently in code and appends it as one more
    ''' character, changing code in place.
    ''' </summary>
    Public Overrides Sub getcheckdigit()
        ' This is the same table as in getpattern. The check character appended below only maps
        ' back to its value if the two copies stay identical.
        Dim valuetable() As Integer = New Integer(206) {
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, _
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, _
            0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31, 32, 33, 34, 35, 36, 37, 38, 39, _
            40, 41, 42, 43, 44, 45, 46, 47, 48, 49, 50, 51, 52, 53, 54, 55, 56, 57, 58, 59, 60, 61, 62, 63, 64, 65, 66, 67, 68, 69, 70, 71, 72, 73, 74, 75, 76, 77, 78, 79, 80, 81, 82, 83, 84, 85, 86, 87, 88, 89, 90, 91, 92, 93, 94, _
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, _
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, _
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, _
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, -1, _
            95, 96, 97, 98, 99, 100, 101, 102, 103, 104, 105, 106}
        ' The running sum starts at 104, the value of the symbol that getpattern always emits
        ' first, taken with weight 1.
        Dim total = 104
        Dim multiplier = 1
        Dim looper As Integer
        Dim tempint As Integer
        Dim checkdigit As Integer

        ' Weights run 1, 2, 3 and so on by position in code, so the first character gets weight 1.
        For looper = 1 To code.Length
            tempint = tablevalue(valuetable, Mid(code, looper, 1))
            ' Characters that the table marks -1 add nothing, but the multiplier still advances,
            ' so later characters keep their positional weights.
            If tempint <> -1 Then
                total += tempint * multiplier
            End If
            multiplier += 1
        Next
        ' Worked example: if "A" looks up index 65, its value is 33. For code "A", total is 104 +
        ' 33 × 1 = 137, and 137 Mod 103 = 34. The result always lies between 0 and 102.
        checkdigit = total Mod 103
        ' These offsets invert the table. Values 0 to 94 become indices 32 to 126, and 95 to 102
        ' become 195 to 202, so the appended character looks up to its own check value. In the
        ' example, 34 becomes 66, the character B. The first two branches add the same 32.
        If checkdigit < 64 Then
            checkdigit += 32
        ElseIf checkdigit >= 64 And checkdigit < 95 Then
            checkdigit += 32
        ElseIf checkdigit >= 95 Then
            checkdigit += 100
        End If
        ' Because code grows here, getpattern must run after this call to include the check
        ' symbol. Each further call appends another check character, computed over the previous
        ' one as well.
        code &= Chr(checkdigit)
    End Sub
End Class
