Imports Microsoft.Win32

Public Class Wallpaper

#Region " API-Datenkram "

    Private Declare Ansi Function GetProfileString Lib "kernel32.dll" Alias "GetProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Long) As Long

    ''' <summary>
    ''' ANSI import of the Win32 setting call; the wallpaper path is marshalled as an ANSI string in
    ''' place of the generic parameter pointer.
    ''' </summary>
    Private Declare Ansi Function SystemParametersInfo Lib "user32" Alias "SystemParametersInfoA" (ByVal uAction As Integer, ByVal uParam As Integer, ByVal pncMetrics As String, ByVal fuWinIni As Integer) As Integer

    Private Const SPI_SETDESKWALLPAPER As Integer = 20
    ''' <summary>
    ''' Combined in Change so the new wallpaper is written to the user profile and other windows are
    ''' notified of the change.
    ''' </summary>
    Private Const SPIF_UPDATEINIFILE As Integer = &H1
    Private Const SPIF_SENDWININICHANGE As Integer = &H2

#End Region

    ''' <summary>
    ''' Bilddatei als Wallpaper einstellen
    ''' </summary>
    ''' <param name="path">Pfad zur Bitmap</param>
    ''' <returns>Error-String oder "OK", falls alles ok lief</returns>
    Public Shared Function Change(ByVal path As String) As String
        Try
            ' Each failed check throws, so the catch turns it into the returned message; callers
            ' must compare the result to "OK".
            If IsNothing(path) Then Throw New Exception("Der Pfad darf nicht NULL sein.")
            If Not IO.File.Exists(path) Then Throw New Exception("Der übergegebene Pfad """ & path & """ existiert nicht.")

            ' Only the extension is checked, ignoring case: "bild.BMP" passes, "bild.jpg" is
            ' rejected, and file contents are never inspected.
            If Not path.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Then Throw New Exception("Die gewählte Datei ist keine Bitmap.")

            ' The API reports failure by returning zero.
            If SystemParametersInfo(SPI_SETDESKWALLPAPER, 0, path, SPIF_UPDATEINIFILE Or SPIF_SENDWININICHANGE) = 0 Then Throw New Exception("Das Wallpaper konnte nicht eingestellt werden.")
            Return "OK"
        Catch
            Return Err.Description
        End Try
    End Function

    ''' <summary>
    ''' Pfad des aktuellen Wallpapers aus der Registry lesen
    ''' </summary>
    ''' <returns>Pfad oder "ERR:" mit Fehlerbeschreibung</returns>
    Public Shared Function GetCurrent() As String
        Try
            ' Gives "" if the value is missing, but Nothing if the key itself is absent.
            Return Registry.GetValue("HKEY_CURRENT_USER\Control Panel\Desktop", "Wallpaper", "")
        Catch
            ' The "ERR:" prefix lets callers tell an error apart from a path.
            Return "ERR:" & Err.Description
        End Try
    End Function

End Class
