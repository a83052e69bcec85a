''' <summary>
''' Builds bar and space module strings for two barcode types, in which "1" is one bar module and
''' "0" one space module, with nine space modules of margin at each end. The codabar class maps each
''' character of the inherited code to a fixed pattern and joins characters with a single space
''' module. The code128C class first appends a weighted modulo-103 check value to code in
''' getcheckdigit. Its getpattern then reads code two digits at a time as symbol values and wraps
''' them in a start and a stop symbol. Both getpattern methods return Nothing rather than a partial
''' string when a character or value has no pattern, so callers must test for Nothing, and
''' getcheckdigit must run before getpattern for the check symbol to be drawn.
''' </summary>
Public Class codabar
    Inherits barcode

    ''' <summary>
    ''' Walks code one character at a time with Mid, which is 1-based, and keeps adding to a single
    ''' growing string. No start or stop character is checked or added here, so code must already
    ''' hold them.
    ''' </summary>
    Public Overrides Function getpattern()
        ' Leading margin of nine space modules. It mirrors the trailing nine added after the loop.
        Dim pattern As String = "000000000"
        Dim k As Integer

        ' An empty code skips the loop and returns just the two margins, 18 zeros in all.
        For k = 1 To Len(code)
            ' Digits, "-" and "$" take 9 modules and the other characters take 10. The output
            ' length therefore depends on which characters appear, not only on how many there are.
            Select Case Mid(code, k, 1)
                Case "0"
                    pattern = pattern & "101010011"
                Case "1"
                    pattern = pattern & "101011001"
                Case "2"
                    pattern = pattern & "101001011"
                Case "3"
                    pattern = pattern & "110010101"
                Case "4"
                    pattern = pattern & "101101001"
                Case "5"
                    pattern = pattern & "110101001"
                Case "6"
                    pattern = pattern & "100101011"
                Case "7"
                    pattern = pattern & "100101101"
                Case "8"
                    pattern = pattern & "100110101"
                Case "9"
                    pattern = pattern & "110100101"
                Case "-"
                    pattern = pattern & "101001101"
                Case "$"
                    pattern = pattern & "101100101"
                Case ":"
                    pattern = pattern & "1101011011"
                Case "/"
                    pattern = pattern & "1101101011"
                Case "."
                    pattern = pattern & "1101101101"
                Case "+"
                    pattern = pattern & "1011011011"
                Case "A", "T"
                    pattern = pattern & "1011001001"
                Case "B", "N"
                    pattern = pattern & "1001001011"
                Case "C", "*"
                    pattern = pattern & "1010010011"
                Case "D", "E"
                    pattern = pattern & "1010011001"
                Case Else
                    ' Any character not listed ends the method at once, and the pattern built so
                    ' far is dropped.
                    Return (Nothing)
            End Select
            ' A single space module separates neighbouring characters, but none follows the last
            ' one because the trailing margin comes next.
            If k < Len(code) Then
                pattern = pattern & "0"
            End If
        Next
        ' Example: "A1B" gives 9 + 10 + 1 + 9 + 1 + 10 + 9 = 49 modules.
        pattern = pattern & "000000000"
        Return (pattern)
    End Function
End Class
Public Class code128C
    Inherits barcode
    ''' <summary>
    ''' Changes code in place by appending the check value to it. Calling this a second time treats
    ''' the first check as data and appends another one.
    ''' </summary>
    Public Overrides Sub getcheckdigit()
        Dim checksum As Integer, setdigit As Integer, tally As Integer, checkdigit As Integer
        Dim pairvalue As Integer
        ' tally is the position weight of each pair, starting at 1. The sum starts at 105, the
        ' value of the start symbol that getpattern writes first.
        tally = 1
        checksum = 105
        ' An odd trailing digit is never read because pairs start only up to Length-1, and
        ' getpattern refuses such a code. Example:
        ' "1234" gives 105 + 12*1 + 34*2 = 185, 185 Mod 103 = 82, and code becomes "123482".
        For setdigit = 1 To code.Length - 1
            ' The two-character text is converted to Integer implicitly. A non-numeric pair throws
            ' here, and this method has no Try to catch it.
            pairvalue = Mid(code, setdigit, 2)
            checksum = checksum + (pairvalue * tally)
            ' This extra increment together with Next's own step of 1 moves two characters per
            ' pass. The loop limit is fixed when the loop starts, so the appended check never
            ' takes part in the sum.
            setdigit += 1
            tally += 1
        Next

        ' The result always lies from 0 to 102.
        checkdigit = checksum Mod 103

        ' Pads to exactly two digits so the check value stays aligned with getpattern's pair
        ' reading, e.g. 7 is appended as "07". A check of 100 to 102 has no digit pair and is
        ' appended as one character, Chr(200) to Chr(202), as code128 writes it.
        If checkdigit >= 100 Then
            ' Example: "98" gives 105 + 98*1 = 203, and 203 Mod 103 = 100, so code becomes "98"
            ' followed by Chr(200). That is three characters, which getpattern reads as the pair
            ' 98 and then a lone last character.
            code &= Chr(checkdigit + 100)
        ElseIf CStr(checkdigit).Length = 1 Then
            code &= "0" & checkdigit
        Else
            code &= checkdigit
        End If
    End Sub

    ''' <summary>
    ''' The output is a nine-module margin, the start symbol, one 11-module symbol per value, and
    ''' then the 13-module stop symbol and the closing margin.
    ''' </summary>
    Public Overrides Function getpattern()

        ' Nine margin zeros followed by the start pattern of value 105, written directly in 1/0
        ' form; it is the same pattern as table entry 105.
        Dim fullpattern As String = "00000000011010011100"
        Dim symbolpattern As String
        Dim symbolvalue As Integer
        Dim i As Integer


        i = 0
        ' Covers the implicit conversions inside the loop. A pair such as a digit followed by
        ' Chr(200), which an odd number of digits can produce, fails to convert and lands in
        ' Catch.
        Try

            ' Each pair becomes one 11-module symbol. Example: "123482" gives 9 + 11 + 3*11 + 22 =
            ' 75 characters. A lone last character is a check of 100 to 102; a lone digit there
            ' falls outside the table, so an odd number of digits is refused.
            For i = 1 To Len(code) Step 2
                ' Asc minus 100 maps a lone Chr(200) to Chr(202) back to 100 to 102, undoing
                ' getcheckdigit. A lone digit gives a negative value, for example "5" gives 53 -
                ' 100 = -47.
                symbolvalue = If(i = Len(code), Asc(Mid(code, i, 1)) - 100, Mid(code, i, 2))
                ' Pairs of digits can only reach 0 to 99. Values 100 to 106 come only from a lone
                ' last character, and entry 106 is the 13-module stop pattern.
                Select Case symbolvalue
                    Case 0
                        symbolpattern = "bbsbbssbbss"
                    Case 1
                        symbolpattern = "bbssbbsbbss"
                    Case 2
                        symbolpattern = "bbssbbssbbs"
                    Case 3
                        symbolpattern = "bssbssbbsss"
                    Case 4
                        symbolpattern = "bssbsssbbss"
                    Case 5
                        symbolpattern = "bsssbssbbss"
                    Case 6
                        symbolpattern = "bssbbssbsss"
                    Case 7
                        symbolpattern = "bssbbsssbss"
                    Case 8
                        symbolpattern = "bsssbbssbss"
                    Case 9
                        symbolpattern = "bbssbssbsss"
                    Case 10
                        symbolpattern = "bbssbsssbss"
                    Case 11
                        symbolpattern = "bbsssbssbss"
                    Case 12
                        symbolpattern = "bsbbssbbbss"
                    Case 13
                        symbolpattern = "bssbbsbbbss"
                    Case 14
                        symbolpattern = "bssbbssbbbs"
                    Case 15
                        symbolpattern = "bsbbbssbbss"
                    Case 16
                        symbolpattern = "bssbbbsbbss"
                    Case 17
                        symbolpattern = "bssbbbssbbs"
                    Case 18
                        symbolpattern = "bbssbbbssbs"
                    Case 19
                        symbolpattern = "bbssbsbbbss"
                    Case 20
                        symbolpattern = "bbssbssbbbs"
                    Case 21
                        symbolpattern = "bbsbbbssbss"
                    Case 22
                        symbolpattern = "bbssbbbsbss"
                    Case 23
                        symbolpattern = "bbbsbbsbbbs"
                    Case 24
                        symbolpattern = "bbbsbssbbss"
                    Case 25
                        symbolpattern = "bbbssbsbbss"
                    Case 26
                        symbolpattern = "bbbssbssbbs"
                    Case 27
                        symbolpattern = "bbbsbbssbss"
                    Case 28
                        symbolpattern = "bbbssbbsbss"
                    Case 29
                        symbolpattern = "bbbssbbssbs"
                    Case 30
                        symbolpattern = "bbsbbsbbsss"
                    Case 31
                        symbolpattern = "bbsbbsssbbs"
                    Case 32
                        symbolpattern = "bbsssbbsbbs"
                    Case 33
                        symbolpattern = "bsbsssbbsss"
                    Case 34
                        symbolpattern = "bsssbsbbsss"
                    Case 35
                        symbolpattern = "bsssbsssbbs"
                    Case 36
                        symbolpattern = "bsbbsssbsss"
                    Case 37
                        symbolpattern = "bsssbbsbsss"
                    Case 38
                        symbolpattern = "bsssbbsssbs"
                    Case 39
                        symbolpattern = "bbsbsssbsss"
                    Case 40
                        symbolpattern = "bbsssbsbsss"
                    Case 41
                        symbolpattern = "bbsssbsssbs"
                    Case 42
                        symbolpattern = "bsbbsbbbsss"
                    Case 43
                        symbolpattern = "bsbbsssbbbs"
                    Case 44
                        symbolpattern = "bsssbbsbbbs"
                    Case 45
                        symbolpattern = "bsbbbsbbsss"
                    Case 46
                        symbolpattern = "bsbbbsssbbs"
                    Case 47
                        symbolpattern = "bsssbbbsbbs"
                    Case 48
                        symbolpattern = "bbbsbbbsbbs"
                    Case 49
                        symbolpattern = "bbsbsssbbbs"
                    Case 50
                        symbolpattern = "bbsssbsbbbs"
                    Case 51
                        symbolpattern = "bbsbbbsbsss"
                    Case 52
                        symbolpattern = "bbsbbbsssbs"
                    Case 53
                        symbolpattern = "bbsbbbsbbbs"
                    Case 54
                        symbolpattern = "bbbsbsbbsss"
                    Case 55
                        symbolpattern = "bbbsbsssbbs"
                    Case 56
                        symbolpattern = "bbbsssbsbbs"
                    Case 57
                        symbolpattern = "bbbsbbsbsss"
                    Case 58
                        symbolpattern = "bbbsbbsssbs"
                    Case 59
                        symbolpattern = "bbbsssbbsbs"
                    Case 60
                        symbolpattern = "bbbsbbbbsbs"
                    Case 61
                        symbolpattern = "bbssbssssbs"
                    Case 62
                        symbolpattern = "bbbbsssbsbs"
                    Case 63
                        symbolpattern = "bsbssbbssss"
                    Case 64
                        symbolpattern = "bsbssssbbss"
                    Case 65
                        symbolpattern = "bssbsbbssss"
                    Case 66
                        symbolpattern = "bssbssssbbs"
                    Case 67
                        symbolpattern = "bssssbsbbss"
                    Case 68
                        symbolpattern = "bssssbssbbs"
                    Case 69
                        symbolpattern = "bsbbssbssss"
                    Case 70
                        symbolpattern = "bsbbssssbss"
                    Case 71
                        symbolpattern = "bssbbsbssss"
                    Case 72
                        symbolpattern = "bssbbssssbs"
                    Case 73
                        symbolpattern = "bssssbbsbss"
                    Case 74
                        symbolpattern = "bssssbbssbs"
                    Case 75
                        symbolpattern = "bbssssbssbs"
                    Case 76
                        symbolpattern = "bbssbsbssss"
                    Case 77
                        symbolpattern = "bbbbsbbbsbs"
                    Case 78
                        symbolpattern = "bbssssbsbss"
                    Case 79
                        symbolpattern = "bsssbbbbsbs"
                    Case 80
                        symbolpattern = "bsbssbbbbss"
                    Case 81
                        symbolpattern = "bssbsbbbbss"
                    Case 82
                        symbolpattern = "bssbssbbbbs"
                    Case 83
                        symbolpattern = "bsbbbbssbss"
                    Case 84
                        symbolpattern = "bssbbbbsbss"
                    Case 85
                        symbolpattern = "bssbbbbssbs"
                    Case 86
                        symbolpattern = "bbbbsbssbss"
                    Case 87
                        symbolpattern = "bbbbssbsbss"
                    Case 88
                        symbolpattern = "bbbbssbssbs"
                    Case 89
                        symbolpattern = "bbsbbsbbbbs"
                    Case 90
                        symbolpattern = "bbsbbbbsbbs"
                    Case 91
                        symbolpattern = "bbbbsbbsbbs"
                    Case 92
                        symbolpattern = "bsbsbbbbsss"
                    Case 93
                        symbolpattern = "bsbsssbbbbs"
                    Case 94
                        symbolpattern = "bsssbsbbbbs"
                    Case 95
                        symbolpattern = "bsbbbbsbsss"
                    Case 96
                        symbolpattern = "bsbbbbsssbs"
                    Case 97
                        symbolpattern = "bbbbsbsbsss"
                    Case 98
                        symbolpattern = "bbbbsbsssbs"
                    Case 99
                        symbolpattern = "bsbbbsbbbbs"
                    Case 100
                        symbolpattern = "bsbbbbsbbbs"
                    Case 101
                        symbolpattern = "bbbsbsbbbbs"
                    Case 102
                        symbolpattern = "bbbbsbsbbbs"
                    Case 103
                        symbolpattern = "bbsbssssbss"
                    Case 104
                        symbolpattern = "bbsbssbssss"
                    Case 105
                        symbolpattern = "bbsbssbbbss"
                    Case 106
                        symbolpattern = "bbsssbbbsbsbb"
                    Case Else
                        ' This failure path returns without a message, unlike the Catch path.
                        Return (Nothing)
                End Select
                Dim j As Integer = 0
                ' Turns each "b" into "1" and each "s" into "0", one output character per module.
                For j = 1 To Len(symbolpattern)
                    Select Case Mid(symbolpattern, j, 1)
                        Case "b"
                            fullpattern &= "1"
                        Case "s"
                            fullpattern &= "0"
                    End Select
                Next
            Next
        Catch ex As Exception
            ' The second argument is the caption, so ex.Message shows as the window title. The
            ' partial pattern is then discarded, as for a pair outside the table.
            MessageBox.Show("There was an error creating your Code128C Barcode", ex.Message)
            Return (Nothing)
        End Try

        ' This and the next line together write "1100011101011", which is table entry 106, the
        ' stop pattern. The next line then adds the nine-zero closing margin.
        fullpattern &= "11000111010"
        fullpattern &= "11000000000"


        Return (fullpattern)
    End Function

End Class
