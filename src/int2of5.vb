''' <summary>
''' Encodes digits in pairs, the first digit's widths as bars and the second's as the spaces between
''' them, after an optional weighted check digit.
''' </summary>
Public Class int2of5
    Inherits barcode



    Public Overrides Sub getcheckdigit()
        Dim total As Integer = 0
        Dim count As Integer = 0
        Dim state As String = "E"
        ' Weights alternate 3 and 1 starting at the rightmost digit; e.g. "123" gives 9 + 2 + 3 =
        ' 14, so the check digit is 6.
        For count = 1 To code.Length
            Select Case state
                Case "E"
                    total = total + CInt(Mid(code, code.Length + 1 - count, 1)) * 3
                    state = "O"
                Case "O"
                    total = total + CInt(Mid(code, code.Length + 1 - count, 1))
                    state = "E"
            End Select
        Next
        total = 10 - total Mod 10
        If total = 10 Then total = 0
        code = code & total
    End Sub

    Public Overrides Function getpattern()
        Dim pattern1 As String = "0000000001010"
        Dim pattern() As Object = {"NNWWN", "WNNNW", "NWNNW", "WWNNN", "NNWNW", _
                                    "WNWNN", "NWWNN", "NNNWW", "WNNWN", "NWNWN"}
        Dim count1 As Integer
        Dim count2 As Integer
        ' Each pass consumes two digits, so the code is expected to hold an even number of them.
        For count1 = 1 To Len(code) - 1 Step 2
            For count2 = 1 To 5
                ' N gives one module and W two; bar and space modules alternate, five of each per
                ' pair.
                If Mid(pattern(CInt(Mid(code, count1, 1))), count2, 1) = "N" Then
                    pattern1 = pattern1 & "1"
                ElseIf Mid(pattern(CInt(Mid(code, count1, 1))), count2, 1) = "W" Then
                    pattern1 = pattern1 & "11"
                End If
                If Mid(pattern(CInt(Mid(code, count1 + 1, 1))), count2, 1) = "N" Then
                    pattern1 = pattern1 & "0"
                ElseIf Mid(pattern(CInt(Mid(code, count1 + 1, 1))), count2, 1) = "W" Then
                    pattern1 = pattern1 & "00"
                End If

            Next
        Next
        pattern1 = pattern1 & "1101000000000"
        Return pattern1

    End Function
End Class
