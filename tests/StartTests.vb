Imports System.IO

Public Class StartTests
    <Fact>
    Public Sub FirstStartGoesFromLanguageWindowThroughWelcomeToMainWindow()
        ' Both files are removed, so the welcome step has to write them anew: settings with
        ' FirstRun False and the language, and four button lines.
        Reset(Nothing)
        File.Delete(Data & "buttons.uss")
        My.Forms.sprache.Show()
        Assert.Equal("Deutsch", My.Forms.sprache.ComboBox1.SelectedItem)
        My.Forms.sprache.Button1.PerformClick()
        Application.DoEvents()
        Assert.True(My.Forms.start.Visible)
        My.Forms.start.NewButton1.PerformClick()
        Application.DoEvents()
        Assert.Equal("False", INIAccess.INIRead(Data & "settings.ini", "Einstellungen", "FirstRun"))
        Assert.Equal("Deutsch", INIAccess.INIRead(Data & "settings.ini", "Einstellungen", "Language"))
        Assert.Equal(4, File.ReadAllLines(Data & "buttons.uss").Length)
        ' The welcome step also makes a folder, named by language(127), beside the program.
        Assert.True(Directory.Exists(My.Application.Info.DirectoryPath & "\" & sprachdb.language(127)))
        Assert.True(My.Forms.Form1.Visible)
    End Sub
End Class
