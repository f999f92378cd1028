' Edits one program entry of the launcher list. Each entry is stored as section "Programm N" of
' uss_data\settings.ini in the application directory. The public fields item, names and category,
' and the text boxes, are read as they stand when the dialog opens. Load translates the captions,
' sets placeholders, copies the category list from Form1 and then closes Form1 and bg. Enter in
' the name, description, start, parameter or category field, or NewButton1, runs apply, which
' checks the input, refuses a name used by another section, writes the keys and closes. Every
' close goes through editlist_FormClosing, which brings Form1 back.
Imports System.Diagnostics
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.ComponentModel

Public Class editlist
    ''' <summary>
    ''' Only its Length is read, as the number of "Programm" sections apply scans for a duplicate
    ''' name; with 3 entries it checks sections 1 to 3.
    ''' </summary>
    Public names() As String
    Public category As String
    Public startfiles() As String
    Public arguments() As String
    ''' <summary>
    ''' Zero-based index of the entry being edited; the section written is "Programm " &amp; (item +
    ''' 1), so item 2 writes section "Programm 3".
    ''' </summary>
    Public item As Single

    ''' <summary>
    ''' Checks the form, refuses a name held by another section, writes the entry and closes the
    ''' dialog; each failed check shows its message and returns with the dialog still open.
    ''' </summary>
    Private Sub apply()
        If (TextBox1.Text = "") Then
            MessageBox.Show(sprachdb.language(158), sprachdb.language(135), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        If (ComboBox1.Text = "") Then
            MessageBox.Show(sprachdb.language(159), sprachdb.language(135), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        If (TextBox3.Text = "") Then
            MessageBox.Show(sprachdb.language(160), sprachdb.language(135), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Dim i As Integer
        ' Any exception in the scan, including names being Nothing, is swallowed and the save goes
        ' on without the duplicate check.
        Try
            For i = 0 To names.Length - 1
                ' The entry being edited is skipped, so keeping its own name does not count as a
                ' duplicate. item counts sections, which a sort leaves in place, so the names are
                ' read from them.
                If i = item Then
                    Continue For
                End If
                If TextBox1.Text = INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & (i + 1), "Name", "") Then
                    MessageBox.Show(sprachdb.language(161), sprachdb.language(135), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If
            Next

        Catch ex As Exception

        End Try

        Try
            If TextBox1.Text <> "" And TextBox3.Text <> "" And ComboBox1.Text <> "" Then
                INIAccess.INIWrite(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & (item + 1), "Name", TextBox1.Text)
                ' The description is written even when empty, so clearing the field stores an
                ' empty value.
                INIAccess.INIWrite(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & (item + 1), "Beschreibung", TextBox2.Text)
                INIAccess.INIWrite(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & (item + 1), "Start", TextBox3.Text)
                INIAccess.INIWrite(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & (item + 1), "Kategorie", ComboBox1.Text)

                ' Parameter is written only when TextBox4 holds real text: an empty box, the
                ' placeholder in parentheses and the bare placeholder word are all kept out of the
                ' file.
                If TextBox4.Text <> sprachdb.language(162) Then
                    If TextBox4.Text <> "" And TextBox4.Text <> "(" & sprachdb.language(162) & ")" Then
                        INIAccess.INIWrite(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & (item + 1), "Parameter", TextBox4.Text)
                    End If
                End If

                ' Symbol follows the same rule, except that the bare placeholder word is not
                ' tested for.
                If TextBox5.Text <> "" And TextBox5.Text <> "(" & sprachdb.language(162) & ")" Then
                    If TextBox5.Text <> "" Then
                        INIAccess.INIWrite(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & (item + 1), "Symbol", TextBox5.Text)
                    End If
                End If

            End If
            ' The new Form1 is not the first of the run, so it runs no start actions again.
            opening.opened = "false"
            ' The Me.Close below also runs editlist_FormClosing, which shows Form1 once more.
            Form1.Show()
            TextBox1.Text = ""
            TextBox3.Text = ""
            TextBox2.Text = ""
            TextBox4.Text = ""
            TextBox5.Text = ""
        Catch ex As Exception
            ' A failed write is shown and the dialog stays open with the user's edits.
            MessageBox.Show(ex.Message, sprachdb.language(135), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        Me.Close()
    End Sub

    ''' <summary>
    ''' Translates every caption through sprachdb, sets placeholders and fills the category list;
    ''' Form1.ComboBox1 must be read before Form1 is closed at the end of this method.
    ''' </summary>
    Private Sub editlist_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = sprachdb.language(60) & ":"
        Label2.Text = sprachdb.language(61) & ":"
        Label3.Text = sprachdb.language(62) & ":"
        NewButton4.Text = sprachdb.language(56)
        Label4.Text = sprachdb.language(46) & ":"
        Label5.Text = sprachdb.language(63) & ":"
        Label6.Text = sprachdb.language(55) & ":"

        NewButton1.Text = sprachdb.language(35)
        NewButton2.Text = sprachdb.language(36)
        Me.Text = sprachdb.language(207) & " - USB-Stick-Starter"
        Label7.Text = sprachdb.language(207)


        OpenFileDialog1.Title = sprachdb.language(204)
        OpenFileDialog1.Filter = sprachdb.language(205) & " (*.*)|*.*"
        OpenFileDialog2.Title = sprachdb.language(204)

        OpenFileDialog2.Filter = sprachdb.language(206) & "|*.bmp;*.gif;*.jpg;*.ico;*.png"

        ' A box left empty shows the placeholder "(" & language(162) & ")", which apply treats as
        ' no value.
        If TextBox4.Text = "" Then
            TextBox4.Text = "(" & sprachdb.language(162) & ")"
        End If

        If TextBox5.Text = "" Then
            TextBox5.Text = "(" & sprachdb.language(162) & ")"
        End If


        Try
            ComboBox1.Items.Clear()
        Catch ex As Exception

        End Try


        Dim w As Integer
        ' Copies Form1's categories except the one shown as language(147), and also drops the
        ' language(3) one when einstellungen(15) is "True".
        For w = 0 To Form1.ComboBox1.Items.Count - 1
            If Form1.ComboBox1.Items.Item(w) = sprachdb.language(147) Then
                Continue For
            End If
            If Form1.einstellungen(15) = "True" Then
                If Form1.ComboBox1.Items.Item(w) = sprachdb.language(3) Then
                    Continue For
                End If
                ComboBox1.Items.Add(Form1.ComboBox1.Items.Item(w))
            Else
                ComboBox1.Items.Add(Form1.ComboBox1.Items.Item(w))
            End If

        Next

        Me.ComboBox1.SelectedItem = category

        ' An icon value of "test.png" is shown as the grey placeholder, as if no icon were set.
        If TextBox5.Text = "test.png" Then
            TextBox5.Text = "(" & sprachdb.language(162) & ")"
            TextBox5.BackColor = Color.Gainsboro
            TextBox5.ForeColor = Color.Gray
        End If

        ' Form1 and bg close only after their data has been copied; FormClosing shows Form1 again
        ' when this dialog ends.
        Form1.Close()
        bg.Close()
    End Sub

    ''' <summary>
    ''' Stores the chosen start file, then fills in a name and, for programs, a description taken
    ''' from the file.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        ' Compares against the first two characters of the application directory, its drive; with
        ' the app in "E:\USS", "E:\Tools\x.exe" becomes "%DRIVE%\Tools\x.exe", while a file on
        ' another drive keeps its full path.
        If Not OpenFileDialog1.FileName().StartsWith(Microsoft.VisualBasic.Left(My.Application.Info.DirectoryPath, 2)) Then
            TextBox3.Text() = OpenFileDialog1.FileName()
        Else
            TextBox3.Text() = "%DRIVE%" & Microsoft.VisualBasic.Right(OpenFileDialog1.FileName, OpenFileDialog1.FileName.Length - 2)
        End If

        Dim strFilename As String
        strFilename = OpenFileDialog1.FileName()
        ' Only the exact endings ".exe" and ".EXE" read the version resource; "x.Exe" takes the
        ' file-name branch.
        If (Microsoft.VisualBasic.Right(strFilename, 4) = ".exe" Or Microsoft.VisualBasic.Right(strFilename, 4) = ".EXE") Then
            Dim VersionInfo As FileVersionInfo
            VersionInfo = FileVersionInfo.GetVersionInfo(strFilename)
            ' Product name and comments are read in separate Try blocks, so a failure on one still
            ' lets the other be read.
            Try
                TextBox1.Text = VersionInfo.ProductName
            Catch ex As Exception

            End Try
            Try
                TextBox2.Text = VersionInfo.Comments
            Catch ex As Exception

            End Try
        Else
            ' The file name without its extension, for example "E:\Docs\a.txt" becomes "a".
            TextBox1.Text = IO.Path.GetFileNameWithoutExtension(strFilename)
        End If


    End Sub

    ''' <summary>
    ''' Enter saves; every other key is marked handled.
    ''' </summary>
    Private Sub ComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            apply()
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Every typed character is swallowed, so the category can only be one of the listed items.
    ''' </summary>
    Private Sub ComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox1.KeyPress

        e.Handled = True

    End Sub

    ''' <summary>
    ''' Brings the dialog to the front and puts the caret in the name field.
    ''' </summary>
    Private Sub editlist_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Activate()
        TextBox1.Select()
    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            apply()
        End If
    End Sub

    Private Sub TextBox2_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            apply()
        End If
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            apply()
        End If
    End Sub

    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            apply()
        End If
    End Sub

    Private Sub TextBox4_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        If TextBox4.Text = "" Then
            TextBox4.BackColor = Color.Gainsboro
            TextBox4.ForeColor = Color.Gray
            TextBox4.Text = "(" & sprachdb.language(162) & ")"
        End If
    End Sub

    Private Sub editlist_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Hiding and repainting first takes the dialog off the screen before Form1 reappears; this
        ' runs on every close, whether from apply, NewButton2 or the window's close box.
        Me.Hide()
        Me.Update()
        opening.opened = "false"
        Form1.Show()

    End Sub

    Private Sub NewButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewButton4.Click
        OpenFileDialog1.ShowDialog()
    End Sub

    Private Sub NewButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewButton1.Click
        apply()
    End Sub

    Private Sub NewButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Entering the field always clears it and opens the icon picker. If nothing is chosen, or the
    ''' picker is cancelled, the placeholder comes back below.
    ''' </summary>
    Private Sub TextBox5_Enter_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.Enter
        TextBox5.Text = ""
        TextBox5.ForeColor = Color.Black
        TextBox5.BackColor = Color.White
        ' A cancelled picker clears FileName; otherwise the file chosen last time would be taken
        ' again.
        If OpenFileDialog2.ShowDialog() <> DialogResult.OK Then OpenFileDialog2.FileName = ""
        If OpenFileDialog2.FileName <> "" Then
            If OpenFileDialog2.FileName().StartsWith(Microsoft.VisualBasic.Left(My.Application.Info.DirectoryPath, 2)) Then
                ' The old preview is disposed only after the new one is in place; a file that
                ' cannot be read as an image leaves the preview as it was, and its path is still
                ' stored.
                Try
                    Dim alt As Image = PictureBox1.BackgroundImage
                    PictureBox1.BackgroundImage = Image.FromFile(OpenFileDialog2.FileName())
                    If alt IsNot Nothing Then alt.Dispose()
                Catch ex As Exception

                End Try

                If OpenFileDialog2.FileName().StartsWith(Microsoft.VisualBasic.Left(My.Application.Info.DirectoryPath, 2)) Then
                    TextBox5.Text() = "%DRIVE%" & Microsoft.VisualBasic.Right(OpenFileDialog2.FileName, OpenFileDialog2.FileName.Length - 2)
                Else
                    TextBox5.Text() = OpenFileDialog2.FileName()
                End If
            Else
                Try
                    Dim alt As Image = PictureBox1.BackgroundImage
                    PictureBox1.BackgroundImage = Image.FromFile(OpenFileDialog2.FileName())
                    If alt IsNot Nothing Then alt.Dispose()
                Catch ex As Exception

                End Try

                ' A file on another drive is stored with its full path.
                TextBox5.Text() = OpenFileDialog2.FileName()
            End If
        End If
        If TextBox5.Text = "" Then
            TextBox5.BackColor = Color.Gainsboro
            TextBox5.ForeColor = Color.Gray
            TextBox5.Text() = "(" & sprachdb.language(162) & ")"
        End If
    End Sub

    Private Sub TextBox5_Leave_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.Leave
        If TextBox5.Text = "" Then
            TextBox5.BackColor = Color.Gainsboro
            TextBox5.ForeColor = Color.Gray
            TextBox5.Text() = "(" & sprachdb.language(162) & ")"
        End If
    End Sub

    ''' <summary>
    ''' Entering removes the placeholder so the user types into an empty box in normal colours; real
    ''' text is left as it is.
    ''' </summary>
    Private Sub TextBox4_Enter_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.Enter
        If TextBox4.Text = "(" & sprachdb.language(162) & ")" Then
            TextBox4.Text = ""
            TextBox4.ForeColor = Color.Black
            TextBox4.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Leaving an empty box restores the placeholder, which apply skips when saving.
    ''' </summary>
    Private Sub TextBox4_Leave_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.Leave
        If TextBox4.Text = "" Then
            TextBox4.BackColor = Color.Gainsboro
            TextBox4.ForeColor = Color.Gray
            TextBox4.Text = "(" & sprachdb.language(162) & ")"
        End If
    End Sub


End Class
