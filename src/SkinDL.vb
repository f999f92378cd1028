Imports System.ComponentModel
''' <summary>
''' Lists skins from the downloaded SkinList.uss that are not yet installed, shows their details and
''' preview, and downloads a chosen skin's files into uss_data\Skins\&lt;name&gt;; the other forms'
''' optionen.LBSkins holds the installed names.
''' </summary>
Public Class SkinDL
    ''' <summary>
    ''' Parallel arrays: slot k of names, autor, homepage, breite, höhe, buttonpng, datum and größe
    ''' all describe the same offered skin, so every resize or reset must touch all eight together.
    ''' </summary>
    Dim names(0), autor(0), homepage(0) As String
    ''' <summary>
    ''' Declared Single but filled from INI strings by implicit conversion; buttonpng holds 1 when
    ''' button.png is to be downloaded.
    ''' </summary>
    Dim breite(0), höhe(0), buttonpng(0) As Single
    Dim datum(0) As String
    ''' <summary>
    ''' Expected skin size in KB as listed in SkinList.uss, shown as the total in the progress text.
    ''' </summary>
    Public größe(0) As Single
    ''' <summary>
    ''' Typed as Object, so SortColumn and Order below are resolved late at run time.
    ''' </summary>
    Private lvwColumnSorter As Object = New ListViewColumnSorter()
    ''' <summary>
    ''' Array slot of the skin selected in ListBox1, set by the name lookup in
    ''' ListBox1_SelectedIndexChanged and read by the link, download and progress handlers.
    ''' </summary>
    Dim index1 As Single
    Private Sub SortList()  'Endlich Sortieren der Listbox
        Try
            Dim lvwSort As New ListView
            ' A zero-size ListView is added to the form so it exists without being seen, and is
            ' removed again at the end.
            lvwSort.Height = 0
            lvwSort.Width = 0
            Me.Controls.Add(lvwSort)
            lvwSort.Columns.Add("Name")
            lvwSort.Columns.Add("Autor")
            lvwSort.Columns.Add("Homepage")
            lvwSort.Columns.Add("Höhe")
            lvwSort.Columns.Add("Breite")
            lvwSort.Columns.Add("Buttonpng")
            lvwSort.Columns.Add("Datum")
            lvwSort.Columns.Add("Größe")
            Dim i As Integer
            For i = 0 To names.Length - 1
                ' Each row's own text is the skin name, so sorting on column 0 orders the rows by
                ' name.
                Dim item As ListViewItem = lvwSort.Items.Add(names(i))
                item.SubItems.Add(names(i))
                item.SubItems.Add(autor(i))
                item.SubItems.Add(homepage(i))
                item.SubItems.Add(höhe(i))
                item.SubItems.Add(breite(i))
                item.SubItems.Add(buttonpng(i))
                item.SubItems.Add(datum(i))
                item.SubItems.Add(größe(i))
            Next
            lvwColumnSorter.SortColumn = 0
            lvwColumnSorter.Order = SortOrder.Ascending
            lvwSort.ListViewItemSorter = lvwColumnSorter
            lvwSort.Sort()
            Dim h As Integer
            ' Writes the rows back slot by slot in sorted order; any exception is swallowed, which
            ' can leave the arrays unsorted or partly rewritten.
            For h = 0 To names.Length - 1
                names(h) = lvwSort.Items(h).SubItems.Item(0).Text
                autor(h) = lvwSort.Items(h).SubItems.Item(1).Text
                homepage(h) = lvwSort.Items(h).SubItems.Item(2).Text
                höhe(h) = lvwSort.Items(h).SubItems.Item(3).Text
                breite(h) = lvwSort.Items(h).SubItems.Item(4).Text
                buttonpng(h) = lvwSort.Items(h).SubItems.Item(5).Text
                datum(h) = lvwSort.Items(h).SubItems.Item(4).Text
                größe(h) = lvwSort.Items(h).SubItems.Item(5).Text
            Next
            lvwSort.Visible = False
            Me.Controls.Remove(lvwSort)
        Catch ex As Exception
        End Try

    End Sub
    Private Sub loadnew() ' Lade die skins in die ListBox1
        ' Sections are read as "Skin 1", "Skin 2", … and the loop stops at the first section whose
        ' Name is empty or missing, so a gap in the numbering ends the list.
        Dim counter As Single = 1
        Dim allnames As Single = 0
        Dim skinknown As Boolean = False
        Do While Not INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\SkinList.uss", "Skin " & counter, "Name", "") = ""
            Dim loadskin As String = INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\SkinList.uss", "Skin " & counter, "Name", "")
            ' A name already in the options list counts as installed and is not offered again.
            For i As Integer = 0 To optionen.LBSkins.Items.Count - 1
                If loadskin.ToString = optionen.LBSkins.Items.Item(i) Then
                    skinknown = True
                End If
            Next
            ' A name from the server is offered only when it names a folder right under Skins.
            If Not skinknown And IO.Path.GetFileName(IO.Path.GetFullPath(My.Application.Info.DirectoryPath & "\uss_data\Skins\" & loadskin)) = loadskin Then
                ' allnames is the new upper bound, so the first accepted skin reuses the initial
                ' single slot 0 and after two accepted skins each array has length 2.
                ReDim Preserve names(allnames)
                ReDim Preserve autor(allnames)
                ReDim Preserve homepage(allnames)
                ReDim Preserve breite(allnames)
                ReDim Preserve höhe(allnames)
                ReDim Preserve buttonpng(allnames)
                ReDim Preserve datum(allnames)
                ReDim Preserve größe(allnames)
                allnames += 1
                ' Length - 1 is the slot just created by the ReDim Preserve above.
                names(names.Length - 1) = INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\SkinList.uss", "Skin " & counter, "Name", "")
                autor(autor.Length - 1) = INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\SkinList.uss", "Skin " & counter, "Autor", "")
                homepage(homepage.Length - 1) = INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\SkinList.uss", "Skin " & counter, "Website", "")
                breite(breite.Length - 1) = INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\SkinList.uss", "Skin " & counter, "Breite", "")
                höhe(höhe.Length - 1) = INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\SkinList.uss", "Skin " & counter, "Höhe", "")
                ' The default "1" means button.png is downloaded when the key is absent.
                buttonpng(buttonpng.Length - 1) = INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\SkinList.uss", "Skin " & counter, "Buttonpng", "1")
                datum(datum.Length - 1) = INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\SkinList.uss", "Skin " & counter, "Datum", "")
                größe(größe.Length - 1) = INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\SkinList.uss", "Skin " & counter, "Größe", "")
                ' ListBox1 starts in array order, but entries are removed after installs, so later
                ' code finds the array slot by name rather than by list index.
                ListBox1.Items.Add(names(names.Length - 1))
            End If
            ' Reset for each section, so one installed name does not hide the skins after it.
            skinknown = False
            counter += 1
        Loop
        ' When nothing is left to offer, the cached list is deleted, the options form is
        ' re-enabled and this form closes.
        If Me.ListBox1.Items.Count = 0 Then 'Geladene Items prüfen
            MessageBox.Show(sprachdb.language(171), sprachdb.language(172), MessageBoxButtons.OK, _
MessageBoxIcon.Error)
            optionen.Enabled = True
            My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath & "\uss_data\SkinList.uss")
            Me.Close()
        End If
    End Sub
    Private Sub SkinDL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Draws the heading text onto the header picture before the list is loaded.
        SetPB(sprachdb.language(213))
        Label1.Text = sprachdb.language(79)
        Button1.Text = sprachdb.language(203)
        loadnew()
        Try
            ' Selecting the first entry raises SelectedIndexChanged, which fills the details; on
            ' an empty list this throws and is ignored.
            ListBox1.SelectedIndex = 0 'erste seite laden -> Nachdem Media geladen wurde
        Catch ex As Exception
        End Try

    End Sub
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Label2.Visible = True
        Label3.Visible = True
        Label4.Visible = True
        LinkLabel1.Visible = True
        Refresh()
        Dim index As Integer = 0
        ' Linear search by name; if no name matches, index1 keeps its previous value.
        For index = 0 To names.Length - 1
            If names(index) = ListBox1.SelectedItem Then
                index1 = index        ' Welche Zeile ist gewählt worden?
            End If
        Next
        Try
            'Info Botton 
            Label1.Text = sprachdb.language(79) & ": " & ListBox1.SelectedItem
            Label2.Text = sprachdb.language(80) & ": " & autor(index1)
            Label3.Text = sprachdb.language(81) & ": " & datum(index1)
            Label4.Text = sprachdb.language(114) & ": " & breite(index1) & "," & höhe(index1)
            ' The link is hidden when the listed homepage is empty.
            If homepage(index1).ToString = "" Then
                LinkLabel1.Visible = False
            Else
                LinkLabel1.Visible = True
            End If
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\uss_data\previews\" & ListBox1.SelectedItem & ".png") Then
                ' The PNG is read into memory first, so the image does not keep the file on disk
                ' open.
                PictureBox1.BackgroundImage = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(My.Application.Info.DirectoryPath & "\uss_data\previews\" & ListBox1.SelectedItem & ".png")))
                PictureBox1.Visible = True
                Label5.Visible = False
            Else
                Try
                    ' The previews folder is created on demand; if that fails the preview step
                    ' stops with a message.
                    If Not My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\uss_data\previews\") Then
                        Try
                            My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath & "\uss_data\previews")
                        Catch ex As Exception
                            MessageBox.Show(sprachdb.language(168), sprachdb.language(135), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                    End If
                    Label5.Text = sprachdb.language(165)
                    Label5.Visible = True
                    ' Synchronous download, so the form waits here; it is cached under
                    ' previews\<name>.png and later selections load it from disk.
                    My.Computer.Network.DownloadFile("http://www.skinserver.example/skins/" & ListBox1.SelectedItem & "/preview.png", My.Application.Info.DirectoryPath & "\uss_data\previews\" & ListBox1.SelectedItem & ".png")
                    Label5.Visible = False
                    Label5.Text = sprachdb.language(166)
                    PictureBox1.Visible = True
                    PictureBox1.BackgroundImage = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(My.Application.Info.DirectoryPath & "\uss_data\previews\" & ListBox1.SelectedItem & ".png")))
                Catch ex As Exception
                    PictureBox1.Visible = False
                    Label5.Visible = True
                End Try

            End If
        Catch ex As Exception
        End Try


    End Sub
    Private Sub SkinDL_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        optionen.Enabled = True
    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            If homepage(index1).ToString = "" Then
            Else
                Dim homepageUri As Uri = Nothing
                ' Only absolute http or https addresses are opened; anything else is silently
                ' ignored.
                If Uri.TryCreate(homepage(index1).ToString, UriKind.Absolute, homepageUri) AndAlso _
                    (homepageUri.Scheme = Uri.UriSchemeHttp OrElse homepageUri.Scheme = Uri.UriSchemeHttps) Then
                    System.Diagnostics.Process.Start(homepageUri.AbsoluteUri)
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' With no skin chosen (after a refresh) the paths below would be the Skins folder itself.
        If ListBox1.SelectedItem Is Nothing Then Exit Sub
        ProgressBar1.Visible = True
        Button1.Text = sprachdb.language(167)
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = 100
        Try
            ' Errors here are ignored; an existing folder is reused.
            My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath & "\uss_data\Skins\" & ListBox1.SelectedItem)
        Catch ex As Exception
        End Try
        Try
            ' skin.ini is read below, so it is fetched first and at once, before the other downloads.
            My.Computer.Network.DownloadFile("http://www.skinserver.example/skins/" & ListBox1.SelectedItem & "/skin.ini", My.Application.Info.DirectoryPath & "\uss_data\Skins\" & ListBox1.SelectedItem & "\skin.ini")
            ' Each DownloadFile1 call starts an asynchronous download and replaces httpClient, so
            ' the WithEvents handlers follow only the newest client; the progress and completion
            ' handlers therefore end up reporting background.png, which is started last.
            DownloadFile1("http://www.skinserver.example/skins/" & ListBox1.SelectedItem & "/progress.png", My.Application.Info.DirectoryPath & "\uss_data\Skins\" & ListBox1.SelectedItem & "\progress.png")
            DownloadFile1("http://www.skinserver.example/skins/" & ListBox1.SelectedItem & "/preview.png", My.Application.Info.DirectoryPath & "\uss_data\Skins\" & ListBox1.SelectedItem & "\preview.png")
            DownloadFile1("http://www.skinserver.example/skins/" & ListBox1.SelectedItem & "/exithover.png", My.Application.Info.DirectoryPath & "\uss_data\Skins\" & ListBox1.SelectedItem & "\exithover.png")
            DownloadFile1("http://www.skinserver.example/skins/" & ListBox1.SelectedItem & "/exit.png", My.Application.Info.DirectoryPath & "\uss_data\Skins\" & ListBox1.SelectedItem & "\exit.png")
            DownloadFile1("http://www.skinserver.example/skins/" & ListBox1.SelectedItem & "/buttonpressed.png", My.Application.Info.DirectoryPath & "\uss_data\Skins\" & ListBox1.SelectedItem & "\buttonpressed.png")
            DownloadFile1("http://www.skinserver.example/skins/" & ListBox1.SelectedItem & "/buttonhover.png", My.Application.Info.DirectoryPath & "\uss_data\Skins\" & ListBox1.SelectedItem & "\buttonhover.png")
            ' Value 1 (the default when the list has no Buttonpng key) adds button.png.
            If buttonpng(index1) = "1" Then
                DownloadFile1("http://www.skinserver.example/skins/" & ListBox1.SelectedItem & "/button.png", My.Application.Info.DirectoryPath & "\uss_data\Skins\" & ListBox1.SelectedItem & "\button.png")
            End If
            ' Reads the just-downloaded skin.ini: a non-empty OptionsImageLocation means the skin
            ' also has options.png and optionshover.png.
            If Not INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\Skins\" & ListBox1.SelectedItem & "\skin.ini", "Skin", "OptionsImageLocation") = "" Then
                DownloadFile1("http://www.skinserver.example/skins/" & ListBox1.SelectedItem & "/options.png", My.Application.Info.DirectoryPath & "\uss_data\Skins\" & ListBox1.SelectedItem & "\options.png")
                DownloadFile1("http://www.skinserver.example/skins/" & ListBox1.SelectedItem & "/optionshover.png", My.Application.Info.DirectoryPath & "\uss_data\Skins\" & ListBox1.SelectedItem & "\optionshover.png")
            End If
            DownloadFile1("http://www.skinserver.example/skins/" & ListBox1.SelectedItem & "/background.png", My.Application.Info.DirectoryPath & "\uss_data\Skins\" & ListBox1.SelectedItem & "\background.png")
        Catch ex As Exception 'Sichrer Sichern, Downloaden abbrechen und Skin löschen
            ' Any failure while starting downloads removes the whole skin folder so no
            ' half-installed skin remains.
            My.Computer.FileSystem.DeleteDirectory(My.Application.Info.DirectoryPath & "\uss_data\Skins\" & ListBox1.SelectedItem, FileIO.DeleteDirectoryOption.DeleteAllContents)
            Button1.Visible = True
            ProgressBar1.Visible = True
        End Try
    End Sub
    Public WithEvents httpClient As Net.WebClient
    Public Sub DownloadFile1(ByVal sURL As String, ByVal sLocalFile As String)
        ' A new WebClient for every file, so several downloads can run at once.
        httpClient = New Net.WebClient
        ' Each client disposes itself when its own download finishes, whether or not it is still
        ' the one in httpClient.
        AddHandler httpClient.DownloadFileCompleted, Sub(s, e) CType(s, Net.WebClient).Dispose()
        Try
            httpClient.DownloadFileAsync(New Uri(sURL), sLocalFile)
        Catch ex As Exception
            ' Rethrown so Button1_Click's catch deletes the skin folder.
            Throw New Exception(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fires for the client currently held in httpClient, which after Button1_Click is the
    ''' background.png download.
    ''' </summary>
    Public Sub httpClient_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles httpClient.DownloadFileCompleted
        If e.Error IsNot Nothing Then ' A failed download: the skin goes, as in Button1_Click's catch
            My.Computer.FileSystem.DeleteDirectory(My.Application.Info.DirectoryPath & "\uss_data\Skins\" & ListBox1.SelectedItem, FileIO.DeleteDirectoryOption.DeleteAllContents)
            MessageBox.Show(e.Error.Message, sprachdb.language(135), MessageBoxButtons.OK, MessageBoxIcon.Error)
            ProgressBar1.Visible = False
            Button1.Text = sprachdb.language(203)
        ElseIf My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\uss_data\Skins\" & ListBox1.SelectedItem & "\background.png") Then  ' Lädt die letzte Datei und schließt aufräumen
            MsgBox(sprachdb.language(170), MsgBoxStyle.Information)
            ProgressBar1.Visible = False
            Button1.Text = sprachdb.language(169)
            Me.Enabled = True
            ' The skin moves from this list to the installed list, which is kept sorted.
            optionen.LBSkins.Items.Add(ListBox1.SelectedItem)
            optionen.LBSkins.Sorted = True
            ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
            If ListBox1.Items.Count > 0 Then 'Neue Items angezeigt werden vorhanden?
                ' Selecting entry 0 raises SelectedIndexChanged again, which looks the name up and
                ' sets index1 to the right slot.
                index1 = 0
                Button1.Visible = True
                ProgressBar1.Visible = False
                ListBox1.SelectedIndex = 0
            Else
                ' No skins remain to offer, so the form closes.
                MessageBox.Show(sprachdb.language(171), sprachdb.language(172), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
            End If
        End If
    End Sub
    Public Sub httpClient_DownloadProgressChanged(ByVal sender As Object, ByVal e As Net.DownloadProgressChangedEventArgs) Handles httpClient.DownloadProgressChanged
        Dim _size, _recv As Long
        With ProgressBar1
            ' ProgressPercentage is 0 to 100, matching the Maximum set in Button1_Click.
            .Value = e.ProgressPercentage
            ' Bytes become KB rounded by CLng; example: 1536 bytes gives 1.5, which rounds to 2,
            ' and an unknown total of -1 gives 0, which the next line raises to 1.
            _size = CLng(e.TotalBytesToReceive / 1024)
            _recv = CLng(e.BytesReceived / 1024)
            If _size < 1 Then _size = 1
            If _recv < 1 Then _recv = 1
            ' The total shown is the listed größe value, not the size computed above.
            Button1.Text = sprachdb.language(173) & " (" & _recv.ToString & " KB von " & größe(index1) & " KB)"
        End With
    End Sub
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' A leftover temporary list is removed first; if it cannot be deleted the refresh stops.
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\uss_data\SkinList.tmp") Then
            Try
                My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath & "\uss_data\SkinList.tmp")
            Catch ex As Exception
                MessageBox.Show(ex.Message, sprachdb.language(135), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End If
        Try
            ' The new list goes to a .tmp file, so a failed download leaves the current
            ' SkinList.uss untouched.
            My.Computer.Network.DownloadFile("http://www.skinserver.example/skins/SkinList.uss", My.Application.Info.DirectoryPath & "\uss_data\SkinList.tmp")
        Catch ex As Exception
            MessageBox.Show(sprachdb.language(164), sprachdb.language(135), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        Try
            My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath & "\uss_data\SkinList.uss")
        Catch ex As Exception
        End Try
        ' RenameFile takes only the new file name, so the file stays in uss_data.
        My.Computer.FileSystem.RenameFile(My.Application.Info.DirectoryPath & "\uss_data\SkinList.tmp", "SkinList.uss")
        ListBox1.Items.Clear()
        ' ReDim without Preserve empties each array back to one slot, which loadnew then fills
        ' from slot 0.
        ReDim names(0)
        ReDim autor(0)
        ReDim homepage(0)
        ReDim breite(0)
        ReDim höhe(0)
        ReDim buttonpng(0)
        ReDim datum(0)
        ReDim größe(0)
        ' loadnew may close the form if the new list offers nothing; the confirmation below is
        ' still shown.
        loadnew()
        MessageBox.Show(sprachdb.language(174), sprachdb.language(136), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub


    Private Sub SkinDL_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Re-enables the options form here as well as in FormClosing.
        optionen.Enabled = True
    End Sub
    Friend Sub SetPB(ByVal [Text] As String)  'Text in das Pic einfügen
        Dim font1 As New Font("Arial", 12)
        Dim brush1 As New System.Drawing.SolidBrush(Color.White)
        Dim bm As Image
        bm = My.Resources.skindl
        Dim g As Graphics = Graphics.FromImage(bm)
        ' White 12 pt Arial text is drawn at (6, 27) onto the resource image, which then becomes
        ' PictureBox3's background; the graphics, font and brush are disposed, the image is kept.
        g.DrawString([Text], font1, brush1, 6, 27)
        PictureBox3.BackgroundImage = bm
        g.Dispose()
        font1.Dispose()
        brush1.Dispose()
    End Sub

End Class
