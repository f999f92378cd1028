Imports System.ComponentModel
Imports System.IO

''' <summary>
''' Adding and editing entries, auto-hide and dragging the face.
''' </summary>
Public Class EntryJobsTests
    ''' <summary>
    ''' Zeta is [Programm 1] and Mitte is [Programm 2], both under the single category Büro, so
    ''' tests can collide with an existing name or rely on file order; extra goes into
    ''' [Einstellungen] and must end in vbLf.
    ''' </summary>
    Private Shared Function Open(Optional ByVal extra As String = "") As Form1
        Return ShowForm1("[Einstellungen]" & vbLf & "Language=Deutsch" & vbLf & "Skin=Standard" & vbLf & "FirstRun=False" & vbLf & extra &
              "[Kategorien]" & vbLf & "Büro" & vbLf &
              "[Programm 1]" & vbLf & "Name=Zeta" & vbLf & "Kategorie=Büro" & vbLf & "Start=/bin/true" & vbLf &
              "[Programm 2]" & vbLf & "Name=Mitte" & vbLf & "Kategorie=Büro" & vbLf & "Start=/bin/false" & vbLf & "Parameter=%DRIVE%x" & vbLf)
    End Function

    ''' <summary>
    ''' A file as the file picker hands it over: FileName set, then the dialog's FileOk raised.
    ''' </summary>
    Private Shared Sub Pick(ByVal dialog As OpenFileDialog, ByVal file As String)
        dialog.FileName = file
        ' OnFileOk is protected, so it is called through Invoke instead of showing the dialog.
        Invoke(dialog, "OnFileOk", New CancelEventArgs())
    End Sub

    <Fact>
    Public Sub AddFormChecksItsFieldsTakesAPickedFileAndANewCategoryAndShowsTheNewTile()
        Open().ProgrammZurListeHinzufügenToolStripMenuItem.PerformClick()
        Dim a As add = My.Forms.add
        ' Each click meets the next gap: empty form, no category, no start path, then Zeta, which
        ' already exists; hence exactly four messages, language(158) to language(161).
        a.NewButton1.PerformClick()
        a.TextBox1.Text = "Zeta"
        a.ComboBox1.SelectedIndex = -1
        a.NewButton1.PerformClick()
        a.ComboBox1.SelectedIndex = 0
        a.NewButton1.PerformClick()
        a.TextBox3.Text = "/bin/true"
        a.NewButton1.PerformClick()
        Assert.Equal({language(158), language(159), language(160), language(161)}, Messages)

        Dim file As String = Path.Combine(My.Application.Info.DirectoryPath, "Werkzeug.txt")
        ' Picking fills the name with the file name minus its extension, and the path with %DRIVE%
        ' in place of its first two characters.
        Pick(a.OpenFileDialog1, file)
        Assert.Equal({"Werkzeug", "%DRIVE%" & file.Substring(2)}, {a.TextBox1.Text, a.TextBox3.Text})

        a.NewButton3.PerformClick()
        My.Forms.addkategorie.TextBox1.Text = "Büro"
        My.Forms.addkategorie.Button1.PerformClick()
        ' Büro is already a category, so OK answers with language(148) instead of adding it.
        Assert.Equal(language(148), Messages.Last())
        ' Enter on an empty name adds nothing, as OK is disabled.
        My.Forms.addkategorie.TextBox1.Text = ""
        Invoke(My.Forms.addkategorie.TextBox1, "OnKeyDown", New KeyEventArgs(Keys.Return))
        ' An empty line anywhere in settings.ini would show that the blank name reached
        ' [Kategorien].
        Assert.DoesNotContain("", IO.File.ReadAllLines(Data & "settings.ini"))
        My.Forms.addkategorie.TextBox1.Text = "Werkzeuge"
        My.Forms.addkategorie.Button1.PerformClick()
        Assert.Equal("Werkzeuge", a.ComboBox1.Text)

        a.TextBox1.Text = "Werkzeug"
        ' Saving hands back to Form1 with Werkzeug as its third tile; its start path is stored
        ' with %DRIVE% resolved, and the new category joins the filter box.
        a.NewButton1.PerformClick()
        Dim f As Form1 = My.Forms.Form1
        Assert.True(f.Visible)
        Assert.Equal({"Zeta", "Mitte", "Werkzeug"}, Titles(f))
        Assert.Equal({"Werkzeuge", file}, {f.category(2), f.startfiles(2)})
        Assert.Contains("Werkzeuge", f.ComboBox1.Items.Cast(Of String)())
        ' addkategorie also put the name into a hidden options window, which Reset does not close.
        My.Forms.optionen.Dispose()
    End Sub

    <Fact>
    Public Sub NewCategoryKeepsTheSectionsAfterAnEmptyLine()
        ' The empty line after Büro is the case under test: adding Spiele must leave [Programm 1]
        ' readable. VistaButton4 opens the add form, whose NewButton3 opens addkategorie.
        ShowForm1("[Einstellungen]" & vbLf & "Language=Deutsch" & vbLf & "Skin=Standard" & vbLf & "FirstRun=False" & vbLf &
                  "[Kategorien]" & vbLf & "Büro" & vbLf & vbLf & "[Programm 1]" & vbLf & "Name=Zeta" & vbLf).VistaButton4.PerformClick()
        My.Forms.add.NewButton3.PerformClick()
        My.Forms.addkategorie.TextBox1.Text = "Spiele"
        My.Forms.addkategorie.Button1.PerformClick()
        Assert.Equal("Zeta", INIAccess.INIRead(Data & "settings.ini", "Programm 1", "Name"))
        My.Forms.optionen.Dispose()
    End Sub

    <Fact>
    Public Sub NewEntryButtonAndFilesDroppedOnTheListOrTheFaceOpenTheAddForm()
        Dim file As String = My.Application.Info.DirectoryPath & "\Werkzeug.txt"
        System.IO.File.WriteAllText(file, "")
        ' The file must exist to be dropped; it travels as a one-item FileDrop list, with Copy
        ' both allowed and chosen.
        Dim drop As New DragEventArgs(New DataObject(DataFormats.FileDrop, {file}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)

        ' The name is the file name; the path holds %DRIVE% for the launcher's drive.
        Dim added = Function() {My.Forms.add.TextBox1.Text, My.Forms.add.TextBox3.Text.Replace("%DRIVE%", Strings.Left(file, 2)), Strings.Left(My.Forms.add.TextBox3.Text, 7)}
        Invoke(Open().List1, "OnDragDrop", drop)
        Assert.Equal({"Werkzeug.txt", file, "%DRIVE%"}, added())
        My.Forms.add.NewButton2.PerformClick()

        Invoke(My.Forms.bg, "OnDragDrop", drop)
        Assert.Equal({"Werkzeug.txt", file, "%DRIVE%"}, added())
        ' Neither drop was an exit, which saves the position.
        Assert.Equal("", INIAccess.INIRead(Data & "settings.ini", "Einstellungen", "LastWindowPosition"))
        My.Forms.add.NewButton2.PerformClick()

        ' VistaButton4 opens the add form directly; entering the existing name Zeta with a valid
        ' path must give exactly one message, language(161).
        My.Forms.Form1.VistaButton4.PerformClick()
        Assert.True(My.Forms.add.Visible)
        My.Forms.add.TextBox1.Text = "Zeta"
        My.Forms.add.TextBox3.Text = "/bin/true"
        My.Forms.add.NewButton1.PerformClick()
        Assert.Equal(language(161), Messages.Single())
    End Sub

    <Fact>
    Public Sub ANewButtonHandsItsDialogResultToTheDialog()
        ' Clicking the NewButton must set its form's DialogResult, as a standard Forms Button with
        ' DialogResult set does.
        Dim dialog As New Form
        Dim ok As New NewButton With {.DialogResult = DialogResult.OK}
        dialog.Controls.Add(ok)
        dialog.Show()
        ok.PerformClick()
        Assert.Equal(DialogResult.OK, dialog.DialogResult)
        dialog.Dispose()
    End Sub

    <Fact>
    Public Sub TileMenuEditsTheEntryAndTheListShowsIt()
        ' Button resolves here to the program's tile type, which has title and the edit menu item;
        ' Mitte's tile is picked by its title.
        Dim tile As Button = Open().List1.Controls.OfType(Of Button)().Single(Function(b) b.title = "Mitte")
        tile.BearbeitenToolStripMenuItem.PerformClick()
        Dim e As editlist = My.Forms.editlist
        Assert.Equal({"Mitte", "/bin/false", "Büro"}, {e.TextBox1.Text, e.TextBox3.Text, e.ComboBox1.Text})
        ' Renaming Mitte to Zeta would duplicate the first entry, so saving is refused with
        ' language(161).
        e.TextBox1.Text = "Zeta"
        e.NewButton1.PerformClick()
        Assert.Equal(language(161), Messages.Single())

        Pick(e.OpenFileDialog1, "/bin/sh")
        Assert.Equal("/bin/sh", e.TextBox3.Text)
        ' A click into the Symbol box opens the picker once.
        Invoke(e.TextBox5, "WndProc", Message.Create(e.TextBox5.Handle, &H201, New IntPtr(1), IntPtr.Zero))
        Assert.Equal({language(161), language(204)}, Messages)
        e.TextBox1.Text = "Neu"
        ' Enter in the name box saves like NewButton1: Neu replaces Mitte at index 1 and keeps the
        ' picked /bin/sh as its start file.
        Invoke(e.TextBox1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Dim f As Form1 = My.Forms.Form1
        Assert.Equal({"Zeta", "Neu"}, Titles(f))
        Assert.Equal("/bin/sh", f.startfiles(1))
    End Sub

    <Fact>
    Public Sub TileMenuEditsAnEntryUnderItsOwnNameAfterASort()
        ' Sorting=Name shows Mitte before Zeta, yet Zeta stays [Programm 1] in the file; the edit
        ' must land in that section without any message.
        Open("Sorting=Name" & vbLf).List1.Controls.OfType(Of Button)().Single(Function(b) b.title = "Zeta").BearbeitenToolStripMenuItem.PerformClick()
        My.Forms.editlist.TextBox2.Text = "neu"
        My.Forms.editlist.NewButton1.PerformClick()
        Assert.Empty(Messages)
        Assert.Equal("neu", INIAccess.INIRead(Data & "settings.ini", "Programm 1", "Beschreibung"))
    End Sub

    <Fact>
    Public Sub EditAndAddHandBackWithoutRunningTheStartActionsAgain()
        Dim marker As String = Path.Combine(My.Application.Info.DirectoryPath, "startaktion.txt")
        Dim action As String = "[Aktion 1]" & vbLf & "Name=M" & vbLf & "Nachfragen=No" & vbLf & "Pfad=/bin/touch" & vbLf & "Zeitpunkt=Start" & vbLf & "Parameter=" & marker & vbLf
        ' Each hand-off is the first of its run, as only the first one could run them again.
        Dim f As Form1 = Open(action)
        ' The start action touches the marker when Form1 opens; deleting it makes any second run
        ' visible.
        Assert.True(WaitFor(marker))
        File.Delete(marker)
        f.List1.Controls.OfType(Of Button)().First().BearbeitenToolStripMenuItem.PerformClick()
        My.Forms.editlist.NewButton1.PerformClick()
        ' The pause gives a repeated start action time to create the marker before its absence is
        ' checked.
        Threading.Thread.Sleep(500)
        Assert.False(File.Exists(marker))
        ' A fresh Open runs the start action once more, as the wait below confirms; VistaButton4
        ' then opens the add form.
        Open(action).VistaButton4.PerformClick()
        Assert.True(WaitFor(marker))
        File.Delete(marker)
        My.Forms.add.TextBox1.Text = "Neu"
        My.Forms.add.TextBox3.Text = "/bin/true"
        My.Forms.add.NewButton1.PerformClick()
        Threading.Thread.Sleep(500)
        Assert.False(File.Exists(marker))
    End Sub

    <Fact>
    Public Sub AutoHideStartsWhenTheMouseLeavesAndItsTickHidesBothWindows()
        Dim f As Form1 = Open("AutoHide=1" & vbLf)
        ' With AutoHide=1, leaving starts Timer4 and entering stops it; a tick after leaving hides
        ' Form1 and My.Forms.bg and turns Timer4 off.
        Invoke(f, "OnMouseLeave", EventArgs.Empty)
        Assert.True(f.Timer4.Enabled)
        Invoke(f, "OnMouseEnter", EventArgs.Empty)
        Assert.False(f.Timer4.Enabled)
        Invoke(f, "OnMouseLeave", EventArgs.Empty)
        Invoke(f.Timer4, "OnTick", EventArgs.Empty)
        Assert.False(f.Visible)
        Assert.False(My.Forms.bg.Visible)
        Assert.False(f.Timer4.Enabled)
    End Sub

    <Fact>
    Public Sub DraggingTheFaceMovesBothWindowsAndSnapsIntoACorner()
        Dim f As Form1 = Open("LastWindowPosition=100;100" & vbLf & "LastScreenResolution=" & BildschirmBreite() & ";" & Screen.PrimaryScreen.Bounds.Height & vbLf)
        Dim b As bg = My.Forms.bg
        ' Pressing at (10,10) and moving to (60,40) is an offset of (50,30), so the window goes
        ' from (100,100) to (150,130) and Form1 follows.
        Invoke(b, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        Invoke(b, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 60, 40, 0))
        Assert.Equal(New Point(150, 130), b.Location)
        Assert.Equal(b.Location, f.Location)

        ' Moving to the screen's bottom right snaps the window so its right edge meets
        ' BildschirmBreite() and its bottom meets the working area's height, not the screen's.
        Invoke(b, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, BildschirmBreite(), Screen.PrimaryScreen.Bounds.Height, 0))
        Dim corner As New Point(BildschirmBreite() - b.Width, My.Computer.Screen.WorkingArea.Height - b.Height)
        Assert.Equal(corner, b.Location)
        Assert.Equal(corner, f.Location)
        ' Dragging stays frozen until bg.Timer1 ticks.
        Invoke(b, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 60, 40, 0))
        Assert.Equal(corner, b.Location)
    End Sub
End Class
