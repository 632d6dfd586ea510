Namespace My

    ' The compiler supplies MyApplication and its Sub Main (MyType WindowsForms); this part names
    ' the main form.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Obmeto.WallpaperChanger.frmMain
        End Sub

    End Class
End Namespace
