''' <summary>
''' Encodes every digit with bars only, each element a bar followed by a one-module space, after the
''' same 3-and-1 weighted check digit used by int2of5.
''' </summary>
Public Class std2of5
    Inherits barcode

    Public Overrides Sub getcheckdigit()
        Dim total As Integer = 0
        Dim count As Integer = 0
        Dim state As String = "E"
        For count = 1 To code.Length
            Select Case state
                Case "E"
                    ' Rightmost digit gets weight 3, then weights alternate; a remainder of 0
                    ' yields check digit 0 rather than 10.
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
        ' Nine blank modules, then start bars wide, wide, narrow.
        Dim pattern1 As String = "0000000001110111010"
        Dim pattern() As Object = {"NNWWN", "WNNNW", "NWNNW", "WWNNN", "NNWNW", _
                                   "WNWNN", "NWWNN", "NNNWW", "WNNWN", "NWNWN"}
        Dim count1 As Integer
        Dim count2 As Integer
        For count1 = 1 To Len(code)
            For count2 = 1 To 5
                If Mid(pattern(CInt(Mid(code, count1, 1))), count2, 1) = "N" Then
                    ' Narrow elements are one module of bar and wide ones three, each followed by
                    ' a single space module.
                    pattern1 = pattern1 & "10"
                ElseIf Mid(pattern(CInt(Mid(code, count1, 1))), count2, 1) = "W" Then
                    pattern1 = pattern1 & "1110"
                End If
            Next
        Next
        pattern1 = pattern1 & "1110101110000000000"
        Return pattern1
    End Function
End Class
