''' <summary>
''' Places forms and supplies shared images. GetImage picks an image by index from the ImgLst16 or
''' ImgLst32 list of one shared Components instance. DrawBorder builds a thin rectangle from any
''' object's size. SetFormPosition moves a form to the centre, an edge midpoint or a corner of the
''' primary screen's working area, and then offsets it by that area's origin.
''' </summary>
Public Class Common


    ''' <summary>
    ''' One Components instance is created for the class and shared by every GetImage call.
    ''' </summary>
    Private Shared Com As New Components
    Public Shared Function GetImage(ByVal tnIndex As Integer, ByVal tbLarge As Boolean) As Image
        If tbLarge = True Then
            ' tnIndex is not range-checked here, so an out-of-range index throws from the image
            ' list's collection.
            Return Common.Com.ImgLst32.Images(tnIndex)
        Else
            Return Common.Com.ImgLst16.Images(tnIndex)
        End If
    End Function
    ''' <summary>
    ''' Width and Height are read late-bound, so toObjecto must expose both at run time. A 300x200
    ''' object gives the rectangle (0, 0, 2, 200).
    ''' </summary>
    Public Shared Function DrawBorder(ByRef toObjecto As Object) As Rectangle
        Dim loSize As Drawing.Size = New Drawing.Size(toObjecto.Width, toObjecto.Height)
        Dim loPoint As New Drawing.Point(0, 0)
        Dim loRect As Rectangle = New Rectangle(loPoint, loSize)
        loRect.Width = 2
        Return loRect
    End Function
    Public Enum FormPosition
        Center
        TopLeft
        TopCenter
        TopRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum
    Public Shared Sub SetFormPosition(ByRef toForm As Form, ByVal tnPosition As FormPosition)
        Dim lnWidth As Integer = My.Computer.Screen.WorkingArea.Width
        Dim lnHeight As Integer = My.Computer.Screen.WorkingArea.Height


        ' Manual is needed for the Location set below to be honoured when the form is shown.
        toForm.StartPosition = FormStartPosition.Manual

        Select Case tnPosition
            Case Common.FormPosition.BottomCenter
                ' The / operator yields a Double that is rounded half-to-even when converted to
                ' Integer. With a working-area width of 1920 and a form width of 501, 960 - 250.5
                ' = 709.5 becomes 710.
                toForm.Location = New System.Drawing.Point((lnWidth / 2) - (toForm.Width / 2), lnHeight - toForm.Height)
            Case Common.FormPosition.BottomLeft
                toForm.Location = New System.Drawing.Point(0, lnHeight - toForm.Height)
            Case Common.FormPosition.BottomRight
                ' The form's right and bottom edges meet the working area's far edges.
                toForm.Location = New System.Drawing.Point(lnWidth - toForm.Width, lnHeight - toForm.Height)
            Case Common.FormPosition.Center
                toForm.Location = New System.Drawing.Point((lnWidth / 2) - (toForm.Width / 2), (lnHeight / 2) - (toForm.Height / 2))
            Case Common.FormPosition.TopCenter
                toForm.Location = New System.Drawing.Point((lnWidth / 2) - (toForm.Width / 2), 0)
            Case Common.FormPosition.TopLeft
                toForm.Location = New System.Drawing.Point(0, 0)
            Case Common.FormPosition.TopRight
                toForm.Location = New System.Drawing.Point(lnWidth - toForm.Width, 0)
        End Select
        ' The working area need not start at the screen's origin (a taskbar at the top or left).
        toForm.Location = Point.Add(toForm.Location, New Size(My.Computer.Screen.WorkingArea.Location))

    End Sub


End Class
