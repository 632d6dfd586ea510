Imports System.Drawing.Imaging
Imports System.IO
Imports System.Reflection
Imports Obmeto.WallpaperChanger

''' <summary>
''' What the tests share: folders of pictures, the program's options file and the desktop's
''' wallpaper, a pump of the message loop, and the answering of the windows the code shows.
''' </summary>
Friend Module Helpers

    Friend ReadOnly OptionsFile As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Obmeto Wallpaper Changer\ObmetoWallpaperChanger.dat"

    ''' <summary>A new folder that holds the named pictures.</summary>
    Friend Function PictureFolder(ByVal ParamArray tcNames() As String) As String
        Dim lcFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(lcFolder)
        For Each lcName As String In tcNames
            AddPicture(lcFolder, lcName)
        Next
        Return lcFolder
    End Function

    Friend Function AddPicture(ByVal tcFolder As String, ByVal tcName As String) As String
        Dim lcPath As String = Path.Combine(tcFolder, tcName)
        Using loPicture As New Bitmap(8, 8)
            loPicture.Save(lcPath, ImageFormat.Jpeg)
        End Using
        Return lcPath
    End Function

    ''' <summary>Removes the saved options, as before the program's first run.</summary>
    Friend Sub ForgetOptions()
        If File.Exists(OptionsFile) Then File.Delete(OptionsFile)
    End Sub

    ''' <summary>A MainClass as the program makes it when no options were saved yet.</summary>
    Friend Function NewMain() As MainClass
        ForgetOptions()
        Return New MainClass()
    End Function

    ''' <summary>The settings window as the program shows it when no options were saved yet.</summary>
    Friend Function NewForm() As frmMain
        ForgetOptions()
        Dim loForm As New frmMain()
        loForm.Show()
        Return loForm
    End Function

    Friend Function MainOf(ByVal toForm As frmMain) As MainClass
        Return CType(GetType(frmMain).GetField("loMain", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(toForm), MainClass)
    End Function

    ''' <summary>Types a folder into the box and leaves it, as a person does.</summary>
    Friend Sub ChooseFolder(ByVal toForm As frmMain, ByVal tcFolder As String)
        toForm.TextBox1.Focus()
        toForm.TextBox1.Text = tcFolder
        toForm.LstPics.Focus()
        Pump(100)
    End Sub

    ''' <summary>The picture that the desktop's registry key names as the wallpaper.</summary>
    Friend Function CurrentWallpaper() As String
        Using loKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Control Panel\Desktop")
            Return CStr(loKey.GetValue("ConvertedWallpaper"))
        End Using
    End Function

    ''' <summary>
    ''' Another program writes its own wallpaper into the desktop's key, which Mono keeps in a file.
    ''' </summary>
    Friend Sub ForeignWallpaper()
        Dim lcFile As String = Environment.GetEnvironmentVariable("HOME") & "/.mono/registry/CurrentUser/control panel/desktop/values.xml"
        File.WriteAllText(lcFile, Text.RegularExpressions.Regex.Replace(File.ReadAllText(lcFile), "(name=""ConvertedWallpaper""\s+type=""string"">)[^<]*", "$1/elsewhere/foreign.jpg"))
    End Sub

    ''' <summary>Runs the message loop for up to tnMilliseconds, or until tfDone holds.</summary>
    Friend Sub Pump(ByVal tnMilliseconds As Integer, Optional ByVal tfDone As Func(Of Boolean) = Nothing)
        Dim ldEnd As DateTime = Now.AddMilliseconds(tnMilliseconds)
        Do While Now < ldEnd AndAlso (tfDone Is Nothing OrElse Not tfDone())
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Runs toAction while a timer closes each message box it shows and hands every other open
    ''' window to toVisit; returns the texts of the message boxes. A window still open after ten
    ''' seconds is closed, so that no test hangs.
    ''' </summary>
    Friend Function Answer(ByVal toAction As Action, Optional ByVal toVisit As Action(Of Form) = Nothing) As List(Of String)
        Dim loTexts As New List(Of String)
        Dim ldGiveUp As DateTime = Now.AddSeconds(10)
        Using loTimer As New Timer()
            loTimer.Interval = 50
            AddHandler loTimer.Tick,
                Sub()
                    For Each loForm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        If loForm.GetType().Name = "MessageBoxForm" Then
                            loTexts.Add(CStr(loForm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(loForm)))
                            loForm.Close()
                        ElseIf Now > ldGiveUp AndAlso loForm.Modal Then
                            loForm.Close()
                        ElseIf toVisit IsNot Nothing Then
                            toVisit(loForm)
                        End If
                    Next
                End Sub
            loTimer.Start()
            toAction()
        End Using
        Return loTexts
    End Function

End Module
