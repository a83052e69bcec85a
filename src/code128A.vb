''' <summary>
''' Turns the inherited code text into a Code 128 bar pattern for character set A, written as a
''' string of 1s for bar modules and 0s for space modules. Both methods build the same 207-entry
''' table that maps a character code to a symbol value, with -1 for characters the set cannot show.
''' getcheckdigit computes a weighted modulo-103 sum seeded with 103 and appends it to code as one
''' character that the table maps back to that sum. getpattern expands every character of code
''' between fixed leading and trailing blocks, so the check character is encoded only if
''' getcheckdigit ran first.
''' </summary>
Public Class code128A
    Inherits barcode

    ''' <summary>
    ''' Returns the module string for the current contents of code, or Nothing as soon as any
    ''' character has no symbol value. The result is built left to right: a fixed prefix, then the
    ''' expanded pattern of each character in order, then a fixed suffix. The return type is left
    ''' implicit, so callers receive an Object holding either a String or Nothing. The method only
    ''' reads code. Any check character must already be in code when this runs.
    ''' </summary>
    Public Overrides Function getpattern()

        Dim alphabet(), symbolvalue As Integer

        ' Indexes run 0 to 206. A character whose Asc value falls outside that range counts as
        ' -1, like an unmapped one.
        ReDim alphabet(206)

        ' Character codes 0 to 31, the ASCII control characters, take symbol values 64 to 95. For
        ' example, code 0 gives 64 and code 31 gives 95.
        alphabet(0) = 64
        alphabet(1) = 65
        alphabet(2) = 66
        alphabet(3) = 67
        alphabet(4) = 68
        alphabet(5) = 69
        alphabet(6) = 70
        alphabet(7) = 71
        alphabet(8) = 72
        alphabet(9) = 73
        alphabet(10) = 74
        alphabet(11) = 75
        alphabet(12) = 76
        alphabet(13) = 77
        alphabet(14) = 78
        alphabet(15) = 79
        alphabet(16) = 80
        alphabet(17) = 81
        alphabet(18) = 82
        alphabet(19) = 83
        alphabet(20) = 84
        alphabet(21) = 85
        alphabet(22) = 86
        alphabet(23) = 87
        alphabet(24) = 88
        alphabet(25) = 89
        alphabet(26) = 90
        alphabet(27) = 91
        alphabet(28) = 92
        alphabet(29) = 93
        alphabet(30) = 94
        alphabet(31) = 95

        ' Character codes 32 to 95, space through underscore, take symbol values 0 to 63, so the
        ' value is the code minus 32. For example, "A" has code 65 and value 33, and the digit "0"
        ' has code 48 and value 16.
        alphabet(32) = 0
        alphabet(33) = 1
        alphabet(34) = 2
        alphabet(35) = 3
        alphabet(36) = 4
        alphabet(37) = 5
        alphabet(38) = 6
        alphabet(39) = 7
        alphabet(40) = 8
        alphabet(41) = 9
        alphabet(42) = 10
        alphabet(43) = 11
        alphabet(44) = 12
        alphabet(45) = 13
        alphabet(46) = 14
        alphabet(47) = 15
        alphabet(48) = 16
        alphabet(49) = 17
        alphabet(50) = 18
        alphabet(51) = 19
        alphabet(52) = 20
        alphabet(53) = 21
        alphabet(54) = 22
        alphabet(55) = 23
        alphabet(56) = 24
        alphabet(57) = 25
        alphabet(58) = 26
        alphabet(59) = 27
        alphabet(60) = 28
        alphabet(61) = 29
        alphabet(62) = 30
        alphabet(63) = 31
        alphabet(64) = 32
        alphabet(65) = 33
        alphabet(66) = 34
        alphabet(67) = 35
        alphabet(68) = 36
        alphabet(69) = 37
        alphabet(70) = 38
        alphabet(71) = 39
        alphabet(72) = 40
        alphabet(73) = 41
        alphabet(74) = 42
        alphabet(75) = 43
        alphabet(76) = 44
        alphabet(77) = 45
        alphabet(78) = 46
        alphabet(79) = 47
        alphabet(80) = 48
        alphabet(81) = 49
        alphabet(82) = 50
        alphabet(83) = 51
        alphabet(84) = 52
        alphabet(85) = 53
        alphabet(86) = 54
        alphabet(87) = 55
        alphabet(88) = 56
        alphabet(89) = 57
        alphabet(90) = 58
        alphabet(91) = 59
        alphabet(92) = 60
        alphabet(93) = 61
        alphabet(94) = 62
        alphabet(95) = 63

        '96 is not valid in code 128A

        alphabet(96) = -1
        ' The -1 entries run on through index 194, which covers the lower-case letters and the
        ' codes above 127. getpattern gives up on such a character and returns Nothing, while
        ' getcheckdigit leaves it out of the sum.
        alphabet(97) = -1
        alphabet(98) = -1
        alphabet(99) = -1
        alphabet(100) = -1
        alphabet(101) = -1
        alphabet(102) = -1
        alphabet(103) = -1
        alphabet(104) = -1
        alphabet(105) = -1
        alphabet(106) = -1
        alphabet(107) = -1
        alphabet(108) = -1
        alphabet(109) = -1
        alphabet(110) = -1
        alphabet(111) = -1
        alphabet(112) = -1
        alphabet(113) = -1
        alphabet(114) = -1
        alphabet(115) = -1
        alphabet(116) = -1
        alphabet(117) = -1
        alphabet(118) = -1
        alphabet(119) = -1
        alphabet(120) = -1
        alphabet(121) = -1
        alphabet(122) = -1
        alphabet(123) = -1
        alphabet(124) = -1
        alphabet(125) = -1
        alphabet(126) = -1
        alphabet(127) = -1
        alphabet(128) = -1
        alphabet(129) = -1
        alphabet(130) = -1
        alphabet(131) = -1
        alphabet(132) = -1
        alphabet(133) = -1
        alphabet(134) = -1
        alphabet(135) = -1
        alphabet(136) = -1
        alphabet(137) = -1
        alphabet(138) = -1
        alphabet(139) = -1
        alphabet(140) = -1
        alphabet(141) = -1
        alphabet(142) = -1
        alphabet(143) = -1
        alphabet(144) = -1
        alphabet(145) = -1
        alphabet(146) = -1
        alphabet(147) = -1
        alphabet(148) = -1
        alphabet(149) = -1
        alphabet(150) = -1
        alphabet(151) = -1
        alphabet(152) = -1
        alphabet(153) = -1
        alphabet(154) = -1
        alphabet(155) = -1
        alphabet(156) = -1
        alphabet(157) = -1
        alphabet(158) = -1
        alphabet(159) = -1
        alphabet(160) = -1
        alphabet(161) = -1
        alphabet(162) = -1
        alphabet(163) = -1
        alphabet(164) = -1
        alphabet(165) = -1
        alphabet(166) = -1
        alphabet(167) = -1
        alphabet(168) = -1
        alphabet(169) = -1
        alphabet(170) = -1
        alphabet(171) = -1
        alphabet(172) = -1
        alphabet(173) = -1
        alphabet(174) = -1
        alphabet(175) = -1
        alphabet(176) = -1
        alphabet(177) = -1
        alphabet(178) = -1
        alphabet(179) = -1
        alphabet(180) = -1
        alphabet(181) = -1
        alphabet(182) = -1
        alphabet(183) = -1
        alphabet(184) = -1
        alphabet(185) = -1
        alphabet(186) = -1
        alphabet(187) = -1
        alphabet(188) = -1
        alphabet(189) = -1
        alphabet(190) = -1
        alphabet(191) = -1
        alphabet(192) = -1
        alphabet(193) = -1
        alphabet(194) = -1

        ' Character codes 195 to 206 stand for symbol values 95 to 106, values that no printable
        ' character in this set reaches. They let code carry those values directly. They also let
        ' getcheckdigit write check values 95 to 102 as the characters Chr(195) to Chr(202).
        alphabet(195) = 95
        alphabet(196) = 96
        alphabet(197) = 97
        alphabet(198) = 98
        alphabet(199) = 99
        alphabet(200) = 100
        alphabet(201) = 101
        alphabet(202) = 102
        alphabet(203) = 103
        alphabet(204) = 104
        alphabet(205) = 105
        alphabet(206) = 106

        Dim symbolpattern As String
        symbolpattern = ""
        Dim charposition As Integer
        Dim returnstring As String
        ' The seed is nine 0 modules followed by 11010000100, the same run that Case 103 below
        ' produces. This matches the 103 that getcheckdigit uses as its starting sum. With an
        ' empty code the loop never runs, and the result is just this prefix plus the suffix.
        returnstring = "00000000011010000100"
        charposition = 0
        symbolvalue = 0
        ' Mid is 1-based, so positions run from 1 to code.Length. Each character is looked up and
        ' expanded on its own, and no state carries from one character to the next.
        For charposition = 1 To code.Length
            ' For "A" (code 65) the table gives 33, which selects "bsbsssbbsss" below and adds
            ' 10100011000 to the result.
            symbolvalue = tablevalue(alphabet, Mid(code, charposition, 1))
            ' Each symbol value from 0 to 106 has its own run of b and s letters. Every run is 11
            ' modules long except value 106, which is 13.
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
                    ' This 13-module run is the same as the one the suffix writes at the end. A
                    ' Chr(206) inside code therefore places that run in the middle of the bars as
                    ' well.
                    symbolpattern = "bbsssbbbsbsbb"
                Case Else
                    ' Only -1 reaches this branch, because the table holds nothing else outside 0
                    ' to 106. The modules gathered so far are thrown away, and the whole call
                    ' yields Nothing instead of a partial pattern, so callers must check for
                    ' Nothing before treating the result as a String.
                    getpattern = Nothing
                    Exit Function
            End Select
            Dim position As Integer
            position = 0
            ' Each b becomes "1" and each s becomes "0". The Select has no Else branch, so any
            ' other letter would be dropped without a trace. No pattern above contains another
            ' letter.
            For position = 1 To Len(symbolpattern)
                Select Case Mid(symbolpattern, position, 1)
                    Case "b"
                        returnstring = returnstring & "1"
                    Case "s"
                        returnstring = returnstring & "0"
                End Select
            Next
        Next
        ' Together with the "11" at the start of the next line, this writes 1100011101011, the
        ' same run as Case 106 above.
        returnstring = returnstring & "11000111010"
        ' After the closing "11" come nine 0 modules, which mirror the nine-zero lead-in of the
        ' prefix.
        returnstring = returnstring & "11000000000"
        ' The length is 20 for the prefix, plus 11 for each ordinary character, plus 22 for the
        ' suffix. For example, code "AA" gives 20 + 22 + 22 = 64 modules.
        getpattern = returnstring
    End Function
    ''' <summary>
    ''' Computes the check character from the current code and appends it to code in place, so it
    ''' returns nothing. Every call adds one more character. A second call therefore counts the
    ''' first check character in its sum and appends a second one. A character with value -1 adds
    ''' nothing to the sum but still uses up a weight.
    ''' </summary>
    Public Overrides Sub getcheckdigit()
        'returns CODE 128 check digit. Method: find value of symbol chars, add weighted values,
        'find originalmodulus 103 of sum and look for resulting char in codeset. The character is the
        'check character.

        Dim alphabet(), symbolvalue, weight, sum, checksum_value As Integer
        Dim charposition As Integer
        ' Weights count from 1 at the first character. For example, the third character is
        ' multiplied by 3.
        weight = 1

        ' This table must match the one in getpattern entry for entry. The appended character is
        ' chosen so that this table maps it back to the checksum value. If the two tables differ,
        ' getpattern would draw a different symbol or return Nothing.
        ReDim alphabet(206)

        alphabet(0) = 64
        alphabet(1) = 65
        alphabet(2) = 66
        alphabet(3) = 67
        alphabet(4) = 68
        alphabet(5) = 69
        alphabet(6) = 70
        alphabet(7) = 71
        alphabet(8) = 72
        alphabet(9) = 73
        alphabet(10) = 74
        alphabet(11) = 75
        alphabet(12) = 76
        alphabet(13) = 77
        alphabet(14) = 78
        alphabet(15) = 79
        alphabet(16) = 80
        alphabet(17) = 81
        alphabet(18) = 82
        alphabet(19) = 83
        alphabet(20) = 84
        alphabet(21) = 85
        alphabet(22) = 86
        alphabet(23) = 87
        alphabet(24) = 88
        alphabet(25) = 89
        alphabet(26) = 90
        alphabet(27) = 91
        alphabet(28) = 92
        alphabet(29) = 93
        alphabet(30) = 94
        alphabet(31) = 95

        alphabet(32) = 0
        alphabet(33) = 1
        alphabet(34) = 2
        alphabet(35) = 3
        alphabet(36) = 4
        alphabet(37) = 5
        alphabet(38) = 6
        alphabet(39) = 7
        alphabet(40) = 8
        alphabet(41) = 9
        alphabet(42) = 10
        alphabet(43) = 11
        alphabet(44) = 12
        alphabet(45) = 13
        alphabet(46) = 14
        alphabet(47) = 15
        alphabet(48) = 16
        alphabet(49) = 17
        alphabet(50) = 18
        alphabet(51) = 19
        alphabet(52) = 20
        alphabet(53) = 21
        alphabet(54) = 22
        alphabet(55) = 23
        alphabet(56) = 24
        alphabet(57) = 25
        alphabet(58) = 26
        alphabet(59) = 27
        alphabet(60) = 28
        alphabet(61) = 29
        alphabet(62) = 30
        alphabet(63) = 31
        alphabet(64) = 32
        alphabet(65) = 33
        alphabet(66) = 34
        alphabet(67) = 35
        alphabet(68) = 36
        alphabet(69) = 37
        alphabet(70) = 38
        alphabet(71) = 39
        alphabet(72) = 40
        alphabet(73) = 41
        alphabet(74) = 42
        alphabet(75) = 43
        alphabet(76) = 44
        alphabet(77) = 45
        alphabet(78) = 46
        alphabet(79) = 47
        alphabet(80) = 48
        alphabet(81) = 49
        alphabet(82) = 50
        alphabet(83) = 51
        alphabet(84) = 52
        alphabet(85) = 53
        alphabet(86) = 54
        alphabet(87) = 55
        alphabet(88) = 56
        alphabet(89) = 57
        alphabet(90) = 58
        alphabet(91) = 59
        alphabet(92) = 60
        alphabet(93) = 61
        alphabet(94) = 62
        alphabet(95) = 63

        alphabet(96) = -1
        alphabet(97) = -1
        alphabet(98) = -1
        alphabet(99) = -1
        alphabet(100) = -1
        alphabet(101) = -1
        alphabet(102) = -1
        alphabet(103) = -1
        alphabet(104) = -1
        alphabet(105) = -1
        alphabet(106) = -1
        alphabet(107) = -1
        alphabet(108) = -1
        alphabet(109) = -1
        alphabet(110) = -1
        alphabet(111) = -1
        alphabet(112) = -1
        alphabet(113) = -1
        alphabet(114) = -1
        alphabet(115) = -1
        alphabet(116) = -1
        alphabet(117) = -1
        alphabet(118) = -1
        alphabet(119) = -1
        alphabet(120) = -1
        alphabet(121) = -1
        alphabet(122) = -1
        alphabet(123) = -1
        alphabet(124) = -1
        alphabet(125) = -1
        alphabet(126) = -1
        alphabet(127) = -1
        alphabet(128) = -1
        alphabet(129) = -1
        alphabet(130) = -1
        alphabet(131) = -1
        alphabet(132) = -1
        alphabet(133) = -1
        alphabet(134) = -1
        alphabet(135) = -1
        alphabet(136) = -1
        alphabet(137) = -1
        alphabet(138) = -1
        alphabet(139) = -1
        alphabet(140) = -1
        alphabet(141) = -1
        alphabet(142) = -1
        alphabet(143) = -1
        alphabet(144) = -1
        alphabet(145) = -1
        alphabet(146) = -1
        alphabet(147) = -1
        alphabet(148) = -1
        alphabet(149) = -1
        alphabet(150) = -1
        alphabet(151) = -1
        alphabet(152) = -1
        alphabet(153) = -1
        alphabet(154) = -1
        alphabet(155) = -1
        alphabet(156) = -1
        alphabet(157) = -1
        alphabet(158) = -1
        alphabet(159) = -1
        alphabet(160) = -1
        alphabet(161) = -1
        alphabet(162) = -1
        alphabet(163) = -1
        alphabet(164) = -1
        alphabet(165) = -1
        alphabet(166) = -1
        alphabet(167) = -1
        alphabet(168) = -1
        alphabet(169) = -1
        alphabet(170) = -1
        alphabet(171) = -1
        alphabet(172) = -1
        alphabet(173) = -1
        alphabet(174) = -1
        alphabet(175) = -1
        alphabet(176) = -1
        alphabet(177) = -1
        alphabet(178) = -1
        alphabet(179) = -1
        alphabet(180) = -1
        alphabet(181) = -1
        alphabet(182) = -1
        alphabet(183) = -1
        alphabet(184) = -1
        alphabet(185) = -1
        alphabet(186) = -1
        alphabet(187) = -1
        alphabet(188) = -1
        alphabet(189) = -1
        alphabet(190) = -1
        alphabet(191) = -1
        alphabet(192) = -1
        alphabet(193) = -1
        alphabet(194) = -1
        alphabet(195) = 95
        alphabet(196) = 96
        alphabet(197) = 97
        alphabet(198) = 98
        alphabet(199) = 99
        alphabet(200) = 100
        alphabet(201) = 101
        alphabet(202) = 102
        alphabet(203) = 103
        alphabet(204) = 104
        alphabet(205) = 105
        alphabet(206) = 106

        ' The sum starts at 103, the value of the prefix run that getpattern writes, counted with
        ' weight 1.
        sum = 103
        For charposition = 1 To code.Length
            symbolvalue = tablevalue(alphabet, Mid(code, charposition, 1))
            ' A skipped character still moves the weight forward on the next line. Every later
            ' character is therefore weighted by its true position in code.
            If Not (symbolvalue = -1) Then
                sum = sum + symbolvalue * weight
            End If
            weight = weight + 1
        Next
        ' For code "AB", the sum is 103 + 33×1 + 34×2 = 204, and 204 Mod 103 is 101. For code "A",
        ' the sum is 136, and 136 Mod 103 is 33. The result always lies between 0 and 102.
        checksum_value = sum Mod 103
        ' The branches turn the value back into a character code that the table maps to the same
        ' value. Values 0 to 63 become codes 32 to 95, values 64 to 94 become codes 0 to 30, and
        ' values 95 to 102 become codes 195 to 202. For code "A", the value 33 becomes 65, which
        ' is "A" again.
        If checksum_value < 64 Then
            checksum_value = checksum_value + 32
        ElseIf checksum_value >= 64 And checksum_value < 95 Then
            ' Subtract 64 from the modulus division
            checksum_value = checksum_value - 64
        ElseIf checksum_value >= 95 Then
            ' For code "AB", the value 101 becomes 201. The table then maps alphabet(201) back to
            ' 101.
            checksum_value = checksum_value + 100
        End If
        ' The check character changes code itself. getpattern then encodes it as the last symbol
        ' before the suffix, with no special handling.
        code = code + Chr(checksum_value)
    End Sub

End Class
