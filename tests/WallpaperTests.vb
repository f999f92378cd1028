Imports System.IO
Imports Microsoft.Win32

Public Class WallpaperTests
    <Fact>
    Public Sub ChangeTakesABitmapAndNamesWhatIsWrongOtherwise()
        Dim bmp As String = Path.Combine(Path.GetTempPath(), "wallpaper.BMP")
        Dim png As String = Path.ChangeExtension(bmp, ".png")
        ' Both files are empty and the upper-case .BMP still gives OK, so only the path and its
        ' extension decide the result.
        File.WriteAllText(bmp, "")
        File.WriteAllText(png, "")
        Assert.Equal("OK", Wallpaper.Change(bmp))
        Assert.Equal("Der Pfad darf nicht NULL sein.", Wallpaper.Change(Nothing))
        Assert.Equal("Der übergegebene Pfad """ & bmp & "x"" existiert nicht.", Wallpaper.Change(bmp & "x"))
        Assert.Equal("Die gewählte Datei ist keine Bitmap.", Wallpaper.Change(png))
    End Sub

    <Fact>
    Public Sub GetCurrentReadsTheDesktopWallpaperValue()
        ' The value is written to the registry first, so GetCurrent has a known path to read back.
        Registry.SetValue("HKEY_CURRENT_USER\Control Panel\Desktop", "Wallpaper", "C:\bild.bmp")
        Assert.Equal("C:\bild.bmp", Wallpaper.GetCurrent())
    End Sub
End Class
