Imports System.IO
Imports Obmeto.UI

''' <summary>
''' Tests the shared helpers in Obmeto.UI and the Wallpaper class.
''' </summary>
Public Class LibraryTests

    <Fact>
    Public Sub GetImageTakesEachNamedIndexFromTheListOfItsSize()
        ' Every index in the range is checked at both sizes: True gives 32 by 32 images and False
        ' gives 16 by 16.
        For lnIndex As Integer = 0 To 114
            Assert.Equal(New Size(32, 32), Common.GetImage(lnIndex, True).Size)
            Assert.Equal(New Size(16, 16), Common.GetImage(lnIndex, False).Size)
        Next
    End Sub

    <Fact>
    Public Sub DrawBorderIsTheLeftStripOfTheObject()
        Using loForm As New Form()
            loForm.Size = New Size(300, 200)
            ' For a 300 by 200 form, the border is a strip 2 wide and the full 200 high, starting
            ' at the origin.
            Assert.Equal(New Rectangle(0, 0, 2, 200), Common.DrawBorder(loForm))
        End Using
    End Sub

    <Fact>
    Public Sub SetFormPositionPlacesTheFormInTheWorkingArea()
        Dim loArea As Rectangle = Screen.PrimaryScreen.WorkingArea
        Using loForm As New Form()
            ' Odd sizes make the halves fractional, so the expected values depend on CInt's
            ' rounding. For a working area 1024 wide, 512 − 150.5 = 361.5, which CInt rounds to
            ' the even 362.
            loForm.Size = New Size(301, 201)
            Dim lnLeft As Integer = CInt(loArea.Width / 2 - 301 / 2)
            Dim lnTop As Integer = CInt(loArea.Height / 2 - 201 / 2)
            Dim loExpected As New Dictionary(Of Common.FormPosition, Point) From {
                {Common.FormPosition.TopLeft, New Point(0, 0)},
                {Common.FormPosition.TopCenter, New Point(lnLeft, 0)},
                {Common.FormPosition.TopRight, New Point(loArea.Width - 301, 0)},
                {Common.FormPosition.Center, New Point(lnLeft, lnTop)},
                {Common.FormPosition.BottomLeft, New Point(0, loArea.Height - 201)},
                {Common.FormPosition.BottomCenter, New Point(lnLeft, loArea.Height - 201)},
                {Common.FormPosition.BottomRight, New Point(loArea.Width - 301, loArea.Height - 201)}}
            ' Each position is applied in turn to the same form, and each must also switch
            ' StartPosition to Manual.
            For Each loCase As KeyValuePair(Of Common.FormPosition, Point) In loExpected
                Common.SetFormPosition(loForm, loCase.Key)
                Assert.Equal(FormStartPosition.Manual, loForm.StartPosition)
                Assert.Equal(loCase.Value, loForm.Location)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub SetWallpaperWritesTheStyleAndCheckWallpaperKnowsItsPicture()
        Dim lcFolder As String = PictureFolder("a.jpg")
        Dim lcBitmap As String = Path.Combine(lcFolder, "a.jpg")
        Dim loWallpaper As New Wallpaper()
        Dim loStyles As New Dictionary(Of Wallpaper.Style, String()) From {
            {Wallpaper.Style.Tiled, {"1", "1"}},
            {Wallpaper.Style.Centered, {"1", "0"}},
            {Wallpaper.Style.Stretched, {"2", "0"}}}
        For Each loStyle As KeyValuePair(Of Wallpaper.Style, String()) In loStyles
            ' The first argument is the path the key records, and the second is the bitmap
            ' actually shown, as in MainClass.DoChange.
            loWallpaper.SetWallpaper("/pictures/original.jpg", lcBitmap, loStyle.Key)
            Using loKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Control Panel\Desktop")
                Assert.Equal(loStyle.Value(0), loKey.GetValue("WallpaperStyle"))
                Assert.Equal(loStyle.Value(1), loKey.GetValue("TileWallpaper"))
            End Using
        Next
        ' The desktop stand-in shows the bitmap; the key keeps the original picture.
        Assert.Equal(lcBitmap, File.ReadAllText(Environment.GetEnvironmentVariable("HOME") & "/.desktop-wallpaper").Trim())
        ' CheckWallpaper matches the recorded original path, not the bitmap that was shown.
        Assert.True(loWallpaper.CheckWallpaper("/pictures/original.jpg"))
        Assert.False(loWallpaper.CheckWallpaper(lcBitmap))
        ForeignWallpaper()
        Assert.False(loWallpaper.CheckWallpaper("/pictures/original.jpg"))
    End Sub

End Class
