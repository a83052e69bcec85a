''' <summary>
''' Draws exactly as EAN13b does, since it adds or overrides nothing.
''' </summary>
Public Class ISBNb
    Inherits EAN13b

End Class
