''' <summary>
''' Holds only private fields, with no constructor or property exposing them.
''' </summary>
Public Class MenuItem
    Private mcKey As String
    Private mcText As String
    Private mcImageIndex As Integer
    Private mcLarge As Boolean
    Private mcVisible As Boolean
    Private mcParentKey As String
    Private mcApplication As String
    Private mcMenuItems As MenuItem()

End Class
