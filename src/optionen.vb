''' <summary>
''' Options window. Form1 hands over its entries, settings and folder buttons before Show and
''' closes; Speichern writes settings.ini and buttons.uss, and every way of closing shows a new
''' Form1, which reads both files again.
''' </summary>
Public Class optionen
    Friend names(0) As String
    Friend descriptions(0) As String
    Friend startfiles(0) As String
    Friend category(0) As String
    Friend arguments(0) As String
    Friend symbols(0) As String
    Friend einstellungen(17) As String
    Friend ordner(0) As String
    Friend skin
    Friend abstand(2) As Single
    ''' <summary>
    ''' Parallel like Form1's: name, "Yes" to ask first, path, language(153) or language(154),
    ''' arguments. Index 0 stays empty.
    ''' </summary>
    Friend action(0) As String
    Friend action1(0) As String
    Friend action2(0) As String
    Friend action3(0) As String
    Friend action4(0) As String
    ''' <summary>
    ''' The timing whose actions ListBox2 shows.
    ''' </summary>
    Friend change As String
    Dim ini As String = My.Application.Info.DirectoryPath & "\uss_data\settings.ini"
    Dim sortierung() As String = {"None", "Name", "Category"}

    Private Sub optionen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = language(4) & " - USB-Stick-Starter"
        TabPage1.Text = language(5) : TabPage2.Text = language(6) : TabPage3.Text = language(7) : TabPage4.Text = language(8) : TabPage5.Text = language(9) : TabPage6.Text = language(10)
        Label1.Text = language(24) & ":" : Label2.Text = language(60) & ":" : Label3.Text = language(30) & ":" : Label4.Text = language(55) & ":"
        BtnExplorer.Text = language(26) : BtnSkinDL.Text = language(27) : BtnKategorie.Text = language(69) : BtnProgramm.Text = language(1) : BtnProgrammePrüfen.Text = language(28)
        BtnAktion.Text = language(29) : BtnSymbol.Text = language(31) : BtnSpeichern.Text = language(32) : BtnAbbrechen.Text = language(36)
        ' Each settings box carries "index;value when checked;value when not;language index" in
        ' its Tag.
        For Each c As CheckBox In TabPage1.Controls.OfType(Of CheckBox)()
            Dim t() As String = CStr(c.Tag).Split(";"c)
            c.Text = language(t(3)).Replace("%p", language(3))
            c.Checked = einstellungen(t(0)) = t(1)
        Next
        ' AutoHide is on for any value but empty and "0".
        CheckBox10.Checked = einstellungen(10) <> "" And einstellungen(10) <> "0"
        ComboBox1.Items.AddRange(New Object() {language(25), language(60), language(46)})
        ComboBox1.SelectedIndex = Array.IndexOf(sortierung, einstellungen(7))

        skinsLaden()
        LBSkins.SelectedItem = skin

        ' [Kategorien] holds one name a line without "=", up to the next section. addkategorie,
        ' opened from add, may have filled the list of a window not shown yet.
        LBKategorien.Items.Clear()
        Dim zeilen() As String = IO.File.ReadAllLines(ini)
        For i As Integer = Array.IndexOf(zeilen, "[Kategorien]") + 1 To zeilen.Length - 1
            If zeilen(i).StartsWith("[") Then Exit For
            LBKategorien.Items.Add(zeilen(i))
        Next

        For Each n As String In names
            If n <> "" Then LBProgramme.Items.Add(n)
        Next
        BtnProgrammePrüfen.Enabled = LBProgramme.Items.Count > 0

        Dim a As Integer = 1
        Do While INIAccess.INIRead(ini, "Aktion " & a, "Name") <> ""
            ReDim Preserve action(a) : ReDim Preserve action1(a) : ReDim Preserve action2(a) : ReDim Preserve action3(a) : ReDim Preserve action4(a)
            action(a) = INIAccess.INIRead(ini, "Aktion " & a, "Name")
            action1(a) = INIAccess.INIRead(ini, "Aktion " & a, "Nachfragen")
            action2(a) = INIAccess.INIRead(ini, "Aktion " & a, "Pfad")
            If INIAccess.INIRead(ini, "Aktion " & a, "Zeitpunkt") = "Exit" Then action3(a) = language(154) Else action3(a) = language(153)
            action4(a) = INIAccess.INIRead(ini, "Aktion " & a, "Parameter")
            a += 1
        Loop
        ' The switch below turns this into the start actions.
        change = language(154)
        PictureBox1_Click(Nothing, Nothing)

        For Each o As String In ordner
            If o <> "" Then ListBox3.Items.Add(o.Split(";"c)(0))
        Next
    End Sub

    ''' <summary>
    ''' Draws the name of the other timing on the switch picture, as SkinDL.SetPB does.
    ''' </summary>
    Friend Sub SetActionPB(ByVal [Text] As String)
        Dim font1 As New Font("Arial", 12)
        Dim brush1 As New System.Drawing.SolidBrush(Color.White)
        Dim bm As Image
        bm = My.Resources.actionBG
        Dim g As Graphics = Graphics.FromImage(bm)
        g.DrawString([Text], font1, brush1, 6, 27)
        PictureBox1.BackgroundImage = bm
        g.Dispose()
    End Sub

    ''' <summary>
    ''' Switches ListBox2 between the start and the exit actions.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If change = language(153) Then
            change = language(154) : SetActionPB(language(153))
        Else
            change = language(153) : SetActionPB(language(154))
        End If
        ListBox2.Items.Clear()
        For i As Integer = 0 To action.Length - 1
            If action3(i) = change Then ListBox2.Items.Add(action(i))
        Next
    End Sub

    Private Sub ListBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox3.SelectedIndexChanged
        ' The parts are taken first, since each box change writes the line back.
        Dim teile() As String = ordner(ListBox3.SelectedIndex).Split(";"c)
        TextBox14.Text = teile(0) : TextBox15.Text = teile(1) : TextBox16.Text = teile(teile.Length - 1)
    End Sub

    Private Sub TextBox14_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox14.TextChanged, TextBox15.TextChanged, TextBox16.TextChanged
        If ListBox3.SelectedIndex > -1 Then ordner(ListBox3.SelectedIndex) = TextBox14.Text & ";" & TextBox15.Text & ";;;;;" & TextBox16.Text
    End Sub

    Private Sub BtnProgrammePrüfen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnProgrammePrüfen.Click
        Dim fehlt As String = ""
        For i As Integer = 0 To names.Length - 1
            If names(i) <> "" Then
                ' Resolved as the list starts them: "\..." lies under Programme beside the
                ' launcher; links are not checked.
                Dim datei As String = startfiles(i).Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2))
                If datei.StartsWith("\") Then datei = My.Application.Info.DirectoryPath & "\Programme" & datei
                If Not datei.StartsWith("http://") And Not datei.StartsWith("https://") And Not My.Computer.FileSystem.FileExists(datei) Then fehlt &= vbNewLine & names(i)
            End If
        Next
        If fehlt = "" Then
            MessageBox.Show(language(34), language(28), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(language(33) & fehlt, language(28), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ' The dialogs below enable this window again when they close.
    Private Sub BtnProgramm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnProgramm.Click
        Me.Enabled = False
        add2.Show()
    End Sub

    Private Sub BtnAktion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAktion.Click
        Me.Enabled = False
        addaction.ComboBox1.Items.AddRange(New Object() {language(153), language(154)})
        addaction.Show()
    End Sub

    Private Sub BtnSymbol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSymbol.Click
        Me.Enabled = False
        symbole.Show()
    End Sub

    Private Sub BtnExplorer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExplorer.Click
        explorer.CBexplorer.SelectedItem = einstellungen(12)
        explorer.TextBox2.Text = einstellungen(13)
        explorer.CheckBox1.Checked = einstellungen(14) = "Yes"
        Me.Enabled = False
        explorer.Show()
    End Sub

    Private Sub BtnSkinDL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSkinDL.Click
        ' SkinDL's own refresh (its arrow picture) fetches SkinList.uss; without a list there is
        ' nothing to offer. Its Load reads the list again, so the refresh's rows are dropped.
        InvokeOnClick(SkinDL.PictureBox2, EventArgs.Empty)
        If Not My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\uss_data\SkinList.uss") Then Exit Sub
        SkinDL.ListBox1.Items.Clear()
        ' SkinDL adds a downloaded skin from its download callback, where Mono's My.Forms hands out
        ' another optionen; so the folders are read again when it closes.
        AddHandler SkinDL.FormClosed, AddressOf skinsLaden
        Me.Enabled = False
        SkinDL.Show()
    End Sub

    ''' <summary>
    ''' Adds the skin folders not listed yet.
    ''' </summary>
    Private Sub skinsLaden()
        For Each d As String In My.Computer.FileSystem.GetDirectories(My.Application.Info.DirectoryPath & "\uss_data\Skins")
            If Not LBSkins.Items.Contains(IO.Path.GetFileName(d)) Then LBSkins.Items.Add(IO.Path.GetFileName(d))
        Next
    End Sub

    ''' <summary>
    ''' addkategorie writes the new name to settings.ini itself and does not enable this window
    ''' again, so this one stays enabled.
    ''' </summary>
    Private Sub BtnKategorie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKategorie.Click
        addkategorie.Label1.Text = language(144)
        addkategorie.Button1.Text = language(35)
        addkategorie.Button2.Text = language(36)
        addkategorie.Text = language(69) & " - USB-Stick-Starter"
        addkategorie.Show()
    End Sub

    ''' <summary>
    ''' Removes the numbered sections [name 1], [name 2], ... up to the first one without a Name.
    ''' </summary>
    Private Sub abschnitteLöschen(ByVal name As String)
        Dim n As Integer = 1
        Do While INIAccess.INIRead(ini, name & " " & n, "Name") <> ""
            INIAccess.INIDelete(ini, name & " " & n)
            n += 1
        Loop
    End Sub

    Private Sub BtnSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSpeichern.Click
        For Each c As CheckBox In TabPage1.Controls.OfType(Of CheckBox)()
            Dim t() As String = CStr(c.Tag).Split(";"c)
            If c.Checked Then einstellungen(t(0)) = t(1) Else einstellungen(t(0)) = t(2)
        Next
        If ComboBox1.SelectedIndex > -1 Then einstellungen(7) = sortierung(ComboBox1.SelectedIndex)
        For i As Integer = 0 To 17
            If Form1.schlüssel(i) <> "" Then INIAccess.INIWrite(ini, "Einstellungen", Form1.schlüssel(i), einstellungen(i))
        Next
        If LBSkins.SelectedIndex > -1 Then INIAccess.INIWrite(ini, "Einstellungen", "Skin", LBSkins.SelectedItem)

        ' INIAccess knows only key=value lines, so [Kategorien] is written anew at the end.
        INIAccess.INIDelete(ini, "Kategorien")
        Using writer As New IO.StreamWriter(ini, True)
            writer.WriteLine("[Kategorien]")
            For Each k As String In LBKategorien.Items
                writer.WriteLine(k)
            Next
        End Using

        abschnitteLöschen("Programm")
        Dim n As Integer = 0
        For i As Integer = 0 To names.Length - 1
            If names(i) <> "" Then
                n += 1
                INIAccess.INIWrite(ini, "Programm " & n, "Name", names(i))
                INIAccess.INIWrite(ini, "Programm " & n, "Beschreibung", descriptions(i))
                INIAccess.INIWrite(ini, "Programm " & n, "Kategorie", category(i))
                INIAccess.INIWrite(ini, "Programm " & n, "Start", startfiles(i))
                INIAccess.INIWrite(ini, "Programm " & n, "Parameter", arguments(i))
                INIAccess.INIWrite(ini, "Programm " & n, "Symbol", symbols(i))
            End If
        Next

        abschnitteLöschen("Aktion")
        n = 0
        For i As Integer = 0 To action.Length - 1
            If action(i) <> "" Then
                n += 1
                INIAccess.INIWrite(ini, "Aktion " & n, "Name", action(i))
                INIAccess.INIWrite(ini, "Aktion " & n, "Nachfragen", action1(i))
                INIAccess.INIWrite(ini, "Aktion " & n, "Pfad", action2(i))
                If action3(i) = language(153) Then INIAccess.INIWrite(ini, "Aktion " & n, "Zeitpunkt", "Start") Else INIAccess.INIWrite(ini, "Aktion " & n, "Zeitpunkt", "Exit")
                INIAccess.INIWrite(ini, "Aktion " & n, "Parameter", action4(i))
            End If
        Next

        Using writer As New IO.StreamWriter(My.Application.Info.DirectoryPath & "\uss_data\buttons.uss", False)
            For Each o As String In ordner
                If o <> "" Then writer.WriteLine(o)
            Next
        End Using
        Me.Close()
    End Sub

    Private Sub BtnAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAbbrechen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Every way of closing hands back to Form1; its start actions do not run again.
    ''' </summary>
    Private Sub optionen_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        opening.opened = "false"
        Form1.Show()
    End Sub
End Class
