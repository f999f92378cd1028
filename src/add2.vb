''' <summary>
''' A dialog that adds one program entry to the list kept by the `optionen` form. On load it fills
''' the category box from `optionen.LBKategorien`. Choosing a start file through `OpenFileDialog1`
''' fills in the path, the name and, for executables, the description. Pressing Enter in a field or
''' clicking `NewButton1` runs `apply`, which validates the input. It then appends the entry to six
''' parallel arrays on `optionen` and to its `LBProgramme` list, so all seven must stay aligned by
''' index. The arguments and icon fields show a grey placeholder when empty, and the borderless form
''' can be dragged by its background.
''' </summary>
Public Class add2
    Public opened As String = "true"
    ''' <summary>
    ''' Form location and screen position of the mouse, captured at a left-button press and used by
    ''' `add2_MouseMove` to drag the form.
    ''' </summary>
    Dim nstartpos As Point
    Dim ndragpos As Point
    ''' <summary>
    ''' Stops at the first failing check, in this order: name, category, start file, duplicate name.
    ''' Nothing is written to `optionen` until every check passes.
    ''' </summary>
    Private Sub apply()
        If TextBox1.Text = "" Then
            MessageBox.Show(sprachdb.language(158), sprachdb.language(135), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If ComboBox1.Text = "" Then
            MessageBox.Show(sprachdb.language(159), sprachdb.language(135), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If TextBox3.Text = "" Then
            MessageBox.Show(sprachdb.language(160), sprachdb.language(135), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
With optionen
        ' The comparison is exact, so names that differ only in case count as distinct.
        For zähler As Integer = 0 To .LBProgramme.Items.Count - 1
            If .LBProgramme.Items(zähler) = TextBox1.Text Then
                MessageBox.Show(sprachdb.language(161), sprachdb.language(135), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Next

        ' `ReDim Preserve x(x.Length)` grows an array by one. For example, length 3 gives upper
        ' bound 3, so the length becomes 4 and the new slot is index 3 (Length - 1). All six
        ' arrays grow before any assignment, so an entry's index is the same in each array and in
        ' `LBProgramme`.
        ReDim Preserve .names(.names.Length)
        ReDim Preserve .descriptions(.descriptions.Length)
        ReDim Preserve .startfiles(.startfiles.Length)
        ReDim Preserve .arguments(.arguments.Length)
        ReDim Preserve .category(.category.Length)
        ReDim Preserve .symbols(.symbols.Length)
        .names(.names.Length - 1) = TextBox1.Text
        .descriptions(.descriptions.Length - 1) = TextBox2.Text
        .category(.category.Length - 1) = ComboBox1.Text
        .startfiles(.startfiles.Length - 1) = TextBox3.Text
        ' The placeholder text counts as empty, so arguments and icon left blank keep the new
        ' slot's default value of Nothing.
        If TextBox4.Text <> "" And TextBox4.Text <> "(" & sprachdb.language(162) & ")" Then .arguments(.arguments.Length - 1) = TextBox4.Text
        If TextBox5.Text <> "" And TextBox5.Text <> "(" & sprachdb.language(162) & ")" Then .symbols(.symbols.Length - 1) = TextBox5.Text

        .LBProgramme.Items.Add(TextBox1.Text)

        .Enabled = True
        If .LBProgramme.Items.Count = 0 Then .BtnProgrammePrüfen.Enabled = False Else .BtnProgrammePrüfen.Enabled = True
        .Show()
        ' The form is hidden rather than closed, so the fields, and the symbol picker's last file,
        ' are cleared for its next use.
        TextBox1.Text = ""
        TextBox3.Text = ""
        TextBox2.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        OpenFileDialog2.FileName = ""
    End With
        Me.Hide()
    End Sub

    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        ' Compares against the first two characters of the application folder, e.g. "E:". For a
        ' file on the same drive, those two characters become "%DRIVE%": "E:\tools\x.exe" becomes
        ' "%DRIVE%\tools\x.exe". Files on other drives keep their full path.
        If OpenFileDialog1.FileName.StartsWith(Microsoft.VisualBasic.Left(My.Application.Info.DirectoryPath, 2)) = False Then
            TextBox3.Text = OpenFileDialog1.FileName
        Else
            TextBox3.Text = "%DRIVE%" & Microsoft.VisualBasic.Right(OpenFileDialog1.FileName, OpenFileDialog1.FileName.Length - 2)
        End If

        Dim strFilename As String
        strFilename = OpenFileDialog1.FileName
        ' Only the exact endings ".exe" and ".EXE" match; a name ending in ".Exe" takes the else
        ' branch.
        If Microsoft.VisualBasic.Right(strFilename, 4) = ".exe" Or Microsoft.VisualBasic.Right(strFilename, 4) = ".EXE" Then
            ' Name and description come from the file's version resource. A failure while reading
            ' either property is ignored, leaving that field unchanged.
            Dim FileVersion As FileVersionInfo = FileVersionInfo.GetVersionInfo(strFilename)
            Try
                TextBox1.Text = FileVersion.ProductName
            Catch ex As Exception

            End Try
            Try
                TextBox2.Text = FileVersion.Comments
            Catch ex As Exception

            End Try
        Else
            ' The file name without its extension, e.g. "E:\docs\readme.txt" -> "readme".
            TextBox1.Text = IO.Path.GetFileNameWithoutExtension(strFilename)
        End If
    End Sub

    ''' <summary>
    ''' Enter commits the entry. Every other key is marked handled, and together with
    ''' `ComboBox1_KeyPress` this means a category can only be picked from the list, not typed.
    ''' </summary>
    Private Sub ComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            apply()
        Else
            e.Handled = True
            Exit Sub
        End If

    End Sub

    Private Sub ComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox1.KeyPress
        e.Handled = True
    End Sub

    Private Sub add2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        OpenFileDialog1.Title = sprachdb.language(204)
        OpenFileDialog1.Filter = sprachdb.language(205) & " (*.*)|*.*"
        OpenFileDialog2.Title = sprachdb.language(204)
        OpenFileDialog2.Filter = sprachdb.language(206) & "|*.bmp;*.gif;*.jpg;*.ico;*.png"
        ' Both optional fields start with the placeholder; `apply` treats this text as empty.
        TextBox4.Text = "(" & sprachdb.language(162) & ")"
        TextBox5.Text = "(" & sprachdb.language(162) & ")"
        Try
            ComboBox1.Items.Clear()
        Catch ex As Exception

        End Try
        ' The language entry 3 category is offered first unless setting 15 is "True".
        If optionen.einstellungen(15) <> "True" Then ComboBox1.Items.Add(sprachdb.language(3))
        For zähler As Integer = 0 To optionen.LBKategorien.Items.Count - 1
            ComboBox1.Items.Add(optionen.LBKategorien.Items(zähler))
        Next
        Try
            ' This throws when the list is empty. The error is ignored and the box stays blank,
            ' which `apply` then rejects.
            ComboBox1.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then apply()

    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.Enter Then apply()

    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        If e.KeyCode = Keys.Enter Then apply()

    End Sub

    ''' <summary>
    ''' Entering the field clears it whatever it holds and switches to normal colors.
    ''' `TextBox4_Leave` puts the grey placeholder back if nothing was typed.
    ''' </summary>
    Private Sub TextBox4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Enter
        TextBox4.Text = ""
        TextBox4.ForeColor = Color.Black
        TextBox4.BackColor = Color.White
    End Sub

    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        If e.KeyCode = Keys.Enter Then apply()

    End Sub

    Private Sub TextBox4_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Leave
        If TextBox4.Text = "" Then
            TextBox4.BackColor = Color.Gainsboro
            TextBox4.ForeColor = Color.Gray
            TextBox4.Text = "(" & sprachdb.language(162) & ")"
        End If
    End Sub

    ''' <summary>
    ''' Closing by any route gives control back to the `optionen` form.
    ''' </summary>
    Private Sub add2_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        optionen.Enabled = True
        optionen.Show()
    End Sub

    ''' <summary>
    ''' Each time the icon field gains focus it opens the image picker. The chosen image is shown in
    ''' `PictureBox1`, and its path goes into the field using the same "%DRIVE%" substitution as the
    ''' start file.
    ''' </summary>
    Private Sub TextBox5_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.Enter
        TextBox5.Text = ""
        TextBox5.ForeColor = Color.Black
        TextBox5.BackColor = Color.White
        ' A cancelled dialog leaves an empty file name, so nothing below runs and the placeholder
        ' is restored at the end.
        If OpenFileDialog2.ShowDialog() <> DialogResult.OK Then OpenFileDialog2.FileName = ""
        If OpenFileDialog2.FileName <> "" Then
            If OpenFileDialog2.FileName.StartsWith(Microsoft.VisualBasic.Left(My.Application.Info.DirectoryPath, 2)) Then
                Try
                    ' The previous preview image is disposed only after the new one is assigned.
                    ' If loading fails, the old preview stays.
                    Dim alt As Image = PictureBox1.BackgroundImage
                    PictureBox1.BackgroundImage = Bitmap.FromFile(OpenFileDialog2.FileName)
                    If alt IsNot Nothing Then alt.Dispose()
                Catch ex As Exception

                End Try
                If OpenFileDialog2.FileName.StartsWith(Microsoft.VisualBasic.Left(My.Application.Info.DirectoryPath, 2)) Then
                    TextBox5.Text = "%DRIVE%" & Microsoft.VisualBasic.Right(OpenFileDialog2.FileName, OpenFileDialog2.FileName.Length - 2)
                Else
                    TextBox5.Text = OpenFileDialog2.FileName
                End If
            Else
                Try
                    Dim alt As Image = PictureBox1.BackgroundImage
                    PictureBox1.BackgroundImage = Bitmap.FromFile(OpenFileDialog2.FileName)
                    If alt IsNot Nothing Then alt.Dispose()
                Catch ex As Exception

                End Try
                TextBox5.Text = OpenFileDialog2.FileName
            End If
        End If
        If TextBox5.Text = "" Then
            TextBox5.BackColor = Color.Gainsboro
            TextBox5.ForeColor = Color.Gray
            TextBox5.Text = "(" & sprachdb.language(162) & ")"

        End If
    End Sub

    Private Sub TextBox5_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.Leave
        ' Restores the placeholder when empty; otherwise keeps normal colors.
        If TextBox5.Text = "" Then
            TextBox5.BackColor = Color.Gainsboro
            TextBox5.ForeColor = Color.Gray
            TextBox5.Text = "(" & sprachdb.language(162) & ")"

        Else
            TextBox5.BackColor = Color.White
            TextBox5.ForeColor = Color.Black
        End If
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hover effect on the close button: the image swaps on enter and reverts on leave.
    ''' </summary>
    Private Sub PictureBox2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        PictureBox2.BackgroundImage = My.Resources.addchover
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        PictureBox2.BackgroundImage = My.Resources.addc
    End Sub

    Private Sub NewButton4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewButton4.Click
        OpenFileDialog1.ShowDialog()
    End Sub

    Private Sub NewButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewButton1.Click
        apply()
    End Sub

    Private Sub NewButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewButton2.Click
        Me.Close()
    End Sub

    Private Sub add2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Left Then

            nstartpos = Me.Location
            ndragpos = Me.PointToScreen(New Point(e.X, e.Y))

        End If
    End Sub

    Private Sub add2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove

        ' The new location is the start location plus the mouse's screen offset since the press.
        ' For example, start (100,50), press at (300,200), mouse now at (310,195) gives (110,45).
        If e.Button = Windows.Forms.MouseButtons.Left Then

            Dim t As Point = Me.PointToScreen(New Point(e.X, e.Y))

            Me.Location = New Point(nstartpos.X + t.X - ndragpos.X, nstartpos.Y + t.Y - ndragpos.Y)

        End If
    End Sub

End Class
