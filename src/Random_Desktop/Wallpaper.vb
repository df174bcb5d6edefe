' Sets the current user's desktop wallpaper. SetWallpaper first writes the chosen layout as string
' values under the Control Panel\Desktop registry key, then passes the image path to
' SystemParametersInfo, which applies it.
Namespace Random_Desktop
Public Class Wallpaper

    Public Enum Style
        Tiled
        Centered
        Stretched
    End Enum

    Private Const SPI_SETDESKWALLPAPER As Integer = 20
    Private Const SPIF_UPDATEINIFILE As Integer = &H1

    Private Declare Function SystemParametersInfo Lib "user32" Alias "SystemParametersInfoA" (ByVal uAction As Integer, ByVal uParam As Integer, ByVal lpvParam As String, ByVal fuWinIni As Integer) As Integer

    Public Sub SetWallpaper(ByVal path As String, ByVal style As Style)

        ' The layout values are written first, because setting the wallpaper is what makes
        ' Windows reread them.
        Dim WallPaperStyle As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Control Panel").OpenSubKey("Desktop", True)

        ' A style value outside the three members matches no case, so the registry keeps its
        ' earlier layout while the image still changes.
        Select Case style
            Case Style.Tiled
                WallPaperStyle.SetValue("TileWallpaper", "1")
                WallPaperStyle.SetValue("WallpaperStyle", "0")
            Case Style.Centered
                WallPaperStyle.SetValue("TileWallpaper", "0")
                WallPaperStyle.SetValue("WallpaperStyle", "0")
            Case Style.Stretched
                WallPaperStyle.SetValue("TileWallpaper", "0")
                WallPaperStyle.SetValue("WallpaperStyle", "2")
        End Select

        ' SPIF_UPDATEINIFILE saves the new wallpaper to the user profile, so it persists beyond
        ' the current session.
        SystemParametersInfo(SPI_SETDESKWALLPAPER, 0, path, SPIF_UPDATEINIFILE)

    End Sub

End Class
End Namespace
