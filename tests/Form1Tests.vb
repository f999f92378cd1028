Imports System.IO

''' <summary>
''' The main window as the program opens it, with three entries in two categories.
''' </summary>
Public Class Form1Tests
    ''' <summary>
    ''' Entries appear in the file as Zeta, Alpha, Mitte, so any sort shows against file order; only
    ''' Zeta has a Symbol, letting the sort test see symbols move with their entry; extra must end
    ''' in vbLf.
    ''' </summary>
    Private Shared Function Settings(ByVal extra As String) As String
        Return "[Einstellungen]" & vbLf & "Language=Deutsch" & vbLf & "Skin=Standard" & vbLf & "FirstRun=False" & vbLf & extra &
            "[Kategorien]" & vbLf & "Büro" & vbLf & "Internet" & vbLf &
            "[Programm 1]" & vbLf & "Name=Zeta" & vbLf & "Kategorie=Büro" & vbLf & "Start=/bin/true" & vbLf & "Symbol=z.png" & vbLf &
            "[Programm 2]" & vbLf & "Name=Alpha" & vbLf & "Kategorie=Internet" & vbLf & "Start=http://127.0.0.1/" & vbLf &
            "[Programm 3]" & vbLf & "Name=Mitte" & vbLf & "Kategorie=Büro" & vbLf & "Start=/bin/false" & vbLf
    End Function

    Private Shared Function Open(ByVal settingsText As String) As Form1
        ' Adds two buttons.uss lines with fields split by ';': Dokumente has a second field
        ' starting with \, Bücher the value Category:Internet, and each ends with an Icon field.
        Return ShowForm1(settingsText, "Dokumente;\Dokumente;;;;;Icon:37" & vbLf & "Bücher;Category:Internet;;;;;Icon:3" & vbLf)
    End Function

    <Fact>
    Public Sub NormalStartShowsFaceTilesButtonsTrayMenuAndRunsStartAction()
        Dim marker As String = My.Application.Info.DirectoryPath & "/aktion.txt"
        ' Deleted first so that only this run's start action can create the marker.
        File.Delete(marker)
        Dim f As Form1 = Open(Settings("LastWindowPosition=10;20" & vbLf & "LastScreenResolution=" & BildschirmBreite() & ";" & Screen.PrimaryScreen.Bounds.Height & vbLf) &
            "[Aktion 1]" & vbLf & "Name=Merken" & vbLf & "Nachfragen=No" & vbLf & "Pfad=/bin/touch" & vbLf & "Zeitpunkt=Start" & vbLf & "Parameter=" & marker & vbLf)

        ' The saved LastWindowPosition 10;20 is applied to Form1, and My.Forms.bg takes the same
        ' location.
        Assert.Equal(New Point(10, 20), f.Location)
        Assert.True(My.Forms.bg.Visible)
        Assert.Equal(f.Location, My.Forms.bg.Location)
        Assert.Equal(New Size(380, 451), My.Forms.bg.BackgroundImage.Size)
        ' exit.png (200, 60, 60) drawn at the skin's ExitImageLocation 352;10
        Assert.Equal(Color.FromArgb(255, 200, 60, 60).ToArgb(), CType(My.Forms.bg.BackgroundImage, Bitmap).GetPixel(355, 13).ToArgb())
        ' Alle comes first and Sonstige last, around the two [Kategorien] names in file order.
        Assert.Equal({"Alle", "Büro", "Internet", "Sonstige"}, f.ComboBox1.Items.Cast(Of String)().ToArray())
        Assert.Equal({"Zeta", "Alpha", "Mitte"}, Titles(f))
        Assert.Equal({"Dokumente", "Bücher"}, f.schaltflächen.Select(Function(b) b.Text).ToArray())
        Assert.Equal(New Point(241, 103), f.schaltflächen(1).Location)
        Assert.True(f.StartToolStripMenuItem.Enabled)
        ' The tray's Start menu lists the entries in the same order as the tiles.
        Assert.Equal({"Zeta", "Alpha", "Mitte"}, f.StartToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem)().Select(Function(t) t.Text).ToArray())
        Assert.Equal("Merken", f.AktionenToolStripMenuItem.DropDownItems(0).Text)
        Assert.True(WaitFor(marker))
        ' HideOnClick (True by default) hides only after a start by the user.
        Assert.True(f.Visible)
    End Sub

    <Fact>
    Public Sub HiddenStartHidesTheFaceToo()
        ' StartHidden=Yes leaves both windows hidden from the start.
        Dim f As Form1 = Open(Settings("StartHidden=Yes" & vbLf))
        Assert.False(f.Visible)
        Assert.False(My.Forms.bg.Visible)
    End Sub

    <Fact>
    Public Sub CategoryBoxFiltersTiles()
        Dim f As Form1 = Open(Settings(""))
        ' Each category shows only its own tiles, in file order; Alle brings all three back.
        f.ComboBox1.SelectedItem = "Büro"
        Assert.Equal({"Zeta", "Mitte"}, Titles(f))
        f.ComboBox1.SelectedItem = "Internet"
        Assert.Equal({"Alpha"}, Titles(f))
        f.ComboBox1.SelectedItem = "Alle"
        Assert.Equal({"Zeta", "Alpha", "Mitte"}, Titles(f))
    End Sub

    <Fact>
    Public Sub SortingOnLoadAndFromTrayMenu()
        Dim f As Form1 = Open(Settings("Sorting=Name" & vbLf))
        ' Sorting=Name gives Alpha, Mitte, Zeta and moves z.png with Zeta from index 0 to 2;
        ' sorting by category then puts Alpha, the only Internet entry, after both Büro ones, its
        ' symbol still following Zeta.
        Assert.Equal({"Alpha", "Mitte", "Zeta"}, Titles(f))
        Assert.Equal({"", "", "z.png"}, f.symbols)
        f.NachKategorieToolStripMenuItem.PerformClick()
        Assert.Equal("Alpha", Titles(f)(2))
        Assert.Equal({"Büro", "Büro", "Internet"}, f.category)
        Assert.Equal("z.png", f.symbols(Array.IndexOf(f.names, "Zeta")))
    End Sub

    <Fact>
    Public Sub FaceShowsOnlyTheHoveredPicture()
        Open(Settings(""))
        Dim face As bg = My.Forms.bg
        ' Entering and leaving PictureBox1, then entering PictureBox2, must leave only the second
        ' one hovered.
        Invoke(face, "PictureBox1_MouseEnter", face.PictureBox1, EventArgs.Empty)
        Invoke(face, "PictureBox1_MouseLeave", face.PictureBox1, EventArgs.Empty)
        Invoke(face, "PictureBox2_MouseEnter", face.PictureBox2, EventArgs.Empty)
        ' exit.png, not exithover.png, while the pointer is on the options picture
        Assert.Equal(Color.FromArgb(255, 200, 60, 60).ToArgb(), face.facebitmap.GetPixel(355, 13).ToArgb())
    End Sub
End Class
