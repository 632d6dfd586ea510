''' <summary>
''' Provides the settings window and tray front end for a wallpaper changer, which is held in a
''' single MainClass instance. Settings flow from goOptions into the controls whenever the form
''' becomes visible, and go back into goOptions and are saved when OK is pressed. Start, Stop and
''' Refresh appear as toolbar buttons, menu items and tray context items, and all of them route to
''' StartChanger, StopChanger and DoChange. ToolManager keeps those three sets and the TM1 timer in
''' step with whether the changer is running. Each TM1 tick checks the wallpaper, then rescans the
''' working folder and reloads the picture list when the count changes. Edit switches between the
''' visible window and the tray icon NF1, and closing the window while the changer runs hides it
''' instead of closing it.
''' </summary>
Public Class frmMain

    ''' <summary>
    ''' The single MainClass instance whose goOptions holds every setting and the loaded picture
    ''' list; the slideshow form is handed this same instance.
    ''' </summary>
    Private loMain As New MainClass
    ''' <summary>
    ''' Holds the text of TextBox1 captured when the box gains focus, so an entry naming a missing
    ''' folder can be put back to the last value.
    ''' </summary>
    Private cFolderTmp As String = Nothing
    Private lcNext As String = Nothing

    ''' <summary>
    ''' Lets the user pick the working folder. On OK the folder is checked, stored through
    ''' SetWorkingDirectory, and the picture list is rebuilt from what goOptions loaded.
    ''' </summary>
    Private Sub BtnDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDir.Click
        Dim lcDir As String
        Dim lofbd As New FolderBrowserDialog

        ' In VB an empty string compares equal to Nothing, so an empty box starts the browser at
        ' the user's Pictures folder.
        If Me.TextBox1.Text = Nothing Then
            lcDir = My.Computer.FileSystem.SpecialDirectories.MyPictures
        Else
            lcDir = Me.TextBox1.Text
        End If

        With lofbd
            .Description = "Select the working directory:"
            .RootFolder = Environment.SpecialFolder.MyComputer
            .SelectedPath = lcDir
            .ShowNewFolderButton = False
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.TextBox1.Text = .SelectedPath
                ' Reload is enabled before the existence check runs; a missing folder puts back
                ' cFolderTmp, which may itself be empty.
                Me.MnuReload.Enabled = True
                Me.BtnReload.Enabled = True

                If Me.TextBox1.Text <> Nothing Then
                    If Not My.Computer.FileSystem.DirectoryExists(Me.TextBox1.Text) Then
                        MsgBox("The selected folder does not exists.", MsgBoxStyle.Critical, "Obmeto Wallpapper Changer")
                        Me.TextBox1.Text = Me.cFolderTmp
                        Me.TextBox1.Focus()
                    Else
                        ' SetWorkingDirectory loads the pictures into goOptions, so FillPicList
                        ' must come after it to show the new folder's contents.
                        Me.loMain.goOptions.SetWorkingDirectory(Me.TextBox1.Text)
                        Me.FillPicList()
                    End If
                End If
            Else
                ' Cancelling the dialog keeps the folder in the box, and Reload stays enabled while
                ' there is one.
                Me.MnuReload.Enabled = Me.TextBox1.Text <> Nothing
                Me.BtnReload.Enabled = Me.TextBox1.Text <> Nothing
            End If
        End With
    End Sub

    ''' <summary>
    ''' Remembers the accepted folder so that Validated can roll back to it.
    ''' </summary>
    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        Me.cFolderTmp = Me.TextBox1.Text
    End Sub

    ''' <summary>
    ''' Runs when focus leaves the box after typing, and an empty box changes nothing, including the
    ''' Reload state. An existing folder is loaded and listed; a missing one restores the remembered
    ''' text, returns focus to the box and disables Reload.
    ''' </summary>
    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        If Me.TextBox1.Text <> Nothing Then
            If Not My.Computer.FileSystem.DirectoryExists(Me.TextBox1.Text) Then
                MsgBox("The selected folder does not exists.", MsgBoxStyle.Critical, "Obmeto Wallpapper Changer")
                Me.TextBox1.Text = Me.cFolderTmp
                Me.TextBox1.Focus()
                Me.MnuReload.Enabled = False
                Me.BtnReload.Enabled = False
            Else
                Me.loMain.goOptions.SetWorkingDirectory(Me.TextBox1.Text)
                Me.FillPicList()
                Me.MnuReload.Enabled = True
                Me.BtnReload.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the controls into goOptions, validates the interval and maps the combo texts to enum
    ''' values. It then saves, starts the changer if it is not already running, and hides the window
    ''' to the tray.
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        With Me.loMain.goOptions
            .Days = Me.NumDay.Value
            .Hours = Me.NumHour.Value
            .Minutes = Me.NumMinutes.Value
            .ShowPictureName = Me.ChkPicName.Checked
            .ChangePicture = Me.NumPicChange.Value

            ' On an invalid interval the method leaves before saving or starting. The values
            ' already copied above stay in goOptions, and the window stays open.
            If Not .CheckInterval Then
                MsgBox("An invalid time interval was inputed.", MsgBoxStyle.Critical, "Obmeto Wallpaper Changer")
                Exit Sub
            End If

            ' Any text other than Tiled or Centered, including an empty box, becomes Stretched;
            ' these strings must match the ones frmMain_VisibleChanged writes back into the combo.
            Select Case Me.CboStyle.Text
                Case "Tiled"
                    .Style = UI.Wallpaper.Style.Tiled
                Case "Centered"
                    .Style = UI.Wallpaper.Style.Centered
                Case Else
                    .Style = UI.Wallpaper.Style.Stretched
            End Select

            ' Any unmatched text, including an empty box, falls back to Random, mirroring the
            ' reverse mapping in frmMain_VisibleChanged.
            Select Case Me.CboOrder.Text
                Case "Name (ascending)"
                    .Order = Options.OrderBy.NameAsc
                Case "Name (descending)"
                    .Order = Options.OrderBy.NameDesc
                Case "Date (ascending)"
                    .Order = Options.OrderBy.DateAsc
                Case "Date (descending)"
                    .Order = Options.OrderBy.DateDesc
                Case Else
                    .Order = Options.OrderBy.Random
            End Select
        End With
        ' Options are saved before Rotate and before the changer starts, so the stored settings
        ' reflect this dialog even when starting returns False.
        Me.loMain.SaveOptions()
        Me.loMain.goOptions.Rotate()

        If Not Me.loMain.goOptions.ServiceStarted Then
            ' StartChanger's result drives ToolManager, so a False return leaves Start enabled and
            ' the timer off.
            ToolManager(Me.loMain.StartChanger())
        End If
        Edit(False)
    End Sub

    ''' <summary>
    ''' A Windows shutdown always saves and lets the form close. Otherwise, while the changer runs,
    ''' closing is cancelled and the window goes to the tray; when the changer is stopped, options
    ''' are saved and the form closes.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = Windows.Forms.CloseReason.WindowsShutDown Then
            Me.loMain.SaveOptions()
        Else
            If Me.loMain.goOptions.ServiceStarted Then
                e.Cancel = True
                Edit(False)
            Else
                Me.loMain.SaveOptions()
            End If
        End If
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Obmeto Wallpaper Changer " & My.Application.Info.Version.ToString()
        ' Calls the VisibleChanged handler directly so that, when the form is visible, the
        ' controls, including TextBox1, are filled from goOptions before the folder check below
        ' reads them.
        frmMain_VisibleChanged(Me, EventArgs.Empty)

        If Me.TextBox1.Text <> Nothing Then
            If Not My.Computer.FileSystem.DirectoryExists(Me.TextBox1.Text) Then
                ' A vanished folder marks the service as stopped, so the next two calls leave the
                ' controls in the stopped state and open the window for editing.
                Me.loMain.goOptions.ServiceStarted = False
                MsgBox("The working directory " & Me.TextBox1.Text & " no longer can be found. It may have been removed or is in a removable/network drive wich is not connected. The Obmeto Wallpaper Changer was stopped.", MsgBoxStyle.Critical, "Obmeto Wallpaper Changer")
            Else
                Me.FillPicList()
            End If
        End If

        ' The running state is shown only with both a folder and a started service; for example,
        ' an empty box with ServiceStarted True still gives ToolManager(False).
        ToolManager(Not Me.TextBox1.Text = Nothing And Me.loMain.goOptions.ServiceStarted)
        ' A running changer starts hidden in the tray, and a stopped one opens the window.
        Edit(Not Me.loMain.goOptions.ServiceStarted)

        ' Reload is disabled only when the box is empty and the service is stopped; an empty box
        ' with the service marked started keeps it enabled.
        Me.MnuReload.Enabled = Not (Me.TextBox1.Text = Nothing And Not Me.loMain.goOptions.ServiceStarted)
        Me.BtnReload.Enabled = Not (Me.TextBox1.Text = Nothing And Not Me.loMain.goOptions.ServiceStarted)
    End Sub

    ''' <summary>
    ''' Rebuilds LstPics from goOptions by PictureName, in the order goOptions holds the pictures; a
    ''' count of zero or less leaves the list empty.
    ''' </summary>
    Private Sub FillPicList()
        Dim lnKont As Int32

        Me.LstPics.Items.Clear()
        If Me.loMain.goOptions.PicturesCount > 0 Then
            For lnKont = 0 To (Me.loMain.goOptions.PicturesCount - 1)
                Me.LstPics.Items.Add(Me.loMain.goOptions.Pictures(lnKont).PictureName)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Clicking the balloon brings the window back; unlike Edit(True), this does not change
    ''' ShowInTaskbar.
    ''' </summary>
    Private Sub NF1_BalloonTipClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles NF1.BalloonTipClicked
        Me.NF1.Visible = False
        Me.Visible = True
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub NF1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NF1.MouseDoubleClick
        Edit(True)
    End Sub

    ''' <summary>
    ''' True shows the window in the taskbar and hides the tray icon; False hides the window and
    ''' shows the tray icon, so exactly one of the two is visible afterwards.
    ''' </summary>
    Private Sub Edit(ByVal tbEdit As Boolean)
        Me.ShowInTaskbar = tbEdit
        Me.Visible = tbEdit
        Me.NF1.Visible = Not tbEdit

        If tbEdit Then
            Me.WindowState = FormWindowState.Normal
        Else
            Me.WindowState = FormWindowState.Minimized

            ' The background balloon shows once, because FirstRun is cleared right after it;
            ' whether that persists depends on a later SaveOptions.
            If Me.loMain.goOptions.FirstRun Then
                With Me.NF1
                    .BalloonTipIcon = ToolTipIcon.Info
                    .BalloonTipTitle = "Obmeto Wallpaper Changer is runnig"
                    .BalloonTipText = "The application is still running on background..."
                    .ShowBalloonTip(10000)
                End With
                Me.loMain.goOptions.FirstRun = False
            End If
        End If
    End Sub

    Private Sub MnuSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuSettings.Click
        Edit(True)
    End Sub

    ''' <summary>
    ''' Hiding the tray icon before End keeps it from lingering in the notification area. End stops
    ''' the program at once, so FormClosing and its SaveOptions do not run.
    ''' </summary>
    Private Sub MnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuExit.Click
        Me.NF1.Visible = False
        End
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Edit(False)
    End Sub

    Private Sub ObmetoWallpaperChangerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ObmetoWallpaperChangerToolStripMenuItem.Click
        frmAbout.ShowDialog()
    End Sub

    Private Sub MnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuAbout.Click
        frmAbout.ShowDialog()
    End Sub

    ''' <summary>
    ''' True means the changer is running: Start is disabled and Refresh and Stop are enabled, in
    ''' the toolbar buttons, the main menu and the tray context menu alike. TM1 runs only in the
    ''' running state, and its ticks do the wallpaper check and the folder rescan.
    ''' </summary>
    Private Sub ToolManager(ByVal tbEnabler As Boolean)
        Me.BtnStart.Enabled = Not tbEnabler
        Me.BtnRefresh.Enabled = tbEnabler
        Me.BtnStop.Enabled = tbEnabler

        Me.MnuStart.Enabled = Not tbEnabler
        Me.MnuRefresh.Enabled = tbEnabler
        Me.MnuStop.Enabled = tbEnabler

        Me.CtxStart.Enabled = Not tbEnabler
        Me.CtxRefresh.Enabled = tbEnabler
        Me.CtxStop.Enabled = tbEnabler

        If tbEnabler Then
            Me.TM1.Enabled = tbEnabler
            Me.TM1.Start()
        Else
            Me.TM1.Stop()
            Me.TM1.Enabled = tbEnabler
        End If
    End Sub

    Private Sub MnuStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuStart.Click
        ToolManager(Me.loMain.StartChanger)
    End Sub

    Private Sub MnuStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuStop.Click
        ' The changer is stopped first and the controls and timer follow; every Stop command uses
        ' the same pair of calls.
        Me.loMain.StopChanger()
        ToolManager(False)
    End Sub

    Private Sub CtxStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CtxStart.Click
        ToolManager(Me.loMain.StartChanger)
    End Sub

    Private Sub CtxStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CtxStop.Click
        Me.loMain.StopChanger()
        ToolManager(False)
    End Sub

    Private Sub MnuRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRefresh.Click
        ' Changes the wallpaper now through MainClass, without touching the timer or the controls.
        Me.loMain.DoChange()
    End Sub

    Private Sub CtxRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CtxRefresh.Click
        Me.loMain.DoChange()
    End Sub

    Private Sub BtnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStart.Click
        ToolManager(Me.loMain.StartChanger)
    End Sub

    Private Sub BtnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click
        Me.loMain.DoChange()
    End Sub

    Private Sub BtnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStop.Click
        Me.loMain.StopChanger()
        ToolManager(False)
    End Sub

    ''' <summary>
    ''' Shows a tray balloon with the folder, the number of loaded pictures and the next change
    ''' time. The time is formatted as weekday, month, day and year, followed by a 24-hour clock
    ''' time.
    ''' </summary>
    Private Sub CtxInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CtxInfo.Click
        Dim ldNext As Date = Me.loMain.goOptions.NextChange

        With Me.NF1
            .BalloonTipIcon = ToolTipIcon.Info
            .BalloonTipTitle = "Obmeto Wallpaper Changer is runnig"
            .BalloonTipText = "- Working directory: " & Me.TextBox1.Text & ";" & vbNewLine
            .BalloonTipText &= "- Total of pictures loaded: " & Me.loMain.goOptions.PicturesCount & ";" & vbNewLine
            .BalloonTipText &= "- Next Wallpaper change: " & Format(ldNext, "dddd, MMM d yyyy") & " at " & Format(ldNext, "HH:mm:ss") & vbNewLine
            .ShowBalloonTip(10000)
        End With
    End Sub

    ''' <summary>
    ''' SetWorkingDirectory returns whether the folder loaded. The list is rebuilt either way, so
    ''' after a failed reload it shows whatever goOptions holds.
    ''' </summary>
    Private Sub BtnReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReload.Click
        If Me.loMain.goOptions.SetWorkingDirectory(Me.TextBox1.Text) Then
            MsgBox("Working directory was successfully reloaded.", MsgBoxStyle.Information, "Obmeto Wallpaper Changer")
        Else
            MsgBox("Working directory was NOT reloaded.", MsgBoxStyle.Exclamation, "Obmeto Wallpaper Changer")
        End If

        FillPicList()
    End Sub

    Private Sub MnuReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuReload.Click
        If Me.loMain.goOptions.SetWorkingDirectory(Me.TextBox1.Text) Then
            MsgBox("Working directory was successfully reloaded.", MsgBoxStyle.Information, "Obmeto Wallpaper Changer")
        Else
            MsgBox("Working directory was NOT reloaded.", MsgBoxStyle.Exclamation, "Obmeto Wallpaper Changer")
        End If

        FillPicList()
    End Sub

    Private Sub MnuExit2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuExit2.Click
        Me.NF1.Visible = False
        End
    End Sub

    ''' <summary>
    ''' On each tick, a False from CheckWallpaper stops the changer and reports it. The report is a
    ''' balloon when the tray icon is showing, that is when the window is hidden, and a message box
    ''' otherwise. Only a passing check goes on to rescan the folder.
    ''' </summary>
    Private Sub TM1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TM1.Tick
        If Not Me.loMain.CheckWallpaper Then
            Me.loMain.StopChanger()
            ToolManager(False)

            If Me.NF1.Visible Then
                With Me.NF1
                    .BalloonTipIcon = ToolTipIcon.Warning
                    .BalloonTipTitle = "Wallpaper was changed"
                    .BalloonTipText = "The desktop wallpaper was manually changed by the user or a foreign application. The Obmeto Wallpaper Changer was stopped."
                    .ShowBalloonTip(10000)
                End With
            Else
                MsgBox("The desktop wallpaper was manually changed by the user or a foreign application. The Obmeto Wallpaper Changer was stopped.", MsgBoxStyle.Exclamation, "Obmeto Wallpaper Changer")
            End If
        Else
            CountPictures()
        End If
    End Sub

    Private Sub frmMain_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            With Me.loMain.goOptions
                Me.TextBox1.Text = .WorkingDirectory
                Me.NumDay.Value = .Days
                Me.NumHour.Value = .Hours
                Me.NumMinutes.Value = .Minutes
                Me.NumPicChange.Value = .ChangePicture
                Me.ChkPicName.Checked = .ShowPictureName
                Select Case .Style
                    Case UI.Wallpaper.Style.Centered
                        Me.CboStyle.Text = "Centered"
                    Case UI.Wallpaper.Style.Tiled
                        Me.CboStyle.Text = "Tiled"
                    Case Else
                        Me.CboStyle.Text = "Stretched"
                End Select
                Select Case .Order
                    Case Options.OrderBy.DateAsc
                        Me.CboOrder.Text = "Date (ascending)"
                    Case Options.OrderBy.DateDesc
                        Me.CboOrder.Text = "Date (descending)"
                    Case Options.OrderBy.NameAsc
                        Me.CboOrder.Text = "Name (ascending)"
                    Case Options.OrderBy.NameDesc
                        Me.CboOrder.Text = "Name (descending)"
                    Case Else
                        Me.CboOrder.Text = "Random"
                End Select
            End With
        End If
    End Sub

    ''' <summary>
    ''' Compares the current file count with the count goOptions loaded, and reloads the folder on
    ''' each call. When the window is hidden, results go to tray balloons; when it is visible, they
    ''' go to message boxes.
    ''' </summary>
    Private Sub CountPictures()
        ' Top-level pictures are counted with the patterns that goOptions loads, so the number
        ' compares with PicturesCount. GetFiles throws if the folder is gone, so the folder must
        ' still exist on every tick.
        Dim lnNow As Int32 = My.Computer.FileSystem.GetFiles(Me.TextBox1.Text, FileIO.SearchOption.SearchTopLevelOnly, Options.PictureFiles).Count
        Dim lnThen As Int32 = Me.loMain.goOptions.PicturesCount

        ' The hidden and visible branches follow the same decisions and differ mainly in how they
        ' report, so a change to one usually belongs in the other.
        If Not Me.Visible Then
            ' A negative PicturesCount stops the changer, clears the folder both in the box and in
            ' goOptions, and empties the list.
            If lnThen < 0 Then
                Me.loMain.StopChanger()
                ToolManager(False)
                Me.TextBox1.Text = Nothing
                Me.loMain.goOptions.SetWorkingDirectory(Nothing)
                With Me.NF1
                    .BalloonTipIcon = ToolTipIcon.Info
                    .BalloonTipTitle = "No pictures"
                    .BalloonTipText = "There are no pictures on the working directory. The Obmeto Wallpaper Changer was stopped."
                    .ShowBalloonTip(10000)
                End With
                FillPicList()
            Else
                ' The folder is reloaded on every tick, not only when the counts differ, and with
                ' equal counts a successful reload stays silent. For example, 10 pictures loaded
                ' and 12 now on disk reloads the folder, shows "Pictures added" and refills the
                ' list.
                If Me.loMain.goOptions.SetWorkingDirectory(Me.TextBox1.Text) Then
                    If lnNow > lnThen Then
                        With Me.NF1
                            .BalloonTipIcon = ToolTipIcon.Info
                            .BalloonTipTitle = "Pictures added"
                            .BalloonTipText = "Pictures were added to the working directory and it was successfully reloaded."
                            .ShowBalloonTip(10000)
                        End With
                        FillPicList()
                    ElseIf lnNow < lnThen Then
                        With Me.NF1
                            .BalloonTipIcon = ToolTipIcon.Info
                            .BalloonTipTitle = "Pictures removed"
                            .BalloonTipText = "Pictures were removed from the working directory and it was successfully reloaded."
                            .ShowBalloonTip(10000)
                        End With
                        FillPicList()
                    End If
                Else
                    ' A failed reload stops the changer whether or not the count changed.
                    Me.loMain.StopChanger()
                    ToolManager(False)
                    With Me.NF1
                        .BalloonTipIcon = ToolTipIcon.Info
                        .BalloonTipTitle = "An error occurred"
                        .BalloonTipText = "Pictures from the working directory were added/removed but the directory was NOT successfully reloaded. Obmeto Wallpaper Changer was stopped."
                        .ShowBalloonTip(10000)
                    End With
                End If
            End If
        Else
            ' Handles a negative PicturesCount as the hidden branch does, but reports it with a
            ' message box instead of a balloon.
            If lnThen < 0 Then
                Me.loMain.StopChanger()
                ToolManager(False)
                Me.TextBox1.Text = Nothing
                Me.loMain.goOptions.SetWorkingDirectory(Nothing)
                MsgBox("There are no pictures on the working directory. The Obmeto Wallpaper Changer was stopped.", MsgBoxStyle.Exclamation, "Obmeto Wallpaper Changer")
            Else
                If Me.loMain.goOptions.SetWorkingDirectory(Me.TextBox1.Text) Then
                    If lnNow > lnThen Then
                        MsgBox("Pictures were added to the working directory and it was successfully reloaded.", MsgBoxStyle.Information, "Obmeto Wallpaper Changer")
                        FillPicList()
                    ElseIf lnNow < lnThen Then
                        MsgBox("Pictures were removed from the working directory and it was successfully reloaded.", MsgBoxStyle.Information, "Obmeto Wallpaper Changer")
                        FillPicList()
                    End If
                Else
                    Me.loMain.StopChanger()
                    ToolManager(False)
                    MsgBox("Pictures from the working directory were added/removed but the directory was NOT successfully reloaded. Obmeto Wallpaper Changer was stopped.", MsgBoxStyle.Critical, "Obmeto Wallpaper Changer")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The list holds display names, so GetPathByName maps the selected name back to a file path
    ''' for DoChange; with no selection nothing happens.
    ''' </summary>
    Private Sub CtxSet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxSet.Click
        If Me.LstPics.SelectedItems.Count > 0 Then
            Me.loMain.DoChange(Me.loMain.goOptions.GetPathByName(Me.LstPics.SelectedItem))
        End If
    End Sub

    ''' <summary>
    ''' Selecting a name loads its file into the preview box through ImageLocation and enables Set.
    ''' Clearing the selection shows the placeholder label and disables Set.
    ''' </summary>
    Private Sub LstPics_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstPics.SelectedIndexChanged
        If Me.LstPics.SelectedItems.Count > 0 Then
            Me.LblPreview.Visible = False
            Me.BtnSet.Enabled = True
            Me.PicPre.ImageLocation = Me.loMain.goOptions.GetPathByName(Me.LstPics.SelectedItem)
        Else
            Me.LblPreview.Visible = True
            Me.BtnSet.Enabled = False
        End If
    End Sub

    Private Sub BtnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet.Click
        If Me.LstPics.SelectedItems.Count > 0 Then
            Me.loMain.DoChange(Me.loMain.goOptions.GetPathByName(Me.LstPics.SelectedItem))
        End If
    End Sub

    ''' <summary>
    ''' Copies only the two slideshow settings into goOptions, without saving them and without the
    ''' checks OK makes. It then opens frmSlideShow on the same MainClass, so the slideshow sees the
    ''' loaded pictures.
    ''' </summary>
    Private Sub VerSlideShow()
        Me.loMain.goOptions.ShowPictureName = Me.ChkPicName.Checked
        Me.loMain.goOptions.ChangePicture = Me.NumPicChange.Value

        With New frmSlideShow(Me.loMain)
            .VerSlideShow()
        End With
    End Sub

    Private Sub MnuSlideShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuSlideShow.Click
        VerSlideShow()
    End Sub

    Private Sub BtnSlideShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSlideShow.Click
        VerSlideShow()
    End Sub

    Private Sub CtxSlideShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CtxSlideShow.Click
        VerSlideShow()
    End Sub
End Class
