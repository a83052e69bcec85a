''' <summary>
''' Turns the text in code into a Code 39 Full ASCII module string of 1 and 0 characters, and can
''' first append a modulo-43 check character to that text. The constructor builds encoding2, a
''' two-column table of character and pattern: 44 single-symbol rows, then one row for each
''' remaining ASCII character, whose pattern is a shift symbol, a 0 gap and a letter or symbol, each
''' part taken through getcpattern. getpattern frames the data between nine-zero margins and the *
''' symbol and takes each character's pattern from getcharpattern. getcheckdigit sums per-character
''' values from thedigits, which keeps its own local tables, and extends code, so it has to run
''' before getpattern for the check character to be drawn.
''' </summary>
Public Class code39ext
    Inherits barcode

    ''' <summary>
    ''' Rows of character and pattern, built once by the constructor and read by getcpattern,
    ''' getcharpattern and getcheckdigit; no other member writes to it.
    ''' </summary>
    Private encoding2(,) As String
    ''' <summary>
    ''' Index of the last row added during construction; no other member of this class reads it.
    ''' </summary>
    Private enc_i As Integer

    ''' <summary>
    ''' Builds encoding2 in two stages. Rows 0 to 43 hold the single Code 39 symbols, each a
    ''' 12-character pattern of 1 and 0. Every later row maps one more ASCII character to a
    ''' 25-character pattern made of a shift symbol ($, %, / or +), a one-character 0 gap and a
    ''' letter or symbol. After construction the table has 133 rows, 0 to 132, and every character
    ''' code from 0 to 127 has at least one row.
    ''' </summary>
    Sub New()
        ' Forty-four rows of two columns: column 0 is the character as a one-character string and
        ' column 1 is its pattern. Indices 0 to 42 are also check values. getcheckdigit reads
        ' encoding2(Sum, 0) directly, and thedigits numbers the same symbols in the same order in
        ' its local table, so these rows must keep their order.
        ReDim encoding2(43, 1)
        encoding2(0, 0) = "0"
        encoding2(0, 1) = "101001101101"
        encoding2(1, 0) = "1"
        encoding2(1, 1) = "110100101011"
        encoding2(2, 0) = "2"
        encoding2(2, 1) = "101100101011"
        encoding2(3, 0) = "3"
        encoding2(3, 1) = "110110010101"
        encoding2(4, 0) = "4"
        encoding2(4, 1) = "101001101011"
        encoding2(5, 0) = "5"
        encoding2(5, 1) = "110100110101"
        encoding2(6, 0) = "6"
        encoding2(6, 1) = "101100110101"
        encoding2(7, 0) = "7"
        encoding2(7, 1) = "101001011011"
        encoding2(8, 0) = "8"
        encoding2(8, 1) = "110100101101"
        encoding2(9, 0) = "9"
        encoding2(9, 1) = "101100101101"
        encoding2(10, 0) = "A"
        encoding2(10, 1) = "110101001011"
        encoding2(11, 0) = "B"
        encoding2(11, 1) = "101101001011"
        encoding2(12, 0) = "C"
        encoding2(12, 1) = "110110100101"
        encoding2(13, 0) = "D"
        encoding2(13, 1) = "101011001011"
        encoding2(14, 0) = "E"
        encoding2(14, 1) = "110101100101"
        encoding2(15, 0) = "F"
        encoding2(15, 1) = "101101100101"
        encoding2(16, 0) = "G"
        encoding2(16, 1) = "101010011011"
        encoding2(17, 0) = "H"
        encoding2(17, 1) = "110101001101"
        encoding2(18, 0) = "I"
        encoding2(18, 1) = "101101001101"
        encoding2(19, 0) = "J"
        encoding2(19, 1) = "101011001101"
        encoding2(20, 0) = "K"
        encoding2(20, 1) = "110101010011"
        encoding2(21, 0) = "L"
        encoding2(21, 1) = "101101010011"
        encoding2(22, 0) = "M"
        encoding2(22, 1) = "110110101001"
        encoding2(23, 0) = "N"
        encoding2(23, 1) = "101011010011"
        encoding2(24, 0) = "O"
        encoding2(24, 1) = "110101101001"
        encoding2(25, 0) = "P"
        encoding2(25, 1) = "101101101001"
        encoding2(26, 0) = "Q"
        encoding2(26, 1) = "101010110011"
        encoding2(27, 0) = "R"
        encoding2(27, 1) = "110101011001"
        encoding2(28, 0) = "S"
        encoding2(28, 1) = "101101011001"
        encoding2(29, 0) = "T"
        encoding2(29, 1) = "101011011001"
        encoding2(30, 0) = "U"
        encoding2(30, 1) = "110010101011"
        encoding2(31, 0) = "V"
        encoding2(31, 1) = "100110101011"
        encoding2(32, 0) = "W"
        encoding2(32, 1) = "110011010101"
        encoding2(33, 0) = "X"
        encoding2(33, 1) = "100101101011"
        encoding2(34, 0) = "Y"
        encoding2(34, 1) = "110010110101"
        encoding2(35, 0) = "Z"
        encoding2(35, 1) = "100110110101"
        encoding2(36, 0) = "-"
        encoding2(36, 1) = "100101011011"
        encoding2(37, 0) = "."
        encoding2(37, 1) = "110010101101"
        encoding2(38, 0) = " "
        encoding2(38, 1) = "100110101101"
        encoding2(39, 0) = "$"
        encoding2(39, 1) = "100100100101"
        encoding2(40, 0) = "/"
        encoding2(40, 1) = "100100101001"
        encoding2(41, 0) = "+"
        encoding2(41, 1) = "100101001001"
        encoding2(42, 0) = "%"
        encoding2(42, 1) = "101001001001"
        ' * sits at row 43, outside the check values 0 to 42. getpattern draws it as the start and
        ' stop symbol, and getcharpattern skips it, so a * in the data is encoded as /J instead.
        encoding2(43, 0) = "*"
        encoding2(43, 1) = "100101101101"
        Dim a As Integer
        enc_i = 0
        ' Length counts every element of the two-column array, so 88 \ 2 - 1 = 43 is the last row
        ' index. The increment on the next line makes 44 the row for the first added character.
        enc_i = encoding2.Length \ 2 - 1
        a = 0
        enc_i += 1                ' 0%U
        ' ReDim Preserve can only change the last dimension, and rows are the first dimension
        ' here. So each addition keeps the old array in temp, allocates a fresh one with one more
        ' row, and copies the rows back by hand. The same grow, copy and assign block repeats for
        ' every added character below.
        Dim temp(,) As String = encoding2
        ' ReDim without Preserve binds encoding2 to a new empty array, so temp must take the old
        ' reference first. With the two lines swapped, the loop would copy from the new array of
        ' Nothing values and lose the table.
        ReDim encoding2(enc_i, 1)
        ' temp.Length \ 2 - 1 is the last old row. With 88 elements it is 43, so rows 0 to 43 are
        ' copied and only row enc_i is left for the two assignments that follow.
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        ' Control characters go in by code: character n lands at row 44 + n, so character 0 is row
        ' 44 and character 31 is row 75.
        encoding2(enc_i, 0) = Convert.ToChar(0).ToString()
        ' getcpattern returns the first row whose character matches. At this point only the
        ' single-symbol rows exist, so this is the % symbol, a 0 gap and the U symbol, 12 + 1 + 12
        ' = 25 characters. Later calls still hit rows 0 to 43 first, because added rows always
        ' follow them.
        encoding2(enc_i, 1) = getcpattern("%") + "0" + getcpattern("U")
        ' Adding another character means repeating the same steps: increment enc_i, keep the old
        ' array in temp, ReDim, copy, then fill both columns of row enc_i.
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(1).ToString()
        ' Characters 1 to 26 use the $ shift with A to Z in order, so character 1 is $A at row 45
        ' and character 26 is $Z at row 70.
        encoding2(enc_i, 1) = getcpattern("$") + "0" + getcpattern("A")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(2).ToString()
        encoding2(enc_i, 1) = getcpattern("$") + "0" + getcpattern("B")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(3).ToString()
        encoding2(enc_i, 1) = getcpattern("$") + "0" + getcpattern("C")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(4).ToString()
        encoding2(enc_i, 1) = getcpattern("$") + "0" + getcpattern("D")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(5).ToString()
        encoding2(enc_i, 1) = getcpattern("$") + "0" + getcpattern("E")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(6).ToString()
        encoding2(enc_i, 1) = getcpattern("$") + "0" + getcpattern("F")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(7).ToString()
        encoding2(enc_i, 1) = getcpattern("$") + "0" + getcpattern("G")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(8).ToString()
        encoding2(enc_i, 1) = getcpattern("$") + "0" + getcpattern("H")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(9).ToString()
        encoding2(enc_i, 1) = getcpattern("$") + "0" + getcpattern("I")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(10).ToString()
        encoding2(enc_i, 1) = getcpattern("$") + "0" + getcpattern("J")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(11).ToString()
        encoding2(enc_i, 1) = getcpattern("$") + "0" + getcpattern("K")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(12).ToString()
        encoding2(enc_i, 1) = getcpattern("$") + "0" + getcpattern("L")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(13).ToString()
        encoding2(enc_i, 1) = getcpattern("$") + "0" + getcpattern("M")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(14).ToString()
        encoding2(enc_i, 1) = getcpattern("$") + "0" + getcpattern("N")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(15).ToString()
        encoding2(enc_i, 1) = getcpattern("$") + "0" + getcpattern("O")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(16).ToString()
        encoding2(enc_i, 1) = getcpattern("$") + "0" + getcpattern("P")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(17).ToString()
        encoding2(enc_i, 1) = getcpattern("$") + "0" + getcpattern("Q")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(18).ToString()
        encoding2(enc_i, 1) = getcpattern("$") + "0" + getcpattern("R")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(19).ToString()
        encoding2(enc_i, 1) = getcpattern("$") + "0" + getcpattern("S")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(20).ToString()
        encoding2(enc_i, 1) = getcpattern("$") + "0" + getcpattern("T")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(21).ToString()
        encoding2(enc_i, 1) = getcpattern("$") + "0" + getcpattern("U")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(22).ToString()
        encoding2(enc_i, 1) = getcpattern("$") + "0" + getcpattern("V")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(23).ToString()
        encoding2(enc_i, 1) = getcpattern("$") + "0" + getcpattern("W")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(24).ToString()
        encoding2(enc_i, 1) = getcpattern("$") + "0" + getcpattern("X")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(25).ToString()
        encoding2(enc_i, 1) = getcpattern("$") + "0" + getcpattern("Y")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(26).ToString()
        encoding2(enc_i, 1) = getcpattern("$") + "0" + getcpattern("Z")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(27).ToString()
        ' Characters 27 to 31 switch to the % shift with A to E, at rows 71 to 75.
        encoding2(enc_i, 1) = getcpattern("%") + "0" + getcpattern("A")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(28).ToString()
        encoding2(enc_i, 1) = getcpattern("%") + "0" + getcpattern("B")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(29).ToString()
        encoding2(enc_i, 1) = getcpattern("%") + "0" + getcpattern("C")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(30).ToString()
        encoding2(enc_i, 1) = getcpattern("%") + "0" + getcpattern("D")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)

        Next
        encoding2(enc_i, 0) = Convert.ToChar(31).ToString()
        encoding2(enc_i, 1) = getcpattern("%") + "0" + getcpattern("E")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        ' Punctuation starts at row 76 with the / shift, where ! is /A, and continues in ascending
        ' character code up to : at row 89.
        encoding2(enc_i, 0) = "!" 'ChrW(33)
        encoding2(enc_i, 1) = getcpattern("/") + "0" + getcpattern("A")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = Convert.ToChar(34).ToString()
        encoding2(enc_i, 1) = getcpattern("/") + "0" + getcpattern("B")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "#" 'ChrW(35)
        encoding2(enc_i, 1) = getcpattern("/") + "0" + getcpattern("C")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        ' A second row for $ at row 79, holding /D. getcpattern never reaches it because row 39
        ' matches first. getcharpattern skips rows 39 to 43, so a $ in the data gets this
        ' two-symbol pattern. Rows 80, 85, 86 and 88 do the same for %, *, + and /.
        encoding2(enc_i, 0) = "$" 'ChrW(36)
        encoding2(enc_i, 1) = getcpattern("/") + "0" + getcpattern("D")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "%" 'ChrW(37)
        encoding2(enc_i, 1) = getcpattern("/") + "0" + getcpattern("E")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "&" 'ChrW(38)
        encoding2(enc_i, 1) = getcpattern("/") + "0" + getcpattern("F")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "'" 'ChrW(39)
        encoding2(enc_i, 1) = getcpattern("/") + "0" + getcpattern("G")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "(" 'ChrW(40)
        encoding2(enc_i, 1) = getcpattern("/") + "0" + getcpattern("H")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = ")" 'ChrW(41)
        encoding2(enc_i, 1) = getcpattern("/") + "0" + getcpattern("I")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        ' * at row 85 gets /J, so a * inside the data is drawn as two symbols and does not repeat
        ' the single * that getpattern places at both ends.
        encoding2(enc_i, 0) = "*" 'ChrW(42)
        encoding2(enc_i, 1) = getcpattern("/") + "0" + getcpattern("J")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "+" 'ChrW(43)
        encoding2(enc_i, 1) = getcpattern("/") + "0" + getcpattern("K")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "," 'ChrW(44)
        encoding2(enc_i, 1) = getcpattern("/") + "0" + getcpattern("L")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "/" 'ChrW(47)
        encoding2(enc_i, 1) = getcpattern("/") + "0" + getcpattern("O")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        ' : at row 89 is the last / shift row and uses /Z; the letters between L and Z are not
        ' used with the / shift in this table.
        encoding2(enc_i, 0) = ":" 'ChrW(58)
        encoding2(enc_i, 1) = getcpattern("/") + "0" + getcpattern("Z")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        ' ; at row 90 begins the % shift run F to S for the remaining punctuation, ending with ~
        ' at row 103.
        encoding2(enc_i, 0) = ";" 'ChrW(59)
        encoding2(enc_i, 1) = getcpattern("%") + "0" + getcpattern("F")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "<" 'ChrW(60)
        encoding2(enc_i, 1) = getcpattern("%") + "0" + getcpattern("G")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "=" 'ChrW(61),
        encoding2(enc_i, 1) = getcpattern("%") + "0" + getcpattern("H")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = ">" 'ChrW(62)
        encoding2(enc_i, 1) = getcpattern("%") + "0" + getcpattern("I")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "?" 'ChrW(63)
        encoding2(enc_i, 1) = getcpattern("%") + "0" + getcpattern("J")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "[" 'ChrW(91)
        encoding2(enc_i, 1) = getcpattern("%") + "0" + getcpattern("K")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "\" 'ChrW(92)
        encoding2(enc_i, 1) = getcpattern("%") + "0" + getcpattern("L")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "]" 'ChrW(93)
        encoding2(enc_i, 1) = getcpattern("%") + "0" + getcpattern("M")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "^" 'ChrW(94)
        encoding2(enc_i, 1) = getcpattern("%") + "0" + getcpattern("N")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "_" 'ChrW(95)
        encoding2(enc_i, 1) = getcpattern("%") + "0" + getcpattern("O")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "{" 'ChrW(123)
        encoding2(enc_i, 1) = getcpattern("%") + "0" + getcpattern("P")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "|" 'ChrW(124)
        encoding2(enc_i, 1) = getcpattern("%") + "0" + getcpattern("Q")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "}" 'ChrW(125)
        encoding2(enc_i, 1) = getcpattern("%") + "0" + getcpattern("R")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "~" 'ChrW(126)
        encoding2(enc_i, 1) = getcpattern("%") + "0" + getcpattern("S")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        ' ` and @ follow ~ at rows 104 and 105, out of character-code order. Lookups scan by
        ' value, and no other row holds these characters, so their position does not change any
        ' result.
        encoding2(enc_i, 0) = "`" 'ChrW(96)
        encoding2(enc_i, 1) = getcpattern("%") + "0" + getcpattern("W")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "@" 'ChrW(64)
        encoding2(enc_i, 1) = getcpattern("%") + "0" + getcpattern("V")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        ' Lower-case letters use the + shift with the matching capital: a is +A at row 106,
        ' through z as +Z at row 131.
        encoding2(enc_i, 0) = "a" 'ChrW(97)
        encoding2(enc_i, 1) = getcpattern("+") + "0" + getcpattern("A")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "b" 'ChrW(98)
        encoding2(enc_i, 1) = getcpattern("+") + "0" + getcpattern("B")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "c" 'ChrW(99)
        encoding2(enc_i, 1) = getcpattern("+") + "0" + getcpattern("C")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "d" 'ChrW(100)
        encoding2(enc_i, 1) = getcpattern("+") + "0" + getcpattern("D")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "e" 'ChrW(101)
        encoding2(enc_i, 1) = getcpattern("+") + "0" + getcpattern("E")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "f" 'ChrW(102)
        encoding2(enc_i, 1) = getcpattern("+") + "0" + getcpattern("F")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "g" 'ChrW(103)
        encoding2(enc_i, 1) = getcpattern("+") + "0" + getcpattern("G")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "h" 'ChrW(104)
        encoding2(enc_i, 1) = getcpattern("+") + "0" + getcpattern("H")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "i" 'ChrW(105)
        encoding2(enc_i, 1) = getcpattern("+") + "0" + getcpattern("I")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "j" 'ChrW(106)
        encoding2(enc_i, 1) = getcpattern("+") + "0" + getcpattern("J")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "k" 'ChrW(107)
        encoding2(enc_i, 1) = getcpattern("+") + "0" + getcpattern("K")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "l" 'ChrW(108)
        encoding2(enc_i, 1) = getcpattern("+") + "0" + getcpattern("L")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "m" 'ChrW(109)
        encoding2(enc_i, 1) = getcpattern("+") + "0" + getcpattern("M")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "n" 'ChrW(110)
        encoding2(enc_i, 1) = getcpattern("+") + "0" + getcpattern("N")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "o" 'ChrW(111)
        encoding2(enc_i, 1) = getcpattern("+") + "0" + getcpattern("O")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "p" 'ChrW(112)
        encoding2(enc_i, 1) = getcpattern("+") + "0" + getcpattern("P")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "q" 'ChrW(113)
        encoding2(enc_i, 1) = getcpattern("+") + "0" + getcpattern("Q")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "r" 'ChrW(114)
        encoding2(enc_i, 1) = getcpattern("+") + "0" + getcpattern("R")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "s" 'ChrW(115)
        encoding2(enc_i, 1) = getcpattern("+") + "0" + getcpattern("S")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "t" 'ChrW(116)
        encoding2(enc_i, 1) = getcpattern("+") + "0" + getcpattern("T")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "u" 'ChrW(117)
        encoding2(enc_i, 1) = getcpattern("+") + "0" + getcpattern("U")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "v" 'ChrW(118)
        encoding2(enc_i, 1) = getcpattern("+") + "0" + getcpattern("V")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "w" 'ChrW(119)
        encoding2(enc_i, 1) = getcpattern("+") + "0" + getcpattern("W")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "x" 'ChrW(120)
        encoding2(enc_i, 1) = getcpattern("+") + "0" + getcpattern("X")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "y" 'ChrW(121)
        encoding2(enc_i, 1) = getcpattern("+") + "0" + getcpattern("Y")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        encoding2(enc_i, 0) = "z" 'ChrW(122)
        encoding2(enc_i, 1) = getcpattern("+") + "0" + getcpattern("Z")
        enc_i += 1
        temp = encoding2
        ReDim encoding2(enc_i, 1)
        For a = 0 To temp.Length \ 2 - 1
            encoding2(a, 0) = temp(a, 0)
            encoding2(a, 1) = temp(a, 1)
        Next
        ' Character 127, drawn as %T, closes the table at row 132, leaving enc_i at 132 and 133
        ' rows in all.
        encoding2(enc_i, 0) = Convert.ToChar(127).ToString()
        encoding2(enc_i, 1) = getcpattern("%") + "0" + getcpattern("T")
    End Sub
    ''' <summary>
    ''' Looks up a single symbol by character and returns its 12-character pattern. The scan stops
    ''' at the first match, and rows 0 to 43 come before every added row, so $, /, + and % give
    ''' their single shift symbols here rather than the two-symbol data rows. An unknown character
    ''' gives the text -1. Every call in this class passes a character from rows 0 to 43, so those
    ''' calls do not produce that value.
    ''' </summary>
    Function getcpattern(ByVal c As String)
        Dim i As Integer
        Dim temp As String = ""
        ' After construction encoding2.Length is 266, so this scans rows 0 to 132. During
        ' construction the bound covers only the rows built so far.
        For i = 0 To encoding2.Length \ 2 - 1
            If encoding2(i, 0) = c Then
                temp = temp + encoding2(i, 1)
                Return temp
            End If
        Next
        Return "-1"  'no character?
    End Function
    ''' <summary>
    ''' Pattern used for a data character. For a character with no row, such as one above 127 other
    ''' than the check characters 193 to 196, it returns an empty string, so getpattern emits only the
    ''' gap for it.
    ''' </summary>
    Function getcharpattern(ByVal c As String)
        Dim i As Integer
        Dim temp As String = ""
        For i = 0 To encoding2.Length \ 2 - 1
            ' The test excludes rows 39 to 43, the single $, /, +, % and * symbols, so those
            ' characters fall through to their later two-symbol rows. $ in the data becomes /D
            ' from row 79 (25 characters), and * becomes /J from row 85. Every other character
            ' matches at its only row.
            If encoding2(i, 0) = c AndAlso (i < 39 Or i > 43) Then
                temp = temp + encoding2(i, 1)
                Return temp
            End If
        Next
        ' Convert.ToChar(193) to (196) are the check values 39 to 42, drawn as the single symbols.
        If AscW(c) >= 193 And AscW(c) <= 196 Then temp = encoding2(AscW(c) - 154, 1)
        Return temp
    End Function
    ''' <summary>
    ''' Returns the check values that one data character contributes, as a pair. A character found
    ''' among the first 39 symbols gives (-1, index). A character that needs a shift gives (shift
    ''' index, letter index). A character found in neither table gives (-1, -1). Each symbol's index
    ''' in the local 43-row table is its check value and matches rows 0 to 42 of encoding2.
    ''' </summary>
    Private Function thedigits(ByVal character As String) As Integer()
        Dim digit1 As Integer = -1
        Dim digit2 As Integer = -1
        Dim digitpair(1) As Integer
        Dim tempstring As String

        ' The 43 symbols without *, in the same order as encoding2 rows 0 to 42. Only the
        ' character column is read below; the patterns in column 1 are not used by this function.
        Dim encoding(42, 1) As String
        encoding(0, 0) = "0"
        encoding(0, 1) = "101001101101"
        encoding(1, 0) = "1"
        encoding(1, 1) = "110100101011"
        encoding(2, 0) = "2"
        encoding(2, 1) = "101100101011"
        encoding(3, 0) = "3"
        encoding(3, 1) = "110110010101"
        encoding(4, 0) = "4"
        encoding(4, 1) = "101001101011"
        encoding(5, 0) = "5"
        encoding(5, 1) = "110100110101"
        encoding(6, 0) = "6"
        encoding(6, 1) = "101100110101"
        encoding(7, 0) = "7"
        encoding(7, 1) = "101001011011"
        encoding(8, 0) = "8"
        encoding(8, 1) = "110100101101"
        encoding(9, 0) = "9"
        encoding(9, 1) = "101100101101"
        encoding(10, 0) = "A"
        encoding(10, 1) = "110101001011"
        encoding(11, 0) = "B"
        encoding(11, 1) = "101101001011"
        encoding(12, 0) = "C"
        encoding(12, 1) = "110110100101"
        encoding(13, 0) = "D"
        encoding(13, 1) = "101011001011"
        encoding(14, 0) = "E"
        encoding(14, 1) = "110101100101"
        encoding(15, 0) = "F"
        encoding(15, 1) = "101101100101"
        encoding(16, 0) = "G"
        encoding(16, 1) = "101010011011"
        encoding(17, 0) = "H"
        encoding(17, 1) = "110101001101"
        encoding(18, 0) = "I"
        encoding(18, 1) = "101101001101"
        encoding(19, 0) = "J"
        encoding(19, 1) = "101011001101"
        encoding(20, 0) = "K"
        encoding(20, 1) = "110101010011"
        encoding(21, 0) = "L"
        encoding(21, 1) = "101101010011"
        encoding(22, 0) = "M"
        encoding(22, 1) = "110110101001"
        encoding(23, 0) = "N"
        encoding(23, 1) = "101011010011"
        encoding(24, 0) = "O"
        encoding(24, 1) = "110101101001"
        encoding(25, 0) = "P"
        encoding(25, 1) = "101101101001"
        encoding(26, 0) = "Q"
        encoding(26, 1) = "101010110011"
        encoding(27, 0) = "R"
        encoding(27, 1) = "110101011001"
        encoding(28, 0) = "S"
        encoding(28, 1) = "101101011001"
        encoding(29, 0) = "T"
        encoding(29, 1) = "101011011001"
        encoding(30, 0) = "U"
        encoding(30, 1) = "110010101011"
        encoding(31, 0) = "V"
        encoding(31, 1) = "100110101011"
        encoding(32, 0) = "W"
        encoding(32, 1) = "110011010101"
        encoding(33, 0) = "X"
        encoding(33, 1) = "100101101011"
        encoding(34, 0) = "Y"
        encoding(34, 1) = "110010110101"
        encoding(35, 0) = "Z"
        encoding(35, 1) = "100110110101"
        encoding(36, 0) = "-"
        encoding(36, 1) = "100101011011"
        encoding(37, 0) = "."
        encoding(37, 1) = "110010101101"
        encoding(38, 0) = " "
        encoding(38, 1) = "100110101101"
        encoding(39, 0) = "$"
        encoding(39, 1) = "100100100101"
        encoding(40, 0) = "/"
        encoding(40, 1) = "100100101001"
        encoding(41, 0) = "+"
        encoding(41, 1) = "100101001001"
        encoding(42, 0) = "%"
        encoding(42, 1) = "101001001001"
        ' CODE39 takes the reference to this 43-row array. The ReDim on the next line binds
        ' encoding to a new array, so CODE39 keeps the symbol table while encoding is refilled
        ' with the shift pairs.
        Dim CODE39 As String(,) = encoding
        ' 89 rows, 0 to 88, each pairing an ASCII character that has no single symbol with the two
        ' characters, shift then letter, that stand for it. The pairs agree with the ones the
        ' constructor joins into patterns, so the check sum covers the same symbols that
        ' getpattern draws.
        ReDim encoding(88, 1)
        encoding(0, 0) = Convert.ToChar(0).ToString()
        encoding(0, 1) = "%U"
        encoding(1, 0) = Convert.ToChar(1).ToString()
        encoding(1, 1) = "$A"
        encoding(2, 0) = Convert.ToChar(2).ToString()
        encoding(2, 1) = "$B"
        encoding(3, 0) = Convert.ToChar(3).ToString()
        encoding(3, 1) = "$C"
        encoding(4, 0) = Convert.ToChar(4).ToString()
        encoding(4, 1) = "$D"
        encoding(5, 0) = Convert.ToChar(5).ToString()
        encoding(5, 1) = "$E"
        encoding(6, 0) = Convert.ToChar(6).ToString()
        encoding(6, 1) = "$F"
        encoding(7, 0) = Convert.ToChar(7).ToString()
        encoding(7, 1) = "$G"
        encoding(8, 0) = Convert.ToChar(8).ToString()
        encoding(8, 1) = "$H"
        encoding(9, 0) = Convert.ToChar(9).ToString()
        encoding(9, 1) = "$I"
        encoding(10, 0) = Convert.ToChar(10).ToString()
        encoding(10, 1) = "$J"
        encoding(11, 0) = Convert.ToChar(11).ToString()
        encoding(11, 1) = "$K"
        encoding(12, 0) = Convert.ToChar(12).ToString()
        encoding(12, 1) = "$L"
        encoding(13, 0) = Convert.ToChar(13).ToString()
        encoding(13, 1) = "$M"
        encoding(14, 0) = Convert.ToChar(14).ToString()
        encoding(14, 1) = "$N"
        encoding(15, 0) = Convert.ToChar(15).ToString()
        encoding(15, 1) = "$O"
        encoding(16, 0) = Convert.ToChar(16).ToString()
        encoding(16, 1) = "$P"
        encoding(17, 0) = Convert.ToChar(17).ToString()
        encoding(17, 1) = "$Q"
        encoding(18, 0) = Convert.ToChar(18).ToString()
        encoding(18, 1) = "$R"
        encoding(19, 0) = Convert.ToChar(19).ToString()
        encoding(19, 1) = "$S"
        encoding(20, 0) = Convert.ToChar(20).ToString()
        encoding(20, 1) = "$T"
        encoding(21, 0) = Convert.ToChar(21).ToString()
        encoding(21, 1) = "$U"
        encoding(22, 0) = Convert.ToChar(22).ToString()
        encoding(22, 1) = "$V"
        encoding(23, 0) = Convert.ToChar(23).ToString()
        encoding(23, 1) = "$W"
        encoding(24, 0) = Convert.ToChar(24).ToString()
        encoding(24, 1) = "$X"
        encoding(25, 0) = Convert.ToChar(25).ToString()
        encoding(25, 1) = "$Y"
        encoding(26, 0) = Convert.ToChar(26).ToString()
        encoding(26, 1) = "$Z"
        encoding(27, 0) = Convert.ToChar(27).ToString()
        encoding(27, 1) = "%A"
        encoding(28, 0) = Convert.ToChar(28).ToString()
        encoding(28, 1) = "%B"
        encoding(29, 0) = Convert.ToChar(29).ToString()
        encoding(29, 1) = "%C"
        encoding(30, 0) = Convert.ToChar(30).ToString()
        encoding(30, 1) = "%D"
        encoding(31, 0) = Convert.ToChar(31).ToString()
        encoding(31, 1) = "%E"
        encoding(32, 0) = "!" ' ChrW(33)
        encoding(32, 1) = "/A"
        encoding(33, 0) = Convert.ToChar(34).ToString()
        encoding(33, 1) = "/B"
        encoding(34, 0) = "#" 'ChrW(35)
        encoding(34, 1) = "/C"
        encoding(35, 0) = "$" 'ChrW(36)
        encoding(35, 1) = "/D"
        encoding(36, 0) = "%" 'ChrW(37)
        encoding(36, 1) = "/E"
        encoding(37, 0) = "&" 'ChrW(38)
        encoding(37, 1) = "/F"
        encoding(38, 0) = "'" 'ChrW(39)
        encoding(38, 1) = "/G"
        encoding(39, 0) = "(" 'ChrW(40)
        encoding(39, 1) = "/H"
        encoding(40, 0) = ")" 'ChrW(41)
        encoding(40, 1) = "/I"
        encoding(41, 0) = "+" 'ChrW(43)
        encoding(41, 1) = "/K"
        encoding(42, 0) = "," 'ChrW(44)
        encoding(42, 1) = "/L"
        encoding(43, 0) = "/" 'ChrW(47)
        encoding(43, 1) = "/O"
        encoding(44, 0) = "*" 'ChrW(42)
        encoding(44, 1) = "/J"
        encoding(45, 0) = ":" 'ChrW(58)
        encoding(45, 1) = "/Z"
        encoding(46, 0) = ";" 'ChrW(59)
        encoding(46, 1) = "%F"
        encoding(47, 0) = "<" 'ChrW(60)
        encoding(47, 1) = "%G"
        encoding(48, 0) = "=" 'ChrW(61),
        encoding(48, 1) = "%H"
        encoding(49, 0) = ">" 'ChrW(62)
        encoding(49, 1) = "%I"
        encoding(50, 0) = "?" 'ChrW(63)
        encoding(50, 1) = "%J"
        encoding(51, 0) = "[" 'ChrW(91)
        encoding(51, 1) = "%K"
        encoding(52, 0) = "\" 'ChrW(92)
        encoding(52, 1) = "%L"
        encoding(53, 0) = "]" 'ChrW(93)
        encoding(53, 1) = "%M"
        encoding(54, 0) = "^" 'ChrW(94)
        encoding(54, 1) = "%N"
        encoding(55, 0) = "_" 'ChrW(95)
        encoding(55, 1) = "%O"
        encoding(56, 0) = "{" 'ChrW(123)
        encoding(56, 1) = "%P"
        encoding(57, 0) = "|" 'ChrW(124)
        encoding(57, 1) = "%Q"
        encoding(58, 0) = "}" 'ChrW(125)
        encoding(58, 1) = "%R"
        encoding(59, 0) = "~" 'ChrW(126)
        encoding(59, 1) = "%S"
        encoding(60, 0) = "`" 'ChrW(96)
        encoding(60, 1) = "%W"
        encoding(61, 0) = "@" 'ChrW(64)
        encoding(61, 1) = "%V"
        encoding(62, 0) = "a" 'ChrW(97)
        encoding(62, 1) = "+A"
        encoding(63, 0) = "b" 'ChrW(98)
        encoding(63, 1) = "+B"
        encoding(64, 0) = "c" 'ChrW(99)
        encoding(64, 1) = "+C"
        encoding(65, 0) = "d" 'ChrW(100)
        encoding(65, 1) = "+D"
        encoding(66, 0) = "e" 'ChrW(101)
        encoding(66, 1) = "+E"
        encoding(67, 0) = "f" 'ChrW(102)
        encoding(67, 1) = "+F"
        encoding(68, 0) = "g" 'ChrW(103)
        encoding(68, 1) = "+G"
        encoding(69, 0) = "h" 'ChrW(104)
        encoding(69, 1) = "+H"
        encoding(70, 0) = "i" 'ChrW(105)
        encoding(70, 1) = "+I"
        encoding(71, 0) = "j" 'ChrW(106)
        encoding(71, 1) = "+J"
        encoding(72, 0) = "k" 'ChrW(107)
        encoding(72, 1) = "+K"
        encoding(73, 0) = "l" 'ChrW(108)
        encoding(73, 1) = "+L"
        encoding(74, 0) = "m" 'ChrW(109)
        encoding(74, 1) = "+M"
        encoding(75, 0) = "n" 'ChrW(110)
        encoding(75, 1) = "+N"
        encoding(76, 0) = "o" 'ChrW(111)
        encoding(76, 1) = "+O"
        encoding(77, 0) = "p" 'ChrW(112)
        encoding(77, 1) = "+P"
        encoding(78, 0) = "q" 'ChrW(113)
        encoding(78, 1) = "+Q"
        encoding(79, 0) = "r" 'ChrW(114)
        encoding(79, 1) = "+R"
        encoding(80, 0) = "s" 'ChrW(115)
        encoding(80, 1) = "+S"
        encoding(81, 0) = "t" 'ChrW(116)
        encoding(81, 1) = "+T"
        encoding(82, 0) = "u" 'ChrW(117)
        encoding(82, 1) = "+U"
        encoding(83, 0) = "v" 'ChrW(118)
        encoding(83, 1) = "+V"
        encoding(84, 0) = "w" 'ChrW(119)
        encoding(84, 1) = "+W"
        encoding(85, 0) = "x" 'ChrW(120)
        encoding(85, 1) = "+X"
        encoding(86, 0) = "y" 'ChrW(121)
        encoding(86, 1) = "+Y"
        encoding(87, 0) = "z" 'ChrW(122)
        encoding(87, 1) = "+Z"
        encoding(88, 0) = Convert.ToChar(127).ToString()
        encoding(88, 1) = "%T"

        Dim a2 As Integer = 0
        Dim b2 As Integer = 0
        ' Only rows 0 to 38 are tried here, so $, /, + and % in the data are not counted as their
        ' single symbols. They go on to the shift table as /D, /O, /K and /E, which matches how
        ' getcharpattern draws them. The loop does not stop early, but each character appears once
        ' in these rows.
        For a2 = 0 To 38
            If character = CODE39(a2, 0) Then
                digit2 = a2
            End If
        Next
        ' Reached for lower case, control characters, punctuation other than - and ., the four
        ' shift characters and anything outside both tables.
        If digit2 < 0 Then
            ' encoding.Length is 178 here, so rows 0 to 88 are scanned.
            For a2 = 0 To encoding.Length \ 2 - 1
                If character = encoding(a2, 0) Then
                    tempstring = encoding(a2, 1)
                    ' Both characters of the pair are looked up across all 43 rows, so the shift
                    ' resolves to 39 to 42 and the letter to 10 to 35. For a, the pair +A gives
                    ' digit1 = 41 and digit2 = 10. For character 0, %U gives 42 and 30.
                    For b2 = 0 To CODE39.Length \ 2 - 1
                        If Mid(tempstring, 1, 1) = CODE39(b2, 0) Then
                            digit1 = b2
                        End If
                        If Mid(tempstring, 2, 1) = CODE39(b2, 0) Then
                            digit2 = b2
                        End If
                    Next
                End If
            Next
        End If
        ' A character in neither table, such as one of the characters 193 to 196 that
        ' getcheckdigit appends, leaves both values at -1 and so adds nothing to the sum.
        digitpair(0) = digit1
        digitpair(1) = digit2
        Return digitpair
    End Function
    ''' <summary>
    ''' Returns the module string for code between start and stop symbols and margins. It adds no
    ''' check character itself, so getcheckdigit must already have run if one is wanted. For code =
    ''' AB the result is 9 + 13 + 13 + 13 + 12 + 9 = 69 characters. Each shifted character, such as
    ''' lower case, takes 26 characters instead of 13.
    ''' </summary>
    Public Overrides Function getpattern()
        Dim i As Integer
        ' Nine 0 characters form the margin before the start symbol; the same run closes the
        ' string after the stop symbol.
        Dim pattern As String = "000000000" 'start x
        i = 0 'start increment
        ' getcpattern returns row 43, the single * symbol, because no earlier row holds *. The
        ' trailing 0 separates it from the first data character.
        pattern += getcpattern("*") + "0"
        ' With an empty code the loop body does not run, and the result is 43 characters: the two
        ' margins and the two * symbols.
        For i = 1 To Len(code)
            ' A character without a row adds an empty pattern, so its neighbours end up separated
            ' by two consecutive 0 gaps.
            pattern += getcharpattern(Mid(code, i, 1))
            ' Inside this loop i never exceeds Len(code), so every character, the last one
            ' included, is followed by one 0 before the next symbol or the stop symbol.
            If i <= Len(code) Then pattern += "0"
        Next
        ' No gap is added before the stop symbol here, because the loop already put one after the
        ' last character.
        pattern += getcpattern("*") + "000000000"
        Return pattern
    End Function
    ''' <summary>
    ''' Appends one check character to code. Each character's value comes from thedigits. Shifted
    ''' characters contribute both their shift and letter values, and the total modulo 43 picks the
    ''' character. Calling it a second time appends another character whose sum includes the first
    ''' check character.
    ''' </summary>
    Public Overrides Sub getcheckdigit()
        Dim Sum As Integer = 0
        Dim j As Integer = 1
        Dim digitpair(1) As Integer
        For j = 1 To Len(code)
            ' thedigits rebuilds both of its local tables on every call, so this happens once for
            ' each character of code.
            digitpair = thedigits(Mid(code, j, 1))
            ' -1 marks a missing value, so single symbols add only digit2 and unknown characters
            ' add nothing.
            If digitpair(0) <> -1 Then Sum = Sum + digitpair(0)
            If digitpair(1) <> -1 Then Sum = Sum + digitpair(1)
        Next
        ' The result lies in 0 to 42. For a, 41 + 10 = 51 and 51 Mod 43 = 8, so 8 is appended. For
        ' Z4, 35 + 4 = 39, which appends Convert.ToChar(193), later drawn as the $ symbol. An
        ' empty code leaves the sum at 0 and appends 0.
        Sum = Sum Mod 43
        ' The check value is the row index itself: "AB1" gives 10 + 11 + 1 = 22, and row 22 holds
        ' "M". Values 39 to 42 append Convert.ToChar(193) to (196), because "$", "/", "+" and "%"
        ' in code are data drawn as two symbols.
        code = code + If(Sum < 39, encoding2(Sum, 0), Convert.ToChar(Sum + 154).ToString)
    End Sub
End Class
