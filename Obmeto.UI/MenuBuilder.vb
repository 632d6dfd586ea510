''' <summary>
''' Declares a class that has no fields, properties or methods.
''' </summary>
Public Class MenuBuilder

End Class
