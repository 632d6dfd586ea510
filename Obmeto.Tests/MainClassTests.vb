Imports System.IO
Imports Obmeto.UI
Imports Obmeto.WallpaperChanger

''' <summary>
''' Tests MainClass through the options file it reads in its constructor and writes in SaveOptions.
''' </summary>
Public Class MainClassTests

    <Fact>
    Public Sub OptionsFileIsReadBackByANewMainClass()
        Dim lcFolder As String = PictureFolder("a.jpg", "b.jpg")
        Dim loMain As MainClass = NewMain()
        With loMain.goOptions
            .SetWorkingDirectory(lcFolder)
            .Days = 2
            .Minutes = 15
            .Order = Options.OrderBy.NameDesc
            .Style = Wallpaper.Style.Tiled
            .ShowPictureName = False
            .ChangePicture = 7
        End With
        loMain.SaveOptions()

        ' A second MainClass deserializes the file, so every value below has made the round trip
        ' through disk.
        Dim loRead As Options = New MainClass().goOptions
        Assert.Equal(lcFolder, loRead.WorkingDirectory)
        Assert.Equal(2, loRead.PicturesCount())
        ' Hours was never set, so it keeps the default of a new Options, 1.
        Assert.Equal({2, 1, 15, 7}, {loRead.Days, loRead.Hours, loRead.Minutes, loRead.ChangePicture})
        Assert.Equal(Options.OrderBy.NameDesc, loRead.Order)
        Assert.Equal(Wallpaper.Style.Tiled, loRead.Style)
        Assert.False(loRead.ShowPictureName)
    End Sub

    <Fact>
    Public Sub StartChangerWithoutAFolderSaysSoAndStaysStopped()
        Dim loMain As MainClass = NewMain()
        Dim lbStarted As Boolean = True
        ' lbStarted starts as True, so a False result proves StartChanger returned it.
        Dim loTexts As List(Of String) = Answer(Sub() lbStarted = loMain.StartChanger())
        Assert.False(lbStarted)
        Assert.False(loMain.goOptions.ServiceStarted)
        Assert.Equal({"No working folder was set. Obmeto Wallpaper Changer can not start."}, loTexts)
    End Sub

    <Fact>
    Public Sub ChangesByItselfWhenTheNextChangeHasPassed()
        ' An earlier run left the changer started on a folder, before its first change.
        Dim lcFolder As String = PictureFolder("a.jpg", "b.jpg")
        Dim loEarlier As MainClass = NewMain()
        loEarlier.goOptions.SetWorkingDirectory(lcFolder)
        loEarlier.goOptions.Order = Options.OrderBy.NameAsc
        loEarlier.goOptions.ServiceStarted = True
        loEarlier.SaveOptions()

        ' The constructor starts its once-a-second timer because ServiceStarted is saved and the
        ' folder exists. The first tick finds NextChange passed and calls DoChange.
        Dim loMain As New MainClass()
        Pump(3000, Function() loMain.goOptions.CurrentPicture IsNot Nothing)
        Assert.Equal(Path.Combine(lcFolder, "b.jpg"), CurrentWallpaper())
        Assert.True(loMain.CheckWallpaper())
        ' With the default interval of 0 days, 1 hour and 0 minutes, Rotate sets NextChange an
        ' hour after the change.
        Assert.True(loMain.goOptions.NextChange > Now.AddMinutes(59))
        ' Stops the timer so it does not keep changing the wallpaper after the test.
        loMain.StopChanger()
    End Sub

End Class
