Imports System.IO
Imports Obmeto.WallpaperChanger

''' <summary>
''' Tests Options alone: picture order, folder loading, interval checks and rotation.
''' </summary>
Public Class OptionsTests

    ''' <summary>
    ''' Builds Options on a folder with the given order.
    ''' </summary>
    Private Shared Function Loaded(ByVal tcFolder As String, ByVal tnOrder As Options.OrderBy) As Options
        Dim loOptions As New Options()
        loOptions.SetWorkingDirectory(tcFolder)
        loOptions.Order = tnOrder
        Return loOptions
    End Function

    ''' <summary>
    ''' From no current picture the first pick is the second in the order. By name ascending (a, b,
    ''' c) that gives b c a b; by date ascending (c, a, b) it gives a b c a.
    ''' </summary>
    <Theory>
    <InlineData(Options.OrderBy.NameAsc, "b.jpg c.jpg a.jpg b.jpg")>
    <InlineData(Options.OrderBy.NameDesc, "b.jpg a.jpg c.jpg b.jpg")>
    <InlineData(Options.OrderBy.DateAsc, "a.jpg b.jpg c.jpg a.jpg")>
    <InlineData(Options.OrderBy.DateDesc, "a.jpg c.jpg b.jpg a.jpg")>
    Public Sub GetNextPictureStepsThroughTheOrderAndWraps(ByVal tnOrder As Options.OrderBy, ByVal tcExpected As String)
        ' Created c, a, b by date: the dates order them otherwise than their names.
        Dim lcFolder As String = PictureFolder("a.jpg", "b.jpg", "c.jpg")
        ' Write times are set one day apart because files created in one test are too close in
        ' time. Ascending, they order the files c, a, b.
        File.SetLastWriteTime(Path.Combine(lcFolder, "c.jpg"), New DateTime(2020, 1, 1))
        File.SetLastWriteTime(Path.Combine(lcFolder, "a.jpg"), New DateTime(2020, 1, 2))
        File.SetLastWriteTime(Path.Combine(lcFolder, "b.jpg"), New DateTime(2020, 1, 3))
        Dim loOptions As Options = Loaded(lcFolder, tnOrder)

        Dim loPicked As New List(Of String)
        For lnStep As Integer = 1 To 4
            loPicked.Add(Path.GetFileName(loOptions.GetNextPicture()))
        Next
        Assert.Equal(tcExpected, String.Join(" ", loPicked))

        ' Another folder, of one picture: the current picture is not in it, and then it is the only one.
        loOptions.SetWorkingDirectory(PictureFolder("x.jpg"))
        ' The two picks run on a task with a five-second wait, so a pick that never returns fails
        ' the test instead of hanging it.
        Dim loOne As Task(Of String()) = Task.Run(Function() {loOptions.GetNextPicture(), loOptions.GetNextPicture()})
        Assert.True(loOne.Wait(5000), "GetNextPicture never returned")
        Assert.Equal({"x.jpg", "x.jpg"}, loOne.Result.Select(Function(lcPath) Path.GetFileName(lcPath)))
    End Sub

    <Fact>
    Public Sub GetNextPictureAtRandomDrawsEveryPictureButNeverTheCurrentAgain()
        ' Two pictures alternate; a draw that misses the last index hangs here, so it runs apart.
        Dim loTwo As Options = Loaded(PictureFolder("a.jpg", "b.jpg"), Options.OrderBy.Random)
        Dim loAlternation As Task = Task.Run(
            Sub()
                Dim lcPrevious As String = loTwo.GetNextPicture()
                For lnStep As Integer = 1 To 10
                    Dim lcNext As String = loTwo.GetNextPicture()
                    ' With two pictures, never repeating the current one means the picks
                    ' alternate.
                    Assert.NotEqual(lcPrevious, lcNext)
                    lcPrevious = lcNext
                Next
                ' One picture comes again.
                Dim loOne As Options = Loaded(PictureFolder("x.jpg"), Options.OrderBy.Random)
                Assert.Equal(loOne.GetNextPicture(), loOne.GetNextPicture())
            End Sub)
        Assert.True(loAlternation.Wait(5000), "GetNextPicture never returned")

        ' Sixty draws over three pictures must never repeat the last draw, and every picture must
        ' come up.
        Dim loThree As Options = Loaded(PictureFolder("a.jpg", "b.jpg", "c.jpg"), Options.OrderBy.Random)
        Dim loSeen As New HashSet(Of String)
        Dim lcLast As String = Nothing
        For lnStep As Integer = 1 To 60
            Dim lcNext As String = loThree.GetNextPicture()
            Assert.NotEqual(lcLast, lcNext)
            loSeen.Add(Path.GetFileName(lcNext))
            lcLast = lcNext
        Next
        ' The names are sorted first, because a HashSet's order is not defined.
        Assert.Equal({"a.jpg", "b.jpg", "c.jpg"}, loSeen.OrderBy(Function(lcName) lcName))
    End Sub

    <Fact>
    Public Sub SetWorkingDirectoryLoadsOnlyPicturesAndRefusesAMissingFolder()
        ' AddPicture makes three pictures with the accepted extensions; notes.txt must be ignored,
        ' leaving a count of 3.
        Dim lcFolder As String = PictureFolder("a.jpg", "b.jpeg", "c.bmp")
        File.WriteAllText(Path.Combine(lcFolder, "notes.txt"), "not a picture")
        Dim loOptions As New Options()

        Assert.True(loOptions.SetWorkingDirectory(lcFolder))
        Assert.Equal(lcFolder, loOptions.WorkingDirectory)
        Assert.Equal(3, loOptions.PicturesCount())

        ' A missing folder returns False with a message and keeps the previous folder.
        Dim loTexts As List(Of String) = Answer(Sub() Assert.False(loOptions.SetWorkingDirectory("/no/such/folder")))
        Assert.Equal({"The folder /no/such/folder is not a valid folder."}, loTexts)
        Assert.Equal(lcFolder, loOptions.WorkingDirectory)

        Dim lcEmpty As String = PictureFolder()
        ' A folder with no pictures returns True with a message, yet the three pictures already
        ' loaded stay counted.
        loTexts = Answer(Sub() Assert.True(loOptions.SetWorkingDirectory(lcEmpty)))
        Assert.Equal({"No picture files (*.jpg, *.jpeg or *.bmp) were found in the folder " & lcEmpty & "."}, loTexts)
        Assert.Equal(3, loOptions.PicturesCount())

        ' An empty string clears the folder, and PicturesCount then reports -1.
        Assert.True(loOptions.SetWorkingDirectory(""))
        Assert.Null(loOptions.WorkingDirectory)
        Assert.Equal(-1, loOptions.PicturesCount())
    End Sub

    <Fact>
    Public Sub CheckIntervalRefusesOnlyAnAllZeroInterval()
        Dim loOptions As New Options()
        ' A new Options has the interval 0 days, 1 hour, 0 minutes. Setting Hours to 0 makes every
        ' part zero, and one minute is enough to pass again.
        Assert.True(loOptions.CheckInterval())
        loOptions.Hours = 0
        Assert.False(loOptions.CheckInterval())
        loOptions.Minutes = 1
        Assert.True(loOptions.CheckInterval())
    End Sub

    <Fact>
    Public Sub RotateSetsTheNextChangeOneIntervalFromNow()
        Dim loOptions As New Options()
        loOptions.Days = 1
        loOptions.Hours = 2
        loOptions.Minutes = 30
        Dim loInterval As New TimeSpan(1, 2, 30, 0)
        Dim ldBefore As DateTime = Now
        ' Rotate reads the current time itself, so both LastChange and NextChange are bounded by
        ' the times taken before and after the call.
        Dim ldNext As DateTime = loOptions.Rotate()
        Assert.Equal(ldNext, loOptions.NextChange)
        Assert.InRange(loOptions.LastChange, ldBefore, Now)
        Assert.InRange(ldNext, ldBefore + loInterval, Now + loInterval)
    End Sub

    <Fact>
    Public Sub IntervalFieldsKeepTheirValueWhenOutOfRange()
        Dim loOptions As New Options()
        Dim loTexts As List(Of String) = Answer(
            Sub()
                ' Each out-of-range value shows its own message, in the order set, and the field
                ' keeps its old value.
                loOptions.Days = 8
                loOptions.Hours = -1
                loOptions.Minutes = 60
            End Sub)
        Assert.Equal({"The days of interval must be between 0 and 7.", "The hours of interval must be between 0 and 23.", "The minutes of interval must be between 0 and 59."}, loTexts)
        ' 0, 1 and 0 are the defaults, unchanged by the rejected values.
        Assert.Equal({0, 1, 0}, {loOptions.Days, loOptions.Hours, loOptions.Minutes})

        ' The upper bounds 7, 23 and 59 are accepted.
        loOptions.Days = 7
        loOptions.Hours = 23
        loOptions.Minutes = 59
        Assert.Equal({7, 23, 59}, {loOptions.Days, loOptions.Hours, loOptions.Minutes})
    End Sub

    <Fact>
    Public Sub FirstRunHoldsUntilItIsCleared()
        Dim loOptions As New Options()
        Assert.True(loOptions.FirstRun)
        loOptions.FirstRun = False
        Assert.False(loOptions.FirstRun)
    End Sub

    <Fact>
    Public Sub GetPathByNameFindsThePictureOrNothing()
        Dim lcFolder As String = PictureFolder("a.jpg", "b.jpg")
        Dim loOptions As New Options()
        ' With no folder loaded, any name gives Nothing.
        Assert.Null(loOptions.GetPathByName("a.jpg"))
        loOptions.SetWorkingDirectory(lcFolder)
        Assert.Equal(Path.Combine(lcFolder, "b.jpg"), loOptions.GetPathByName("b.jpg"))
        ' A name that is not in the loaded folder also gives Nothing.
        Assert.Null(loOptions.GetPathByName("z.jpg"))
    End Sub

End Class
