Imports System.IO
Imports Obmeto.WallpaperChanger

''' <summary>
''' Drives the settings window through its controls the way a user would. All tests share the
''' options file under My Documents and the desktop's registry key. NewForm and NewMain delete that
''' file first, so each test starts from default options.
''' </summary>
Public Class FormTests

    <Fact>
    Public Sub StartCreatesTheMainFormThatLoads()
        ' Deleting the saved options makes the main form start from defaults, as on a first run.
        ForgetOptions()
        Dim loApplication As Object = Global.Obmeto.WallpaperChanger.My.MyProject.Application
        Dim loType As Type = GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase)
        ' OnCreateMainForm and MainForm are protected members of WindowsFormsApplicationBase, so
        ' they are reached by reflection. This builds the startup form the same way launching the
        ' program does, but without starting the message loop.
        loType.GetMethod("OnCreateMainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(loApplication, Nothing)
        Using loForm As Form = CType(loType.GetProperty("MainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(loApplication), Form)
            Assert.IsType(Of frmMain)(loForm)
            ' The title is checked only after Show, so it includes whatever the form sets while it
            ' loads.
            loForm.Show()
            Assert.Equal("Obmeto Wallpaper Changer " & Global.Obmeto.WallpaperChanger.My.MyProject.Application.Info.Version.ToString(), loForm.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RestartShowsTheSavedOptionsAndGoesOnWatching()
        ' The pictures are created in the order b then a. The list is still expected as a, b, even
        ' though the saved order is NameDesc.
        Dim lcFolder As String = PictureFolder("b.jpg", "a.jpg")
        ' NewMain deletes the options file, so the file written below holds only the values set
        ' here.
        Dim loSaved As MainClass = NewMain()
        loSaved.goOptions.SetWorkingDirectory(lcFolder)
        loSaved.goOptions.Order = Options.OrderBy.NameDesc
        loSaved.goOptions.Minutes = 45
        loSaved.goOptions.ServiceStarted = True
        loSaved.SaveOptions()
        ' A new form reads the file just written, as a restarted program would.
        Using loForm As New frmMain()
            loForm.Show()
            Assert.Equal({"a.jpg", "b.jpg"}, loForm.LstPics.Items.Cast(Of String)())
            Assert.Equal("Name (descending)", loForm.CboOrder.Text)
            Assert.Equal(45, loForm.NumMinutes.Value)
            ' An enabled Stop button and a running TM1 show that the changer resumed from the
            ' saved ServiceStarted.
            Assert.True(loForm.BtnStop.Enabled)
            Assert.True(loForm.TM1.Enabled)
            ' Stopping before disposal halts TM1, and hiding NF1 removes the tray icon before the
            ' form goes.
            loForm.BtnStop.PerformClick()
            loForm.NF1.Visible = False
        End Using

        ' The saved folder was removed in between.
        Directory.Delete(lcFolder, True)
        Using loForm As New frmMain()
            ' Show raises the load that finds the folder missing. Answer closes the message box it
            ' shows and returns its text.
            Dim loTexts As List(Of String) = Answer(Sub() loForm.Show())
            ' Message texts are compared character for character, so any change to a message's
            ' wording must be copied here.
            Assert.Equal({"The working directory " & lcFolder & " no longer can be found. It may have been removed or is in a removable/network drive wich is not connected. The Obmeto Wallpaper Changer was stopped."}, loTexts)
            ' MainOf reads the form's private field loMain by reflection, so renaming that field
            ' breaks every test that uses MainOf.
            Assert.False(MainOf(loForm).goOptions.ServiceStarted)
            Assert.True(loForm.BtnStart.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingAFolderFillsThePictureList()
        Using loForm As frmMain = NewForm()
            ' ChooseFolder types the path and then moves focus to the list. The folder is loaded
            ' when the box is left, and the short pump lets those focus events run.
            ChooseFolder(loForm, PictureFolder("b.jpg", "a.jpg", "c.jpg"))
            Assert.Equal({"a.jpg", "b.jpg", "c.jpg"}, loForm.LstPics.Items.Cast(Of String)())
            Assert.True(loForm.BtnReload.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub OKSavesTheOptionsStartsTheChangerAndHidesToTheTray()
        Dim lcFolder As String = PictureFolder("a.jpg", "b.jpg", "c.jpg")
        Using loForm As frmMain = NewForm()
            ChooseFolder(loForm, lcFolder)
            loForm.CboOrder.Text = "Name (ascending)"
            loForm.CboStyle.Text = "Centered"
            loForm.NumMinutes.Value = 30
            ' The options chosen above are only checked after OK, through the file it saves.
            loForm.BtnOK.PerformClick()

            Assert.True(MainOf(loForm).goOptions.ServiceStarted)
            ' The folder sorted by name is a, b, c. From no current picture the first pick is the
            ' second name, b, as the NameAsc case in OptionsTests (b c a b) also shows.
            Assert.Equal(Path.Combine(lcFolder, "b.jpg"), CurrentWallpaper())
            Assert.False(loForm.Visible)
            Assert.True(loForm.NF1.Visible)
            ' A new MainClass deserializes the options file in its constructor, which proves OK
            ' saved it.
            Dim loSaved As Options = New MainClass().goOptions
            Assert.Equal(lcFolder, loSaved.WorkingDirectory)
            Assert.Equal(Options.OrderBy.NameAsc, loSaved.Order)
            Assert.Equal(UI.Wallpaper.Style.Centered, loSaved.Style)
            Assert.Equal(30, loSaved.Minutes)
            ' As on Exit: the tray icon goes first, and its balloon with it.
            loForm.NF1.Visible = False
        End Using
    End Sub

    <Fact>
    Public Sub StartRefreshAndStopDriveTheChanger()
        Using loForm As frmMain = NewForm()
            ChooseFolder(loForm, PictureFolder("a.jpg", "b.jpg", "c.jpg"))
            ' The wallpaper is read right after Start, so Refresh is then expected to move to a
            ' different picture.
            loForm.BtnStart.PerformClick()
            Dim lcFirst As String = CurrentWallpaper()
            Assert.True(MainOf(loForm).goOptions.ServiceStarted)
            Assert.False(loForm.MnuStart.Enabled)
            Assert.True(loForm.CtxStop.Enabled)
            Assert.True(loForm.TM1.Enabled)

            loForm.BtnRefresh.PerformClick()
            Assert.NotEqual(lcFirst, CurrentWallpaper())
            ' The registry key names the original picture, not the BMP copy that
            ' MainClass.DoChange actually passes as the shown bitmap.
            Assert.Equal(MainOf(loForm).goOptions.CurrentPicture, CurrentWallpaper())

            loForm.BtnStop.PerformClick()
            Assert.False(MainOf(loForm).goOptions.ServiceStarted)
            Assert.True(loForm.BtnStart.Enabled)
            ' After Stop, the tray menu's Refresh is expected to be disabled along with TM1.
            Assert.False(loForm.CtxRefresh.Enabled)
            Assert.False(loForm.TM1.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub WatchStopsTheChangerWhenAnotherProgramChangedTheWallpaper()
        Using loForm As frmMain = NewForm()
            ChooseFolder(loForm, PictureFolder("a.jpg", "b.jpg"))
            loForm.BtnStart.PerformClick()
            ' Shortening TM1 makes the form's watch tick many times within the pump below.
            loForm.TM1.Interval = 100
            ' Rewrites ConvertedWallpaper in Mono's registry file, so the wallpaper check no
            ' longer finds the changer's picture.
            ForeignWallpaper()
            ' Pumps for up to three seconds and ends early once Start is enabled again, which
            ' means the changer has stopped.
            Dim loTexts As List(Of String) = Answer(Sub() Pump(3000, Function() loForm.BtnStart.Enabled))
            Assert.Equal({"The desktop wallpaper was manually changed by the user or a foreign application. The Obmeto Wallpaper Changer was stopped."}, loTexts)
            Assert.False(MainOf(loForm).goOptions.ServiceStarted)
        End Using
    End Sub

    <Fact>
    Public Sub WatchReloadsTheFolderWhenPicturesAreAddedOrRemoved()
        ' AddPicture writes JPEG data whatever the name, so this folder checks the three accepted
        ' extensions, not the file formats.
        Dim lcFolder As String = PictureFolder("a.jpg", "b.bmp", "c.jpeg")
        Using loForm As frmMain = NewForm()
            ChooseFolder(loForm, lcFolder)
            loForm.BtnStart.PerformClick()
            loForm.TM1.Interval = 100

            ' Ticks over an unchanged folder of all three kinds of picture tell nothing.
            Assert.Empty(Answer(Sub() Pump(1000)))

            ' The returned path is kept so the same file can be deleted later.
            Dim lcAdded As String = AddPicture(lcFolder, "d.jpg")
            ' Waits until the watch's reload brings the list to four items; its message is the
            ' only one expected.
            Dim loTexts As List(Of String) = Answer(Sub() Pump(3000, Function() loForm.LstPics.Items.Count = 4))
            Assert.Equal({"Pictures were added to the working directory and it was successfully reloaded."}, loTexts)

            File.Delete(lcAdded)
            loTexts = Answer(Sub() Pump(3000, Function() loForm.LstPics.Items.Count = 3))
            Assert.Equal({"Pictures were removed from the working directory and it was successfully reloaded."}, loTexts)
            Assert.True(MainOf(loForm).goOptions.ServiceStarted)

            ' The options hold no pictures: the changer and its watch stop.
            MainOf(loForm).goOptions.SetWorkingDirectory(Nothing)
            loTexts = Answer(Sub() Pump(3000, Function() loForm.BtnStart.Enabled))
            Assert.Equal({"There are no pictures on the working directory. The Obmeto Wallpaper Changer was stopped."}, loTexts)
            ' Running out of pictures also stops TM1, so no later tick reports again.
            Assert.False(loForm.TM1.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ReloadReadsTheFolderAgain()
        Dim lcFolder As String = PictureFolder("a.jpg")
        Using loForm As frmMain = NewForm()
            ChooseFolder(loForm, lcFolder)
            ' The picture is added after the folder was loaded, so the list still shows only a.jpg
            ' until Reload.
            AddPicture(lcFolder, "b.jpg")
            Dim loTexts As List(Of String) = Answer(Sub() loForm.BtnReload.PerformClick())
            Assert.Equal({"Working directory was successfully reloaded."}, loTexts)
            Assert.Equal({"a.jpg", "b.jpg"}, loForm.LstPics.Items.Cast(Of String)())
            ' Reload must refresh both the list and the options' own picture set.
            Assert.Equal(2, MainOf(loForm).goOptions.PicturesCount())
        End Using
    End Sub

    <Fact>
    Public Sub SetMakesTheSelectedPictureTheWallpaper()
        Dim lcFolder As String = PictureFolder("a.jpg", "b.jpg", "c.jpg")
        Using loForm As frmMain = NewForm()
            ChooseFolder(loForm, lcFolder)
            ' Set stays disabled until a picture is selected.
            Assert.False(loForm.BtnSet.Enabled)
            loForm.LstPics.SelectedItem = "c.jpg"
            ' Selecting a name shows its full path in the preview, built from the working folder.
            Assert.Equal(Path.Combine(lcFolder, "c.jpg"), loForm.PicPre.ImageLocation)
            loForm.BtnSet.PerformClick()
            Assert.Equal(Path.Combine(lcFolder, "c.jpg"), CurrentWallpaper())
        End Using
    End Sub

    <Fact>
    Public Sub SlideShowAdvancesAndEscapeClosesIt()
        Dim loShown As New List(Of String)
        Dim lbClosed As Boolean = False
        Using loForm As frmMain = NewForm()
            ChooseFolder(loForm, PictureFolder("a.jpg", "b.jpg"))
            loForm.NumPicChange.Value = 1
            ' Answer's timer ticks only while a message loop runs. The visitor reaching the show
            ' therefore means the click keeps a modal loop running until the show closes, and
            ' Answer closes a modal window left open after ten seconds.
            Answer(Sub() loForm.BtnSlideShow.PerformClick(),
                Sub(toOpen As Form)
                    Dim loShow As frmSlideShow = TryCast(toOpen, frmSlideShow)
                    ' Once Escape has been sent, later ticks skip the show so the key is not sent
                    ' twice.
                    If loShow Is Nothing OrElse lbClosed Then Return
                    If Not loShown.Contains(loShow.Pic1.ImageLocation) Then loShown.Add(loShow.Pic1.ImageLocation)
                    If loShown.Count = 2 Then
                        ' Esc, as the keyboard raises it.
                        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(loShow, {New KeyEventArgs(Keys.Escape)})
                        lbClosed = True
                    End If
                End Sub)
            ' The pictures must appear in the same order as the options hold them, and each one
            ' exactly once.
            Assert.Equal(MainOf(loForm).goOptions.Pictures.Select(Function(toPicture) toPicture.PicturePath), loShown)
            Assert.True(lbClosed)
            Assert.Empty(Application.OpenForms.OfType(Of frmSlideShow)())

            ' A picture that is gone by its turn ends the show with one message.
            File.Delete(loShown(1))
            Dim loTexts As List(Of String) = Answer(
                Sub()
                    loForm.BtnSlideShow.PerformClick()
                    Pump(3000)
                End Sub)
            Assert.Equal({"Picture files are no longer acessible."}, loTexts)

            ' With the changer on, its watch reloads the folder before that picture's turn.
            Dim lcFolder As String = PictureFolder("a.jpg", "b.jpg")
            ChooseFolder(loForm, lcFolder)
            loForm.BtnStart.PerformClick()
            loForm.TM1.Interval = 100
            ' The visitor deletes b.jpg as soon as the show is open. File.Delete does nothing on
            ' later ticks when the file is already gone.
            loTexts = Answer(Sub() loForm.BtnSlideShow.PerformClick(),
                Sub(toOpen As Form)
                    If TypeOf toOpen Is frmSlideShow Then File.Delete(Path.Combine(lcFolder, "b.jpg"))
                End Sub)
            ' The reload message comes first, which shows the watch runs while the show is open.
            Assert.Equal({"Pictures were removed from the working directory and it was successfully reloaded.", "Picture files are no longer acessible."}, loTexts)
            ' Stopping ends TM1 before the form is disposed.
            loForm.BtnStop.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub TrayInfoTellsTheFolderThePicturesAndTheNextChange()
        Dim lcFolder As String = PictureFolder("a.jpg", "b.jpg", "c.jpg")
        Using loForm As frmMain = NewForm()
            ChooseFolder(loForm, lcFolder)
            loForm.BtnStart.PerformClick()
            loForm.CtxInfo.PerformClick()
            ' NextChange is read after the click, so the expected text uses the same moment. The
            ' two format strings must match the ones the form uses.
            Dim ldNext As Date = MainOf(loForm).goOptions.NextChange
            Assert.Equal("- Working directory: " & lcFolder & ";" & vbNewLine &
                         "- Total of pictures loaded: 3;" & vbNewLine &
                         "- Next Wallpaper change: " & Format(ldNext, "dddd, MMM d yyyy") & " at " & Format(ldNext, "HH:mm:ss") & vbNewLine,
                         loForm.NF1.BalloonTipText)
            loForm.BtnStop.PerformClick()
            loForm.NF1.Visible = False
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndItsButtonClosesIt()
        ' Stays Nothing if the About window never became visible, which makes the assertion below
        ' fail.
        Dim lcVersion As String = Nothing
        Using loForm As frmMain = NewForm()
            Answer(Sub() loForm.ObmetoWallpaperChangerToolStripMenuItem.PerformClick(),
                Sub(toOpen As Form)
                    Dim loAbout As frmAbout = TryCast(toOpen, frmAbout)
                    If loAbout Is Nothing OrElse Not loAbout.Visible Then Return
                    lcVersion = loAbout.LblVersion.Text
                    ' Clicking OK must close the About window; the check after disposal proves no
                    ' About form is left open.
                    loAbout.BtnOK.PerformClick()
                End Sub)
        End Using
        Assert.Equal("Version " & Global.Obmeto.WallpaperChanger.My.MyProject.Application.Info.Version.ToString(), lcVersion)
        Assert.Empty(Application.OpenForms.OfType(Of frmAbout)())
    End Sub

End Class
