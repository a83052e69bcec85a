''' <summary>
''' Encodes the base class's code string as a Code 128 barcode, built as a string of 1 (bar) and 0
''' (space) modules. getcheckdigit walks code once and picks set A, B or C for each position through
''' findnextcharset and testSetC. It sums the start value plus each switch and data value times its
''' position weight, then appends the Mod 103 check as one character, or as two digits in set C.
''' getpattern walks the same code again with the same set choices and draws the start symbol, every
''' switch and every character, check included, then the stop symbol, between runs of nine 0s. The
''' check is drawn only if getcheckdigit has already appended it, and each call to getcheckdigit
''' appends another one, so it runs once before getpattern.
''' </summary>
Public Class code128
Inherits UPCGenerator1._5.barcode
    ''' <summary>
    ''' The start value is added once, and each later symbol is added times its position (1, 2,
    ''' 3...), with a set switch using a position of its own. Example "1a": it starts in set A, 103
    ''' + '1' 17*1 + switch to B 100*2 + 'a' 65*3 = 515, and 515 Mod 103 = 0, so Chr(32), a space,
    ''' is appended. Any exception, such as an empty code or a character whose Asc is 207 or more
    ''' and so falls outside the tables, is caught and reported, and nothing is appended.
    ''' </summary>
    Public Overrides Sub getcheckdigit()
        ' Set A values by Asc: 0 to 31 give 64 to 95, 32 to 95 give 0 to 63, 96 to 194 are -1 (not
        ' in set A), and 195 to 206 give 95 to 106. That last range lets a value from 95 up travel
        ' as a single character in code. The table has 207 entries, so a larger Asc throws.
        Dim values() As Integer = {64, 65, 66, 67, 68, 69, 70, 71, 72, 73, 74, 75, 76, 77, 78, 79,
            80, 81, 82, 83, 84, 85, 86, 87, 88, 89, 90, 91, 92, 93, 94, 95,
            0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15,
            16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31,
            32, 33, 34, 35, 36, 37, 38, 39, 40, 41, 42, 43, 44, 45, 46, 47,
            48, 49, 50, 51, 52, 53, 54, 55, 56, 57, 58, 59, 60, 61, 62, 63,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1,
            95, 96, 97, 98, 99, 100, 101, 102, 103, 104, 105, 106}
        ' Set B values by Asc: 0 to 31 are -1, 32 to 126 give 0 to 94, 127 to 194 are -1, and 195
        ' to 206 give 95 to 106 as in the set A table. Lowercase letters are only here, and
        ' control characters are only in the A table.
        Dim valuesb() As Integer = {-1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1,
            0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15,
            16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31,
            32, 33, 34, 35, 36, 37, 38, 39, 40, 41, 42, 43, 44, 45, 46, 47,
            48, 49, 50, 51, 52, 53, 54, 55, 56, 57, 58, 59, 60, 61, 62, 63,
            64, 65, 66, 67, 68, 69, 70, 71, 72, 73, 74, 75, 76, 77, 78, 79,
            80, 81, 82, 83, 84, 85, 86, 87, 88, 89, 90, 91, 92, 93, 94,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1,
            95, 96, 97, 98, 99, 100, 101, 102, 103, 104, 105, 106}
        Dim i As Integer = 0
        ' Position weight for the next symbol. It rises once for each data symbol and once for
        ' each switch symbol.
        Dim runningtotal As Integer = 1
        Dim currentset As String = ""
        
        'just for catching weird bugs
        Try

            ' The first character picks the start symbol. Anything in set A starts in A (103), or
            ' in C (105) if it begins a digit pair. Anything else that is in set B starts in B
            ' (104). Uppercase letters and digits are in the A table, so they never start in B.
            Dim symbolvalue As Integer = values(Asc(Mid(code, 1, 1)))
            ' Stays 0, and the set stays empty, when the first character is in neither table.
            Dim runningdb As Integer = 0

            If symbolvalue <> -1 Then
                currentset = "A"
                runningdb = 103

                ' Digits are in the set A table too, so a leading digit pair is first seen as A
                ' and then moved to C. Example: "123" starts with 105.
                If testSetC(1) = True Then
                    currentset = "C"
                    runningdb = 105
                End If
            ElseIf valuesb(Asc(Mid(code, 1, 1))) <> -1 Then

                currentset = "B"
                runningdb = 104
            End If

            ' Position 1 is included in the loop below. The block above only added the start
            ' symbol, so the first character's value is added there with weight 1.
            Dim pastset As String = currentset

            'loop through every character besides the first ones
            For i = 1 To Len(code)

                pastset = currentset
                ' findnextcharset prefers C wherever a digit pair begins, so a run of odd length
                ' leaves C for its last digit. Example "123": pair 12 is added in C at weight 1,
                ' then '3' needs a switch to B at weight 2, and the digit itself goes in at weight
                ' 3.
                currentset = findnextcharset(currentset, i)

                'if the set changed
                If currentset <> pastset Then

                    'calculate the switch value
                    Select Case currentset
                        ' Switch values depend only on the target set: 101 to reach A, 100 to
                        ' reach B and 99 to reach C.
                        Case "A"
                            runningdb += 101 * runningtotal
                        Case "B"
                            runningdb += 100 * runningtotal
                        Case "C"
                            runningdb += 99 * runningtotal
                    End Select

                    ' The switch symbol uses up one position weight, so the character after it is
                    ' weighted one higher.
                    runningtotal += 1
                End If

                Select Case currentset
                    Case "A"
                        symbolvalue = values(Asc(Mid(code, i, 1)))
                        ' A -1 value adds nothing, but runningtotal still rises below.
                        If symbolvalue <> -1 Then
                            runningdb += symbolvalue * runningtotal
                        End If
                    Case "B"
                        symbolvalue = valuesb(Asc(Mid(code, i, 1)))
                        If symbolvalue <> -1 Then
                            runningdb += symbolvalue * runningtotal
                        End If
                    Case "C"

                        ' Two digit characters are joined and converted to a number, so "0" and
                        ' "7" give 7. testSetC has already checked that both are digits.
                        symbolvalue = Mid(code, i, 1) & Mid(code, i + 1, 1)
                        runningdb += symbolvalue * runningtotal

                        ' Skips the second digit of the pair. The For loop's own step then moves
                        ' past it, so one weight covers both digits.
                        i += 1
                End Select

                runningtotal += 1

            Next

            ' The result is 0 to 102. Example "123": 105 + 12*1 + 100*2 + 19*3 = 374, and 374 Mod
            ' 103 = 65, with the loop ending in set B.
            Dim checkdigit As Integer = runningdb Mod 103
            ' A set C check of 100 to 102 has no digit pair, so the code switches to set B for it,
            ' and the switch counts in the sum as getpattern draws it.
            If currentset = "C" And checkdigit >= 100 Then
                currentset = "B"
                checkdigit = (runningdb + 100 * runningtotal) Mod 103
            End If

            ' The check value is turned into the character that the same set's table maps back to
            ' it, so getpattern reads the value back out of code.
            Select Case currentset
                Case "A"

                    ' Set A: 0 to 63 become Chr(32) to Chr(95), 64 to 94 become Chr(0) to Chr(30),
                    ' and 95 to 102 become Chr(195) to Chr(202). Example: "A1" gives 103 + 33*1 +
                    ' 17*2 = 170, and 170 Mod 103 = 67, which becomes Chr(3); values(3) is 67.
                    If checkdigit < 64 Then
                        checkdigit += 32
                    ElseIf checkdigit >= 64 And checkdigit < 95 Then
                        checkdigit -= 64
                    ElseIf checkdigit >= 95 Then
                        checkdigit += 100
                    End If

                    code = code & Chr(checkdigit)
                Case "B"

                    ' Set B: 0 to 94 become Chr(32) to Chr(126), and 95 and up become Chr(195) and
                    ' up. Example "123": 65 becomes Chr(97), 'a', and valuesb(97) is 65.
                    If checkdigit < 64 Then
                        checkdigit += 32
                    ElseIf checkdigit >= 64 And checkdigit < 95 Then
                        checkdigit += 32
                    ElseIf checkdigit >= 95 Then
                        checkdigit += 100
                    End If

                    code = code & Chr(checkdigit)
                Case "C"
                    ' Set C appends the value as two decimal digits, which getpattern reads back as
                    ' a digit pair. For "1234": 105 + 12*1 + 34*2 = 185, and 185 Mod 103 = 82, so
                    ' "82" is appended; 7 would be "07".
                    code = code & Format(checkdigit, "00")
            End Select
        Catch ex As Exception

            ' MessageBox.Show takes text then caption, so the exception message appears as the
            ' title.
            MessageBox.Show("There was an error.", ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Returns nine 0s, then 11 modules per symbol for the start, each switch and each character of
    ''' code, then the stop and nine 0s. Returns Nothing when a value has no pattern or a needed
    ''' switch finds no set. Set choice repeats getcheckdigit's, so the values drawn are the ones
    ''' that were summed. Exceptions here are not caught.
    ''' </summary>
    Public Overrides Function getpattern()

        ' Same set A table as in getcheckdigit and findnextcharset. A change to one must be made
        ' to all three, or the check will not match the drawn symbols.
        Dim values() As Integer = {64, 65, 66, 67, 68, 69, 70, 71, 72, 73, 74, 75, 76, 77, 78, 79,
            80, 81, 82, 83, 84, 85, 86, 87, 88, 89, 90, 91, 92, 93, 94, 95,
            0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15,
            16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31,
            32, 33, 34, 35, 36, 37, 38, 39, 40, 41, 42, 43, 44, 45, 46, 47,
            48, 49, 50, 51, 52, 53, 54, 55, 56, 57, 58, 59, 60, 61, 62, 63,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1,
            95, 96, 97, 98, 99, 100, 101, 102, 103, 104, 105, 106}
        ' Same set B table as in getcheckdigit and findnextcharset, with the same need to keep
        ' them equal.
        Dim valuesb() As Integer = {-1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1,
            0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15,
            16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31,
            32, 33, 34, 35, 36, 37, 38, 39, 40, 41, 42, 43, 44, 45, 46, 47,
            48, 49, 50, 51, 52, 53, 54, 55, 56, 57, 58, 59, 60, 61, 62, 63,
            64, 65, 66, 67, 68, 69, 70, 71, 72, 73, 74, 75, 76, 77, 78, 79,
            80, 81, 82, 83, 84, 85, 86, 87, 88, 89, 90, 91, 92, 93, 94,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1,
            95, 96, 97, 98, 99, 100, 101, 102, 103, 104, 105, 106}
        Dim pattern As String = ""
        ' Nine leading 0 modules, matched by nine trailing 0s at the end.
        Dim fullpattern As String = "000000000"
        Dim t As Integer = 0
        Dim currentset As String = ""
        ' preval makes the first pass emit only the start symbol already held in symbolvalue.
        Dim preval As Boolean = True

        'declare the numerical value for the first characters
        Dim symbolvalue As Integer = 0
        ' symbolvalue is reused, first for the start value and then for each switch or data value to
        ' draw.
        symbolvalue = values(Asc(Mid(code, 1, 1)))

        ' The start choice is the same as in getcheckdigit, so the start value drawn is the one
        ' summed there.
        If symbolvalue <> -1 Then
            currentset = "A"
            symbolvalue = 103

            If testSetC(1) = True Then
                currentset = "C"
                symbolvalue = 105
            End If
        ElseIf valuesb(Asc(Mid(code, 1, 1))) <> -1 Then

            currentset = "B"
            symbolvalue = 104
        End If


        ''''''''''''''''''''''''''''''''

        Dim pastset As String = currentset

        'loop through every character besides the first ones
        For t = 1 To Len(code)

            ''''''''''''''''''''''

            If preval <> True Then
                pastset = currentset
                ' A digit just before the check character stays in set A or B, as getcheckdigit
                ' chose before the check was there to pair it with.
                If currentset = "C" Or t <> Len(code) - 1 Or Not testSetC(t) Then currentset = findnextcharset(currentset, t)
                ' A change draws the switch symbol on this pass and leaves the character for the
                ' next pass.
                If currentset <> pastset Then


                    'calculate the switch value
                    Select Case currentset
                        Case "A"
                            symbolvalue = 101
                        Case "B"
                            symbolvalue = 100
                        Case "C"
                            symbolvalue = 99
                        ' A character neither set holds ends the pattern.
                        Case Else
                            Return Nothing
                    End Select

                    ' Steps back so the For loop's step returns to this character. On that pass
                    ' findnextcharset picks the same set again, so no second switch is drawn and
                    ' the character itself is drawn.
                    t -= 1

                Else

                    'get the value of the cut of character
                    Select Case currentset
                        Case "A"
                            ' The check character that getcheckdigit appended is read through
                            ' these tables like any other and gives back the check value; Chr(3)
                            ' in set A gives 67.
                            symbolvalue = values(Asc(Mid(code, t, 1)))
                        Case "B"
                            symbolvalue = valuesb(Asc(Mid(code, t, 1)))
                        Case "C"

                            ' The pair is read as a number as in getcheckdigit, and an appended
                            ' set C check such as "82" is read the same way.
                            symbolvalue = Mid(code, t, 1) & Mid(code, t + 1, 1)
                            ' Together with Next, this moves past both digits.
                            t += 1
                    End Select
                End If

            Else
                ' First pass only: steps t back to 0 so Next returns to 1, having drawn only the
                ' start symbol.
                t -= 1
                preval = False
            End If
            '''''''''''''''''''''''''

            Select Case symbolvalue
                ' Each value from 0 to 105 maps to 11 modules, b for bar and s for space, and 106
                ' maps to 13. Any other value, including -1 from a table, returns Nothing.
                Case 0
                    pattern = "bbsbbssbbss"
                Case 1
                    pattern = "bbssbbsbbss"
                Case 2
                    pattern = "bbssbbssbbs"
                Case 3
                    pattern = "bssbssbbsss"
                Case 4
                    pattern = "bssbsssbbss"
                Case 5
                    pattern = "bsssbssbbss"
                Case 6
                    pattern = "bssbbssbsss"
                Case 7
                    pattern = "bssbbsssbss"
                Case 8
                    pattern = "bsssbbssbss"
                Case 9
                    pattern = "bbssbssbsss"
                Case 10
                    pattern = "bbssbsssbss"
                Case 11
                    pattern = "bbsssbssbss"
                Case 12
                    pattern = "bsbbssbbbss"
                Case 13
                    pattern = "bssbbsbbbss"
                Case 14
                    pattern = "bssbbssbbbs"
                Case 15
                    pattern = "bsbbbssbbss"
                Case 16
                    pattern = "bssbbbsbbss"
                Case 17
                    pattern = "bssbbbssbbs"
                Case 18
                    pattern = "bbssbbbssbs"
                Case 19
                    pattern = "bbssbsbbbss"
                Case 20
                    pattern = "bbssbssbbbs"
                Case 21
                    pattern = "bbsbbbssbss"
                Case 22
                    pattern = "bbssbbbsbss"
                Case 23
                    pattern = "bbbsbbsbbbs"
                Case 24
                    pattern = "bbbsbssbbss"
                Case 25
                    pattern = "bbbssbsbbss"
                Case 26
                    pattern = "bbbssbssbbs"
                Case 27
                    pattern = "bbbsbbssbss"
                Case 28
                    pattern = "bbbssbbsbss"
                Case 29
                    pattern = "bbbssbbssbs"
                Case 30
                    pattern = "bbsbbsbbsss"
                Case 31
                    pattern = "bbsbbsssbbs"
                Case 32
                    pattern = "bbsssbbsbbs"
                Case 33
                    pattern = "bsbsssbbsss"
                Case 34
                    pattern = "bsssbsbbsss"
                Case 35
                    pattern = "bsssbsssbbs"
                Case 36
                    pattern = "bsbbsssbsss"
                Case 37
                    pattern = "bsssbbsbsss"
                Case 38
                    pattern = "bsssbbsssbs"
                Case 39
                    pattern = "bbsbsssbsss"
                Case 40
                    pattern = "bbsssbsbsss"
                Case 41
                    pattern = "bbsssbsssbs"
                Case 42
                    pattern = "bsbbsbbbsss"
                Case 43
                    pattern = "bsbbsssbbbs"
                Case 44
                    pattern = "bsssbbsbbbs"
                Case 45
                    pattern = "bsbbbsbbsss"
                Case 46
                    pattern = "bsbbbsssbbs"
                Case 47
                    pattern = "bsssbbbsbbs"
                Case 48
                    pattern = "bbbsbbbsbbs"
                Case 49
                    pattern = "bbsbsssbbbs"
                Case 50
                    pattern = "bbsssbsbbbs"
                Case 51
                    pattern = "bbsbbbsbsss"
                Case 52
                    pattern = "bbsbbbsssbs"
                Case 53
                    pattern = "bbsbbbsbbbs"
                Case 54
                    pattern = "bbbsbsbbsss"
                Case 55
                    pattern = "bbbsbsssbbs"
                Case 56
                    pattern = "bbbsssbsbbs"
                Case 57
                    pattern = "bbbsbbsbsss"
                Case 58
                    pattern = "bbbsbbsssbs"
                Case 59
                    pattern = "bbbsssbbsbs"
                Case 60
                    pattern = "bbbsbbbbsbs"
                Case 61
                    pattern = "bbssbssssbs"
                Case 62
                    pattern = "bbbbsssbsbs"
                Case 63
                    pattern = "bsbssbbssss"
                Case 64
                    pattern = "bsbssssbbss"
                Case 65
                    pattern = "bssbsbbssss"
                Case 66
                    pattern = "bssbssssbbs"
                Case 67
                    pattern = "bssssbsbbss"
                Case 68
                    pattern = "bssssbssbbs"
                Case 69
                    pattern = "bsbbssbssss"
                Case 70
                    pattern = "bsbbssssbss"
                Case 71
                    pattern = "bssbbsbssss"
                Case 72
                    pattern = "bssbbssssbs"
                Case 73
                    pattern = "bssssbbsbss"
                Case 74
                    pattern = "bssssbbssbs"
                Case 75
                    pattern = "bbssssbssbs"
                Case 76
                    pattern = "bbssbsbssss"
                Case 77
                    pattern = "bbbbsbbbsbs"
                Case 78
                    pattern = "bbssssbsbss"
                Case 79
                    pattern = "bsssbbbbsbs"
                Case 80
                    pattern = "bsbssbbbbss"
                Case 81
                    pattern = "bssbsbbbbss"
                Case 82
                    pattern = "bssbssbbbbs"
                Case 83
                    pattern = "bsbbbbssbss"
                Case 84
                    pattern = "bssbbbbsbss"
                Case 85
                    pattern = "bssbbbbssbs"
                Case 86
                    pattern = "bbbbsbssbss"
                Case 87
                    pattern = "bbbbssbsbss"
                Case 88
                    pattern = "bbbbssbssbs"
                Case 89
                    pattern = "bbsbbsbbbbs"
                Case 90
                    pattern = "bbsbbbbsbbs"
                Case 91
                    pattern = "bbbbsbbsbbs"
                Case 92
                    pattern = "bsbsbbbbsss"
                Case 93
                    pattern = "bsbsssbbbbs"
                Case 94
                    pattern = "bsssbsbbbbs"
                Case 95
                    pattern = "bsbbbbsbsss"
                Case 96
                    pattern = "bsbbbbsssbs"
                Case 97
                    pattern = "bbbbsbsbsss"
                Case 98
                    pattern = "bbbbsbsssbs"
                Case 99
                    pattern = "bsbbbsbbbbs"
                Case 100
                    pattern = "bsbbbbsbbbs"
                Case 101
                    pattern = "bbbsbsbbbbs"
                Case 102
                    pattern = "bbbbsbsbbbs"
                Case 103
                    pattern = "bbsbssssbss"
                Case 104
                    pattern = "bbsbssbssss"
                Case 105
                    pattern = "bbsbssbbbss"
                Case 106
                    pattern = "bbsssbbbsbsbb"
                Case Else
                    Return Nothing
            End Select

            Dim j As Integer = 0

            'loop through the pattern
            For j = 1 To Len(pattern)

                ' Each b adds 1 and each s adds 0, so fullpattern grows by one character per
                ' module.
                Select Case Mid(pattern, j, 1)
                    Case "b"

                        fullpattern += "1"
                    Case "s"

                        fullpattern += "0"
                End Select

            Next

        Next


        '''''''''''''''''''''''''''''''''''''''''''

        fullpattern += "11000111010"

        ' With the line above, this appends 1100011101011, the same 13 modules as value 106, then
        ' nine 0s to match the leading ones.
        fullpattern += "11000000000"
        Return fullpattern
    End Function

    ''' <summary>
    ''' Picks the set for the character at position i of code, given the current set. A digit pair
    ''' starting at i always gives C. Otherwise A keeps A and B keeps B if the character fits, and
    ''' if not they move to the other of the two. From C, B is tried before A. The method runs once
    ''' per character in each walk, so getcheckdigit and getpattern can each warn about the same
    ''' character.
    ''' </summary>
    Public Function findnextcharset(ByVal currset As String, ByVal i As Integer)

        Dim valuesa() As Integer = {64, 65, 66, 67, 68, 69, 70, 71, 72, 73, 74, 75, 76, 77, 78, 79,
            80, 81, 82, 83, 84, 85, 86, 87, 88, 89, 90, 91, 92, 93, 94, 95,
            0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15,
            16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31,
            32, 33, 34, 35, 36, 37, 38, 39, 40, 41, 42, 43, 44, 45, 46, 47,
            48, 49, 50, 51, 52, 53, 54, 55, 56, 57, 58, 59, 60, 61, 62, 63,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1,
            95, 96, 97, 98, 99, 100, 101, 102, 103, 104, 105, 106}
        Dim valuesb() As Integer = {-1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1,
            0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15,
            16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31,
            32, 33, 34, 35, 36, 37, 38, 39, 40, 41, 42, 43, 44, 45, 46, 47,
            48, 49, 50, 51, 52, 53, 54, 55, 56, 57, 58, 59, 60, 61, 62, 63,
            64, 65, 66, 67, 68, 69, 70, 71, 72, 73, 74, 75, 76, 77, 78, 79,
            80, 81, 82, 83, 84, 85, 86, 87, 88, 89, 90, 91, 92, 93, 94,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1, -1, -1,
            -1, -1, -1, -1, -1, -1, -1, -1,
            95, 96, 97, 98, 99, 100, 101, 102, 103, 104, 105, 106}

        ' This test comes before the current set is checked, so even a single pair switches to C;
        ' in "A12B", position 2 gives C.
        If testSetC(i) = True Then
            Return "C"
        End If

        If currset = "A" Then
            'if letter supports set a
            If valuesa(Asc(Mid(code, i, 1))) <> -1 Then
                'return a
                Return "A"
                'if letter supports set b
            ElseIf valuesb(Asc(Mid(code, i, 1))) <> -1 Then
                'return b
                Return "B"
            Else
                ' After the warning, control falls through to the empty-set return below.
                MsgBox("There is an invalid character in your code.", MsgBoxStyle.Exclamation)
            End If
        ElseIf currset = "B" Then
            'if letter supports set b
            If valuesb(Asc(Mid(code, i, 1))) <> -1 Then
                'return b
                Return "B"
                'if letter supports set a
            ElseIf valuesa(Asc(Mid(code, i, 1))) <> -1 Then
                'return a
                Return "A"
            Else
                MsgBox("There is an invalid character in your code.", MsgBoxStyle.Exclamation)
            End If
        ElseIf currset = "C" Then
            'if letter supports set b
            If valuesb(Asc(Mid(code, i, 1))) <> -1 Then
                'return b
                Return "B"
                'if letter supports set a
            ElseIf valuesa(Asc(Mid(code, i, 1))) <> -1 Then
                'return a
                Return "A"
            Else
                MsgBox("There is an invalid character in your code.", MsgBoxStyle.Exclamation)
            End If
        End If

        ' Reached after a warning, or when currset is none of A, B or C, such as the empty set
        ' left by an unknown first character.
        Return ""

    End Function
    ''' <summary>
    ''' Returns True only when the characters at i and i + 1 are both ASCII digits, 48 to 57. At the
    ''' last position there is no pair, so it returns False.
    ''' </summary>
    Public Function testSetC(ByVal i As Integer)
        Dim num1 As Integer = Asc(Mid(code, i, 1))
        Dim num2 As Integer = 0
        If i + 1 <= Len(code) Then
            num2 = Asc(Mid(code, i + 1, 1))
        Else
            Return False
        End If

        If num1 >= 48 And num1 <= 57 And num2 >= 48 And num2 <= 57 Then
            Return True
        End If

        Return False

    End Function
End Class
