Imports System.IO

''' <summary>
''' The options window as the main window's tray menu opens it.
''' </summary>
Public Class OptionenTests
    ''' <summary>
    ''' Passing entries replaces the default Programm 1 section "Alt" in Büro; the start action with
    ''' a path that does not exist and the folder button with Icon:37 are written in every case.
    ''' </summary>
    Private Shared Function Open(Optional ByVal entries As String = "[Programm 1]" & vbLf & "Name=Alt" & vbLf & "Kategorie=Büro" & vbLf & "Start=/bin/true" & vbLf) As optionen
        ShowForm1("[Einstellungen]" & vbLf & "Language=Deutsch" & vbLf & "Skin=Standard" & vbLf & "FirstRun=False" & vbLf &
              "[Kategorien]" & vbLf & "Büro" & vbLf & entries &
              "[Aktion 1]" & vbLf & "Name=Anfang" & vbLf & "Nachfragen=No" & vbLf & "Pfad=/bin/nichtda" & vbLf & "Zeitpunkt=Start" & vbLf,
              "Dokumente;\Dokumente;;;;;Icon:37" & vbLf).OptionenToolStripMenuItem.PerformClick()
        ' Lets the click's pending window messages run, so the options window has loaded before it
        ' is returned.
        Application.DoEvents()
        Return My.Forms.optionen
    End Function

    ''' <summary>
    ''' A click on a button, also on a tab page not shown.
    ''' </summary>
    Private Shared Sub Click(ByVal button As Control)
        ' PerformClick does nothing for a button that cannot be selected, such as one on a hidden
        ' tab page; OnClick raises Click regardless.
        Invoke(button, "OnClick", EventArgs.Empty)
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub ChangesOfEachKindAreSavedAndShownByTheNextMainWindow()
        My.Computer.FileSystem.CopyDirectory(Data & "Skins\Standard", Data & "Skins\Zweit", True)
        Dim o As optionen = Open()
        o.CheckBox5.Checked = True
        o.ComboBox1.SelectedIndex = 1
        o.LBSkins.SelectedItem = "Zweit"

        Click(o.BtnKategorie)
        My.Forms.addkategorie.TextBox1.Text = "Spiele"
        My.Forms.addkategorie.Button1.PerformClick()

        Click(o.BtnProgramm)
        My.Forms.add2.TextBox1.Text = "Neu"
        My.Forms.add2.ComboBox1.SelectedItem = "Spiele"
        My.Forms.add2.TextBox3.Text = "/bin/true"
        ' The parameter box gets OnEnter before the text is appended, then an Enter key; the test
        ' expects Enter to save the entry, so arguments(1) reads back as -eins.
        Invoke(My.Forms.add2.TextBox4, "OnEnter", EventArgs.Empty)
        My.Forms.add2.TextBox4.AppendText("-eins")
        Invoke(My.Forms.add2.TextBox4, "OnKeyDown", New KeyEventArgs(Keys.Enter))

        Click(o.BtnAktion)
        My.Forms.addaction.TextBox13.Text = "Sicherung"
        My.Forms.addaction.TextBox14.Text = "/bin/true"
        ' Index 1 of the timing box is the choice whose text is language(154), which is read back
        ' below as action3(2).
        My.Forms.addaction.ComboBox1.SelectedIndex = 1
        My.Forms.addaction.Button1.PerformClick()
        ' The list switched to the exit actions.
        Assert.Equal({"Sicherung"}, o.ListBox2.Items.Cast(Of String)().ToArray())

        ' The first folder button is chosen, and item 5 is both focused and selected, so its
        ' Icon:37 becomes Icon:5 in ordner2.
        o.ListBox3.SelectedIndex = 0
        Click(o.BtnSymbol)
        My.Forms.symbole.ListView1.FocusedItem = My.Forms.symbole.ListView1.Items(5)
        My.Forms.symbole.ListView1.Items(5).Selected = True
        My.Forms.symbole.Button1.PerformClick()

        Click(o.BtnExplorer)
        My.Forms.explorer.CheckBox1.Checked = True
        My.Forms.explorer.OK_Button.PerformClick()

        ' Saving shows the main window again with the changes; opening.opened, set to true by
        ' Reset, reads false afterwards.
        Click(o.BtnSpeichern)
        Dim f As Form1 = My.Forms.Form1
        Assert.True(f.Visible)
        Assert.Equal("false", opening.opened)
        Assert.Equal({"Yes", "Name", "Yes"}, {f.einstellungen(4), f.einstellungen(7), f.einstellungen(14)})
        Assert.Equal("Zweit", f.skin)
        ' Alle comes first and Sonstige last, with the saved categories between them in their
        ' order.
        Assert.Equal({"Alle", "Büro", "Spiele", "Sonstige"}, f.ComboBox1.Items.Cast(Of String)().ToArray())
        Assert.Equal({"Alt", "Neu"}, f.names)
        Assert.Equal({"Spiele", "-eins"}, {f.category(1), f.arguments(1)})
        Assert.Equal({"Anfang", "Sicherung"}, {f.action(1), f.action(2)})
        Assert.Equal(sprachdb.language(154), f.action3(2))
        Assert.Equal({"Dokumente;\Dokumente;;;;;Icon:5"}, f.ordner2)
    End Sub

    <Fact>
    Public Sub CancelWritesNothingAndShowsTheMainWindow()
        Dim o As optionen = Open()
        ' The file is read before any change, so the cancel can be checked byte for byte;
        ' einstellungen(4) stays No even though CheckBox5 was ticked.
        Dim before As String = File.ReadAllText(Data & "settings.ini")
        o.CheckBox5.Checked = True
        Click(o.BtnAbbrechen)
        Assert.Equal(before, File.ReadAllText(Data & "settings.ini"))
        Assert.True(My.Forms.Form1.Visible)
        Assert.Equal("No", My.Forms.Form1.einstellungen(4))
    End Sub

    <Fact>
    Public Sub ProgramCheckNamesOnlyEntriesWhoseStartFileIsMissing()
        ' \da.exe is found under the Programme folder and %DRIVE%\fehlt.exe is not; the http
        ' address is not checked as a file, so the single message names only Fehlt.
        Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\Programme")
        File.WriteAllText(My.Application.Info.DirectoryPath & "\Programme\da.exe", "")
        Dim o As optionen = Open("[Programm 1]" & vbLf & "Name=Da" & vbLf & "Start=\da.exe" & vbLf &
                                 "[Programm 2]" & vbLf & "Name=Fehlt" & vbLf & "Start=%DRIVE%\fehlt.exe" & vbLf &
                                 "[Programm 3]" & vbLf & "Name=Web" & vbLf & "Start=http://127.0.0.1/" & vbLf)
        Click(o.BtnProgrammePrüfen)
        Assert.Equal(sprachdb.language(33) & vbNewLine & "Fehlt", Messages.Single())
    End Sub

    <Fact>
    Public Sub DownloadedSkinJoinsTheSkinListAndCanBeChosen()
        ' Removes what an earlier run downloaded, so this download starts with nothing on disk.
        For Each name As String In {"Skins\Blau", "Skins\Grau", "previews"}
            If Directory.Exists(Data & name) Then Directory.Delete(Data & name, True)
        Next
        Dim o As optionen = Open()
        Click(o.BtnSkinDL)
        Assert.Equal({"Blau", "Grau"}, My.Forms.SkinDL.ListBox1.Items.Cast(Of String)().ToArray())
        Assert.NotNull(My.Forms.SkinDL.PictureBox1.BackgroundImage)
        ' Grau's preview is fetched now, so it is on disk when Grau is chosen after the download.
        My.Forms.SkinDL.ListBox1.SelectedItem = "Grau"
        My.Forms.SkinDL.ListBox1.SelectedItem = "Blau"
        My.Forms.SkinDL.Button1.PerformClick()
        ' Waits up to 400 rounds of 50 ms, about 20 s plus message pumping, for the message
        ' language(170), which the shared timer answers.
        For i = 1 To 400
            If Messages.Contains(sprachdb.language(170)) Then Exit For
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Next
        Assert.True(My.Forms.SkinDL.PictureBox1.Visible)
        My.Forms.SkinDL.Close()
        Assert.Contains("Blau", o.LBSkins.Items.Cast(Of String)())
        o.LBSkins.SelectedItem = "Blau"
        Click(o.BtnSpeichern)
        Assert.Equal("Blau", My.Forms.Form1.skin)
    End Sub

    <Fact>
    Public Sub DownloadWithNoSkinChosenAfterARefreshKeepsTheSkins()
        Click(Open().BtnSkinDL)
        ' The test clicks PictureBox2 to refresh the list, which leaves no skin chosen; the
        ' download button then must not remove the installed Standard skin.
        Click(My.Forms.SkinDL.PictureBox2)
        My.Forms.SkinDL.Button1.PerformClick()
        Assert.True(Directory.Exists(Data & "Skins\Standard"))
    End Sub
End Class
