''' <summary>
''' Offers to switch off tray notifications, with every caption taken from the language table on
''' load. Button1 clears the setting both in Form1's in-memory settings and under TrayNotify in
''' settings.ini, so the running program and later starts both see it off.
''' </summary>
Public Class tray

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Form1.einstellungen(17) = "False"
        INIAccess.INIWrite(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Einstellungen", "TrayNotify", "False")
        Me.Close()
    End Sub

    Private Sub tray_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = language(215)
        Label1.Text = language(216)
        Label2.Text = language(217)
        Button1.Text = language(35)
    End Sub
End Class
