' Keeps the changer's settings in a binary data file under the user's Documents folder and changes
' the desktop wallpaper on a schedule. The constructor makes the folder, loads or creates the
' Options object, and starts a one-second timer only if the changer was left running with a usable
' folder. Each tick compares NextChange with the clock and calls DoChange. DoChange copies the
' chosen image to one fixed BMP, passes it to the Wallpaper object, then calls Rotate and saves
' the options. StopChanger does not save by itself, so its flag change is only kept once
' SaveOptions runs.
Imports Obmeto.UI
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Imports System.Drawing.Imaging


Public Class MainClass

    Public Const NomeApp As String = "Obmeto Wallpaper Changer"

    Private cOptionFilePath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Obmeto Wallpaper Changer\ObmetoWallpaperChanger.dat"
    Private cBitmapPath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Obmeto Wallpaper Changer\CurrentWallpaper.bmp"
    Private WithEvents TM As New Timer
    Private oFormat As New BinaryFormatter
    Public goOptions As Options

    Private loWallPaper As New Wallpaper()


    Public Sub New()

        MyBase.New()

        If Not My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Obmeto Wallpaper Changer") Then

            My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Obmeto Wallpaper Changer")

        End If

        'Checking if there’s an option file and creating the option object
        If Not My.Computer.FileSystem.FileExists(cOptionFilePath) Then
            goOptions = New Options()
        Else
            Dim loStream As New FileStream(cOptionFilePath, FileMode.Open)
            Try
                goOptions = DirectCast(oFormat.Deserialize(loStream), Options)
            Finally
                loStream.Close()
            End Try
        End If

        ' The tick only checks the schedule, so a change lands within about a second after
        ' NextChange passes.
        TM.Interval = 1000
        TM.Enabled = True

        ' In VB, comparing a string with Nothing treats it as empty, so an empty folder name also
        ' counts as unset.
        If goOptions.WorkingDirectory <> Nothing And goOptions.ServiceStarted And My.Computer.FileSystem.DirectoryExists(goOptions.WorkingDirectory) Then
            TM.Start()
        Else
            TM.Stop()
        End If
    End Sub


    Private Sub TM_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TM.Tick
        If goOptions.NextChange < Now() Then
            DoChange()
        End If

    End Sub

    Public Function StartChanger() As Boolean
        ' With no folder set, it returns False and ServiceStarted is also set to False.
        StartChanger = False

        If goOptions.WorkingDirectory = Nothing Then

            MsgBox("No working folder was set. Obmeto Wallpaper Changer can not start.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, NomeApp)

        Else
            StartChanger = True
            DoChange()
            TM.Start()
        End If

        goOptions.ServiceStarted = StartChanger
    End Function

    Public Sub StopChanger()

        TM.Stop()
        goOptions.ServiceStarted = False
    End Sub

    Public Sub SaveOptions()

        If My.Computer.FileSystem.FileExists(cOptionFilePath) Then
            My.Computer.FileSystem.DeleteFile(cOptionFilePath)
        End If
        ' The whole Options object is rewritten each time, so any change to it is kept only after
        ' this runs.
        Dim loStream As New FileStream(cOptionFilePath, FileMode.Create)
        oFormat.Serialize(loStream, goOptions)
        loStream.Close()

    End Sub

    Public Sub DoChange()

        Dim lcPicPath As String = goOptions.GetNextPicture()
        ' Image.FromFile keeps the source locked until Dispose, and the wallpaper is always set
        ' from one BMP path, whatever the source format.
        Dim loPicture As Image = Image.FromFile(lcPicPath)
        loPicture.Save(cBitmapPath, ImageFormat.Bmp)
        loPicture.Dispose()

        ' CurrentPicture is passed as found, unlike the other overload, which sets it first.
        loWallPaper.SetWallpaper(goOptions.CurrentPicture, cBitmapPath, goOptions.Style)
        goOptions.Rotate()
        SaveOptions()

    End Sub

    ''' <summary>
    ''' Shows a picture the caller chose, records it as CurrentPicture, and still rotates and saves
    ''' like the scheduled change.
    ''' </summary>
    Public Sub DoChange(ByVal tcPicturePath As String)

        Dim loPicture As Image = Image.FromFile(tcPicturePath)
        loPicture.Save(cBitmapPath, ImageFormat.Bmp)
        loPicture.Dispose()
        goOptions.CurrentPicture = tcPicturePath

        loWallPaper.SetWallpaper(goOptions.CurrentPicture, cBitmapPath, goOptions.Style)
        goOptions.Rotate()
        SaveOptions()
    End Sub

    Public Function CheckWallpaper() As Boolean
        Return loWallPaper.CheckWallpaper(goOptions.CurrentPicture)
    End Function

End Class
