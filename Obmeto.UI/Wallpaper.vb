' Sets the current user's desktop wallpaper by writing layout values under the HKCU Control
' Panel\Desktop registry key and then calling the Win32 SystemParametersInfo function. It can also
' check whether a path matches a stored one. SetWallpaper stores tcOriginalPath as
' ConvertedWallpaper, and CheckWallpaper reads that value back and compares it, so the two methods
' share it as state.
Imports Microsoft
Imports Microsoft.Win32
Imports System.Runtime.InteropServices


Public Class Wallpaper

    ''' <summary>
    ''' Win32 action code for setting the wallpaper, and flags that save the change to the user
    ''' profile and broadcast it.
    ''' </summary>
    Private Const SPI_SETDESKWALLPAPER As Integer = 20
    Private Const SPIF_UPDATEINIFILE As Integer = &H1
    Private Const SPIF_SENDWININICHANGE As Integer = &H2

    Public Enum Style As Integer
        Tiled
        Centered
        Stretched
    End Enum

    Public Sub SetWallpaper(ByVal tcOriginalPath As String, ByVal path As String, ByVal selectedStyle As Style)

        Dim key As RegistryKey

        ' Opened writable; if the subkey is missing, OpenSubKey returns Nothing and the first
        ' SetValue throws.
        key = My.Computer.Registry.CurrentUser.OpenSubKey("Control Panel\Desktop", True)

        ' These values must be written before SystemParametersInfo runs, because the system reads
        ' them when it applies the image.
        Select Case selectedStyle
            Case Style.Stretched
                key.SetValue("WallpaperStyle", "2")
                key.SetValue("TileWallpaper", "0")
            Case Style.Centered
                key.SetValue("WallpaperStyle", "1")
                key.SetValue("TileWallpaper", "0")
            Case Style.Tiled
                key.SetValue("WallpaperStyle", "1")
                key.SetValue("TileWallpaper", "1")
        End Select

        ' Records the source path, not the applied file, which is what CheckWallpaper compares
        ' against.
        key.SetValue("ConvertedWallpaper", tcOriginalPath)
        key.Close()

        SystemParametersInfo(SPI_SETDESKWALLPAPER, 0, path, SPIF_UPDATEINIFILE Or SPIF_SENDWININICHANGE)

    End Sub

    <DllImport("user32", EntryPoint:="SystemParametersInfo")> _
    Public Shared Function SystemParametersInfo( _
    ByVal uAction As Integer, _
    ByVal uParam As Integer, _
    ByVal lpvParam As String, _
    ByVal fuWinIni As Integer) As Integer
    End Function

 
    Public Function CheckWallpaper(ByVal tcPath As String) As Boolean

        Dim key As RegistryKey
        Dim lcConvertedWallpaper As String

        key = My.Computer.Registry.CurrentUser.OpenSubKey("Control Panel\Desktop", True)

        lcConvertedWallpaper = CType(key.GetValue("ConvertedWallpaper"), String)
        key.Close()

        ' Plain string equality, which is case-sensitive under the default Option Compare Binary.
        Return (lcConvertedWallpaper = tcPath)


    End Function

End Class
