''' <summary>
''' Encodes the code text as a string of 1s and 0s, one 9- or 10-module pattern per character.
''' </summary>
Public Class codabar
    Inherits barcode

    Public Overrides Function getpattern()
        ' Nine-zero quiet zone, matched by the trailing nine zeros. An empty code returns just
        ' these 18 zeros.
        Dim pattern As String = "000000000"
        Dim k As Integer

        For k = 1 To Len(code)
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
                ' One unknown character discards the whole pattern instead of skipping it.
                ' Matching is case-sensitive under the default binary comparison, so lowercase
                ' letters end here.
                Case Else
                    Return (Nothing)
            End Select
            ' A single zero separates characters but never follows the last one. Example: "A1B"
            ' gives 9 + 10 + 1 + 9 + 1 + 10 + 9 = 49 characters.
            If k < Len(code) Then
                pattern = pattern & "0"
            End If
        Next
        pattern = pattern & "000000000"
        Return (pattern)
    End Function
End Class
''' <summary>
''' Encodes an all-digit code as pairs of numeric symbols framed by a start pattern, a stop pattern
''' and quiet zones.
''' </summary>
Public Class code128C
    Inherits barcode
    ''' <summary>
    ''' getpattern encodes whatever code holds, so the check pair is encoded only if this runs
    ''' first; each further call appends another two digits.
    ''' </summary>
    Public Overrides Sub getcheckdigit()
        Dim checksum As Integer, setdigit As Integer, tally As Integer, checkdigit As Integer
        Dim pairvalue As Integer
        tally = 1
        ' The start value 105 enters the sum with weight 1, and the digit pairs then take weights
        ' 1, 2, 3 and so on.
        checksum = 105
        ' An odd trailing digit is never read because pairs start only up to Length-1, and
        ' getpattern refuses such a code. Example:
        ' "1234" gives 105 + 12*1 + 34*2 = 185, 185 Mod 103 = 82, and code becomes "123482".
        For setdigit = 1 To code.Length - 1
            ' The two characters are converted implicitly to Integer, so "05" counts as 5 and a
            ' non-numeric pair throws InvalidCastException, which this method does not catch.
            pairvalue = Mid(code, setdigit, 2)
            checksum = checksum + (pairvalue * tally)
            ' Together with the For loop's own step this advances two characters per pass, so
            ' setdigit takes the values 1, 3, 5 and reads one digit pair each time.
            setdigit += 1
            tally += 1
        Next

        ' The remainder 0 to 102 is the check value.
        checkdigit = checksum Mod 103

        ' Pads to exactly two digits so the check value stays aligned with getpattern's pair
        ' reading, e.g. 7 is appended as "07". A check of 100 to 102 has no digit pair and is
        ' appended as one character, Chr(200) to Chr(202), as code128 writes it.
        If checkdigit >= 100 Then
            code &= Chr(checkdigit + 100)
        ElseIf CStr(checkdigit).Length = 1 Then
            code &= "0" & checkdigit
        Else
            code &= checkdigit
        End If
    End Sub

    Public Overrides Function getpattern()

        ' Nine zeros of quiet zone, then the start pattern, which matches table entry 105.
        Dim stringmember As String = "00000000011010011100"
        Dim letterdigit As String
        Dim sixteenbitletter As Integer
        Dim i As Integer


        i = 0
        Try

            ' Each pair becomes one 11-module symbol. Example: "123482" gives 9 + 11 + 3*11 + 22 =
            ' 75 characters. A lone last character is a check of 100 to 102; a lone digit there
            ' falls outside the table, so an odd number of digits is refused.
            For i = 1 To Len(code) Step 2
                sixteenbitletter = If(i = Len(code), Asc(Mid(code, i, 1)) - 100, Mid(code, i, 2))
                Select Case sixteenbitletter
                    Case 0
                        letterdigit = "bbsbbssbbss"
                    Case 1
                        letterdigit = "bbssbbsbbss"
                    Case 2
                        letterdigit = "bbssbbssbbs"
                    Case 3
                        letterdigit = "bssbssbbsss"
                    Case 4
                        letterdigit = "bssbsssbbss"
                    Case 5
                        letterdigit = "bsssbssbbss"
                    Case 6
                        letterdigit = "bssbbssbsss"
                    Case 7
                        letterdigit = "bssbbsssbss"
                    Case 8
                        letterdigit = "bsssbbssbss"
                    Case 9
                        letterdigit = "bbssbssbsss"
                    Case 10
                        letterdigit = "bbssbsssbss"
                    Case 11
                        letterdigit = "bbsssbssbss"
                    Case 12
                        letterdigit = "bsbbssbbbss"
                    Case 13
                        letterdigit = "bssbbsbbbss"
                    Case 14
                        letterdigit = "bssbbssbbbs"
                    Case 15
                        letterdigit = "bsbbbssbbss"
                    Case 16
                        letterdigit = "bssbbbsbbss"
                    Case 17
                        letterdigit = "bssbbbssbbs"
                    Case 18
                        letterdigit = "bbssbbbssbs"
                    Case 19
                        letterdigit = "bbssbsbbbss"
                    Case 20
                        letterdigit = "bbssbssbbbs"
                    Case 21
                        letterdigit = "bbsbbbssbss"
                    Case 22
                        letterdigit = "bbssbbbsbss"
                    Case 23
                        letterdigit = "bbbsbbsbbbs"
                    Case 24
                        letterdigit = "bbbsbssbbss"
                    Case 25
                        letterdigit = "bbbssbsbbss"
                    Case 26
                        letterdigit = "bbbssbssbbs"
                    Case 27
                        letterdigit = "bbbsbbssbss"
                    Case 28
                        letterdigit = "bbbssbbsbss"
                    Case 29
                        letterdigit = "bbbssbbssbs"
                    Case 30
                        letterdigit = "bbsbbsbbsss"
                    Case 31
                        letterdigit = "bbsbbsssbbs"
                    Case 32
                        letterdigit = "bbsssbbsbbs"
                    Case 33
                        letterdigit = "bsbsssbbsss"
                    Case 34
                        letterdigit = "bsssbsbbsss"
                    Case 35
                        letterdigit = "bsssbsssbbs"
                    Case 36
                        letterdigit = "bsbbsssbsss"
                    Case 37
                        letterdigit = "bsssbbsbsss"
                    Case 38
                        letterdigit = "bsssbbsssbs"
                    Case 39
                        letterdigit = "bbsbsssbsss"
                    Case 40
                        letterdigit = "bbsssbsbsss"
                    Case 41
                        letterdigit = "bbsssbsssbs"
                    Case 42
                        letterdigit = "bsbbsbbbsss"
                    Case 43
                        letterdigit = "bsbbsssbbbs"
                    Case 44
                        letterdigit = "bsssbbsbbbs"
                    Case 45
                        letterdigit = "bsbbbsbbsss"
                    Case 46
                        letterdigit = "bsbbbsssbbs"
                    Case 47
                        letterdigit = "bsssbbbsbbs"
                    Case 48
                        letterdigit = "bbbsbbbsbbs"
                    Case 49
                        letterdigit = "bbsbsssbbbs"
                    Case 50
                        letterdigit = "bbsssbsbbbs"
                    Case 51
                        letterdigit = "bbsbbbsbsss"
                    Case 52
                        letterdigit = "bbsbbbsssbs"
                    Case 53
                        letterdigit = "bbsbbbsbbbs"
                    Case 54
                        letterdigit = "bbbsbsbbsss"
                    Case 55
                        letterdigit = "bbbsbsssbbs"
                    Case 56
                        letterdigit = "bbbsssbsbbs"
                    Case 57
                        letterdigit = "bbbsbbsbsss"
                    Case 58
                        letterdigit = "bbbsbbsssbs"
                    Case 59
                        letterdigit = "bbbsssbbsbs"
                    Case 60
                        letterdigit = "bbbsbbbbsbs"
                    Case 61
                        letterdigit = "bbssbssssbs"
                    Case 62
                        letterdigit = "bbbbsssbsbs"
                    Case 63
                        letterdigit = "bsbssbbssss"
                    Case 64
                        letterdigit = "bsbssssbbss"
                    Case 65
                        letterdigit = "bssbsbbssss"
                    Case 66
                        letterdigit = "bssbssssbbs"
                    Case 67
                        letterdigit = "bssssbsbbss"
                    Case 68
                        letterdigit = "bssssbssbbs"
                    Case 69
                        letterdigit = "bsbbssbssss"
                    Case 70
                        letterdigit = "bsbbssssbss"
                    Case 71
                        letterdigit = "bssbbsbssss"
                    Case 72
                        letterdigit = "bssbbssssbs"
                    Case 73
                        letterdigit = "bssssbbsbss"
                    Case 74
                        letterdigit = "bssssbbssbs"
                    Case 75
                        letterdigit = "bbssssbssbs"
                    Case 76
                        letterdigit = "bbssbsbssss"
                    Case 77
                        letterdigit = "bbbbsbbbsbs"
                    Case 78
                        letterdigit = "bbssssbsbss"
                    Case 79
                        letterdigit = "bsssbbbbsbs"
                    Case 80
                        letterdigit = "bsbssbbbbss"
                    Case 81
                        letterdigit = "bssbsbbbbss"
                    Case 82
                        letterdigit = "bssbssbbbbs"
                    Case 83
                        letterdigit = "bsbbbbssbss"
                    Case 84
                        letterdigit = "bssbbbbsbss"
                    Case 85
                        letterdigit = "bssbbbbssbs"
                    Case 86
                        letterdigit = "bbbbsbssbss"
                    Case 87
                        letterdigit = "bbbbssbsbss"
                    Case 88
                        letterdigit = "bbbbssbssbs"
                    Case 89
                        letterdigit = "bbsbbsbbbbs"
                    Case 90
                        letterdigit = "bbsbbbbsbbs"
                    Case 91
                        letterdigit = "bbbbsbbsbbs"
                    Case 92
                        letterdigit = "bsbsbbbbsss"
                    Case 93
                        letterdigit = "bsbsssbbbbs"
                    Case 94
                        letterdigit = "bsssbsbbbbs"
                    Case 95
                        letterdigit = "bsbbbbsbsss"
                    Case 96
                        letterdigit = "bsbbbbsssbs"
                    Case 97
                        letterdigit = "bbbbsbsbsss"
                    Case 98
                        letterdigit = "bbbbsbsssbs"
                    Case 99
                        letterdigit = "bsbbbsbbbbs"
                    Case 100
                        letterdigit = "bsbbbbsbbbs"
                    Case 101
                        letterdigit = "bbbsbsbbbbs"
                    Case 102
                        letterdigit = "bbbbsbsbbbs"
                    Case 103
                        letterdigit = "bbsbssssbss"
                    Case 104
                        letterdigit = "bbsbssbssss"
                    Case 105
                        letterdigit = "bbsbssbbbss"
                    Case 106
                        letterdigit = "bbsssbbbsbsbb"
                    ' A pair outside 0 to 106, such as "-1", discards the whole pattern rather
                    ' than skipping one symbol.
                    Case Else
                        Return (Nothing)
                End Select
                Dim j As Integer = 0
                ' Only "b" and "s" produce output, so any other character in a table entry would
                ' silently shorten the symbol.
                For j = 1 To Len(letterdigit)
                    Select Case Mid(letterdigit, j, 1)
                        Case "b"
                            stringmember &= "1"
                        Case "s"
                            stringmember &= "0"
                    End Select
                Next
            Next
        Catch ex As Exception
            ' The second argument is the caption, so ex.Message shows as the window title. The
            ' partial pattern is then discarded, as for a pair outside the table.
            MessageBox.Show("There was an error creating your Code128C Barcode", ex.Message)
            Return (Nothing)
        End Try

        ' These two appends together form the 13-module stop pattern 1100011101011 followed by
        ' nine zeros, so they must stay paired and in this order.
        stringmember &= "11000111010"
        stringmember &= "11000000000"


        Return (stringmember)
    End Function

End Class
