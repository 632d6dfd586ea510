Imports Obmeto.UI

''' <summary>
''' Options object
''' </summary>
''' <remarks>This class will hold every configuration information related the picture rotation.</remarks>
<Serializable()> _
Public Class Options

    Private mcWorkingDirectory As String = Nothing
    Private mnDays As Integer = 0
    ''' <summary>
    ''' The default interval is one hour.
    ''' </summary>
    Private mnHours As Integer = 1
    Private mnMinutes As Integer = 0
    Private mnOrder As OrderBy = OrderBy.Random
    Private mdLastChange As DateTime
    Private mdNextChange As DateTime
    Private moStyle As Wallpaper.Style
    ''' <summary>
    ''' The numeric values are the order codes documented on Order.
    ''' </summary>
    Public Enum OrderBy As Integer
        Random = 0
        NameAsc = 1
        NameDesc = 2
        DateAsc = 3
        DateDesc = 4
    End Enum
    <Serializable()> _
    Public Structure PictureInfo

        Private mcPicturePath As String
        Private mdPictureDate As DateTime
        Private mcPictureName As String
        Public ReadOnly Property PicturePath() As String
            Get
                Return Me.mcPicturePath
            End Get
        End Property
        Public ReadOnly Property PictureDate() As DateTime
            Get
                Return Me.mdPictureDate
            End Get
        End Property
        Public ReadOnly Property PictureName() As String
            Get
                Return Me.mcPictureName
            End Get
        End Property
        Public Function SetPicture(ByVal tcPath As String) As Boolean
            Dim lbResult As Boolean
            ' Path, date and name are only set when the file exists; otherwise the structure keeps
            ' its previous values and False is returned.
            lbResult = My.Computer.FileSystem.FileExists(tcPath)
            If lbResult Then
                Me.mcPicturePath = tcPath
                Me.mdPictureDate = My.Computer.FileSystem.GetFileInfo(tcPath).CreationTime
                Me.mcPictureName = My.Computer.FileSystem.GetFileInfo(tcPath).Name
            End If
            Return lbResult
        End Function
    End Structure
    Private moPictures() As PictureInfo
    Private mcCurrentPicture As String
    Private lbFirstRun As Boolean
    Private mbServiceStarted As Boolean = False
    Private mbShowPictureName As Boolean = True
    Private mnChangePicture As Integer = 1
    ''' <summary>
    ''' The patterns of the picture files that a working directory is loaded with.
    ''' </summary>
    Friend Shared ReadOnly PictureFiles As String() = Split("*.jpg;*.jpeg;*.bmp", ";")


    ''' <summary>
    ''' Define the option: when to change the rotating picture
    ''' </summary>
    Public Property ChangePicture() As Integer
        Get
            Return Me.mnChangePicture
        End Get
        Set(ByVal value As Integer)
            Me.mnChangePicture = value
        End Set
    End Property
    ''' <summary>
    ''' Define the option: display the Picture Name on preview
    ''' </summary>
    ''' <value>True or False</value>
    ''' <returns>True or False</returns>
    Public Property ShowPictureName() As Boolean
        Get
            Return Me.mbShowPictureName
        End Get
        Set(ByVal value As Boolean)
            Me.mbShowPictureName = value
        End Set
    End Property
    ''' <summary>
    ''' A collection of picture information
    ''' </summary>
    ''' <value>Picture Path, creation date and picture name</value>
    ''' <returns>An array with picture information</returns>
    Public ReadOnly Property Pictures() As PictureInfo()
        Get
            Return moPictures
        End Get
    End Property

    ''' <summary>
    ''' Get or Set if the service was started
    ''' </summary>
    ''' <value>True or False. True means started, and False not started</value>
    ''' <returns>A boolean value with the status of the service</returns>
    Public Property ServiceStarted() As Boolean
        Get
            Return mbServiceStarted
        End Get
        Set(ByVal value As Boolean)
            mbServiceStarted = value
        End Set
    End Property

    ''' <summary>
    ''' Check if there is any option for the change of pictures
    ''' </summary>
    ''' <value>True or False. If false, then the options needs to be fully defined.</value>
    ''' <returns>A boolean value with the status of the configuration</returns>
    Public Property FirstRun() As Boolean
        Get
            ' The field stores the inverse of FirstRun, so the default False field makes FirstRun
            ' return True until a caller sets it to False.
            Return Not lbFirstRun
        End Get
        Set(ByVal value As Boolean)
            lbFirstRun = Not value
        End Set
    End Property
    ''' <summary>
    ''' The folder with the pictures
    ''' </summary>
    ''' <value>The full path of the folder</value>
    ''' <returns>The full path of the folder</returns>
    Public ReadOnly Property WorkingDirectory() As String
        Get
            Return mcWorkingDirectory
        End Get
    End Property
    ''' <summary>
    ''' The change interval in Days
    ''' </summary>
    ''' <value>A number of days between 0 and 7.</value>
    ''' <returns>The number of days</returns>
    Public Property Days() As Integer
        Get
            Return mnDays
        End Get
        Set(ByVal value As Integer)
            ' An out-of-range value shows a message and keeps the previous value instead of
            ' throwing; the same rule applies to Hours and Minutes.
            If value < 0 Or value > 7 Then
                MsgBox("The days of interval must be between 0 and 7.", MsgBoxStyle.Critical, "Options")
            Else
                mnDays = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The change interval in Hours
    ''' </summary>
    ''' <value>A number of Hours between 0 and 23.</value>
    ''' <returns>The number of Hours</returns>
    Public Property Hours() As Integer
        Get
            Return mnHours
        End Get
        Set(ByVal value As Integer)
            If value < 0 Or value > 23 Then
                MsgBox("The hours of interval must be between 0 and 23.", MsgBoxStyle.Critical, "Options")
            Else
                mnHours = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' The change interval in minutes
    ''' </summary>
    ''' <value>A number of minutes between 0 and 59.</value>
    ''' <returns>The number of minutes</returns>
    Public Property Minutes() As Integer
        Get
            Return mnMinutes
        End Get
        Set(ByVal value As Integer)
            If value < 0 Or value > 59 Then
                MsgBox("The minutes of interval must be between 0 and 59.", MsgBoxStyle.Critical, "Options")
            Else
                mnMinutes = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' The order of pictures to change
    ''' </summary>
    ''' <value><para>0 Random, 1 Name Ascending, 2 Name Desceding, 3 Date Ascending, 4 Date Desceding</para></value>
    ''' <returns>The order code</returns>
    Public Property Order() As OrderBy
        Get
            Return mnOrder
        End Get
        Set(ByVal value As OrderBy)
            mnOrder = value
        End Set
    End Property
    ''' <summary>
    ''' The Style to be applied to the wallpaper
    ''' </summary>
    ''' <returns>The Style</returns>
    Public Property Style() As Wallpaper.Style
        Get
            Return moStyle
        End Get
        Set(ByVal value As Wallpaper.Style)
            moStyle = value
        End Set
    End Property
    ''' <summary>
    ''' The date of next change
    ''' </summary>
    ''' <value>The next change date calculated based on the last change and the interval</value>
    ''' <returns>The date</returns>
    Public ReadOnly Property NextChange() As Date
        Get
            Return mdNextChange
        End Get
    End Property
    ''' <summary>
    ''' The date of last change
    ''' </summary>
    ''' <returns>The date of last change</returns>
    Public ReadOnly Property LastChange() As Date
        Get
            Return mdLastChange
        End Get
    End Property

    ''' <summary>
    ''' The path or full filename of the current picture
    ''' </summary>
    ''' <value>A string with the full path of the current picture</value>
    ''' <returns>A string with the full path of the current picture</returns>
    Public Property CurrentPicture() As String
        Get
            Return mcCurrentPicture
        End Get
        Set(ByVal value As String)
            mcCurrentPicture = value
        End Set
    End Property

    ''' <summary>
    ''' Check the intervals defined. The interval can't be zero.
    ''' </summary>
    ''' <returns>True or False, if both Days, Hour and Minutes are zero, it returns False</returns>
    Public Function CheckInterval() As Boolean
        ' An all-zero interval would make Rotate set the next change to the current time.
        Return Not (mnDays = 0 And mnHours = 0 And mnMinutes = 0)
    End Function

    ''' <summary>
    ''' Fills mdNextChange and mdLastChange
    ''' </summary>
    ''' <returns>Next change date</returns>
    ''' <remarks>Write the Next change date, based on the last change date (actual date when the change happen) plus the interval.</remarks>
    Public Function Rotate() As Date
        ' Next change is now plus the whole interval; for 1 day, 2 hours and 30 minutes at 10:00
        ' it is 12:30 the following day.
        Dim ldNextChange As DateTime = Now
        ldNextChange = ldNextChange.AddDays(mnDays)
        ldNextChange = ldNextChange.AddHours(mnHours)
        ldNextChange = ldNextChange.AddMinutes(mnMinutes)
        mdLastChange = Now
        mdNextChange = ldNextChange
        Return ldNextChange
    End Function

    ''' <summary>
    ''' Get the next picture to be displayed
    ''' </summary>
    ''' <returns>The full path if the next picture to be displayed</returns>
    Public Function GetNextPicture() As String
        Dim loRandom As Random
        Dim llIndex As Long
        Dim lbIterate As Boolean = False
        Dim loPictures As IEnumerable(Of PictureInfo) = Nothing

        loRandom = New Random
        ' Repeats until the chosen path differs from the current picture, so the same wallpaper is
        ' not set twice in a row; a folder of one picture gives that picture again.
        Do While Not lbIterate
            Select Case mnOrder
                Case OrderBy.NameAsc
                    ' Sorting by full path equals sorting by file name here, because every picture
                    ' comes from the top level of one folder and shares the same directory prefix.
                    loPictures = moPictures.OrderBy(Function(pictureinfo) pictureinfo.PicturePath)
                    For llIndex = 0 To loPictures.Count - 1
                        ' VB string equality treats Nothing and an empty string as equal, so with
                        ' no current picture the scan stops at position 0 and the first pick is
                        ' the second item in the order.
                        If loPictures.ElementAtOrDefault(llIndex).PicturePath = mcCurrentPicture Or
                            mcCurrentPicture = Nothing Then
                            Exit For
                        End If
                    Next
                Case OrderBy.NameDesc
                    loPictures = moPictures.OrderByDescending(Function(pictureinfo) pictureinfo.PicturePath)
                    For llIndex = 0 To loPictures.Count - 1
                        If loPictures.ElementAtOrDefault(llIndex).PicturePath = mcCurrentPicture Or
                            mcCurrentPicture = Nothing Then
                            Exit For
                        End If
                    Next
                Case OrderBy.DateAsc
                    ' Date order uses the file creation time captured by SetPicture, not the last
                    ' write time.
                    loPictures = moPictures.OrderBy(Function(pictureinfo) pictureinfo.PictureDate)
                    For llIndex = 0 To loPictures.Count - 1
                        If loPictures.ElementAtOrDefault(llIndex).PicturePath = mcCurrentPicture Or
                            mcCurrentPicture = Nothing Then
                            Exit For
                        End If
                    Next
                Case OrderBy.DateDesc
                    loPictures = moPictures.OrderByDescending(Function(pictureinfo) pictureinfo.PictureDate)
                    For llIndex = 0 To loPictures.Count - 1
                        If loPictures.ElementAtOrDefault(llIndex).PicturePath = mcCurrentPicture Or
                            mcCurrentPicture = Nothing Then
                            Exit For
                        End If
                    Next
                Case Else
                    ' The random index is advanced by one at the next step like the ordered
                    ' positions.
                    llIndex = loRandom.Next(0, moPictures.Count)
            End Select
            ' Advances one step past the current picture and wraps after the last one, so with
            ' NameAsc over a.jpg, b.jpg and c.jpg where c.jpg is current, the next picture is
            ' a.jpg. A current picture that is not in the folder (the scan ran past the end)
            ' starts the order at its first picture.
            If llIndex >= moPictures.Count - 1 Then llIndex = 0 Else llIndex += 1
            If mnOrder = OrderBy.Random Then
                lbIterate = (mcCurrentPicture <> moPictures(llIndex).PicturePath)
            Else
                ' Ordered cases compare against the sorted sequence, not moPictures, because
                ' llIndex is a position in that sequence.
                lbIterate = (mcCurrentPicture <> loPictures.ElementAtOrDefault(llIndex).PicturePath)
            End If
            If moPictures.Count = 1 Then lbIterate = True
        Loop
        If mnOrder = OrderBy.Random Then
            mcCurrentPicture = moPictures(llIndex).PicturePath
        Else
            mcCurrentPicture = loPictures.ElementAtOrDefault(llIndex).PicturePath
        End If
        Return mcCurrentPicture
    End Function
    ''' <summary>
    ''' Return the number of pictures in the working folder
    ''' </summary>
    ''' <returns>-1 no working directory</returns>
    Public Function PicturesCount() As Integer
        ' -1 means no folder is loaded, as distinct from 0 pictures.
        Dim lnResult As Integer = -1
        If moPictures IsNot Nothing Then
            lnResult = moPictures.Count
        End If
        Return lnResult
    End Function
    ''' <summary>
    ''' Get the picture path by his name.
    ''' </summary>
    ''' <param name="tcPictureName">The name of the picture file</param>
    ''' <returns>The full path of the picture file</returns>
    Public Function GetPathByName(ByVal tcPictureName As String) As String
        Dim lnIndex As Integer
        Dim lcPath As String = Nothing
        Dim lcName As String = Nothing
        If Me.PicturesCount > 0 Then
            For lnIndex = 0 To Me.PicturesCount - 1
                ' Returns the first match, or Nothing when no picture has that name.
                If moPictures(lnIndex).PictureName = tcPictureName Then
                    lcPath = moPictures(lnIndex).PicturePath
                    Exit For
                End If
            Next
        End If
        Return lcPath

    End Function

    ''' <summary>
    ''' Define the working folder.
    ''' </summary>
    ''' <param name="tcPath">Folder with pictures</param>
    ''' <returns>If it is a valid directory returns True, if not False</returns>
    Public Function SetWorkingDirectory(ByVal tcPath As String) As Boolean
        Dim lbResult As Boolean = False
        Dim lnPictures As Long = -1
        Dim larrFileExtensions As String() = PictureFiles
        Dim lcPicture As String
        Dim lnIndex As Long = 0
        ' Nothing or an empty string clears the folder and picture list and counts as success; an
        ' unknown folder returns False and changes nothing.
        If tcPath <> Nothing Then
            If My.Computer.FileSystem.DirectoryExists(tcPath) Then
                lnPictures = My.Computer.FileSystem.GetFiles(tcPath, FileIO.SearchOption.SearchTopLevelOnly, larrFileExtensions).Count
                If lnPictures > 0 Then
                    mcWorkingDirectory = tcPath
                    ' The array is sized from the first file listing and filled from a second
                    ' listing of the same folder.
                    ReDim moPictures(lnPictures - 1)
                    For Each lcPicture In My.Computer.FileSystem.GetFiles(tcPath, FileIO.SearchOption.SearchTopLevelOnly, larrFileExtensions)
                        ' The method is called on the array element itself, so the structure
                        ' inside the array is updated; copying the element to a local first would
                        ' lose the values. If the file no longer exists the element keeps empty
                        ' fields.
                        moPictures(lnIndex).SetPicture(lcPicture)
                        lnIndex += 1
                    Next
                Else
                    MsgBox("No picture files (*.jpg, *.jpeg or *.bmp) were found in the folder " & tcPath & ".", MsgBoxStyle.Exclamation, "Options")
                End If
                lbResult = True
            Else
                MsgBox("The folder " & tcPath & " is not a valid folder.", MsgBoxStyle.Critical, "Options")
            End If
        Else
            mcWorkingDirectory = Nothing
            moPictures = Nothing
            lbResult = True
        End If
        Return lbResult
    End Function
End Class
