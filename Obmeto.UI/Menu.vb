''' <summary>
''' Holds a menu's key, display text and application name, all three set by the constructor and
''' changeable afterwards through read/write properties, plus a read-only array of MenuItem entries.
''' </summary>
Public Class Menu
    Private mcKey As String
    Private mcText As String
    Private mcApplication As String
    Private moMenuItems As MenuItem()

    ''' <summary>
    ''' The MenuItem array is not set here, so it stays Nothing after construction.
    ''' </summary>
    Sub New(ByVal tcKey As String, ByVal tcText As String, ByVal tcApplication As String)
        mcKey = tcKey
        mcText = tcText
        mcApplication = tcApplication
    End Sub

    ''' <summary>
    ''' Returns the stored array reference itself, not a copy, so changes to its elements show up
    ''' inside this Menu.
    ''' </summary>
    Public ReadOnly Property MenuItems() As MenuItem()
        Get
            Return moMenuItems
        End Get
    End Property

    Public Property Key() As String
        Get
            Return mcKey
        End Get
        Set(ByVal value As String)
            mcKey = value
        End Set
    End Property

    Public Property Text() As String
        Get
            Return mcText
        End Get
        Set(ByVal value As String)
            mcText = value
        End Set
    End Property

    Public Property Application() As String
        Get
            Return mcApplication
        End Get
        Set(ByVal value As String)
            mcApplication = value
        End Set
    End Property

End Class
