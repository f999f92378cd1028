''' <summary>
''' Dialog that adds a category name to settings.ini and to the category lists in optionen, add and
''' Form1.
''' </summary>
Public Class addkategorie
    Public category() As String

    Private Sub apply()
        ' Abbrechen, wenn Kategorie bereits vorhanden ist.
        For i As Integer = 0 To add.ComboBox1.Items.Count - 1
            ' A name already listed in add.ComboBox1, or equal to language(147) or language(3), is
            ' refused with a message and nothing is written.
            If (TextBox1.Text = add.ComboBox1.Items(i)) Or (TextBox1.Text = language(147)) Or (TextBox1.Text = language(3)) Then
                MessageBox.Show(language(148), language(149), MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Exit Sub
            End If
        Next
        ' add.ComboBox1 is empty when the options open this dialog: their list and the reserved
        ' names are checked here too.
        If optionen.LBKategorien.Items.Contains(TextBox1.Text) Or (TextBox1.Text = language(147)) Or (TextBox1.Text = language(3)) Then
            MessageBox.Show(language(148), language(149), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If
        ' Names holding "[", "]" or "=" are refused, since the copy below finds the section by a
        ' line starting with "[Kategorien".
        If (TextBox1.Text.Contains("[") Or TextBox1.Text.Contains("]") Or TextBox1.Text.Contains("=")) = True Then
            MessageBox.Show(language(150))
            Exit Sub
        End If
        '---------- Datei einlesen ---------
        ' Lösche Datei settings.tmp, falls diese noch existiert.
        Try
            ' A leftover settings.tmp is removed first; failure, such as when none exists, is
            ' ignored.
            My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath & "\uss_data\settings.tmp")
        Catch ex As Exception
        End Try
        ' Erstelle Datei settings.tmp
        Using reader As New System.IO.StreamReader(My.Application.Info.DirectoryPath & "\uss_data\settings.ini") ' Eingabedatei
            Dim cursor As String
            cursor = "test"
            Using writer As New System.IO.StreamWriter(My.Application.Info.DirectoryPath & "\uss_data\settings.tmp", False) ' Ausgabedatei
                ' Kopiere alles bis zum Kategorienbereich in die Ausgabedatei
                While Not cursor.StartsWith("[Kategorien")
                    ' Every line up to and including the "[Kategorien" header is copied unchanged,
                    ' so the new name becomes the first entry of that section.
                    cursor = reader.ReadLine
                    writer.WriteLine(cursor)
                    If cursor.StartsWith("[Kategorien") Then
                        Exit While
                    End If
                End While
                ' Schreibe Kategorie
                writer.WriteLine(TextBox1.Text)
                ' Vorhandene Kategorien übernehmen
                While cursor IsNot Nothing
                    ' The rest of the file is copied to its end, empty lines and later sections
                    ' too; at end of file ReadLine returns Nothing.
                    cursor = reader.ReadLine()
                    If cursor Is Nothing Then
                        Exit While
                    End If
                    writer.WriteLine(cursor)
                End While
            End Using
        End Using

        Try
            ' settings.ini is replaced only after both Using blocks have closed the files; an error
            ' on delete or rename is shown and ends here, so no list gets the name.
            My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath & "\uss_data\settings.ini")
        Catch ex As Exception
            MessageBox.Show(ex.Message, language(135), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        Try
            My.Computer.FileSystem.RenameFile(My.Application.Info.DirectoryPath & "\uss_data\settings.tmp", "settings.ini")
        Catch ex As Exception
            MessageBox.Show(ex.Message, language(135), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ' The open windows get the name in memory, so they match the file without reloading it.
        optionen.LBKategorien.Items.Add(TextBox1.Text)
        add.ComboBox1.Items.Add(TextBox1.Text)
        add.ComboBox1.Text = TextBox1.Text
        Form1.ComboBox1.Items.Add(TextBox1.Text)
        Me.Close()
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If TextBox1.Text = "" Then
            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        apply()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Return And Button1.Enabled Then
            apply()
        End If
    End Sub
End Class
