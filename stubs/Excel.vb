' A stand-in for Microsoft.Office.Interop.Excel, with only the members that the program calls.
' Excel cannot run here.
Namespace Microsoft.Office.Interop.Excel

    Public Class Application
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Range
    End Class

End Namespace
