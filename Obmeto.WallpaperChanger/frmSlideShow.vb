' Shows the pictures held in the shared MainClass options as a borderless full-screen slideshow.
' lnCurPic wraps between 0 and lnMaxPic; the timer steps forward, and the arrow keys step either
' way and restart the timer. VerSlideShow hides the cursor and shows the form modally, and every
' path that closes it shows the cursor again.
Imports System.Drawing.Imaging

Public Class frmSlideShow

    Private loMain As MainClass
    Private lnCurPic As Integer = 0
    Private lnMaxPic As Integer = 0
    Private lbShowName As Boolean

    Public Sub New(ByRef toMain As MainClass)
        MyBase.New()
        InitializeComponent()
        loMain = toMain
        lbShowName = loMain.goOptions.ShowPictureName
        ' The last index is read once, so with no pictures it is -1; Right then sets the index to
        ' 0, and ChangePicture finds 0 is not below a count of 0 and closes the form.
        lnMaxPic = loMain.goOptions.PicturesCount - 1

        FormBorderStyle = Windows.Forms.FormBorderStyle.None
        WindowState = Windows.Forms.FormWindowState.Maximized
        Label1.Visible = lbShowName
        ' The setting is in seconds, so 5 gives 5000 ms.
        TM.Interval = loMain.goOptions.ChangePicture * 1000
        TM.Enabled = True
        ' Enabling and then stopping leaves the timer idle until VerSlideShow starts it.
        TM.Stop()
    End Sub

    Private Sub frmSlideShow_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode

            Case Keys.Left
                If lnCurPic > 0 Then
                    lnCurPic = lnCurPic - 1
                Else
                    ' With four pictures, Left at index 0 wraps to 3.
                    lnCurPic = lnMaxPic
                End If
                ChangePicture()
                ResetTimer()

            Case Keys.Right
                If lnCurPic < lnMaxPic Then
                    lnCurPic = lnCurPic + 1
                Else
                    lnCurPic = 0
                End If
                ChangePicture()
                ResetTimer()

            Case Keys.Escape
                TM.Stop()
                Cursor.Show()
                Me.Close()
        End Select
    End Sub

    Private Sub frmSlideShow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ChangePicture()
    End Sub

    Public Sub VerSlideShow()

        Cursor.Hide()
        TM.Start()
        Me.ShowDialog()
    End Sub

    Private Sub TM_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TM.Tick

        If lnCurPic < lnMaxPic Then
            lnCurPic = lnCurPic + 1
        Else
            lnCurPic = 0
        End If
        ChangePicture()

    End Sub

    ''' <summary>
    ''' Stopping and starting restarts the countdown, so a picture picked by key stays up for a full
    ''' interval.
    ''' </summary>
    Private Sub ResetTimer()
        TM.Stop()
        TM.Start()
    End Sub


    Private Sub ChangePicture()

        ' While the changer runs, its watch may have reloaded the folder with fewer pictures.
        If lnCurPic < loMain.goOptions.PicturesCount AndAlso My.Computer.FileSystem.FileExists(loMain.goOptions.Pictures(lnCurPic).PicturePath) Then
            Pic1.ImageLocation = loMain.goOptions.Pictures(lnCurPic).PicturePath

            If lbShowName Then
                Label1.Text = loMain.goOptions.Pictures(lnCurPic).PictureName
            End If
        Else
            TM.Stop()
            Cursor.Show()
            MsgBox("Picture files are no longer acessible.", MsgBoxStyle.Critical, "Obmeto Wallpaper Changer")
            Me.Close()
        End If

    End Sub

End Class
