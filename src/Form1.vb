' Runs the main launcher window. Load reads settings.ini and the chosen skin folder, then fills
' the parallel entry arrays (names, descriptions, category, startfiles, arguments, symbols) and
' ImageList1 at matching indexes, hands them to List1, and builds the start menu, the action menu
' and the folder buttons. Shown then applies the topmost and start-hidden settings, registers
' Alt+Z under id 9 and runs the actions marked for start; FormClosing runs the actions marked for
' exit, saves the window position and releases the hotkey. State is shared through string flags
' holding "true" or "false": allowed gates list reloads until Load ends, angezeigt tracks
' visibility, warten blocks repeated starts, and ending decides whether a close counts as
' quitting. Every path that starts a program through startProcess must set the field argument
' first.
Imports System.IO
Imports System.Runtime.InteropServices

Partial Public Class Form1

#Region "declarations"

    Public Const MOD_ALT = &H1 'Ein Hotkey muss eine Alt Kombination sein
    Public Const VK_Z = &H5A 'Die benötigte Taste in Hex; Z
    Public Const WM_HOTKEY = &H312 'Nachricht, die die betreffende Funktionstaste an das angewählte Formular weiterleitet
    ''' <summary>
    ''' Alt+Z is registered in Shown under id 9 and released with the same id in FormClosing.
    ''' </summary>
    Public Declare Function RegisterHotKey Lib "user32" (ByVal hwnd As IntPtr, ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vk As Integer) As Integer
    Public Declare Function UnregisterHotKey Lib "user32" (ByVal hwnd As IntPtr, ByVal id As Integer) As Integer
    ''' <summary>
    ''' Stays "false" while Load runs, so setting ComboBox1.SelectedIndex there does not reload
    ''' List1 before the entry arrays are filled; Load sets it to "true" as its last step, and from
    ''' then on every category change reloads the list.
    ''' </summary>
    Dim allowed As String = "false"
    ''' <summary>
    ''' Holds "true" or "false" for whether the window counts as shown; the context menu reads it to
    ''' choose between language(117) and language(116) for the show/hide item, and each show or hide
    ''' path in this class sets it.
    ''' </summary>
    Friend angezeigt As String
    Dim start As String
    Dim count As Single
    Dim startnames
    ''' <summary>
    ''' Becomes "true" after an entry is started from the start menu and goes back to "false" on the
    ''' next Timer1 tick, so clicks in between start nothing.
    ''' </summary>
    Dim warten As String
    Dim Winkel As Int16
    Dim nStartPos As Point
    Dim nDragPos As Point
    Dim breite As Single
    ''' <summary>
    ''' Indexes as used in this class: 0 shows the category box, 2 the folder buttons, 3 makes the
    ''' list compact, 4 keeps both windows on top, 5 hides after a user start, 7 picks the sort at
    ''' load, 8 waits for the started program, 9 picks single or double tray click, 10 enables
    ''' auto-hide, 11 starts hidden, 12 to 14 choose the file manager, its folder and the explorer
    ''' tree switch, 15 drops the extra category, 17 shows the tray form on hiding.
    ''' </summary>
    Friend einstellungen(17) As String
    ''' <summary>
    ''' The [Einstellungen] key of each index of einstellungen; 16 has none.
    ''' </summary>
    Friend Shared ReadOnly schlüssel() As String = {"UseCategories", "ShowDriveState", "ShowButtons", "CompactList", "AlwaysOnTop", "HideOnClick", "DriveStateView", "Sorting", "WaitForExit", "TrayClick", "AutoHide", "StartHidden", "FileManager", "FileManagerPath", "ExplorerTree", "HideOtherCategory", "", "TrayNotify"}
    ''' <summary>
    ''' schaltflächen and ziele run parallel to the lines of buttons.uss: button i shows field 0 of
    ''' line i and opens field 1, which ziele(i) holds, while ordner2 keeps the raw lines for the
    ''' options form.
    ''' </summary>
    Friend schaltflächen() As VistaButton
    Dim ziele() As String
    Friend ordner2(0) As String
    ''' <summary>
    ''' Filled from the skin key Buttons as X, Y and the vertical step of the folder buttons; with
    ''' "10;200;30" button i sits at (10, 200 + 30 * i), so the third button is at (10, 260).
    ''' </summary>
    Friend abstand(2) As Single
    ''' <summary>
    ''' names, descriptions, category, startfiles, arguments and symbols form one record per index
    ''' n, read from section "Programm n+1". Without any entry they stay one element long with an
    ''' unset element, which VB compares equal to "", so the checks names(0) = "" mean the list is
    ''' empty.
    ''' </summary>
    Friend names(0) As String
    Friend descriptions(0) As String
    Friend category(0) As String
    Friend startfiles(0) As String
    Friend arguments(0) As String
    ''' <summary>
    ''' One Process object shared by SExplorer, STotalCommander and SSpeedCommander; each of them
    ''' sets FileName and Arguments anew before calling Start.
    ''' </summary>
    Dim openEXPL As New Process()
    Friend symbols(0) As String
    Dim temppath As String
    Dim temppath2 As String
    ''' <summary>
    ''' The action arrays use indexes from 1, matching section "Aktion n", and index 0 stays unset.
    ''' action1 holds the ask-first flag, action2 the path, action3 a localized text, language(153)
    ''' for start or language(154) for exit, and action4 the parameters.
    ''' </summary>
    Friend action(0) As String
    Friend action1(0) As String
    Friend action2(0) As String
    Friend action3(0) As String
    Friend action4(0) As String
    Friend bgimage As Bitmap
    Friend skin
    Dim skinsupport
    Friend listbg As Image
    Dim farbe
    Dim beenden As Image
    Dim beendenhover As Image
    Dim button1 As Image
    Dim button2 As Image
    Dim button3 As Image
    Dim buttonfarbe
    ''' <summary>
    ''' Shared by both sort handlers, which set SortColumn to 0 (Name) or 2 (Kategorie) before each
    ''' sort.
    ''' </summary>
    Private lvwColumnSorter = New ListViewColumnSorter()
    Dim argument As String
    ''' <summary>
    ''' While it holds "true", closing this form counts as quitting: FormClosing then runs the exit
    ''' actions and saves position and screen size. Handlers that open add or optionen set it to
    ''' "false" first, so a close that follows skips both.
    ''' </summary>
    Friend ending As String = "true"
    Dim buttonbg As Boolean = True
    Private Const SHGFI_ICON As Integer = &H100
    Private Const SHGFI_SMALLICON As Integer = &H1
    Private Const SHGFI_LARGEICON As Integer = &H0
    Dim nIndex As Object = 0
    Friend tsin As ToolStripMenuItem
    Private Declare Auto Function SHGetFileInfo Lib "shell32.dll" (ByVal pszPath As String, ByVal dwFileAttributes As Integer, ByRef psfi As SHFILEINFO, ByVal cbFileInfo As Integer, ByVal uFlags As Integer) As IntPtr
    Private Declare Function ExtractIcon Lib "shell32.dll" Alias "ExtractIconA" (ByVal hInst As IntPtr, ByVal lpszExeFileName As String, ByVal nIconIndex As Integer) As IntPtr
    Private Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Boolean
#End Region

    ''' <summary>
    ''' Load is wired here because Form1_Load carries no Handles clause; InitializeComponent runs
    ''' first so every control used in Load exists.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler Load, AddressOf Form1_Load
    End Sub

    '''<summary>
    '''Lädt Sprache, Einstellungen, Skin, Einträge, Aktionen und Schaltflächen
    '''</summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs)
        Dim ini As String = My.Application.Info.DirectoryPath & "\uss_data\settings.ini"
        If opening.opened = "true" Then splash.Show()
        ' The language is loaded before any language(...) text is read further down, and the
        ' settings are read before the skin, the categories and the entries that depend on them.
        sprachdb.loadDB(INIAccess.INIRead(ini, "Einstellungen", "Language", "Deutsch"))

        ' einstellungen(i) holds schlüssel(i) with defaults(i); index 16 has no key and stays empty.
        Dim defaults() As String = {"Yes", "Yes", "Yes", "No", "No", "True", "Used", "None", "Yes", "No", "", "No", "Windows-Explorer", "", "No", "False", "", "True"}
        For i = 0 To 17
            einstellungen(i) = INIAccess.INIRead(ini, "Einstellungen", schlüssel(i), defaults(i))
        Next

        'Skin: Punkte "X;Y", Größen "W;H" und Farben "A;R;G;B" aus skin.ini
        skin = INIAccess.INIRead(ini, "Einstellungen", "Skin", "Standard")
        Dim pfad As String = My.Application.Info.DirectoryPath & "\uss_data\Skins\" & skin & "\"
        ' werte splits a skin.ini value at ";" and converts each part with CInt, so "12;34" gives
        ' {12, 34} and every part must be numeric. punkt takes the first two values as a point,
        ' farbton the first four in A;R;G;B order, so "255;0;120;215" is an opaque color.
        Dim werte = Function(key As String) Array.ConvertAll(INIAccess.INIRead(pfad & "skin.ini", "Skin", key).Split(";"c), Function(s) CInt(s))
        Dim punkt = Function(key As String) New Point(werte(key)(0), werte(key)(1))
        Dim farbton = Function(key As String) Color.FromArgb(werte(key)(0), werte(key)(1), werte(key)(2), werte(key)(3))
        ' Read through a stream, since GDI+ under Mono does not map the backslashes of the path.
        Dim bild = Function(datei As String) Image.FromStream(New MemoryStream(File.ReadAllBytes(datei)))
        bgimage = New Bitmap(bild(pfad & "background.png"))
        ' Cuts out of the background the rectangle where List1 lies, so the list's own background
        ' lines up with the window; refreshbuttons later cuts tile backgrounds from this same
        ' image.
        listbg = GetPicturePart(bgimage, New Rectangle(List1.Location, List1.Size))
        bg.facebitmap = bgimage
        bg.lblcategorie = punkt("CategoryLabelLocation")
        bg.lblcategorie1 = farbton("CategoryLabelColor")
        bg.progress = punkt("DriveStateLocation")
        bg.progress2(0) = werte("DriveStateSize")(0)
        bg.progress2(1) = werte("DriveStateSize")(1)
        bg.progress1 = bild(pfad & "progress.png")
        bg.fill = farbton("DriveStateColor")
        bg.speicher = farbton("DriveStateTextColor")
        bg.minimize = bild(pfad & "exit.png")
        bg.minimizehover = bild(pfad & "exithover.png")
        bg.PictureBox1.Location = punkt("ExitImageLocation")
        bg.PictureBox1.Size = bg.minimize.Size
        ' The options picture is optional: only a skin that names OptionsImageLocation makes
        ' PictureBox2 visible, and such a skin must then provide options.png and optionshover.png.
        bg.options = INIAccess.INIRead(pfad & "skin.ini", "Skin", "OptionsImageLocation") <> ""
        If bg.options Then
            bg.options1 = bild(pfad & "options.png")
            bg.optionshover = bild(pfad & "optionshover.png")
            bg.PictureBox2.Location = punkt("OptionsImageLocation")
            bg.PictureBox2.Size = bg.options1.Size
            bg.PictureBox2.Visible = True
        End If
        ' Every skin value above is assigned to bg before loading is called.
        bg.loading()

        ' The saved position counts only while the screen still has the size written with it.
        StartPosition = FormStartPosition.Manual
        Dim position As String = INIAccess.INIRead(ini, "Einstellungen", "LastWindowPosition", "")
        ' The compared string is built by the same expression FormClosing writes, so a match means
        ' the screen has not changed; a saved LastWindowPosition of "120;80" then becomes the
        ' point (120, 80) through implicit conversion of each part.
        If position <> "" And INIAccess.INIRead(ini, "Einstellungen", "LastScreenResolution", "") = BildschirmBreite() & ";" & My.Computer.Screen.Bounds.Height Then
            Location = New Point(position.Split(";"c)(0), position.Split(";"c)(1))
        Else
            CenterToScreen()
        End If
        bg.Show()
        ' bg is placed at this form's final location, after the saved position or the centering
        ' above has been applied.
        bg.Location = Location

        'Kategorien; addkategorie and add may have filled the box of a Form1 not shown yet
        ComboBox1.Items.Clear()
        ' language(147) is always the first item, and it is the one selected at the end of this
        ' block.
        ComboBox1.Items.Add(language(147))
        Dim kategorien As Boolean = False
        ' Scans settings.ini line by line: every non-empty line after a header starting with
        ' "[Kategorien" and before the next header becomes a category, in file order. The lines
        ' "[Kategorien]", "Games", "", "Office" add Games and Office.
        For Each zeile As String In File.ReadAllLines(ini)
            If zeile.StartsWith("[") Then
                kategorien = zeile.StartsWith("[Kategorien")
            ElseIf kategorien And zeile <> "" Then
                ComboBox1.Items.Add(zeile)
            End If
        Next
        ' The extra item language(3) comes last unless HideOtherCategory is "True".
        If einstellungen(15) <> "True" Then ComboBox1.Items.Add(language(3))
        ComboBox1.SelectedIndex = 0
        ComboBox1.Visible = einstellungen(0) = "Yes"

        'Einträge; ImageList1 bekommt die Symbole in derselben Reihenfolge
        Dim n As Integer = 0
        ' Reads sections "Programm 1", "Programm 2" and so on until the first one without a Name,
        ' so a gap in the numbering ends the list there; array index n belongs to section n+1.
        Do While INIAccess.INIRead(ini, "Programm " & n + 1, "Name") <> ""
            ' All six arrays grow together, so they keep equal length and shared indexes.
            ReDim Preserve names(n), descriptions(n), category(n), startfiles(n), arguments(n), symbols(n)
            names(n) = INIAccess.INIRead(ini, "Programm " & n + 1, "Name")
            descriptions(n) = INIAccess.INIRead(ini, "Programm " & n + 1, "Beschreibung")
            category(n) = INIAccess.INIRead(ini, "Programm " & n + 1, "Kategorie")
            startfiles(n) = INIAccess.INIRead(ini, "Programm " & n + 1, "Start")
            arguments(n) = INIAccess.INIRead(ini, "Programm " & n + 1, "Parameter")
            symbols(n) = INIAccess.INIRead(ini, "Programm " & n + 1, "Symbol")
            ' %DRIVE% becomes the first two characters of the launcher folder, such as "E:". The
            ' symbol file is used if it exists; otherwise the shell icon of the start file is
            ' taken, with start paths beginning "\" resolved under the Programme folder, and the
            ' world resource when no icon comes back. Each entry thus adds exactly one image.
            If My.Computer.FileSystem.FileExists(symbols(n).Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2))) Then
                ImageList1.Images.Add(bild(symbols(n).Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2))))
            Else
                Dim ic As Icon = GetDefaultIcon(IIf(startfiles(n).StartsWith("\"), My.Application.Info.DirectoryPath & "\Programme" & startfiles(n), startfiles(n).Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2))))
                If ic Is Nothing Then ImageList1.Images.Add(My.Resources.world) Else ImageList1.Images.Add(ic)
            End If
            n += 1
        Loop
        ' List1 is handed the arrays and images here; the sort handlers hand them over again after
        ' reordering.
        List1.names = names
        List1.descriptions = descriptions
        List1.category = category
        List1.startfiles = startfiles
        List1.arguments = arguments
        List1.ImageList1 = ImageList1
        List1.bg = listbg
        List1.BackgroundImage = listbg
        ' These three are passed as the raw integer arrays from werte, not as Color values.
        List1.farbetitel = werte("TitleColor")
        List1.farbebeschreibung = werte("DescriptionColor")
        List1.farbeborder = werte("BorderColor")
        ' With no entries, sorting, loading and the start menu are skipped, and the start menu
        ' item is not enabled here.
        If names(0) <> "" Then
            ' Sorting "Name" or "Category" calls the matching sort handler, which loads List1
            ' itself; any other value keeps the order of the file.
            If einstellungen(7) = "Name" Then
                NachAlphabetToolStripMenuItem_Click(Nothing, Nothing)
            ElseIf einstellungen(7) = "Category" Then
                NachKategorieToolStripMenuItem_Click(Nothing, Nothing)
            Else
                List1.loaditems(ComboBox1.Text, einstellungen(3) = "Yes")
            End If
            For i = 0 To names.Length - 1
                ' Each start menu item carries the entry's name as its text, and
                ' tsi2_DropDownItemClicked finds the entry again by that text.
                StartToolStripMenuItem.DropDownItems.Add(names(i), ImageList1.Images(i))
            Next
            StartToolStripMenuItem.Enabled = True
        End If
        AddHandler StartToolStripMenuItem.DropDownItemClicked, AddressOf tsi2_DropDownItemClicked

        'Aktionen ab Index 1
        n = 1
        ' Action n is read from section "Aktion n" from 1 upward; ReDim to n leaves index 0
        ' unused, so the arrays hold one more element than there are actions.
        Do While INIAccess.INIRead(ini, "Aktion " & n, "Name") <> ""
            ReDim Preserve action(n), action1(n), action2(n), action3(n), action4(n)
            action(n) = INIAccess.INIRead(ini, "Aktion " & n, "Name")
            action1(n) = INIAccess.INIRead(ini, "Aktion " & n, "Nachfragen")
            action2(n) = INIAccess.INIRead(ini, "Aktion " & n, "Pfad")
            ' Stores the localized text rather than the raw Zeitpunkt value; Shown and FormClosing
            ' compare against the same language(153) and language(154), so any value other than
            ' "Exit" counts as a start action.
            action3(n) = IIf(INIAccess.INIRead(ini, "Aktion " & n, "Zeitpunkt") = "Exit", language(154), language(153))
            action4(n) = INIAccess.INIRead(ini, "Aktion " & n, "Parameter")
            AktionenToolStripMenuItem.DropDownItems.Add(action(n))
            AktionenToolStripMenuItem.Enabled = True
            n += 1
        Loop

        'Ordner-Schaltflächen aus buttons.uss: Name;Ziel;;;;;Icon:N, gestellt nach Buttons "X;Y;Abstand"
        For i = 0 To 2
            ' The skin key Buttons must hold at least three numbers.
            abstand(i) = werte("Buttons")(i)
        Next
        If File.Exists(My.Application.Info.DirectoryPath & "\uss_data\buttons.uss") Then
            ' Each line of buttons.uss is split at ";": field 0 is the text, field 1 the target
            ' and field 6 "Icon:N", an index into ImageList2. The line "Docs;\Docs;;;;;Icon:3"
            ' makes a button "Docs" with image 3 that opens \Docs on the launcher's drive.
            ordner2 = File.ReadAllLines(My.Application.Info.DirectoryPath & "\uss_data\buttons.uss")
            ReDim schaltflächen(ordner2.Length - 1), ziele(ordner2.Length - 1)
            For i = 0 To ordner2.Length - 1
                ziele(i) = ordner2(i).Split(";"c)(1)
                schaltflächen(i) = New VistaButton
                schaltflächen(i).Text = ordner2(i).Split(";"c)(0)
                schaltflächen(i).Image = ImageList2.Images(CInt(ordner2(i).Split(";"c)(6).Replace("Icon:", "")))
                schaltflächen(i).TextAlign = ContentAlignment.MiddleLeft
                schaltflächen(i).Size = VistaButton4.Size
                schaltflächen(i).Location = New Point(abstand(0), abstand(1) + i * abstand(2))
                ' The buttons are created even when ShowButtons is not "Yes"; they are only
                ' hidden.
                schaltflächen(i).Visible = einstellungen(2) = "Yes"
                AddHandler schaltflächen(i).Click, AddressOf schaltflächen_click
                Controls.Add(schaltflächen(i))
            Next
        End If
        ' Without button.png the skin uses the built-in button pictures.
        button1 = My.Resources.normal
        button2 = My.Resources.hover
        button3 = My.Resources.pressed
        If File.Exists(pfad & "button.png") Then
            button1 = bild(pfad & "button.png")
            button2 = bild(pfad & "buttonhover.png")
            button3 = bild(pfad & "buttonpressed.png")
        End If
        ' Every VistaButton directly in Controls gets the three state pictures, including the
        ' folder buttons just added, so this loop has to follow their creation.
        For Each knopf As VistaButton In Controls.OfType(Of VistaButton)()
            knopf._backimg = button1
            knopf._backimgover = button2
            knopf._backimgpressed = button3
            knopf.BackgroundImage = button1
        Next

        StartToolStripMenuItem.Text = language(118)
        AktionenToolStripMenuItem.Text = language(119)
        ProgrammZurListeHinzufügenToolStripMenuItem.Text = language(120)
        SortierenToolStripMenuItem.Text = language(121)
        NachAlphabetToolStripMenuItem.Text = language(122)
        NachKategorieToolStripMenuItem.Text = language(123)
        OptionenToolStripMenuItem.Text = language(124)
        ÜberToolStripMenuItem.Text = language(125)
        BeendenUndUSBStickEntfernenToolStripMenuItem.Text = language(200)
        ProgrammBeendneToolStripMenuItem.Text = language(126)
        VistaButton4.Text = language(1)
        VistaButton5.Text = language(124)

        ' StartHidden "Yes" starts with angezeigt "false", and Shown does the matching hide.
        angezeigt = IIf(einstellungen(11) = "Yes", "false", "true")
        allowed = "true"
    End Sub

    '''<summary>
    '''Zeigt das Fenster nach Drücken des Hotkeys an
    '''</summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        ' Any WM_HOTKEY reaching this window shows it; the only registration in this class is
        ' Alt+Z with id 9 in Shown. The message is still passed to the base class afterwards.
        If m.Msg = WM_HOTKEY Then
            Me.Show()
            bg.Show()
            bg.BringToFront()
            Me.BringToFront()
            Me.ZeigenVersteckenToolStripMenuItem.Text = language(117)
            Me.angezeigt = "true"
        End If
        MyBase.WndProc(m)
    End Sub

    '''<summary>
    '''Öffnet den angegebenen Pfad im Windows-Explorer
    '''</summary>
    Private Sub SExplorer(ByVal path As String)
        ' ExplorerTree "Yes" adds the "/e," switch: the path "E:\Docs" gives the arguments /e,
        ' "E:\Docs", otherwise just the quoted path.
        openEXPL.StartInfo.FileName = "explorer.exe" 'als Datei wird der Explorer ausgewählt
        If path.StartsWith("\") Then ' Obsolet
            If einstellungen(14) = "Yes" Then
                openEXPL.StartInfo.Arguments = "/e, """ & Strings.Left(My.Application.Info.DirectoryPath, 2) & "\" & path & """" 'Als Argument wird der Pfad mit dem Laufwerksbuchstaben versehen
            Else
                openEXPL.StartInfo.Arguments = """" & Strings.Left(My.Application.Info.DirectoryPath, 2) & "\" & path & """" 'Als Argument wird der Pfad mit dem Laufwerksbuchstaben versehen
            End If
        Else
            If einstellungen(14) = "Yes" Then
                openEXPL.StartInfo.Arguments = "/e, """ & path & """"  'Als Argument wird der Pfad übergeben
            Else
                openEXPL.StartInfo.Arguments = """" & path & """"  'Als Argument wird der Pfad übergeben
            End If
        End If
        openEXPL.Start() 'Eine neue Instanz des oben erzeugten Prozesses wird gestartet.
    End Sub

    '''<summary>
    '''Total Commander zuerst aufrufen
    '''</summary>
    Private Sub STotalCommander(ByVal path As String)

        ' FileManagerPath is a folder, which may contain %DRIVE%, and TOTALCMD.exe is appended to
        ' it. The path goes in quotes after /L=, and the launcher's drive root, the first three
        ' characters such as "E:\", goes after /R=.
        openEXPL.StartInfo.FileName = einstellungen(13).Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2)) & "\TOTALCMD.exe"
        If path.StartsWith("\") Then
            openEXPL.StartInfo.Arguments = "/L=""" & Strings.Left(My.Application.Info.DirectoryPath, 2) & "\" & path & """ /R=" & Strings.Left(My.Application.Info.DirectoryPath, 3)    'Als Argument wird der Pfad mit dem Laufwerksbuchstaben versehen
        Else
            openEXPL.StartInfo.Arguments = "/L=""" & path & """ /R=" & Strings.Left(My.Application.Info.DirectoryPath, 3)   'Als Argument wird der Pfad übergeben
        End If
        openEXPL.Start()

    End Sub

    '''<summary>
    '''SpeedCommander zuerst aufrufen
    '''</summary>
    Private Sub SSpeedCommander(ByVal path As String)

        ' Same scheme as STotalCommander, with its own executable and /L: and /R: in place of /L=
        ' and /R=.
        openEXPL.StartInfo.FileName = einstellungen(13).Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2)) & "\SpeedCommander.exe"
        If path.StartsWith("\") Then
            openEXPL.StartInfo.Arguments = "/L:""" & Strings.Left(My.Application.Info.DirectoryPath, 2) & "\" & path & """ /R:" & Strings.Left(My.Application.Info.DirectoryPath, 3)    'Als Argument wird der Pfad mit dem Laufwerksbuchstaben versehen
        Else
            openEXPL.StartInfo.Arguments = "/L:""" & path & """ /R:" & Strings.Left(My.Application.Info.DirectoryPath, 3)   'Als Argument wird der Pfad übergeben
        End If
        openEXPL.Start()

    End Sub

    ''' <summary>
    ''' Dient dem Kürzen (Mini-Snipping-Tool) von Bildern
    ''' </summary>
    ''' <param name="SourceImage">Das Ausgangsbild als Image-Objekt</param>
    ''' <param name="Region">Die Region als Rectangle-Objekt</param>
    ''' <returns>Das geschnittene Bild als Bitmap-Instanz</returns>
    Public Function GetPicturePart(ByVal SourceImage As System.Drawing.Image, ByVal Region As Rectangle) As Bitmap
        ' Creates a bitmap of the region's size and draws the region into it at 0,0: the region
        ' (10, 50, 200, 40) gives a 200 by 40 bitmap holding source pixels x 10 to 209 and y 50 to
        ' 89.
        Dim Bitmap As Bitmap = New Bitmap(Region.Width, Region.Height)
        Using g As Graphics = Graphics.FromImage(Bitmap)
            g.DrawImage(SourceImage, New Rectangle(0, 0, Region.Width, Region.Height), Region, GraphicsUnit.Pixel)
        End Using
        Return Bitmap
    End Function

    '''<summary>
    '''Aktualisiert die Hintergründe der generierten Buttons, sodass diese zur Höhe der Schaltflächen proportional sind 
    '''</summary>
    Public Sub refreshbuttons()

        ' Walks the tiles 0 to List1.einträge inclusive. A tile whose bottom is above 0 or whose
        ' top is below the list's height is skipped; every other tile gets the piece of listbg at
        ' its own Y, so its background matches the list behind it at the current scroll position.
        ' An exception at any tile ends the whole pass, and later tiles keep what they had.
        Try
            For i As Integer = 0 To List1.einträge

                If List1.btnArray(i).Location.Y + List1.btnArray(i).Height < 0 Or (List1.btnArray(i).Location.Y > List1.Height) Then
                Else
                    List1.btnArray(i).BackgroundImage = GetPicturePart(listbg, New Rectangle(0, List1.btnArray(i).Location.Y, List1.btnArray(i).Width, List1.btnArray(i).Height))
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    '''<summary>
    '''Setzt den Fensterstil WS_EX_TOOLWINDOW
    '''</summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            ' WS_EX_TOOLWINDOW keeps the window off the taskbar and out of Alt+Tab, so the tray
            ' icon and Alt+Z are the ways back after hiding.
            Dim cp As CreateParams = MyBase.CreateParams
            Const WS_EX_TOOLWINDOW As Integer = &H80
            cp.ExStyle = cp.ExStyle Or WS_EX_TOOLWINDOW
            Return cp
        End Get
    End Property

#Region "Icon"
    '''<summary>
    '''Liefert das Standard-Icon 
    '''</summary>
    Public Shared Function GetDefaultIcon(ByVal arg As String) As Icon

        Dim lg As IntPtr
        Dim fi As New SHFILEINFO
        Dim ic As Icon

        Try
            fi = New SHFILEINFO
            ' Pre-sizes both strings to the fixed 260 and 80 characters declared on SHFILEINFO.
            fi.szDisplayName = New String(Chr(0), 260)
            fi.szTypeName = New String(Chr(0), 80)
            ' SHGFI_ICON alone asks for the file's large icon in fi.hIcon; the return value is not
            ' read, and the result shows only through fi.hIcon.
            lg = SHGetFileInfo(arg, _
                0, _
                fi, _
                Marshal.SizeOf(fi), _
                SHGFI_ICON)
            ' If no icon was returned, FromHandle throws and the function returns Nothing, so
            ' callers must handle Nothing. The copy owns its own icon, so the handle is destroyed.
            ic = CType(Icon.FromHandle(fi.hIcon).Clone(), Icon)
            DestroyIcon(fi.hIcon)
        Catch ex As Exception
            ' ic stays Nothing here, and the caller in Load turns that into the world resource.
            fi.szDisplayName = New String(Chr(0), 260)
        End Try

        Return (ic)
    End Function
    'Diese Entscheidung hat uns eine ganze Menge Internetrecherche gekostet: Die erwähnten Strukturen und Flags sind über SHGetFileInfo an shell32.dll gebunden.
    'Wie oft ein Programmierer nach etwas vergleichbaren wie das Symbol der Datei1.doc suchen musste, in der Hoffnung, ein Programmierer hätte sich hier ein für allemal
    'erbarmt und es gelöst.
#End Region

    ''' <summary>
    ''' Arguments come from the field argument, not from a parameter, so every caller must set
    ''' argument first; if argument is Nothing the Contains call throws. %DRIVE% in the file name
    ''' and in the arguments becomes the launcher's drive, e.g. "E:".
    ''' </summary>
    Private Sub startProcess(ByVal path As String, ByVal filename As String, ByVal nowait As Boolean)
        ' The working directory is the passed folder, for example "E:\USS\Programme\Tool\" for a
        ' program in that folder.
        Dim proc As New Process()
        proc.StartInfo.WorkingDirectory = path
        If filename.Contains("%DRIVE%") Then
            proc.StartInfo.FileName = filename.Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2))
        Else
            proc.StartInfo.FileName = filename
        End If
        If argument.Contains("%DRIVE%") Then
            proc.StartInfo.Arguments = argument.Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2))
        Else
            proc.StartInfo.Arguments = argument
        End If
        proc.Start()
        ' einstellungen(5) "True" hides the launcher after a start by the user, not after the
        ' start and exit actions (nowait True).
        If einstellungen(5) = "True" And nowait = False Then
            Me.Hide()
            bg.Hide()
            Me.angezeigt = "false"

        End If
        ' Start and exit actions return right after Start. A user start with WaitForExit "Yes"
        ' waits in this thread until the program ends and then shows both windows again.
        If nowait = True Then
        Else

            If einstellungen(8) = "Yes" Then

                proc.WaitForExit()
                bg.Show()
                Me.Show()
                angezeigt = "true"
                ' TopMost is set True and, when AlwaysOnTop is "No", back to False, which raises
                ' both windows once without keeping them on top; the show handlers below use the
                ' same pattern.
                bg.TopMost = True
                TopMost = True
                If einstellungen(4) = "No" Then
                    bg.TopMost = False
                    TopMost = False
                End If
            End If
        End If
    End Sub

    '''<summary>
    '''Sucht einen Eintrag im RightClick-Menü anhand seines Textes
    '''</summary>
    Private Function findMenuItem(ByVal name As String, ByVal tsic As ToolStripItemCollection) As ToolStripItem
        ' Looks only at the items of the given collection, not their sub-menus, and returns the
        ' first exact text match or Nothing.
        Dim tsic2 As ToolStripItem

        For Each tsic2 In tsic
            If tsic2.Text = name Then Return tsic2
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' InStr positions are 1-based and each search starts one past the last hit, so overlapping
    ''' hits count: "a;b;c" with ";" finds 2, then 4, then 0, giving 2, and "aaa" with "aa" gives 2.
    ''' An empty sFind returns -1, and the default Text comparison ignores case.
    ''' </summary>
    Friend Function StrCount(sText As String, sFind As String, Optional CompareMethod As Microsoft.VisualBasic.CompareMethod = Microsoft.VisualBasic.CompareMethod.Text) As Long
        ' Count the number of times the string sFind appears in 
        ' string sText. 
        Dim lCount As Long ' Number of instances counted. 
        Dim lPos As Long ' Last possible start position for sFind. 
        If Len(sFind) = 0 Then
            StrCount = -1
        Else
            Do
                lPos = InStr(lPos + 1, sText, sFind, CompareMethod)
                If lPos > 0 Then lCount = lCount + 1
            Loop While lPos
            StrCount = lCount
        End If
    End Function

    '''<summary>
    '''Löst die Funktion startProcess aus
    '''</summary>
    Private Sub tsi2_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) ' Obsolet
        ' While warten is "true" a click starts nothing, and Timer1 clears the flag.
        If warten = "true" Then
        Else
            Dim tsi As ToolStripItem = e.ClickedItem
            ContextMenuStrip1.Hide()
            For i = 0 To names.Length - 1
                ' Matches by name and stops at the first hit, so among entries with equal names
                ' only the first can be started this way.
                If names(i).ToString = tsi.Text Then

                    argument = arguments(i)
                    Try

                        If startfiles(i).ToString.StartsWith("\") Then
                            ' Start paths beginning "\" lie under the Programme folder, and the
                            ' working directory is the full path minus the file name: with the
                            ' launcher in "E:\USS" and "\Tool\t.exe", the program
                            ' "E:\USS\Programme\Tool\t.exe" runs in "E:\USS\Programme\Tool\".
                            startProcess(Strings.Left(System.IO.Path.GetFullPath(My.Application.Info.DirectoryPath & "\Programme" & startfiles(i).ToString), System.IO.Path.GetFullPath(My.Application.Info.DirectoryPath & "\Programme" & startfiles(i).ToString).Length - (System.IO.Path.GetFileName(My.Application.Info.DirectoryPath & "\Programme" & startfiles(i).ToString).Length)), My.Application.Info.DirectoryPath & "\Programme" & startfiles(i).ToString, False)

                        ElseIf startfiles(i).ToString.StartsWith("http://") Or (startfiles(i).ToString.StartsWith("https://")) Then
                            ' Web addresses go straight to Process.Start, without arguments,
                            ' working directory, hiding or waiting.
                            Process.Start(startfiles(i))
                        Else
                            startProcess(Strings.Left(System.IO.Path.GetFullPath(startfiles(i).ToString), System.IO.Path.GetFullPath(startfiles(i).ToString).Length - (System.IO.Path.GetFileName(startfiles(i).ToString).Length)), startfiles(i).ToString, False)

                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    Exit For
                End If
            Next
            ' The Timer1 wait starts after every click, whether an entry matched or not.
            Timer1.Start()
            warten = "true"
        End If
    End Sub

    '''<summary>
    '''Lädt die Liste für die gewählte Kategorie neu
    '''</summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

        List1.SuspendLayout()

        If allowed = "true" Then
            ' Reloads only when entries exist; an exception while loading shows the details and
            ' ends the application.
            If Not names(0) = "" And names.Length > 0 Then

                Try
                    If einstellungen(3) = "Yes" Then
                        List1.loaditems(ComboBox1.Text, True)
                    Else
                        List1.loaditems(ComboBox1.Text, False)
                    End If
                Catch ex As Exception
                    MessageBox.Show("Die Programme konnten nicht in die Liste aufgenommen werden. Möglicherweise ist die Einstellungs-Datei defekt." & vbNewLine & ex.Message & vbNewLine & vbNewLine & ex.Source & vbNewLine & ex.TargetSite.ToString & vbNewLine & vbNewLine & "Das Programm wird jetzt beendet.", "Schwerwiegender Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                End Try

            End If
        End If
        List1.ResumeLayout()

    End Sub

    '''<summary>
    '''Zeigt oder versteckt das Programm
    '''</summary>
    Private Sub ZeigenVersteckenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZeigenVersteckenToolStripMenuItem.Click
        ' The item's current text tells the state: language(117) means the window is shown, so the
        ' click hides it and switches the text to language(116), and any other text shows it.
        If Me.ZeigenVersteckenToolStripMenuItem.Text = language(117) Then
            Me.ZeigenVersteckenToolStripMenuItem.Text = language(116)
            Me.angezeigt = "false"
            Me.Hide()
            bg.Hide()
            ' TrayNotify "True" also brings up the tray form when hiding.
            If einstellungen(17) = "True" Then
                tray.Show()
                tray.BringToFront()
            End If
        Else
            Me.angezeigt = "true"
            bg.Show()
            Me.Show()
            bg.TopMost = True
            TopMost = True
            Me.ZeigenVersteckenToolStripMenuItem.Text = language(117)
            If einstellungen(4) = "No" Then
                bg.TopMost = False
                TopMost = False
            End If
        End If
    End Sub

    '''<summary>
    '''Öffnet das Fenster zum Hinzufügen eines Programms
    '''</summary>
    Private Sub ProgrammZurListeHinzufügenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProgrammZurListeHinzufügenToolStripMenuItem.Click
        ' add receives the current arrays, and with ending "false" a later close of this form
        ' skips the exit actions and the position save.
        ending = "false"

        add.names = names
        add.category = category
        add.startfiles = startfiles
        add.arguments = arguments

        add.Show()
    End Sub

    '''<summary>
    '''Öffnet das Optionsmenü 
    '''</summary>
    Private Sub VistaButton5_Click(sender As Object, e As EventArgs) Handles VistaButton5.Click
        ' ending must be "false" before Me.Close so FormClosing does not run the exit actions;
        ' optionen receives the arrays and settings, then bg and this form are closed and optionen
        ' is the window left open.
        ending = "false"

        optionen.names = names
        optionen.descriptions = descriptions
        optionen.startfiles = startfiles
        optionen.category = category
        optionen.arguments = arguments
        optionen.einstellungen = einstellungen
        optionen.ordner = ordner2
        optionen.skin = skin
        optionen.abstand = abstand
        optionen.symbols = symbols
        optionen.Show()
        bg.Close()
        Me.Close()
    End Sub

    '''<summary>
    '''Zeigt des Programm nach doppeltem Kick auf den NotifyIcon Tray an
    '''</summary>
    Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        ' A double click shows the windows only when TrayClick is "No"; with "Yes" the single left
        ' click in NotifyIcon1_MouseClick does it.
        If einstellungen(9) = "No" Then
            bg.Show()
            Me.Show()
            angezeigt = "true"
            bg.TopMost = True
            TopMost = True
            ZeigenVersteckenToolStripMenuItem.Text = language(117)
            If einstellungen(4) = "No" Then
                bg.TopMost = False
                TopMost = False
            End If
        End If
    End Sub

    '''<summary>
    '''Öffnet die Optionen nach Rechtsklick
    '''</summary>
    Private Sub OptionenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OptionenToolStripMenuItem.Click
        ending = "false"
        optionen.names = names
        optionen.descriptions = descriptions
        optionen.startfiles = startfiles
        optionen.category = category
        optionen.arguments = arguments
        optionen.einstellungen = einstellungen
        optionen.ordner = ordner2
        optionen.skin = skin
        optionen.abstand = abstand
        optionen.symbols = symbols

        optionen.Show()
        Me.Close()
        bg.Close()

    End Sub

    '''<summary>
    '''Beendet das Programm
    '''</summary>
    Private Sub ProgrammBeendneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProgrammBeendneToolStripMenuItem.Click
        ' ending is left as it is, so while it holds "true" FormClosing runs the exit actions and
        ' saves the position before Application.Exit.
        optionen.Close()
        bg.Close()
        Me.Close()
        Application.Exit()
    End Sub

    '''<summary>
    '''Versteckt das Programm 
    '''</summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs)
        angezeigt = "false"
        Me.Hide()
        bg.Hide()
        NotifyIcon1.ShowBalloonTip(5000)
    End Sub

    '''<summary>
    '''Aktiviert oder deaktiviert die Sortierfunktion bei null Positionen und An- bzw. Ausschalten des Programms 
    '''</summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' Sorting needs at least one entry, and the eject item needs uss_data\EjectUSB.exe to
        ' exist; both are checked each time the menu opens.
        If names(0) = "" Then
            SortierenToolStripMenuItem.Enabled = False
        Else
            SortierenToolStripMenuItem.Enabled = True
        End If
        If Me.angezeigt = "true" Then
            Me.ZeigenVersteckenToolStripMenuItem.Text = language(117)
        Else
            Me.ZeigenVersteckenToolStripMenuItem.Text = language(116)
        End If

        If Not My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\uss_data\EjectUSB.exe") Then
            BeendenUndUSBStickEntfernenToolStripMenuItem.Enabled = False
        Else
            BeendenUndUSBStickEntfernenToolStripMenuItem.Enabled = True
        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        warten = "false"
        Timer1.Stop()
    End Sub

    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Applies AlwaysOnTop to both windows once they exist; only "Yes" keeps them on top.
        If einstellungen(4) = "Yes" Then
            bg.TopMost = True
            TopMost = True
        Else
            bg.TopMost = False
            TopMost = False
        End If

        Winkel = 0
        Timer2.Start()

        List1.AllowDrop = True
        AllowDrop = True


        ' StartHidden "Yes" hides both windows right after the first show, and the hotkey, the
        ' tray icon or the menu bring them back.
        If einstellungen(11) = "Yes" Then
            Me.Hide()
            bg.Hide()
        Else
            bg.BringToFront()
            Me.BringToFront()
        End If

        'Hotkeys
        RegisterHotKey(Me.Handle, 9, MOD_ALT, VK_Z) 'ALT + Z

        'Einfügen von Aktionen
        If opening.opened = "false" Then
        Else
            ' Runs start actions, those whose action3 is language(153), only when opening.opened
            ' is not "false". An action whose path does not exist after %DRIVE% is replaced is
            ' skipped; ask-first "Yes" opens the aktion dialog modally with name, path and
            ' parameters, otherwise the program starts directly with nowait True, so no hiding or
            ' waiting.
            For i = 0 To action.Length - 1
                If action3(i) = language(153) Then
                    If My.Computer.FileSystem.FileExists(action2(i).Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2))) Then
                        If action1(i) = "Yes" Then
                            aktion.aktionsname = action(i)
                            aktion.path = action2(i)
                            aktion.parameter = action4(i)
                            aktion.ShowDialog()
                        Else
                            argument = action4(i)
                            Try

                                ' The working directory is the full path minus the file name:
                                ' "%DRIVE%\Tools\a.exe" becomes "E:\Tools\a.exe" and runs in
                                ' "E:\Tools\".
                                startProcess(Strings.Left(Path.GetFullPath(action2(i).Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2))), Path.GetFullPath(action2(i).Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2))).Length - (Path.GetFileName(action2(i).Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2))).Length)), action2(i).Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2)).ToString, True)

                            Catch ex As Exception
                                MessageBox.Show(ex.Message)
                            End Try
                        End If
                    End If
                End If
            Next
        End If
        ' The list gets the focus so that ProcessCmdKey routes the arrow keys to the tile
        ' selection.
        List1.Focus()
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Timer2.Stop()
    End Sub

    ''' <summary>
    ''' Each dropped file opens add prefilled with its path and with product name and comments from
    ''' its version info; without a product name the last path segment is used, such as "x.exe" for
    ''' "D:\Tools\x.exe".
    ''' </summary>
    Private Sub List1_DragDrop(sender As Object, e As DragEventArgs) Handles List1.DragDrop
        Dim files() As String
        Try
            If (e.Data.GetDataPresent("FileDrop")) Then
                files = CType(e.Data.GetData("FileDrop", True), String())

                Dim filename1 As String
                For Each filename1 In files

                    If Not filename1.StartsWith(Strings.Left(My.Application.Info.DirectoryPath, 2)) Then
                        Dim FV As System.Diagnostics.FileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(filename1)
                        add.TextBox3.Text = filename1
                        add.TextBox1.Text = FV.ProductName
                        If FV.ProductName = "" Then
                            Dim teile As Array = filename1.Split("\"c)
                            add.TextBox1.Text = teile(teile.Length - 1)
                        End If
                        add.TextBox2.Text = FV.Comments
                        add.names = names
                        add.category = category
                        add.startfiles = startfiles
                        add.arguments = arguments
                        ending = "false"
                        add.Show()
                    Else
                        Dim FV As System.Diagnostics.FileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(filename1)
                        add.TextBox1.Text = FV.ProductName
                        add.TextBox2.Text = FV.Comments
                        If FV.ProductName = "" Then
                            Dim teile As Array = filename1.Split("\"c)
                            add.TextBox1.Text = teile(teile.Length - 1)
                        End If
                        ' A file on the launcher's own drive has that drive replaced by %DRIVE%,
                        ' so "E:\Tools\x.exe" is stored as "%DRIVE%\Tools\x.exe" and still
                        ' resolves after the drive letter changes.
                        filename1 = filename1.Replace(Strings.Left(My.Application.Info.DirectoryPath, 2), "%DRIVE%")
                        add.TextBox3.Text = filename1
                        add.names = names
                        add.category = category
                        add.startfiles = startfiles
                        add.arguments = arguments
                        ending = "false"
                        add.Show()
                    End If
                Next

            End If
        Catch ex As Exception
            ' Any exception inside the loop ends it and shows language(198).
            MessageBox.Show(language(198), language(135), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub List1_DragEnter(sender As Object, e As DragEventArgs) Handles List1.DragEnter
        ' The effect ends as Copy whatever the data, so every drag is accepted here and DragDrop
        ' checks for FileDrop itself.
        If (e.Data.GetDataPresent(DataFormats.Text)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub ComboBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ComboBox1.KeyPress
        If e.KeyChar = "Up" Then ' Some code execute when up button ispressed, like.
            If ComboBox1.SelectedIndex > 0 Then
                ComboBox1.SelectedIndex = ComboBox1.SelectedIndex - 1
            End If
        ElseIf e.KeyChar = "Down" Then
            If ComboBox1.SelectedIndex < ComboBox1.Items.Count - 1 Then
                ComboBox1.SelectedIndex = ComboBox1.SelectedIndex + 1
            End If
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Timer4 drives auto-hide: leaving the form or its area starts it when AutoHide is neither ""
    ''' nor "0", entering the form, its area or the category box stops it, and its tick hides both
    ''' windows.
    ''' </summary>
    Private Sub Form1_Enter(sender As Object, e As EventArgs) Handles MyBase.Enter
        Timer4.Stop()
    End Sub

    Private Sub schaltflächen_click(sender As Object, e As EventArgs)
        Dim l As Integer
        Dim btnindex As Integer
        Dim btn As VistaButton
        Dim teile
        ' The clicked button is found by reference among schaltflächen, and its index points into
        ' ziele.
        btn = CType(sender, VistaButton)
        btnindex = -1

        For l = LBound(schaltflächen) To UBound(schaltflächen)
            If schaltflächen(l) Is btn Then
                btnindex = l
                Exit For
            End If
        Next l

        If btnindex > -1 Then

            Try

                ' A target of the form "Category:Name" selects that category; the split at ":"
                ' takes only the part up to the next colon, so "Category:Games" selects Games.
                If ziele(btnindex).StartsWith("Category:") Then
                    teile = ziele(btnindex).Split(":"c)
                    ComboBox1.SelectedItem = teile(1)
                ElseIf ziele(btnindex).StartsWith("\") Then


                    ' Targets starting with "\" get the launcher's drive in front, so "\Docs"
                    ' becomes "E:\Docs"; a missing folder is created before it is opened, here and
                    ' for absolute targets alike.
                    If Not My.Computer.FileSystem.DirectoryExists(Strings.Left(My.Application.Info.DirectoryPath, 2) & ziele(btnindex)) Then
                        My.Computer.FileSystem.CreateDirectory(Strings.Left(My.Application.Info.DirectoryPath, 2) & ziele(btnindex))
                    End If

                    ' FileManager "Windows-Explorer" opens SExplorer, "Total Commander" opens
                    ' STotalCommander, and any other value opens SSpeedCommander.
                    If einstellungen(12) = "Windows-Explorer" Then
                        SExplorer(Strings.Left(My.Application.Info.DirectoryPath, 2) & ziele(btnindex))
                    ElseIf einstellungen(12) = "Total Commander" Then
                        STotalCommander(Strings.Left(My.Application.Info.DirectoryPath, 2) & ziele(btnindex))
                    Else
                        SSpeedCommander(Strings.Left(My.Application.Info.DirectoryPath, 2) & ziele(btnindex))
                    End If
                Else
                    If Not My.Computer.FileSystem.DirectoryExists(ziele(btnindex)) Then
                        My.Computer.FileSystem.CreateDirectory(ziele(btnindex))
                    End If


                    If einstellungen(12) = "Windows-Explorer" Then
                        SExplorer(ziele(btnindex))
                    ElseIf einstellungen(12) = "Total Commander" Then
                        STotalCommander(ziele(btnindex))
                    Else
                        SSpeedCommander(ziele(btnindex))
                    End If
                End If


            Catch ex As Exception
                MessageBox.Show(ex.Message, language(135), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub ProgrammBeendenUndUSBStickFreigebenToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Opens the Windows hardware removal dialog through rundll32 and exits without waiting for
        ' it.
        System.Diagnostics.Process.Start("rundll32", "shell32.dll,Control_RunDLL hotplug.dll")
        Application.Exit()

    End Sub

    Private Sub NachAlphabetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NachAlphabetToolStripMenuItem.Click
        Dim ImageList As ImageList = New ImageList
        ' x keeps the names in their old order so the icons can be moved to match after the sort.
        Dim x(0) As String
        For i = 0 To names.Length - 1
            ReDim Preserve x(i)
            x(i) = names(i)
        Next
        ' A zero-size hidden ListView serves only as a sorter that moves all six columns of an
        ' entry together. After sorting, the arrays are rewritten in place, so every form holding
        ' these same arrays sees the new order.
        Dim lvSort As ListView = New ListView
        ImageList.ColorDepth = ColorDepth.Depth32Bit
        ImageList.ImageSize = New Size(32, 32)
        ImageList.TransparentColor = Color.Transparent

        lvSort.Height = 0
        lvSort.Width = 0
        Me.Controls.Add(lvSort)

        lvSort.Columns.Add("Name")
        lvSort.Columns.Add("Beschreibung")
        lvSort.Columns.Add("Kategorie")
        lvSort.Columns.Add("Start")
        lvSort.Columns.Add("Parameter")
        lvSort.Columns.Add("Symbol")


        For j = 0 To names.Length - 1

            Dim lvitem As ListViewItem = lvSort.Items.Add(names(j))
            lvitem.SubItems.Add(descriptions(j))
            lvitem.SubItems.Add(category(j))
            lvitem.SubItems.Add(startfiles(j))
            lvitem.SubItems.Add(arguments(j))
            lvitem.SubItems.Add(symbols(j))


        Next

        lvwColumnSorter.SortColumn = 0
        lvwColumnSorter.Order = SortOrder.Ascending

        lvSort.ListViewItemSorter = Me.lvwColumnSorter

        lvSort.Sort()

        For i = 0 To names.Length - 1

            names(i) = lvSort.Items(i).SubItems(0).Text
            descriptions(i) = lvSort.Items(i).SubItems(1).Text
            category(i) = lvSort.Items(i).SubItems(2).Text
            startfiles(i) = lvSort.Items(i).SubItems(3).Text
            arguments(i) = lvSort.Items(i).SubItems(4).Text
            symbols(i) = lvSort.Items(i).SubItems(5).Text

        Next

        ' Icons follow their entries by name: for each new position j, the image at every old
        ' index k with the same name is appended. Old order B, A gives x = {B, A}; the sorted
        ' names {A, B} append image 1, then image 0.
        For j = 0 To names.Length - 1
            For k = 0 To x.Length - 1

                If x(k) = names(j) Then
                    ImageList.Images.Add(ImageList1.Images(k))
                End If
            Next
        Next

        ' ImageList1 is refilled in the new order, so image i belongs to entry i again before
        ' List1 reloads.
        ImageList1.Images.Clear()

        For l = 0 To ImageList.Images.Count - 1
            ImageList1.Images.Add(ImageList.Images(l))
        Next

        List1.names = names
        List1.descriptions = descriptions
        List1.category = category
        List1.arguments = arguments
        List1.startfiles = startfiles
        List1.ImageList1 = ImageList1

        If einstellungen(3) = "Yes" Then
            List1.loaditems(ComboBox1.Text, True)
        Else
            List1.loaditems(ComboBox1.Text, False)
        End If
        ' The helper ListView and ImageList are removed and disposed after every sort.
        lvSort.Visible = False
        Me.Controls.Remove(lvSort)
        lvSort.Dispose() : ImageList.Dispose()

    End Sub

    ''' <summary>
    ''' Same steps as the alphabetical sort, keyed on column 2, Kategorie, of the six columns added
    ''' below.
    ''' </summary>
    Private Sub NachKategorieToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NachKategorieToolStripMenuItem.Click
        Dim ImageList As ImageList = New ImageList
        Dim x(0) As String
        For i = 0 To names.Length - 1
            ReDim Preserve x(i)
            x(i) = names(i)
        Next
        Dim lvSort As ListView = New ListView
        ImageList.ColorDepth = ColorDepth.Depth32Bit
        ImageList.ImageSize = New Size(32, 32)
        ImageList.TransparentColor = Color.Transparent

        lvSort.Height = 0
        lvSort.Width = 0
        Me.Controls.Add(lvSort)

        lvSort.Columns.Add("Name")
        lvSort.Columns.Add("Beschreibung")
        lvSort.Columns.Add("Kategorie")
        lvSort.Columns.Add("Start")
        lvSort.Columns.Add("Parameter")
        lvSort.Columns.Add("Symbol")


        For j = 0 To names.Length - 1

            Dim lvitem As ListViewItem = lvSort.Items.Add(names(j))
            lvitem.SubItems.Add(descriptions(j))
            lvitem.SubItems.Add(category(j))
            lvitem.SubItems.Add(startfiles(j))
            lvitem.SubItems.Add(arguments(j))
            lvitem.SubItems.Add(symbols(j))


        Next

        lvwColumnSorter.SortColumn = 2
        lvwColumnSorter.Order = SortOrder.Ascending

        lvSort.ListViewItemSorter = Me.lvwColumnSorter

        lvSort.Sort()

        For i = 0 To names.Length - 1

            names(i) = lvSort.Items(i).SubItems(0).Text
            descriptions(i) = lvSort.Items(i).SubItems(1).Text
            category(i) = lvSort.Items(i).SubItems(2).Text
            startfiles(i) = lvSort.Items(i).SubItems(3).Text
            arguments(i) = lvSort.Items(i).SubItems(4).Text
            symbols(i) = lvSort.Items(i).SubItems(5).Text

        Next

        For j = 0 To names.Length - 1
            For k = 0 To x.Length - 1

                If x(k) = names(j) Then
                    ImageList.Images.Add(ImageList1.Images(k))
                End If
            Next
        Next

        ImageList1.Images.Clear()

        For l = 0 To ImageList.Images.Count - 1
            ImageList1.Images.Add(ImageList.Images(l))
        Next

        List1.names = names
        List1.descriptions = descriptions
        List1.category = category
        List1.arguments = arguments
        List1.startfiles = startfiles
        List1.ImageList1 = ImageList1

        If einstellungen(3) = "Yes" Then
            List1.loaditems(ComboBox1.Text, True)
        Else
            List1.loaditems(ComboBox1.Text, False)
        End If

        lvSort.Visible = False
        Me.Controls.Remove(lvSort)
        lvSort.Dispose() : ImageList.Dispose()
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Only a real quit, with ending not "false", hides the window, removes the tray icon, runs
        ' the exit actions (action3 language(154)) the same way Shown runs start actions, and
        ' saves position and screen size. The hotkey is released on every close.
        If ending <> "false" Then
            Me.Hide()
            NotifyIcon1.Visible = False

            For i = 0 To action.Length - 1
                If action3(i) = language(154) Then
                    If My.Computer.FileSystem.FileExists(action2(i).Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2))) Then
                        If action1(i) = "Yes" Then
                            aktion.aktionsname = action(i)
                            aktion.path = action2(i)
                            aktion.parameter = action4(i)
                            aktion.ShowDialog()
                        Else
                            argument = action4(i)
                            Try

                                startProcess(Strings.Left(Path.GetFullPath(action2(i).Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2))), Path.GetFullPath(action2(i).Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2))).Length - (Path.GetFileName(action2(i).Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2))).Length)), action2(i).Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2)).ToString, True)

                            Catch ex As Exception
                                MessageBox.Show(ex.Message)
                            End Try
                        End If
                    End If
                End If
            Next
            ' Written as "X;Y" and checked next time in Load against the screen string written
            ' just after.
            INIAccess.INIWrite(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Einstellungen", "LastWindowPosition", Me.Location.X & ";" & Me.Location.Y)
            INIAccess.INIWrite(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Einstellungen", "LastScreenResolution", BildschirmBreite() & ";" & My.Computer.Screen.Bounds.Height)
        End If
        UnregisterHotKey(Me.Handle, 9)
    End Sub

    Private Sub AktionenToolStripMenuItem_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles AktionenToolStripMenuItem.DropDownItemClicked
        Dim tsi As ToolStripItem = e.ClickedItem
        ContextMenuStrip1.Hide()
        ' Starts from 1 since action index 0 is unused; the first action whose name equals the
        ' item's text runs with nowait False, so HideOnClick and WaitForExit apply as they do for
        ' entries.
        For i = 1 To action.Length - 1
            If action(i).ToString = tsi.Text Then
                ' %DRIVE% is already replaced here, so startProcess's own replacement finds
                ' nothing left to change.
                If action4(i).Contains("%DRIVE%") Then
                    argument = action4(i).Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2))
                Else
                    argument = action4(i)
                End If

                Dim dpath As String
                If action2(i).Contains("%DRIVE%") Then
                    dpath = action2(i).Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2))
                Else
                    dpath = action2(i)
                End If
                startProcess(Strings.Left(Path.GetFullPath(dpath.ToString), Path.GetFullPath(dpath.ToString).Length - (Path.GetFileName(dpath.ToString).Length)), dpath.ToString, False)
                Exit For
            End If
        Next
    End Sub

    Private Sub NotifyIcon1_MouseClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseClick

        If e.Button = MouseButtons.Left Then
            ' A single left click shows the windows only when TrayClick is "Yes".
            If einstellungen(9) = "Yes" Then
                bg.Show()
                Me.Show()
                angezeigt = "true"
                bg.TopMost = True
                TopMost = True
                ZeigenVersteckenToolStripMenuItem.Text = language(117)
                If einstellungen(4) = "No" Then
                    bg.TopMost = False
                    TopMost = False
                End If
            End If
        End If
    End Sub

    '''<summary>
    '''Verstecken des Programms nach Timer
    '''</summary> 
    Private Sub Timer4_Tick(sender As Object, e As EventArgs) Handles Timer4.Tick
        Me.Hide()
        bg.Hide()
        angezeigt = "false"
        Timer4.Stop()
    End Sub

    Private Sub Form1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' btnselected is the index into List1.btnArray of the bordered tile; Up stops at 0 and
        ' Down at names.Length - 1, and the old tile is redrawn before the new one gets its
        ' border.
        If e.KeyCode = Keys.Up Then
            If List1.btnselected > 0 Then
                If List1.btnArray(List1.btnselected) IsNot Nothing Then List1.btnArray(List1.btnselected).Refresh()
                List1.btnselected = List1.btnselected - 1
                List1.PaintBorder(List1.btnArray(List1.btnselected))
            End If


        ElseIf e.KeyCode = Keys.Down And List1.btnselected < names.Length - 1 Then

            ' -1 (set when the mouse enters the list) is no tile; Down then selects the first.
            If List1.btnselected > -1 AndAlso List1.btnArray(List1.btnselected) IsNot Nothing Then List1.btnArray(List1.btnselected).Refresh()
            List1.btnselected = List1.btnselected + 1
            List1.PaintBorder(List1.btnArray(List1.btnselected))

        Else
            e.Handled = True
        End If
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        ' Up and Down on a tile are dialog keys: they would only move the focus to the next tile
        ' and raise no KeyDown. Every parent of the focused control sees them here first, so
        ' while the list holds the focus they go to the key handler above.
        If List1.ContainsFocus And ((keyData And Keys.KeyCode) = Keys.Up Or (keyData And Keys.KeyCode) = Keys.Down) Then
            Form1_KeyDown(Me, New KeyEventArgs(keyData))
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub BeendenUndUSBStickEntfernenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BeendenUndUSBStickEntfernenToolStripMenuItem.Click
        ' The message comes first; then EjectUSB.exe runs with "/eject /force /nomsg" without
        ' waiting, and any start failure is ignored. bg and this form close afterwards with ending
        ' unchanged, so while it holds "true" FormClosing still runs the exit actions and saves
        ' the position.
        Dim proc As New Process()
        MessageBox.Show(language(199), "USB-Stick-Starter", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Try
            proc.StartInfo.FileName = My.Application.Info.DirectoryPath & "\uss_data\EjectUSB.exe"
            proc.StartInfo.Arguments = "/eject /force /nomsg"
            proc.Start()
        Catch ex As Exception

        End Try

        bg.Close()
        Me.Close()
    End Sub

    Private Sub Form1_Leave(sender As Object, e As EventArgs) Handles MyBase.Leave
        If Me.einstellungen(10) = "" Or Me.einstellungen(10) = "0" Then
        Else
            Timer4.Start()
        End If
    End Sub

    Private Sub ComboBox1_Enter(sender As Object, e As EventArgs) Handles ComboBox1.Enter
        Timer4.Stop()
    End Sub

    Private Sub Form1_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter
        Timer4.Stop()
    End Sub

    Private Sub Form1_MouseLeave(sender As Object, e As EventArgs) Handles MyBase.MouseLeave

        If Me.einstellungen(10) = "" Or Me.einstellungen(10) = "0" Then
        Else
            Timer4.Start()
        End If
    End Sub

    Private Sub List1_MouseEnter(sender As Object, e As EventArgs) Handles List1.MouseEnter
        List1.btnselected = -1
    End Sub

    Private Sub ComboBox1_Leave(sender As Object, e As EventArgs) Handles ComboBox1.Leave
        ' The focus goes back to the list, so ProcessCmdKey keeps routing the arrow keys to the
        ' tile selection.
        List1.Focus()
    End Sub

    Private Sub Form1_Click(sender As Object, e As EventArgs) Handles Me.Click
        List1.Focus()
    End Sub

    Private Sub ÜberToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÜberToolStripMenuItem.Click
        about.Show()
    End Sub

    Private Sub DateiWählenToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ending = "false"
        add.names = names
        add.category = category
        add.startfiles = startfiles
        add.arguments = arguments
        add.Show()
    End Sub

    Private Sub VistaButton4_Click(sender As Object, e As EventArgs) Handles VistaButton4.Click
        ending = "false"
        add.names = names
        add.category = category
        add.startfiles = startfiles
        add.arguments = arguments
        add.Show()
    End Sub

    ''' <summary>
    ''' The fields are in the order SHGetFileInfo fills them; SizeConst 260 and 80 fix the length of
    ''' the inline text buffers, and GetDefaultIcon reads only hIcon.
    ''' </summary>
    Private Structure SHFILEINFO
        Public hIcon As IntPtr
        Public iIcon As Integer
        Public dwAttributes As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> _
        Public szDisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> _
        Public szTypeName As String
    End Structure

    Public Enum eActionState As Integer
        DoNothing = 0
        DoActivate = 1
        DoClose = 2
        DoKill = 3
    End Enum
End Class
