''' <summary>
''' Takes its check digit and bar pattern unchanged from std2of5.
''' </summary>
Public Class ind2of5
    Inherits std2of5

End Class
