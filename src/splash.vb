' Shows a splash form drawn from the splash resource bitmap that closes on a click or when a timer
' fires. The timer delay comes from the SplashInterval key in the Einstellungen section of
' uss_data\settings.ini.
Imports System.Drawing

Public Class splash
    Dim bg As Bitmap

    Private Sub splash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bg = My.Resources.splash
        SetBitmap(bg)
    End Sub

    ''' <summary>
    ''' A click anywhere on the form closes it straight away, whatever the timer is doing.
    ''' </summary>
    Private Sub splash_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.Timer1.Stop()
        Me.Close()
    End Sub

    Private Sub splash_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' The timer is started only when SplashInterval holds a value; if the key is empty or
        ' absent, only a click closes the form.
        If INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Einstellungen", "SplashInterval", "") <> "" Then
            ' The INI string is implicitly converted and multiplied by 1000, so SplashInterval=3
            ' gives 3000 milliseconds.
            Me.Timer1.Interval = INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Einstellungen", "SplashInterval", "1") * 1000
            Me.Timer1.Start()
        End If
    End Sub

End Class
