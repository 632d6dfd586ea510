''' <summary>
''' Keeps private key, text, image-index, flag, parent-key, application and child-array fields, none
''' exposed.
''' </summary>
Public Class MenuItem
    Private mcKey As String
    Private mcText As String
    Private mnImageIndex As Integer
    Private mbLarge As Boolean
    Private mbVisible As Boolean
    Private mcParentKey As String
    Private mcApplication As String
    Private moMenuItems As MenuItem()

End Class
