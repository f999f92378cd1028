Imports System.IO

''' <summary>
''' The jobs that reach Windows and other programs through the stand-ins of stubs/: the hotkey,
''' the folder buttons' file managers and the eject tool.
''' </summary>
Public Class StandInTests
    ''' <summary>
    ''' The log file named by STUB_LOG; Open deletes it, so Logged reads only what this test's run
    ''' writes.
    ''' </summary>
    Private Shared ReadOnly Log As String = Environment.GetEnvironmentVariable("STUB_LOG")
    Private Shared ReadOnly Target As String = My.Application.Info.DirectoryPath & "\ablage"

    Private Shared Function Open(ByVal settings As String) As Form1
        File.Delete(Log)
        ' The one buttons.uss line makes schaltflächen(0) a folder button for Target.
        Return ShowForm1("[Einstellungen]" & vbLf & "Language=Deutsch" & vbLf & "FirstRun=False" & vbLf & settings, "Ordner;" & Target & ";;;;;Icon:37" & vbLf)
    End Function

    Private Shared Function Logged() As String
        ' WaitFor gives up after 5 s without failing; a log that was never written then makes
        ' ReadAllText throw, and Trim drops the trailing line break.
        WaitFor(Log)
        Return File.ReadAllText(Log).Trim()
    End Function

    <Fact>
    Public Sub HotkeyShowsTheHiddenWindow()
        Dim f As Form1 = Open("")
        f.ContextMenuStrip1.Show()
        f.ZeigenVersteckenToolStripMenuItem.PerformClick()
        Assert.False(f.Visible)
        ' Alt+Z is sent through the desktop; the loop pumps messages for up to 5 s until the
        ' hidden window shows.
        Process.Start("xdotool", "key alt+z").WaitForExit()
        For i = 1 To 50
            Application.DoEvents()
            If f.Visible Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.True(f.Visible)
        Assert.Equal("true", f.angezeigt)
    End Sub

    <Theory>
    <InlineData("Windows-Explorer", "No", "explorer.exe """ & "{0}""")>
    <InlineData("Windows-Explorer", "Yes", "explorer.exe /e, ""{0}""")>
    <InlineData("Total Commander", "No", "TOTALCMD.exe /L=""{0}"" /R={1}")>
    <InlineData("SpeedCommander", "No", "SpeedCommander.exe /L:""{0}"" /R:{1}")>
    Public Sub FolderButtonMakesTheFolderAndOpensItInTheFileManager(ByVal manager As String, ByVal tree As String, ByVal expected As String)
        ' Creating the folder first makes the Delete succeed whether or not the folder existed, so
        ' the click itself must make the folder.
        Directory.CreateDirectory(Target)
        Directory.Delete(Target)
        Dim f As Form1 = Open("FileManager=" & manager & vbLf & "FileManagerPath=" & Environment.GetEnvironmentVariable("STUBS") & "/cmd" & vbLf & "ExplorerTree=" & tree & vbLf)
        f.schaltflächen(0).PerformClick()
        Assert.True(Directory.Exists(Target))
        ' {0} is Target and {1} is the first three characters of the program folder, its drive
        ' root; quotes are removed on both sides, so only the words are compared.
        Assert.Equal(String.Format(expected, Target, Strings.Left(My.Application.Info.DirectoryPath, 3)).Replace("""", ""), Logged().Replace("""", ""))
    End Sub

    <Fact>
    Public Sub LinkTileOpensTheBrowser()
        Dim f As Form1 = Open("HideOnClick=False" & vbLf & "[Programm 1]" & vbLf & "Name=Web" & vbLf & "Start=http://127.0.0.1/seite" & vbLf)
        Invoke(Tiles(f)(0), "OnClick", EventArgs.Empty)
        ' A Start beginning with http goes to xdg-open with the address.
        Assert.Equal("xdg-open http://127.0.0.1/seite", Logged())
    End Sub

    <Fact>
    Public Sub EjectItemShowsTheNoticeAndStartsTheEjectTool()
        Dim f As Form1 = Open("")
        File.Copy(Environment.GetEnvironmentVariable("STUBS") & "/cmd/EjectUSB.exe", Data & "EjectUSB.exe", True)
        f.ContextMenuStrip1.Show()
        Assert.True(f.BeendenUndUSBStickEntfernenToolStripMenuItem.Enabled)
        f.BeendenUndUSBStickEntfernenToolStripMenuItem.PerformClick()
        Assert.Equal({sprachdb.language(199)}, Messages)
        Assert.Equal("EjectUSB.exe /eject /force /nomsg", Logged())
        Assert.True(f.IsDisposed)
        ' The copied tool is removed so later tests start without it.
        File.Delete(Data & "EjectUSB.exe")
    End Sub
End Class
