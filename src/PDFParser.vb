''' <summary>
''' Declares a public class with no members, so its instances hold no state and offer no behavior
''' beyond what every object inherits.
''' </summary>
Public Class PDFParser

End Class
