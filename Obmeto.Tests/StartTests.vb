Imports Obmeto.WallpaperChanger

Public Class StartTests

    <Fact>
    Public Sub MainFormLoadsWithItsTitle()
        Using loForm As New frmMain()
            loForm.Show()
            Assert.StartsWith("Obmeto Wallpaper Changer ", loForm.Text)
        End Using
    End Sub

End Class
