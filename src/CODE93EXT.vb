''' <summary>
''' Turns the text in code, which comes from barcode, into a Code 93 style string of 1 and 0
''' modules; characters outside the 43 direct ones are written as a shift symbol plus a letter.
''' getcheckdigit appends two check characters to code: first C over the data, then K over the data
''' plus C. Each is a weighted sum Mod 47 and may land on a shift value 43 to 46, which is stored as
''' character 193 to 196. getpattern then walks code one character at a time; getcharpattern picks
''' one or two symbol indexes per character, and getcpattern turns each index into modules, all
''' placed between a quiet-zoned start and stop. The check characters reach the pattern only if
''' getcheckdigit runs before getpattern, and every further call appends two more. thedigits is a
''' separate lookup that returns a shift index and a letter index for one character.
''' </summary>
Public Class code93ext
    Inherits barcode

    ''' <summary>
    ''' Returns a two-element array for one character: element 0 is a shift row index and element 1
    ''' a character row index, both into tabeldat1. Characters found directly give {-1, row}. Others
    ''' are looked up in tabeldat2, and both characters of their two-character sequence are then
    ''' found in tabeldat1. For example "!" is absent from rows 0 to 38, maps to "/A", and gives
    ''' {40, 10}. A character found in neither table gives {-1, -1}. Only the whole string is
    ''' compared, so a multi-character argument matches nothing and also gives {-1, -1}.
    ''' </summary>
    Private Function thedigits(ByVal character As String) As Integer()
        Dim i, j As Integer
        ' -1 is the "not found" marker. b1 keeps it for direct characters, which need no shift,
        ' and b2 keeps it when the character is in neither table.
        Dim b1 As Integer = -1
        Dim b2 As Integer = -1
        ' Upper bound 1 gives two slots, 0 and 1, which are filled at the end from b1 and b2.
        Dim p1(1) As Integer
        Dim tempstr As String
        ' Forty-three rows in all. Column 0 holds the character and the row number is the value it
        ' stands for: 0 to 9 for the digits, 10 to 35 for A to Z, then the seven symbols. The
        ' lookups below read only column 0; column 1 holds a 12-character 0/1 string that this
        ' method never reads.
        Dim tabeldat1(0 To 42, 0 To 1) As String
        ' Eighty-nine rows that map each remaining ASCII character to a two-character sequence: a
        ' shift character from "$", "%", "/" or "+", followed by a letter A to Z. Rows are not in
        ' ASCII order (row 33 is character 34, "*" sits at row 44), which is harmless because
        ' lookups compare column 0 by content.
        Dim tabeldat2(0 To 88, 0 To 1) As String

        tabeldat1(0, 0) = "0"
        tabeldat1(0, 1) = "101001101101"
        tabeldat1(1, 0) = "1"
        tabeldat1(1, 1) = "110100101011"
        tabeldat1(2, 0) = "2"
        tabeldat1(2, 1) = "101100101011"
        tabeldat1(3, 0) = "3"
        tabeldat1(3, 1) = "110110010101"
        tabeldat1(4, 0) = "4"
        tabeldat1(4, 1) = "101001101011"
        tabeldat1(5, 0) = "5"
        tabeldat1(5, 1) = "110100110101"
        tabeldat1(6, 0) = "6"
        tabeldat1(6, 1) = "101100110101"
        tabeldat1(7, 0) = "7"
        tabeldat1(7, 1) = "101001011011"
        tabeldat1(8, 0) = "8"
        tabeldat1(8, 1) = "110100101101"
        tabeldat1(9, 0) = "9"
        tabeldat1(9, 1) = "101100101101"
        tabeldat1(10, 0) = "A"
        tabeldat1(10, 1) = "110101001011"
        tabeldat1(11, 0) = "B"
        tabeldat1(11, 1) = "101101001011"
        tabeldat1(12, 0) = "C"
        tabeldat1(12, 1) = "110110100101"
        tabeldat1(13, 0) = "D"
        tabeldat1(13, 1) = "101011001011"
        tabeldat1(14, 0) = "E"
        tabeldat1(14, 1) = "110101100101"
        tabeldat1(15, 0) = "F"
        tabeldat1(15, 1) = "101101100101"
        tabeldat1(16, 0) = "G"
        tabeldat1(16, 1) = "101010011011"
        tabeldat1(17, 0) = "H"
        tabeldat1(17, 1) = "110101001101"
        tabeldat1(18, 0) = "I"
        tabeldat1(18, 1) = "101101001101"
        tabeldat1(19, 0) = "J"
        tabeldat1(19, 1) = "101011001101"
        tabeldat1(20, 0) = "K"
        tabeldat1(20, 1) = "110101010011"
        tabeldat1(21, 0) = "L"
        tabeldat1(21, 1) = "101101010011"
        tabeldat1(22, 0) = "M"
        tabeldat1(22, 1) = "110110101001"
        tabeldat1(23, 0) = "N"
        tabeldat1(23, 1) = "101011010011"
        tabeldat1(24, 0) = "O"
        tabeldat1(24, 1) = "110101101001"
        tabeldat1(25, 0) = "P"
        tabeldat1(25, 1) = "101101101001"
        tabeldat1(26, 0) = "Q"
        tabeldat1(26, 1) = "101010110011"
        tabeldat1(27, 0) = "R"
        tabeldat1(27, 1) = "110101011001"
        tabeldat1(28, 0) = "S"
        tabeldat1(28, 1) = "101101011001"
        tabeldat1(29, 0) = "T"
        tabeldat1(29, 1) = "101011011001"
        tabeldat1(30, 0) = "U"
        tabeldat1(30, 1) = "110010101011"
        tabeldat1(31, 0) = "V"
        tabeldat1(31, 1) = "100110101011"
        tabeldat1(32, 0) = "W"
        tabeldat1(32, 1) = "110011010101"
        tabeldat1(33, 0) = "X"
        tabeldat1(33, 1) = "100101101011"
        tabeldat1(34, 0) = "Y"
        tabeldat1(34, 1) = "110010110101"
        tabeldat1(35, 0) = "Z"
        tabeldat1(35, 1) = "100110110101"
        tabeldat1(36, 0) = "-"
        tabeldat1(36, 1) = "100101011011"
        tabeldat1(37, 0) = "."
        tabeldat1(37, 1) = "110010101101"
        tabeldat1(38, 0) = " "
        tabeldat1(38, 1) = "100110101101"
        tabeldat1(39, 0) = "$"
        tabeldat1(39, 1) = "100100100101"
        tabeldat1(40, 0) = "/"
        tabeldat1(40, 1) = "100100101001"
        tabeldat1(41, 0) = "+"
        tabeldat1(41, 1) = "100101001001"
        tabeldat1(42, 0) = "%"
        tabeldat1(42, 1) = "101001001001"

        ' Convert.ToChar builds the control characters 0 to 31 and 127, which have no printable
        ' literal; the same pattern gives the double quote (34) at row 33.
        tabeldat2(0, 0) = Convert.ToChar(0).ToString
        tabeldat2(0, 1) = "%U"
        tabeldat2(1, 0) = Convert.ToChar(1).ToString
        tabeldat2(1, 1) = "$A"
        tabeldat2(2, 0) = Convert.ToChar(2).ToString
        tabeldat2(2, 1) = "$B"
        tabeldat2(3, 0) = Convert.ToChar(3).ToString
        tabeldat2(3, 1) = "$C"
        tabeldat2(4, 0) = Convert.ToChar(4).ToString
        tabeldat2(4, 1) = "$D"
        tabeldat2(5, 0) = Convert.ToChar(5).ToString
        tabeldat2(5, 1) = "$E"
        tabeldat2(6, 0) = Convert.ToChar(6).ToString
        tabeldat2(6, 1) = "$F"
        tabeldat2(7, 0) = Convert.ToChar(7).ToString
        tabeldat2(7, 1) = "$G"
        tabeldat2(8, 0) = Convert.ToChar(8).ToString
        tabeldat2(8, 1) = "$H"
        tabeldat2(9, 0) = Convert.ToChar(9).ToString
        tabeldat2(9, 1) = "$I"
        tabeldat2(10, 0) = Convert.ToChar(10).ToString
        tabeldat2(10, 1) = "$J"
        tabeldat2(11, 0) = Convert.ToChar(11).ToString
        tabeldat2(11, 1) = "$K"
        tabeldat2(12, 0) = Convert.ToChar(12).ToString
        tabeldat2(12, 1) = "$L"
        tabeldat2(13, 0) = Convert.ToChar(13).ToString
        tabeldat2(13, 1) = "$M"
        tabeldat2(14, 0) = Convert.ToChar(14).ToString
        tabeldat2(14, 1) = "$N"
        tabeldat2(15, 0) = Convert.ToChar(15).ToString
        tabeldat2(15, 1) = "$O"
        tabeldat2(16, 0) = Convert.ToChar(16).ToString
        tabeldat2(16, 1) = "$P"
        tabeldat2(17, 0) = Convert.ToChar(17).ToString
        tabeldat2(17, 1) = "$Q"
        tabeldat2(18, 0) = Convert.ToChar(18).ToString
        tabeldat2(18, 1) = "$R"
        tabeldat2(19, 0) = Convert.ToChar(19).ToString
        tabeldat2(19, 1) = "$S"
        tabeldat2(20, 0) = Convert.ToChar(20).ToString
        tabeldat2(20, 1) = "$T"
        tabeldat2(21, 0) = Convert.ToChar(21).ToString
        tabeldat2(21, 1) = "$U"
        tabeldat2(22, 0) = Convert.ToChar(22).ToString
        tabeldat2(22, 1) = "$V"
        tabeldat2(23, 0) = Convert.ToChar(23).ToString
        tabeldat2(23, 1) = "$W"
        tabeldat2(24, 0) = Convert.ToChar(24).ToString
        tabeldat2(24, 1) = "$X"
        tabeldat2(25, 0) = Convert.ToChar(25).ToString
        tabeldat2(25, 1) = "$Y"
        tabeldat2(26, 0) = Convert.ToChar(26).ToString
        tabeldat2(26, 1) = "$Z"
        tabeldat2(27, 0) = Convert.ToChar(27).ToString
        tabeldat2(27, 1) = "%A"
        tabeldat2(28, 0) = Convert.ToChar(28).ToString
        tabeldat2(28, 1) = "%B"
        tabeldat2(29, 0) = Convert.ToChar(29).ToString
        tabeldat2(29, 1) = "%C"
        tabeldat2(30, 0) = Convert.ToChar(30).ToString
        tabeldat2(30, 1) = "%D"
        tabeldat2(31, 0) = Convert.ToChar(31).ToString
        tabeldat2(31, 1) = "%E"
        tabeldat2(32, 0) = "!"
        tabeldat2(32, 1) = "/A"
        tabeldat2(33, 0) = Convert.ToChar(34).ToString
        tabeldat2(33, 1) = "/B"
        tabeldat2(34, 0) = "#"
        tabeldat2(34, 1) = "/C"
        tabeldat2(35, 0) = "$"
        tabeldat2(35, 1) = "/D"
        tabeldat2(36, 0) = "%"
        tabeldat2(36, 1) = "/E"
        tabeldat2(37, 0) = "&"
        tabeldat2(37, 1) = "/F"
        tabeldat2(38, 0) = "'"
        tabeldat2(38, 1) = "/G"
        tabeldat2(39, 0) = "("
        tabeldat2(39, 1) = "/H"
        tabeldat2(40, 0) = ")"
        tabeldat2(40, 1) = "/I"
        tabeldat2(41, 0) = "+"
        tabeldat2(41, 1) = "/K"
        tabeldat2(42, 0) = ","
        tabeldat2(42, 1) = "/L"
        tabeldat2(43, 0) = "/"
        tabeldat2(43, 1) = "/O"
        tabeldat2(44, 0) = "*"
        tabeldat2(44, 1) = "/J"
        tabeldat2(45, 0) = ":"
        tabeldat2(45, 1) = "/Z"
        tabeldat2(46, 0) = ";"
        tabeldat2(46, 1) = "%F"
        tabeldat2(47, 0) = "<"
        tabeldat2(47, 1) = "%G"
        tabeldat2(48, 0) = "="
        tabeldat2(48, 1) = "%H"
        tabeldat2(49, 0) = ">"
        tabeldat2(49, 1) = "%I"
        tabeldat2(50, 0) = "?"
        tabeldat2(50, 1) = "%J"
        tabeldat2(51, 0) = "["
        tabeldat2(51, 1) = "%K"
        tabeldat2(52, 0) = "\"
        tabeldat2(52, 1) = "%L"
        tabeldat2(53, 0) = "]"
        tabeldat2(53, 1) = "%M"
        tabeldat2(54, 0) = "^"
        tabeldat2(54, 1) = "%N"
        tabeldat2(55, 0) = "_"
        tabeldat2(55, 1) = "%O"
        tabeldat2(56, 0) = "{"
        tabeldat2(56, 1) = "%P"
        tabeldat2(57, 0) = "|"
        tabeldat2(57, 1) = "%Q"
        tabeldat2(58, 0) = "}"
        tabeldat2(58, 1) = "%R"
        tabeldat2(59, 0) = "~"
        tabeldat2(59, 1) = "%S"
        tabeldat2(60, 0) = "`"
        tabeldat2(60, 1) = "%W"
        tabeldat2(61, 0) = "@"
        tabeldat2(61, 1) = "%V"
        tabeldat2(62, 0) = "a"
        tabeldat2(62, 1) = "+A"
        tabeldat2(63, 0) = "b"
        tabeldat2(63, 1) = "+B"
        tabeldat2(64, 0) = "c"
        tabeldat2(64, 1) = "+C"
        tabeldat2(65, 0) = "d"
        tabeldat2(65, 1) = "+D"
        tabeldat2(66, 0) = "e"
        tabeldat2(66, 1) = "+E"
        tabeldat2(67, 0) = "f"
        tabeldat2(67, 1) = "+F"
        tabeldat2(68, 0) = "g"
        tabeldat2(68, 1) = "+G"
        tabeldat2(69, 0) = "h"
        tabeldat2(69, 1) = "+H"
        tabeldat2(70, 0) = "i"
        tabeldat2(70, 1) = "+I"
        tabeldat2(71, 0) = "j"
        tabeldat2(71, 1) = "+J"
        tabeldat2(72, 0) = "k"
        tabeldat2(72, 1) = "+K"
        tabeldat2(73, 0) = "l"
        tabeldat2(73, 1) = "+L"
        tabeldat2(74, 0) = "m"
        tabeldat2(74, 1) = "+M"
        tabeldat2(75, 0) = "n"
        tabeldat2(75, 1) = "+N"
        tabeldat2(76, 0) = "o"
        tabeldat2(76, 1) = "+O"
        tabeldat2(77, 0) = "p"
        tabeldat2(77, 1) = "+P"
        tabeldat2(78, 0) = "q"
        tabeldat2(78, 1) = "+Q"
        tabeldat2(79, 0) = "r"
        tabeldat2(79, 1) = "+R"
        tabeldat2(80, 0) = "s"
        tabeldat2(80, 1) = "+S"
        tabeldat2(81, 0) = "t"
        tabeldat2(81, 1) = "+T"
        tabeldat2(82, 0) = "u"
        tabeldat2(82, 1) = "+U"
        tabeldat2(83, 0) = "v"
        tabeldat2(83, 1) = "+V"
        tabeldat2(84, 0) = "w"
        tabeldat2(84, 1) = "+W"
        tabeldat2(85, 0) = "x"
        tabeldat2(85, 1) = "+X"
        tabeldat2(86, 0) = "y"
        tabeldat2(86, 1) = "+Y"
        tabeldat2(87, 0) = "z"
        tabeldat2(87, 1) = "+Z"
        tabeldat2(88, 0) = Convert.ToChar(127).ToString
        tabeldat2(88, 1) = "%T"

        i = 0
        j = 0

        ' The scan stops at row 38 (space), so "$", "/", "+" and "%" are not treated as direct
        ' here. They fall through to tabeldat2, for example "$" becomes "/D" and returns {40, 13}.
        For i = 0 To 38 Step 1
            If character = tabeldat1(i, 0) Then
                b2 = i
            End If
        Next

        If b2 < 0 Then
            ' Length counts every cell of the 89 x 2 array, so 178 / 2 = 89 rows and the loop runs
            ' 0 to 88. The division yields a Double, which the For bound accepts.
            For i = 0 To (tabeldat2.Length / 2) - 1 Step 1
                If character = tabeldat2(i, 0) Then
                    tempstr = tabeldat2(i, 1)
                    ' Each of the two characters in tempstr is compared with every row. Because
                    ' column 0 of tabeldat1 holds no duplicates, each test hits at most once and
                    ' sets b1 or b2 to that row.
                    For j = 0 To (tabeldat1.Length / 2) - 1 Step 1
                        ' Mid is 1-based, so position 1 is the shift character and position 2 is
                        ' the letter.
                        If Mid(tempstr, 1, 1) = tabeldat1(j, 0) Then b1 = j
                        If Mid(tempstr, 2, 1) = tabeldat1(j, 0) Then b2 = j
                    Next
                End If
            Next
        End If

        ' The shift goes first and the letter second, matching the order in which the two symbols
        ' appear in the printed barcode.
        p1(0) = b1
        p1(1) = b2

        Return p1
    End Function

    ''' <summary>
    ''' Returns the 0/1 modules for one character. The 43 direct characters give one 9-module
    ''' symbol, and the rest of ASCII 0 to 127 gives two symbols, a shift followed by a letter.
    ''' Anything else gives the text "-1". Only the first character of c is read, and an empty c
    ''' makes AscW throw.
    ''' </summary>
    Function getcharpattern(ByVal c As String) As Object
        Dim tempcode1 As String = ""

        ' AscW reads only the first character's code. The indexes passed to getcpattern follow the
        ' row numbers of tabel in getcheckdigit: 0 to 9 digits, 10 to 35 A to Z, 36 "-", 37 ".",
        ' 38 space, 39 "$", 40 "/", 41 "+", 42 "%", and 43 to 46 the four shift symbols.
        Select Case AscW(c)
            ' Character 0 is the one control character that uses shift 44 rather than 43, paired
            ' with U (index 30).
            Case Is = 0
                tempcode1 = getcpattern(44) + getcpattern(30)
            ' Characters 1 to 26 pair shift 43 with letter index 9 + code, so 1 gives A (10) and 5
            ' gives E (14). The result is 18 modules.
            Case Is = 1
                tempcode1 = getcpattern(43) + getcpattern(10)
            Case Is = 2
                tempcode1 = getcpattern(43) + getcpattern(11)
            Case Is = 3
                tempcode1 = getcpattern(43) + getcpattern(12)
            Case Is = 4
                tempcode1 = getcpattern(43) + getcpattern(13)
            Case Is = 5
                tempcode1 = getcpattern(43) + getcpattern(14)
            Case Is = 6
                tempcode1 = getcpattern(43) + getcpattern(15)
            Case Is = 7
                tempcode1 = getcpattern(43) + getcpattern(16)
            Case Is = 8
                tempcode1 = getcpattern(43) + getcpattern(17)
            Case Is = 9
                tempcode1 = getcpattern(43) + getcpattern(18)
            Case Is = 10
                tempcode1 = getcpattern(43) + getcpattern(19)
            Case Is = 11
                tempcode1 = getcpattern(43) + getcpattern(20)
            Case Is = 12
                tempcode1 = getcpattern(43) + getcpattern(21)
            Case Is = 13
                tempcode1 = getcpattern(43) + getcpattern(22)
            Case Is = 14
                tempcode1 = getcpattern(43) + getcpattern(23)
            Case Is = 15
                tempcode1 = getcpattern(43) + getcpattern(24)
            Case Is = 16
                tempcode1 = getcpattern(43) + getcpattern(25)
            Case Is = 17
                tempcode1 = getcpattern(43) + getcpattern(26)
            Case Is = 18
                tempcode1 = getcpattern(43) + getcpattern(27)
            Case Is = 19
                tempcode1 = getcpattern(43) + getcpattern(28)
            Case Is = 20
                tempcode1 = getcpattern(43) + getcpattern(29)
            Case Is = 21
                tempcode1 = getcpattern(43) + getcpattern(30)
            Case Is = 22
                tempcode1 = getcpattern(43) + getcpattern(31)
            Case Is = 23
                tempcode1 = getcpattern(43) + getcpattern(32)
            Case Is = 24
                tempcode1 = getcpattern(43) + getcpattern(33)
            Case Is = 25
                tempcode1 = getcpattern(43) + getcpattern(34)
            Case Is = 26
                tempcode1 = getcpattern(43) + getcpattern(35)
            ' Characters 27 to 31 pair shift 44 with A to E (indexes 10 to 14).
            Case Is = 27
                tempcode1 = getcpattern(44) + getcpattern(10)
            Case Is = 28
                tempcode1 = getcpattern(44) + getcpattern(11)
            Case Is = 29
                tempcode1 = getcpattern(44) + getcpattern(12)
            Case Is = 30
                tempcode1 = getcpattern(44) + getcpattern(13)
            Case Is = 31
                tempcode1 = getcpattern(44) + getcpattern(14)
            ' Space is a direct character and takes a single 9-module symbol.
            Case Is = 32
                tempcode1 = getcpattern(38)
            ' Punctuation from 33 to 44 pairs shift 45 with a letter that counts up from A (33
            ' gives 10, 44 gives 21 for L). The direct symbols "$", "%" and "+" inside that range
            ' break the pairing run and take one symbol each.
            Case Is = 33                ' !
                tempcode1 = getcpattern(45) + getcpattern(10)
            Case Is = 34                ' "
                tempcode1 = getcpattern(45) + getcpattern(11)
            Case Is = 35                ' #
                tempcode1 = getcpattern(45) + getcpattern(12)
            Case Is = 36                ' $
                tempcode1 = getcpattern(39)
            Case Is = 37                ' %
                tempcode1 = getcpattern(42)
            Case Is = 38                ' &
                tempcode1 = getcpattern(45) + getcpattern(15)
            Case Is = 39                ' '
                tempcode1 = getcpattern(45) + getcpattern(16)
            Case Is = 40                ' (
                tempcode1 = getcpattern(45) + getcpattern(17)
            Case Is = 41                ' )
                tempcode1 = getcpattern(45) + getcpattern(18)
            Case Is = 42                ' *
                tempcode1 = getcpattern(45) + getcpattern(19)
            Case Is = 43                ' +
                tempcode1 = getcpattern(41)
            Case Is = 44                ' ,
                tempcode1 = getcpattern(45) + getcpattern(21)
            Case Is = 45                ' -
                tempcode1 = getcpattern(36)
            Case Is = 46                ' .
                tempcode1 = getcpattern(37)
            Case Is = 47                ' /
                tempcode1 = getcpattern(40)

            ' Digits map to index code - 48, so "7" (55) gives index 7.
            Case Is = 48                '0
                tempcode1 = getcpattern(0)
            Case Is = 49                '1
                tempcode1 = getcpattern(1)
            Case Is = 50                '2
                tempcode1 = getcpattern(2)
            Case Is = 51                '3
                tempcode1 = getcpattern(3)
            Case Is = 52                '4
                tempcode1 = getcpattern(4)
            Case Is = 53                '5
                tempcode1 = getcpattern(5)
            Case Is = 54                '6
                tempcode1 = getcpattern(6)
            Case Is = 55                '7
                tempcode1 = getcpattern(7)
            Case Is = 56                '8
                tempcode1 = getcpattern(8)
            Case Is = 57                '9
                tempcode1 = getcpattern(9)

            ' ":" takes shift 45 with Z (35). Characters 59 to 63 then pair shift 44 with F to J
            ' (15 to 19).
            Case Is = 58                ':
                tempcode1 = getcpattern(45) + getcpattern(35)
            Case Is = 59                ';
                tempcode1 = getcpattern(44) + getcpattern(15)
            Case Is = 60                '<
                tempcode1 = getcpattern(44) + getcpattern(16)
            Case Is = 61                ' =
                tempcode1 = getcpattern(44) + getcpattern(17)
            Case Is = 62                ' >
                tempcode1 = getcpattern(44) + getcpattern(18)
            Case Is = 63                '?
                tempcode1 = getcpattern(44) + getcpattern(19)
            ' "@" does not follow the 59 to 63 run: it pairs shift 44 with V (31).
            Case Is = 64                '@
                tempcode1 = getcpattern(44) + getcpattern(31)

            ' Upper-case letters map to index code - 55, so "M" (77) gives 22 and needs no shift.
            Case Is = 65                'A
                tempcode1 = getcpattern(10)
            Case Is = 66                'B
                tempcode1 = getcpattern(11)
            Case Is = 67                'C
                tempcode1 = getcpattern(12)
            Case Is = 68                'D
                tempcode1 = getcpattern(13)
            Case Is = 69                'E
                tempcode1 = getcpattern(14)
            Case Is = 70                'F
                tempcode1 = getcpattern(15)
            Case Is = 71                'G
                tempcode1 = getcpattern(16)
            Case Is = 72                'H
                tempcode1 = getcpattern(17)
            Case Is = 73                'I
                tempcode1 = getcpattern(18)
            Case Is = 74                'J
                tempcode1 = getcpattern(19)
            Case Is = 75                'K
                tempcode1 = getcpattern(20)
            Case Is = 76                'L
                tempcode1 = getcpattern(21)
            Case Is = 77                'M
                tempcode1 = getcpattern(22)
            Case Is = 78                'N
                tempcode1 = getcpattern(23)
            Case Is = 79                'O
                tempcode1 = getcpattern(24)
            Case Is = 80                'P
                tempcode1 = getcpattern(25)
            Case Is = 81                'Q
                tempcode1 = getcpattern(26)
            Case Is = 82                'R
                tempcode1 = getcpattern(27)
            Case Is = 83                'S
                tempcode1 = getcpattern(28)
            Case Is = 84                'T
                tempcode1 = getcpattern(29)
            Case Is = 85                'U
                tempcode1 = getcpattern(30)
            Case Is = 86                'V
                tempcode1 = getcpattern(31)
            Case Is = 87                'W
                tempcode1 = getcpattern(32)
            Case Is = 88                'X
                tempcode1 = getcpattern(33)
            Case Is = 89                'Y
                tempcode1 = getcpattern(34)
            Case Is = 90                'Z
                tempcode1 = getcpattern(35)

            ' Characters 91 to 95 pair shift 44 with K to O (20 to 24). The backquote at 96 jumps
            ' to W (32).
            Case Is = 91                '[
                tempcode1 = getcpattern(44) + getcpattern(20)
            Case Is = 92                '\
                tempcode1 = getcpattern(44) + getcpattern(21)
            Case Is = 93                ']
                tempcode1 = getcpattern(44) + getcpattern(22)
            Case Is = 94                '^
                tempcode1 = getcpattern(44) + getcpattern(23)
            Case Is = 95                '_
                tempcode1 = getcpattern(44) + getcpattern(24)
            Case Is = 96                '`
                tempcode1 = getcpattern(44) + getcpattern(32)

            ' Lower-case letters reuse the upper-case letter index behind shift 46: index code -
            ' 87, so "a" (97) gives 46 then 10.
            Case Is = 97                'a
                tempcode1 = getcpattern(46) + getcpattern(10)
            Case Is = 98                'b
                tempcode1 = getcpattern(46) + getcpattern(11)
            Case Is = 99                'c
                tempcode1 = getcpattern(46) + getcpattern(12)
            Case Is = 100               'd
                tempcode1 = getcpattern(46) + getcpattern(13)
            Case Is = 101               'e
                tempcode1 = getcpattern(46) + getcpattern(14)
            Case Is = 102               'f
                tempcode1 = getcpattern(46) + getcpattern(15)
            Case Is = 103               'g
                tempcode1 = getcpattern(46) + getcpattern(16)
            Case Is = 104               'h
                tempcode1 = getcpattern(46) + getcpattern(17)
            Case Is = 105               'i
                tempcode1 = getcpattern(46) + getcpattern(18)
            Case Is = 106               'j
                tempcode1 = getcpattern(46) + getcpattern(19)
            Case Is = 107               'k
                tempcode1 = getcpattern(46) + getcpattern(20)
            Case Is = 108               'l
                tempcode1 = getcpattern(46) + getcpattern(21)
            Case Is = 109               'm
                tempcode1 = getcpattern(46) + getcpattern(22)
            Case Is = 110               'n
                tempcode1 = getcpattern(46) + getcpattern(23)
            Case Is = 111               'o
                tempcode1 = getcpattern(46) + getcpattern(24)
            Case Is = 112               'p
                tempcode1 = getcpattern(46) + getcpattern(25)
            Case Is = 113               'q
                tempcode1 = getcpattern(46) + getcpattern(26)
            Case Is = 114               'r
                tempcode1 = getcpattern(46) + getcpattern(27)
            Case Is = 115               's
                tempcode1 = getcpattern(46) + getcpattern(28)
            Case Is = 116               't
                tempcode1 = getcpattern(46) + getcpattern(29)
            Case Is = 117               'u
                tempcode1 = getcpattern(46) + getcpattern(30)
            Case Is = 118               'v
                tempcode1 = getcpattern(46) + getcpattern(31)
            Case Is = 119               'w
                tempcode1 = getcpattern(46) + getcpattern(32)
            Case Is = 120               'x
                tempcode1 = getcpattern(46) + getcpattern(33)
            Case Is = 121               'y
                tempcode1 = getcpattern(46) + getcpattern(34)
            Case Is = 122               'z
                tempcode1 = getcpattern(46) + getcpattern(35)
            ' Characters 123 to 126 pair shift 44 with P to S (25 to 28), and DEL (127) with T
            ' (29).
            Case Is = 123               '{
                tempcode1 = getcpattern(44) + getcpattern(25)
            Case Is = 124               '|
                tempcode1 = getcpattern(44) + getcpattern(26)
            Case Is = 125               '}
                tempcode1 = getcpattern(44) + getcpattern(27)
            Case Is = 126               '~
                tempcode1 = getcpattern(44) + getcpattern(28)
            Case Is = 127
                tempcode1 = getcpattern(44) + getcpattern(29)

            ' Characters 193 to 196 are the ones getcheckdigit appends when a check value is 43 to
            ' 46. Each becomes its shift symbol alone, so such a check character is one symbol
            ' wide.
            Case Is = 193
                tempcode1 = getcpattern(43)
            Case Is = 194
                tempcode1 = getcpattern(44)
            Case Is = 195
                tempcode1 = getcpattern(45)
            Case Is = 196
                tempcode1 = getcpattern(46)
            ' Any other code, including 128 to 192 and anything above 196, returns the literal
            ' text "-1" rather than modules.
            Case Else
                tempcode1 = "-1"
        End Select

        Return tempcode1
    End Function

    ''' <summary>
    ''' Maps a symbol index to its modules. Each case writes a 9-letter b/s string, which the loop
    ''' then turns into 1 for b and 0 for s. For example, index 0 "bsssbsbss" becomes "100010100".
    ''' Indexes 0 to 47 give nine modules and 48 gives ten. Any other index leaves tempcode1 empty
    ''' and returns "".
    ''' </summary>
    Function getcpattern(ByVal c As Integer) As Object
        Dim temp As String = ""
        Dim tempcode1 As String
        Dim i As Integer

        tempcode1 = ""
        Select Case c
            Case Is = 0
                tempcode1 = "bsssbsbss"
            Case Is = 1
                tempcode1 = "bsbssbsss"
            Case Is = 2
                tempcode1 = "bsbsssbss"
            Case Is = 3
                tempcode1 = "bsbssssbs"
            Case Is = 4
                tempcode1 = "bssbsbsss"
            Case Is = 5
                tempcode1 = "bssbssbss"
            Case Is = 6
                tempcode1 = "bssbsssbs"
            Case Is = 7
                tempcode1 = "bsbsbssss"
            Case Is = 8
                tempcode1 = "bsssbssbs"
            Case Is = 9
                tempcode1 = "bssssbsbs"
            Case Is = 10
                tempcode1 = "bbsbsbsss"
            Case Is = 11
                tempcode1 = "bbsbssbss"
            Case Is = 12
                tempcode1 = "bbsbsssbs"
            Case Is = 13
                tempcode1 = "bbssbsbss"
            Case Is = 14
                tempcode1 = "bbssbssbs"
            Case Is = 15
                tempcode1 = "bbsssbsbs"

            Case Is = 16
                tempcode1 = "bsbbsbsss"
            Case Is = 17
                tempcode1 = "bsbbssbss"
            Case Is = 18
                tempcode1 = "bsbbsssbs"
            Case Is = 19
                tempcode1 = "bssbbsbss"
            Case Is = 20
                tempcode1 = "bsssbbsbs"

            Case Is = 21
                tempcode1 = "bsbsbbsss"
            Case Is = 22
                tempcode1 = "bsbssbbss"
            Case Is = 23
                tempcode1 = "bsbsssbbs"
            Case Is = 24
                tempcode1 = "bssbsbbss"
            Case Is = 25
                tempcode1 = "bsssbsbbs"

            Case Is = 26
                tempcode1 = "bbsbbsbss"
            Case Is = 27
                tempcode1 = "bbsbbssbs"
            Case Is = 28
                tempcode1 = "bbsbsbbss"
            Case Is = 29
                tempcode1 = "bbsbssbbs"
            Case Is = 30
                tempcode1 = "bbssbsbbs"

            Case Is = 31
                tempcode1 = "bbssbbsbs"

            Case Is = 32
                tempcode1 = "bsbbsbbss"
            Case Is = 33
                tempcode1 = "bsbbssbbs"
            Case Is = 34
                tempcode1 = "bssbbsbbs"
            Case Is = 35
                tempcode1 = "bssbbbsbs"
            Case Is = 36
                tempcode1 = "bssbsbbbs"

            Case Is = 37
                tempcode1 = "bbbsbsbss"
            Case Is = 38
                tempcode1 = "bbbsbssbs"
            Case Is = 39
                tempcode1 = "bbbssbsbs"
            Case Is = 40
                tempcode1 = "bsbbsbbbs"
            Case Is = 41
                tempcode1 = "bsbbbsbbs"

            Case Is = 42
                tempcode1 = "bbsbsbbbs"
            Case Is = 43
                tempcode1 = "bssbssbbs"
            Case Is = 44
                tempcode1 = "bbbsbbsbs"
            Case Is = 45
                tempcode1 = "bbbsbsbbs"
            Case Is = 46
                tempcode1 = "bssbbssbs"

            ' Index 47 yields "101011110", the same string getpattern writes as the start. Index
            ' 48 adds one more bar, yielding "1010111101", which is the head of getpattern's stop
            ' literal.
            Case Is = 47
                tempcode1 = "bsbsbbbbs"
                'spesial
            Case Is = 48
                tempcode1 = "bsbsbbbbsb"
        End Select
        i = 0
        For i = 1 To Len(tempcode1) Step 1
            ' There is no Case Else, so any letter other than b or s adds nothing to the output.
            Select Case Mid(tempcode1, i, 1)
                Case Is = "b"
                    temp += "1"
                Case Is = "s"
                    temp += "0"
            End Select
        Next

        Return temp
    End Function

    ''' <summary>
    ''' Builds the full module string from code. It writes ten quiet zeros, the start symbol, each
    ''' character's modules, and the stop with ten trailing zeros. With only direct characters the
    ''' length is 39 + 9n; each shifted character adds 18 instead of 9. For example "AB", after
    ''' getcheckdigit has made it "ABV-", gives 10 + 9 + 36 + 20 = 75.
    ''' </summary>
    Public Overrides Function getpattern() As Object
        Dim temp As String = ""
        Dim i As Integer
        temp = ""
        temp = "0000000000"    'leading quite zone
        temp = temp + "101011110"      'start
        ' Characters are passed one at a time through 1-based Mid, and whatever getcharpattern
        ' returns is appended unchanged.
        For i = 1 To Len(code) Step 1
            temp += getcharpattern(Mid(code, i, 1))
        Next
        ' "1010111101" closes the symbol and the ten zeros mirror the leading quiet zone.
        temp += "10101111010000000000"
        Return temp
    End Function

    ''' <summary>
    ''' Appends two check characters to code, C and then K, each taken from tabel by a weighted sum
    ''' Mod 47. Because it changes code in place, getpattern must run afterwards to include them,
    ''' and a second call would append two more. An empty code gives sum 0 for C, then 0 again for K
    ''' over "0", so code becomes "00".
    ''' </summary>
    Public Overrides Sub getcheckdigit()
        ' The row index is the check value. Rows 43 to 46 hold characters 193 to 196 as
        ' placeholders for the four shift symbols, so a check value in that range can be appended
        ' as one character that getcharpattern recognises. Column 1 is never read here.
        Dim tabel(0 To 46, 0 To 1) As String
        Dim weight As Integer = 0
        Dim i, j, k As Integer
        Dim result As Integer = 0
        Dim flag As Integer = 0
        Dim o As Integer = 0
        ' Column 0 holds the ASCII character, column 1 the shift placeholder (193 to 196) and
        ' column 2 the letter. The Select cases below turn the placeholder straight into its value
        ' 43 to 46.
        Dim tabel2(0 To 88, 0 To 2) As String

        tabel(0, 0) = "0"
        tabel(0, 1) = "101001101101"
        tabel(1, 0) = "1"
        tabel(1, 1) = "110100101011"
        tabel(2, 0) = "2"
        tabel(2, 1) = "101100101011"
        tabel(3, 0) = "3"
        tabel(3, 1) = "110110010101"
        tabel(4, 0) = "4"
        tabel(4, 1) = "101001101011"
        tabel(5, 0) = "5"
        tabel(5, 1) = "110100110101"
        tabel(6, 0) = "6"
        tabel(6, 1) = "101100110101"
        tabel(7, 0) = "7"
        tabel(7, 1) = "101001011011"
        tabel(8, 0) = "8"
        tabel(8, 1) = "110100101101"
        tabel(9, 0) = "9"
        tabel(9, 1) = "101100101101"
        tabel(10, 0) = "A"
        tabel(10, 1) = "110101001011"
        tabel(11, 0) = "B"
        tabel(11, 1) = "101101001011"
        tabel(12, 0) = "C"
        tabel(12, 1) = "110110100101"
        tabel(13, 0) = "D"
        tabel(13, 1) = "101011001011"
        tabel(14, 0) = "E"
        tabel(14, 1) = "110101100101"
        tabel(15, 0) = "F"
        tabel(15, 1) = "101101100101"
        tabel(16, 0) = "G"
        tabel(16, 1) = "101010011011"
        tabel(17, 0) = "H"
        tabel(17, 1) = "110101001101"
        tabel(18, 0) = "I"
        tabel(18, 1) = "101101001101"
        tabel(19, 0) = "J"
        tabel(19, 1) = "101011001101"
        tabel(20, 0) = "K"
        tabel(20, 1) = "110101010011"
        tabel(21, 0) = "L"
        tabel(21, 1) = "101101010011"
        tabel(22, 0) = "M"
        tabel(22, 1) = "110110101001"
        tabel(23, 0) = "N"
        tabel(23, 1) = "101011010011"
        tabel(24, 0) = "O"
        tabel(24, 1) = "110101101001"
        tabel(25, 0) = "P"
        tabel(25, 1) = "101101101001"
        tabel(26, 0) = "Q"
        tabel(26, 1) = "101010110011"
        tabel(27, 0) = "R"
        tabel(27, 1) = "110101011001"
        tabel(28, 0) = "S"
        tabel(28, 1) = "101101011001"
        tabel(29, 0) = "T"
        tabel(29, 1) = "101011011001"
        tabel(30, 0) = "U"
        tabel(30, 1) = "110010101011"
        tabel(31, 0) = "V"
        tabel(31, 1) = "100110101011"
        tabel(32, 0) = "W"
        tabel(32, 1) = "110011010101"
        tabel(33, 0) = "X"
        tabel(33, 1) = "100101101011"
        tabel(34, 0) = "Y"
        tabel(34, 1) = "110010110101"
        tabel(35, 0) = "Z"
        tabel(35, 1) = "100110110101"
        tabel(36, 0) = "-"
        tabel(36, 1) = "100101011011"
        tabel(37, 0) = "."
        tabel(37, 1) = "110010101101"
        tabel(38, 0) = " "
        tabel(38, 1) = "100110101101"
        tabel(39, 0) = "$"
        tabel(39, 1) = "100100100101"
        tabel(40, 0) = "/"
        tabel(40, 1) = "100100101001"
        tabel(41, 0) = "+"
        tabel(41, 1) = "100101001001"
        tabel(42, 0) = "%"
        tabel(42, 1) = "101001001001"

        tabel(43, 0) = Convert.ToChar(193).ToString
        tabel(43, 1) = "100100100101"
        tabel(44, 0) = Convert.ToChar(194).ToString
        tabel(44, 1) = "100100101001"
        tabel(45, 0) = Convert.ToChar(195).ToString
        tabel(45, 1) = "100101001001"
        tabel(46, 0) = Convert.ToChar(196).ToString
        tabel(46, 1) = "101001001001"

        tabel2(0, 0) = Convert.ToChar(0).ToString
        tabel2(0, 1) = Convert.ToChar(194).ToString
        tabel2(0, 2) = "U"
        tabel2(1, 0) = Convert.ToChar(1).ToString
        tabel2(1, 1) = Convert.ToChar(193).ToString
        tabel2(1, 2) = "A"
        tabel2(2, 0) = Convert.ToChar(2).ToString
        tabel2(2, 1) = Convert.ToChar(193).ToString
        tabel2(2, 2) = "B"
        tabel2(3, 0) = Convert.ToChar(3).ToString
        tabel2(3, 1) = Convert.ToChar(193).ToString
        tabel2(3, 2) = "C"
        tabel2(4, 0) = Convert.ToChar(4).ToString
        tabel2(4, 1) = Convert.ToChar(193).ToString
        tabel2(4, 2) = "D"
        tabel2(5, 0) = Convert.ToChar(5).ToString
        tabel2(5, 1) = Convert.ToChar(193).ToString
        tabel2(5, 2) = "E"
        tabel2(6, 0) = Convert.ToChar(6).ToString
        tabel2(6, 1) = Convert.ToChar(193).ToString
        tabel2(6, 2) = "F"
        tabel2(7, 0) = Convert.ToChar(7).ToString
        tabel2(7, 1) = Convert.ToChar(193).ToString
        tabel2(7, 2) = "G"
        tabel2(8, 0) = Convert.ToChar(8).ToString
        tabel2(8, 1) = Convert.ToChar(193).ToString
        tabel2(8, 2) = "H"

        tabel2(9, 0) = Convert.ToChar(9).ToString
        tabel2(9, 1) = Convert.ToChar(193).ToString
        tabel2(9, 2) = "I"
        tabel2(10, 0) = Convert.ToChar(10).ToString
        tabel2(10, 1) = Convert.ToChar(193).ToString
        tabel2(10, 2) = "J"
        tabel2(11, 0) = Convert.ToChar(11).ToString
        tabel2(11, 1) = Convert.ToChar(193).ToString
        tabel2(11, 2) = "K"
        tabel2(12, 0) = Convert.ToChar(12).ToString
        tabel2(12, 1) = Convert.ToChar(193).ToString
        tabel2(12, 2) = "L"
        tabel2(13, 0) = Convert.ToChar(13).ToString
        tabel2(13, 1) = Convert.ToChar(193).ToString
        tabel2(13, 2) = "M"
        tabel2(14, 0) = Convert.ToChar(14).ToString
        tabel2(14, 1) = Convert.ToChar(193).ToString
        tabel2(14, 2) = "N"
        tabel2(15, 0) = Convert.ToChar(15).ToString
        tabel2(15, 1) = Convert.ToChar(193).ToString
        tabel2(15, 2) = "O"
        tabel2(16, 0) = Convert.ToChar(16).ToString
        tabel2(16, 1) = Convert.ToChar(193).ToString
        tabel2(16, 2) = "P"
        tabel2(17, 0) = Convert.ToChar(17).ToString
        tabel2(17, 1) = Convert.ToChar(193).ToString
        tabel2(17, 2) = "Q"
        tabel2(18, 0) = Convert.ToChar(18).ToString
        tabel2(18, 1) = Convert.ToChar(193).ToString
        tabel2(18, 2) = "R"
        tabel2(19, 0) = Convert.ToChar(19).ToString
        tabel2(19, 1) = Convert.ToChar(193).ToString
        tabel2(19, 2) = "S"
        tabel2(20, 0) = Convert.ToChar(20).ToString
        tabel2(20, 1) = Convert.ToChar(193).ToString
        tabel2(20, 2) = "T"
        tabel2(21, 0) = Convert.ToChar(21).ToString
        tabel2(21, 1) = Convert.ToChar(193).ToString
        tabel2(21, 2) = "U"
        tabel2(22, 0) = Convert.ToChar(22).ToString
        tabel2(22, 1) = Convert.ToChar(193).ToString
        tabel2(22, 2) = "V"
        tabel2(23, 0) = Convert.ToChar(23).ToString
        tabel2(23, 1) = Convert.ToChar(193).ToString
        tabel2(23, 2) = "W"
        tabel2(24, 0) = Convert.ToChar(24).ToString
        tabel2(24, 1) = Convert.ToChar(193).ToString
        tabel2(24, 2) = "X"
        tabel2(25, 0) = Convert.ToChar(25).ToString
        tabel2(25, 1) = Convert.ToChar(193).ToString
        tabel2(25, 2) = "Y"
        tabel2(26, 0) = Convert.ToChar(26).ToString
        tabel2(26, 1) = Convert.ToChar(193).ToString
        tabel2(26, 2) = "Z"
        tabel2(27, 0) = Convert.ToChar(27).ToString
        tabel2(27, 1) = Convert.ToChar(194).ToString
        tabel2(27, 2) = "A"
        tabel2(28, 0) = Convert.ToChar(28).ToString
        tabel2(28, 1) = Convert.ToChar(194).ToString
        tabel2(28, 2) = "B"
        tabel2(29, 0) = Convert.ToChar(29).ToString
        tabel2(29, 1) = Convert.ToChar(194).ToString
        tabel2(29, 2) = "C"
        tabel2(30, 0) = Convert.ToChar(30).ToString
        tabel2(30, 1) = Convert.ToChar(194).ToString
        tabel2(30, 2) = "D"
        tabel2(31, 0) = Convert.ToChar(31).ToString
        tabel2(31, 1) = Convert.ToChar(194).ToString
        tabel2(31, 2) = "E"
        tabel2(32, 0) = "!"
        tabel2(32, 1) = Convert.ToChar(195).ToString
        tabel2(32, 2) = "A"
        tabel2(33, 0) = Convert.ToChar(34).ToString
        tabel2(33, 1) = Convert.ToChar(195).ToString
        tabel2(33, 2) = "B"
        tabel2(34, 0) = "#"
        tabel2(34, 1) = Convert.ToChar(195).ToString
        tabel2(34, 2) = "C"
        tabel2(35, 0) = "$"
        tabel2(35, 1) = Convert.ToChar(195).ToString
        tabel2(35, 2) = "D"
        tabel2(36, 0) = "%"
        tabel2(36, 1) = Convert.ToChar(195).ToString
        tabel2(36, 2) = "E"
        tabel2(37, 0) = "&"
        tabel2(37, 1) = Convert.ToChar(195).ToString
        tabel2(37, 2) = "F"
        tabel2(38, 0) = "'"
        tabel2(38, 1) = Convert.ToChar(195).ToString
        tabel2(38, 2) = "G"
        tabel2(39, 0) = "("
        tabel2(39, 1) = Convert.ToChar(195).ToString
        tabel2(39, 2) = "H"
        tabel2(40, 0) = ")"
        tabel2(40, 1) = Convert.ToChar(195).ToString
        tabel2(40, 2) = "I"
        tabel2(41, 0) = "+"
        tabel2(41, 1) = Convert.ToChar(195).ToString
        tabel2(41, 2) = "K"
        tabel2(42, 0) = ","
        tabel2(42, 1) = Convert.ToChar(195).ToString
        tabel2(42, 2) = "L"
        tabel2(43, 0) = "/"
        tabel2(43, 1) = Convert.ToChar(195).ToString
        tabel2(43, 2) = "O"
        tabel2(44, 0) = ":"
        tabel2(44, 1) = Convert.ToChar(195).ToString
        tabel2(44, 2) = "Z"
        tabel2(45, 0) = ";"
        tabel2(45, 1) = Convert.ToChar(194).ToString
        tabel2(45, 2) = "F"
        tabel2(46, 0) = "*"
        tabel2(46, 1) = Convert.ToChar(195).ToString
        tabel2(46, 2) = "J"
        tabel2(47, 0) = "<"
        tabel2(47, 1) = Convert.ToChar(194).ToString
        tabel2(47, 2) = "G"
        tabel2(48, 0) = "="
        tabel2(48, 1) = Convert.ToChar(194).ToString
        tabel2(48, 2) = "H"
        tabel2(49, 0) = ">"
        tabel2(49, 1) = Convert.ToChar(194).ToString
        tabel2(49, 2) = "I"
        tabel2(50, 0) = "?"
        tabel2(50, 1) = Convert.ToChar(194).ToString
        tabel2(50, 2) = "J"
        tabel2(51, 0) = "["
        tabel2(51, 1) = Convert.ToChar(194).ToString
        tabel2(51, 2) = "K"
        tabel2(52, 0) = "\"
        tabel2(52, 1) = Convert.ToChar(194).ToString
        tabel2(52, 2) = "L"
        tabel2(53, 0) = "]"
        tabel2(53, 1) = Convert.ToChar(194).ToString
        tabel2(53, 2) = "M"
        tabel2(54, 0) = "^"
        tabel2(54, 1) = Convert.ToChar(194).ToString
        tabel2(54, 2) = "N"
        tabel2(55, 0) = "_"
        tabel2(55, 1) = Convert.ToChar(194).ToString
        tabel2(55, 2) = "O"
        tabel2(56, 0) = "{"
        tabel2(56, 1) = Convert.ToChar(194).ToString
        tabel2(56, 2) = "P"
        tabel2(57, 0) = "|"
        tabel2(57, 1) = Convert.ToChar(194).ToString
        tabel2(57, 2) = "Q"
        tabel2(58, 0) = "}"
        tabel2(58, 1) = Convert.ToChar(194).ToString
        tabel2(58, 2) = "R"
        tabel2(59, 0) = "~"
        tabel2(59, 1) = Convert.ToChar(194).ToString
        tabel2(59, 2) = "S"
        tabel2(60, 0) = "`"
        tabel2(60, 1) = Convert.ToChar(194).ToString
        tabel2(60, 2) = "W"
        tabel2(61, 0) = "@"
        tabel2(61, 1) = Convert.ToChar(194).ToString
        tabel2(61, 2) = "V"

        tabel2(62, 0) = "a"
        tabel2(62, 1) = Convert.ToChar(196).ToString
        tabel2(62, 2) = "A"
        tabel2(63, 0) = "b"
        tabel2(63, 1) = Convert.ToChar(196).ToString
        tabel2(63, 2) = "B"
        tabel2(64, 0) = "c"
        tabel2(64, 1) = Convert.ToChar(196).ToString
        tabel2(64, 2) = "C"
        tabel2(65, 0) = "d"
        tabel2(65, 1) = Convert.ToChar(196).ToString
        tabel2(65, 2) = "D"
        tabel2(66, 0) = "e"
        tabel2(66, 1) = Convert.ToChar(196).ToString
        tabel2(66, 2) = "E"
        tabel2(67, 0) = "f"
        tabel2(67, 1) = Convert.ToChar(196).ToString
        tabel2(67, 2) = "F"
        tabel2(68, 0) = "g"
        tabel2(68, 1) = Convert.ToChar(196).ToString
        tabel2(68, 2) = "G"
        tabel2(69, 0) = "h"
        tabel2(69, 1) = Convert.ToChar(196).ToString
        tabel2(69, 2) = "H"
        tabel2(70, 0) = "i"
        tabel2(70, 1) = Convert.ToChar(196).ToString
        tabel2(70, 2) = "I"
        tabel2(71, 0) = "j"
        tabel2(71, 1) = Convert.ToChar(196).ToString
        tabel2(71, 2) = "J"
        tabel2(72, 0) = "k"
        tabel2(72, 1) = Convert.ToChar(196).ToString
        tabel2(72, 2) = "K"
        tabel2(73, 0) = "l"
        tabel2(73, 1) = Convert.ToChar(196).ToString
        tabel2(73, 2) = "L"
        tabel2(74, 0) = "m"
        tabel2(74, 1) = Convert.ToChar(196).ToString
        tabel2(74, 2) = "M"
        tabel2(75, 0) = "n"
        tabel2(75, 1) = Convert.ToChar(196).ToString
        tabel2(75, 2) = "N"
        tabel2(76, 0) = "o"
        tabel2(76, 1) = Convert.ToChar(196).ToString
        tabel2(76, 2) = "O"
        tabel2(77, 0) = "p"
        tabel2(77, 1) = Convert.ToChar(196).ToString
        tabel2(77, 2) = "P"
        tabel2(78, 0) = "q"
        tabel2(78, 1) = Convert.ToChar(196).ToString
        tabel2(78, 2) = "Q"
        tabel2(79, 0) = "r"
        tabel2(79, 1) = Convert.ToChar(196).ToString
        tabel2(79, 2) = "R"
        tabel2(80, 0) = "s"
        tabel2(80, 1) = Convert.ToChar(196).ToString
        tabel2(80, 2) = "S"
        tabel2(81, 0) = "t"
        tabel2(81, 1) = Convert.ToChar(196).ToString
        tabel2(81, 2) = "T"
        tabel2(82, 0) = "u"
        tabel2(82, 1) = Convert.ToChar(196).ToString
        tabel2(82, 2) = "U"
        tabel2(83, 0) = "v"
        tabel2(83, 1) = Convert.ToChar(196).ToString
        tabel2(83, 2) = "V"
        tabel2(84, 0) = "w"
        tabel2(84, 1) = Convert.ToChar(196).ToString
        tabel2(84, 2) = "W"
        tabel2(85, 0) = "x"
        tabel2(85, 1) = Convert.ToChar(196).ToString
        tabel2(85, 2) = "X"
        tabel2(86, 0) = "y"
        tabel2(86, 1) = Convert.ToChar(196).ToString
        tabel2(86, 2) = "Y"
        tabel2(87, 0) = "z"
        tabel2(87, 1) = Convert.ToChar(196).ToString
        tabel2(87, 2) = "Z"
        tabel2(88, 0) = Convert.ToChar(127).ToString
        tabel2(88, 1) = Convert.ToChar(194).ToString
        tabel2(88, 2) = "T"

        'searching for K and C 

        o = 1
        ' Characters are read from the right, since Mid takes position Len(code) + 1 - i. Weight o
        ' starts at 1 for the rightmost symbol.
        For i = 1 To Len(code) Step 1
            flag = -1
            j = 0
            ' Scans rows 0 to 42, so a 193 to 196 placeholder is not matched here. Setting j to
            ' 100 on a hit makes j + 1 pass the Until bound and ends the scan early.
            Do
                If tabel(j, 0) = Mid(code, Len(code) + 1 - i, 1) Then
                    flag = 0
                    ' A direct character adds its row value times the current weight.
                    result = result + ((j) * o)
                    j = 100
                End If
                j += 1
            Loop Until j > 42
            ' The character is not direct, so it is split into its shift and letter and both are
            ' counted.
            If flag = -1 Then           'spesial charaters
                ' Length counts all 89 x 3 cells, so dividing by 3 gives 89 rows and the loop runs
                ' 0 to 88.
                For j = 0 To (tabel2.Length / 3) - 1 Step 1
                    If tabel2(j, 0) = Mid(code, Len(code) + 1 - i, 1) Then
                        k = 0
                        ' Finds the row of the letter from column 2. That row number is the
                        ' letter's value.
                        Do
                            If tabel2(j, 2) = tabel(k, 0) Then
                                result += (k * o)
                                k = 100
                            End If
                            k += 1
                        Loop Until k > 42
                        ' The letter sits to the right of its shift in the barcode, so it takes
                        ' the current weight and the shift takes the next. For example "!" adds
                        ' 10*1, then 45*2 after this step, for 100 in all.
                        o = o Mod 20 + 1
                        Select Case tabel2(j, 1)

                            Case Is = Convert.ToChar(193).ToString
                                result += (43 * o)
                            Case Is = Convert.ToChar(194).ToString
                                result += (44 * o)
                            Case Is = Convert.ToChar(195).ToString
                                result += (45 * o)
                            Case Is = Convert.ToChar(196).ToString
                                result += (46 * o)
                        End Select

                        ' Pushing j past the For bound stops the row scan after the first match.
                        j = 1000
                    End If
                Next
            End If

            ' Weights run 1 to 20 and then wrap (20 Mod 20 + 1 = 1). A character found in neither
            ' table adds nothing but still uses up a weight. A shifted character uses up two
            ' weights because of the extra advance above.
            o = o Mod 20 + 1
        Next
        ' The sum is kept whole until here. The weights run 1 to 20 from the right and then start
        ' again at 1. Mod 47 brings the index into tabel's rows 0 to 46.
        result = result Mod 47

        ' For "AB" the sum is 11*1 + 10*2 = 31, which appends "V". For "!" it is 100, and 100 Mod
        ' 47 = 6 appends "6". A value of 43 to 46 appends placeholder character 193 to 196.
        code = code + tabel(result, 0)          'c

        'k
        o = 1
        ' K repeats the C sum over code with C already appended. C therefore takes weight 1 and
        ' every data symbol moves up one weight; here the weights run 1 to 15 and start again. For
        ' "ABV" this gives 31*1 + 11*2 + 10*3 = 83, and 83 Mod 47 = 36, which appends "-".
        For i = 1 To Len(code) Step 1
            flag = -1
            j = 0
            ' This scan runs to row 46, so a C that landed on a 193 to 196 placeholder is found
            ' directly and counted as 43 to 46.
            Do
                If tabel(j, 0) = Mid(code, Len(code) + 1 - i, 1) Then
                    flag = 0
                    ' C, now the last character, is read first and takes weight 1.
                    weight = weight + ((j) * o)
                    j = 100
                End If
                j += 1
            Loop Until j > 46
            If flag = -1 Then       'spesial charaters
                For j = 0 To (tabel2.Length / 3) - 1 Step 1
                    If tabel2(j, 0) = Mid(code, Len(code) + 1 - i, 1) Then
                        k = 0
                        Do
                            If tabel2(j, 2) = tabel(k, 0) Then
                                weight += (k * o)
                                k = 100
                            End If
                            k += 1
                        Loop Until k > 46
                        ' The same split as for C, with weights wrapping after 15: the letter
                        ' takes the current weight and the shift the next.
                        o = o Mod 15 + 1
                        Select Case tabel2(j, 1)
                            Case Is = Convert.ToChar(193).ToString
                                weight += (43 * o)
                            Case Is = Convert.ToChar(194).ToString
                                weight += (44 * o)
                            Case Is = Convert.ToChar(195).ToString
                                weight += (45 * o)
                            Case Is = Convert.ToChar(196).ToString
                                weight += (46 * o)
                        End Select
                        j = 1000
                    End If
                Next
            End If
            ' Wraps 15 back to 1. Shifted characters again use up two weights.
            o = o Mod 15 + 1
        Next
        ' For "!6" the sum is 6*1 + 10*2 + 45*3 = 161, and 161 Mod 47 = 20, so "!" ends up as
        ' "!6K".
        weight = weight Mod 47

        ' code is now two characters longer than the input, and getpattern encodes both check
        ' characters like any other character.
        code = code + tabel(weight, 0)          'k

    End Sub
End Class
