''' <summary>
''' Declares the Wizard1 class with no fields, methods or handlers.
''' </summary>
Public Class Wizard1

End Class
