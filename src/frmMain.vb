Public Class frmMain
    ''' <summary>Resolution of every drawn barcode; drawcode scales from the screen's to this.</summary>
    Public bardpi As Integer = 96
    ''' <summary>Set by the Options dialog: drawcode then resizes each image to resizew by resizeh.</summary>
    Public chkresize As Boolean
    Public resizew As Integer
    Public resizeh As Integer
    ''' <summary>The barcode in the preview.</summary>
    Public currentupc As barcode
    ''' <summary>
    ''' Each entry's code, with its check digit, and its type name. Both stay as long as, and in the
    ''' order of, listView1.Items, whose Tag holds the entry's barcode.
    ''' </summary>
    Public UPClist As String() = {}
    Public UPClisttype As String() = {}
    Public b_color As Color = Color.FromArgb(64, 0, 64)
    Public bk_color As Color = Color.White
    Public tcolor As Color = Color.Black
    Public ccolor As Color = Color.Black
    Public t_font As Font = Control.DefaultFont
    Public c_font As Font = Control.DefaultFont
    ''' <summary>Print_Options' fields as it last left them, in its designer's units (inches).</summary>
    Public _pageWidth As String = "8.5"
    Public _pageHeight As String = "11"
    Public _marginTop As String = ".5"
    Public _marginBottom As String = ".5"
    Public _marginLeft As String = ".5"
    Public _marginRight As String = ".5"
    Public _labelWidth As String = "3"
    Public _labelHeight As String = "2"
    Public _numRows As String = "3"
    Public _numColumns As String = "2"
    Public _rowSpacing As String = "0"
    Public _columnSpacing As String = "0"

    ''' <summary>
    ''' Returns bmp drawn at width by height, keeping its resolution so that it prints at its size.
    ''' </summary>
    Public Function resizebmp(ByVal width As Integer, ByVal height As Integer, ByVal bmp As Bitmap) As Bitmap
        resizebmp = New Bitmap(bmp, width, height)
        resizebmp.SetResolution(bmp.HorizontalResolution, bmp.VerticalResolution)
    End Function
End Class
