''' <summary>
''' Declares an empty class whose body holds no fields, methods or event handlers.
''' </summary>
Public Class WebPage

End Class
