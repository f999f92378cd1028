Imports System.IO

''' <summary>
''' The main window's jobs: starting entries from the tiles and the tray menu, actions, deleting,
''' running as administrator, hiding and showing, keys, exit and the about window.
''' </summary>
Public Class MainWindowJobsTests
    Private Shared ReadOnly Dir As String = My.Application.Info.DirectoryPath

    ''' <summary>
    ''' Opens Form1 with the given [Einstellungen] lines, [Programm N] sections from "Name|Start|
    ''' Parameter[|Kategorie|Symbol]" (Büro) and one exit action that touches the marker "exit".
    ''' </summary>
    Private Shared Function Open(ByVal settings As String, ParamArray entries() As String) As Form1
        Dim ini As String = "[Einstellungen]" & vbLf & "Language=Deutsch" & vbLf & "FirstRun=False" & vbLf & settings & "[Kategorien]" & vbLf & "Büro" & vbLf
        For i = 0 To entries.Length - 1
            Dim e() As String = entries(i).Split("|"c)
            ini &= "[Programm " & i + 1 & "]" & vbLf & "Name=" & e(0) & vbLf & "Kategorie=" & If(e.Length > 3, e(3), "Büro") & vbLf & "Start=" & e(1) & vbLf & "Parameter=" & e(2) & vbLf & If(e.Length > 4, "Symbol=" & e(4) & vbLf, "")
        Next
        ini &= "[Aktion 1]" & vbLf & "Name=Merken" & vbLf & "Nachfragen=No" & vbLf & "Pfad=/bin/touch" & vbLf & "Zeitpunkt=Exit" & vbLf & "Parameter=" & Dir & "/exit.txt" & vbLf
        Marker("exit")
        Return ShowForm1(ini)
    End Function

    ''' <summary>
    ''' Path of a marker file that a started /bin/touch makes; deleted when asked for.
    ''' </summary>
    Private Shared Function Marker(ByVal name As String) As String
        File.Delete(Dir & "/" & name & ".txt")
        Return Dir & "/" & name & ".txt"
    End Function

    Private Shared Function Made(ByVal name As String) As Boolean
        Return WaitFor(Dir & "/" & name & ".txt")
    End Function

    <Fact>
    Public Sub TileStartsEntryUnderProgrammeAbsoluteAndOnTheDrive()
        Directory.CreateDirectory(Dir & "/Programme")
        File.Copy("/bin/touch", Dir & "/Programme/touch", True)
        Dim f As Form1 = Open("HideOnClick=False" & vbLf & "WaitForExit=No" & vbLf, "Prog|\touch|" & Marker("prog"), "Abs|/bin/touch|" & Marker("abs"), "Drive|%DRIVE%" & Mid(Dir, 3) & "\Programme\touch|%DRIVE%" & Mid(Marker("drive"), 3))
        For Each tile As Button In Tiles(f)
            Invoke(tile, "OnClick", EventArgs.Empty)
        Next
        Assert.True(Made("prog"))
        Assert.True(Made("abs"))
        Assert.True(Made("drive"))
        Assert.True(f.Visible)
        ' A tile whose entry has no slot in List1.arguments, which loaditems allows, crashes nothing.
        f.List1.arguments = {}
        Invoke(Tiles(f)(0), "OnClick", EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub TileStartHidesAndShowsAgainWhenTheProgramEnds()
        Dim f As Form1 = Open("", "Schlafen|/bin/sleep|1")
        ' A right click opens the tile's menu and starts nothing.
        Invoke(Tiles(f)(0), "OnClick", New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))
        Assert.True(f.Visible)
        Invoke(Tiles(f)(0), "OnClick", EventArgs.Empty)
        Assert.False(f.Visible)
        Assert.False(My.Forms.bg.Visible)
        For i = 1 To 50
            If f.Visible Then Exit For
            Threading.Thread.Sleep(100)
            Application.DoEvents()
        Next
        Assert.True(f.Visible)
        Assert.True(My.Forms.bg.Visible)
    End Sub

    <Fact>
    Public Sub TrayStartMenuStartsAndPausesSevenSeconds()
        Dim f As Form1 = Open("HideOnClick=False" & vbLf, "A|/bin/touch|" & Marker("a"), "B|/bin/touch|" & Marker("b"))
        f.ContextMenuStrip1.Show()
        f.StartToolStripMenuItem.DropDownItems(0).PerformClick()
        f.StartToolStripMenuItem.DropDownItems(1).PerformClick()
        Assert.True(Made("a"))
        Assert.False(File.Exists(Dir & "/b.txt"))
        Dim t As Date = Now
        While f.Timer1.Enabled And Now < t.AddSeconds(10)
            Threading.Thread.Sleep(100)
            Application.DoEvents()
        End While
        Assert.InRange((Now - t).TotalSeconds, 6, 9)
        f.StartToolStripMenuItem.DropDownItems(1).PerformClick()
        Assert.True(Made("b"))
    End Sub

    <Fact>
    Public Sub TrayActionsMenuStartsTheAction()
        Dim f As Form1 = Open("HideOnClick=False" & vbLf)
        f.ContextMenuStrip1.Show()
        f.AktionenToolStripMenuItem.DropDownItems(0).PerformClick()
        Assert.True(Made("exit"))
    End Sub

    <Fact>
    Public Sub TileMenuDeletesEntryAfterYes()
        Dim f As Form1 = Open("", "A|/bin/true|", "B|/bin/false|", "C|/bin/true|m1|Büro|blue.png")
        Answer = DialogResult.Yes
        Tiles(f)(1).LöschenToolStripMenuItem.PerformClick()
        Assert.Equal({sprachdb.language(163).Replace("%p", "B").Replace("%n", vbNewLine)}, Messages)
        Assert.Equal("C", INIAccess.INIRead(Data & "settings.ini", "Programm 2", "Name"))
        ' C moves to section 2 with its own Parameter and Symbol, though B had none.
        Assert.Equal({"m1", "blue.png"}, {INIAccess.INIRead(Data & "settings.ini", "Programm 2", "Parameter"), INIAccess.INIRead(Data & "settings.ini", "Programm 2", "Symbol")})
        Assert.Equal("", INIAccess.INIRead(Data & "settings.ini", "Programm 3", "Name"))
        Assert.Equal({"A", "C"}, Tiles(f).Select(Function(b) b.title).ToArray())
        Assert.NotNull(Tiles(f)(1).image)
    End Sub

    <Fact>
    Public Sub TileMenuDeletesTheChosenEntryAfterASort()
        ' Sorted, the tiles A, B, C stand over the sections C, A, B.
        Dim f As Form1 = Open("Sorting=Name" & vbLf, "C|/bin/true|", "A|/bin/true|", "B|/bin/false|")
        Answer = DialogResult.Yes
        Tiles(f)(2).LöschenToolStripMenuItem.PerformClick()
        Assert.Equal({"A", "B"}, Titles(f))
        Assert.Equal({"A", "B", ""}, {1, 2, 3}.Select(Function(n) INIAccess.INIRead(Data & "settings.ini", "Programm " & n, "Name")).ToArray())
    End Sub

    <Fact>
    Public Sub TileMenuDeletesOneOfTwoIdenticalEntriesAndTheLastEntry()
        Dim f As Form1 = Open("", "A|/bin/true|%DRIVE%x", "B|/bin/false|", "A|/bin/true|%DRIVE%x")
        Answer = DialogResult.Yes
        Tiles(f)(0).LöschenToolStripMenuItem.PerformClick()
        Assert.Equal({"B", "A"}, Titles(f))
        Tiles(f)(0).LöschenToolStripMenuItem.PerformClick()
        Tiles(f)(0).LöschenToolStripMenuItem.PerformClick()
        Assert.Empty(Tiles(f))
        ' With no entry left the tray menu still opens.
        f.ContextMenuStrip1.Show()
    End Sub

    <Fact>
    Public Sub TileMenuRunsAsAdministrator()
        Directory.CreateDirectory(Dir & "/Programme")
        File.Copy("/bin/touch", Dir & "/Programme/touch", True)
        Dim f As Form1 = Open("HideOnClick=False" & vbLf, "Andere|/bin/touch|" & Marker("andere") & "|Internet", "Prog|\touch|" & Marker("prog"), "Abs|/bin/touch|" & Marker("abs"))
        ' With a category chosen, a tile's place differs from its entry's index.
        f.ComboBox1.SelectedItem = "Büro"
        Tiles(f)(0).AlsAdministratorAusführenToolStripMenuItem.PerformClick()
        Assert.True(Made("prog"))
        Assert.False(File.Exists(Dir & "/abs.txt"))
        Assert.False(File.Exists(Dir & "/andere.txt"))
    End Sub

    <Fact>
    Public Sub HideAndShowByMenuPictureAndTray()
        Dim f As Form1 = Open("")
        f.ContextMenuStrip1.Show()
        f.ZeigenVersteckenToolStripMenuItem.PerformClick()
        Assert.False(f.Visible)
        Assert.False(My.Forms.bg.Visible)
        Assert.True(My.Forms.tray.Visible)
        My.Forms.tray.Button1.PerformClick()
        Assert.Equal("False", INIAccess.INIRead(Data & "settings.ini", "Einstellungen", "TrayNotify"))
        ' TrayClick is No: a single click on the tray icon does nothing, a double click shows.
        Invoke(f, "NotifyIcon1_MouseClick", f.NotifyIcon1, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert.False(f.Visible)
        Invoke(f, "NotifyIcon1_MouseDoubleClick", f.NotifyIcon1, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        Assert.True(f.Visible)
        Assert.True(My.Forms.bg.Visible)
        Invoke(My.Forms.bg.PictureBox1, "OnClick", EventArgs.Empty)
        Assert.False(f.Visible)
        Assert.False(My.Forms.tray.Visible)
        f.ContextMenuStrip1.Show()
        f.ZeigenVersteckenToolStripMenuItem.PerformClick()
        Assert.True(f.Visible)
    End Sub

    <Fact>
    Public Sub TrayItemTextFollowsAutoHideAndTheShowAfterWaitForExit()
        Dim f As Form1 = Open("AutoHide=1" & vbLf, "Schlafen|/bin/sleep|1")
        Dim item = Function()
                       f.ContextMenuStrip1.Show()
                       f.ContextMenuStrip1.Close()
                       Return f.ZeigenVersteckenToolStripMenuItem.Text
                   End Function
        Invoke(f.Timer4, "OnTick", EventArgs.Empty)
        Assert.Equal(language(116), item())
        Invoke(Tiles(f)(0), "OnClick", EventArgs.Empty)
        For i = 1 To 50
            If f.Visible Then Exit For
            Threading.Thread.Sleep(100)
            Application.DoEvents()
        Next
        Assert.Equal(language(117), item())
        f.StartToolStripMenuItem.DropDownItems(0).PerformClick()
        Assert.Equal(language(117), item())
    End Sub

    <Fact>
    Public Sub ArrowKeysMoveTheTileSelectionAndTheCategory()
        ' B's start file is missing, so it has no tile; the selection passes over its empty slot.
        Dim f As Form1 = Open("", "A|/bin/true|", "B|/nichtda/b|", "C|/bin/true|")
        Dim tile As Button = Tiles(f)(0)
        tile.Focus()
        ' Each key down goes to the focused tile as the message loop hands it over: PreProcessMessage
        ' and, unless that takes it, the window procedure. No events run in between, so the pointer
        ' entering the list (selection -1) comes before the keys or after them.
        For Each k As Keys In {Keys.Down, Keys.Down, Keys.Down, Keys.Up}
            Dim m As Message = Message.Create(tile.Handle, &H100, New IntPtr(k), IntPtr.Zero)
            If Not tile.PreProcessMessage(m) Then Invoke(tile, "WndProc", m)
        Next
        Assert.Equal(1.0F, f.List1.btnselected)
        ' The category box moves one item a key, by its own arrow handling.
        Invoke(f.ComboBox1, "OnKeyDown", New KeyEventArgs(Keys.Down))
        Assert.Equal(1, f.ComboBox1.SelectedIndex)
        Dim e As New KeyPressEventArgs("U"c)
        Invoke(f.ComboBox1, "OnKeyPress", e)
        Assert.True(e.Handled)
    End Sub

    <Fact>
    Public Sub ExitRunsExitActionsAndSavesPosition()
        Dim f As Form1 = Open("")
        f.Location = New Point(30, 40)
        f.ContextMenuStrip1.Show()
        ' Its Application.Exit closes the open forms; later tests in this process still run.
        f.ProgrammBeendneToolStripMenuItem.PerformClick()
        Assert.True(Made("exit"))
        Assert.Equal("30;40", INIAccess.INIRead(Data & "settings.ini", "Einstellungen", "LastWindowPosition"))
        Assert.Equal(BildschirmBreite() & ";" & Screen.PrimaryScreen.Bounds.Height, INIAccess.INIRead(Data & "settings.ini", "Einstellungen", "LastScreenResolution"))
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub AboutWindowShowsNameAndVersion()
        Dim f As Form1 = Open("")
        f.ContextMenuStrip1.Show()
        f.ÜberToolStripMenuItem.PerformClick()
        Application.DoEvents()
        Assert.True(My.Forms.about.Visible)
        Assert.Equal("USB-Stick-Starter " & My.Application.Info.Version.ToString(), My.Forms.about.Label1.Text)
        My.Forms.about.Button1.PerformClick()
        Assert.False(My.Forms.about.Visible)
    End Sub
End Class
