''' <summary>
''' Lets the user choose which file manager the program opens and, for Total Commander or
''' SpeedCommander, the folder holding its executable. The choices are written into
''' optionen.einstellungen: entry 12 holds the program name, 13 its folder with the drive letter of
''' the application's own folder replaced by %DRIVE%, and 14 a Yes/No taken from CheckBox1. Button4
''' and OK both check that the executable exists, and they keep asking until a valid folder is found
''' or the user falls back to Windows-Explorer. The combo box cannot be typed into, so the text
''' comparisons only ever see list entries, and closing the form re-enables optionen.
''' </summary>
Public Class explorer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The loop repeats only after the user answers Yes and picks a new folder, which is then
        ' checked again, so the dialog only finishes with an existing executable or with the
        ' Windows-Explorer fallback.
        Dim done As Boolean = False
        While done = False
            If CBexplorer.Text = "Total Commander" Then
                ' %DRIVE% is expanded to the first two characters of the application folder: for
                ' an application under "E:\Tools", a stored "%DRIVE%\TC" is checked as
                ' "E:\TC\TOTALCMD.exe".
                If Not My.Computer.FileSystem.FileExists(TextBox2.Text.Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2)) & "\TOTALCMD.exe") Then
                    ' keine oder fehlerhafte Programmdatei im eingestellten Pfad
                    Select Case MessageBox.Show(sprachdb.language(202).Replace("%p", "Total Commander") _
                                ,sprachdb.language(135), MessageBoxButtons.YesNo)
                        Case DialogResult.Yes
                            FolderBrowserDialog1.ShowDialog() ' Dialog zur Auswahl des Programmpfades anzeigen
                            ' The chosen path is entered as is, with its drive letter, and is
                            ' tokenised only once it passes the check on the next pass.
                            TextBox2.Text = FolderBrowserDialog1.SelectedPath ' den ausgewählten Pfad eintragen
                        Case DialogResult.No ' Standard-Explorer als Programm
                            ' Falling back stores Windows-Explorer while the combo box still shows
                            ' the other program, clears the path entry and takes entry 14 from
                            ' CheckBox1, which the selection handler has unchecked for other
                            ' programs, so it becomes "No".
                            optionen.einstellungen(12) = "Windows-Explorer"
                            If CheckBox1.Checked = True Then
                                optionen.einstellungen(14) = "Yes"
                            Else
                                optionen.einstellungen(14) = "No"
                            End If
                            optionen.einstellungen(13) = ""
                            done = True
                    End Select
                    ' Einstellungen bearbeiten und erhalten
                Else
                    optionen.einstellungen(12) = "Total Commander"
                    ' This reverses the expansion, so "E:\TC" becomes "%DRIVE%\TC" and the setting
                    ' keeps working when the drive letter of the application folder changes; entry
                    ' 14 is not written on this path.
                    optionen.einstellungen(13) = TextBox2.Text.Replace(Strings.Left(My.Application.Info.DirectoryPath, 2), "%DRIVE%")
                    done = True
                End If
            ElseIf CBexplorer.Text = "SpeedCommander" Then
                If Not My.Computer.FileSystem.FileExists(TextBox2.Text.Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2)) & "\SpeedCommander.exe") Then
                    ' keine oder fehlerhafte Programmdatei im eingestellten Pfad
                    Select Case MessageBox.Show(sprachdb.language(202).Replace("%p", "SpeedCommander") _
                                ,sprachdb.language(135), MessageBoxButtons.YesNo)
                        Case DialogResult.Yes
                            FolderBrowserDialog1.ShowDialog() ' Dialog zur Auswahl des Programmpfades anzeigen
                            TextBox2.Text = FolderBrowserDialog1.SelectedPath ' den ausgewählten Pfad eintragen
                        Case DialogResult.No ' Standard-Explorer als Programm
                            optionen.einstellungen(12) = "Windows-Explorer"
                            If CheckBox1.Checked = True Then
                                optionen.einstellungen(14) = "Yes"
                            Else
                                optionen.einstellungen(14) = "No"
                            End If
                            optionen.einstellungen(13) = ""
                            done = True
                    End Select
                Else
                    optionen.einstellungen(12) = "SpeedCommander"
                    optionen.einstellungen(13) = TextBox2.Text.Replace(Strings.Left(My.Application.Info.DirectoryPath, 2), "%DRIVE%")
                    done = True
                End If
            Else
                ' Any other entry, normally Windows-Explorer, needs no path, so no file check is
                ' made and the loop ends after one pass.
                done = True
                optionen.einstellungen(12) = CBexplorer.Text
                If CheckBox1.Checked = True Then
                    optionen.einstellungen(14) = "Yes"
                Else
                    optionen.einstellungen(14) = "No"
                End If
                optionen.einstellungen(13) = ""
            End If
        End While
        ' OK is returned even when the user fell back to Windows-Explorer.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub CBexplorer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBexplorer.SelectedIndexChanged
        ' Programmpfad eingeben, falls andres als der Windows-Explorer als Programm gewählt wurde
        If CBexplorer.Text = "Windows-Explorer" Then
            ' Windows-Explorer needs no program path, so only the Yes/No option of CheckBox1 is
            ' offered.
            Label17.Visible = False
            TextBox2.Visible = False
            Button4.Visible = False
            CheckBox1.Visible = True
        Else
            ' The box is cleared before it is hidden, so the fallback branches that read it save
            ' "No" rather than a tick the user can no longer see.
            CheckBox1.Checked = False
            CheckBox1.Visible = False
            Label17.Visible = True
            TextBox2.Visible = True
            Button4.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Swallowing every key press keeps CBexplorer.Text equal to a list entry, which the exact
    ''' string comparisons in the other handlers depend on.
    ''' </summary>
    Private Sub CBexplorer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CBexplorer.KeyPress
        ' Eingabe in der Schalfläche unterbinden
        e.Handled = True
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim done As Boolean = False
        While done = False
            ' Unlike OK, the picked folder is checked directly, without %DRIVE% expansion, and is
            ' written to TextBox2 in tokenised form only once the executable is found in it.
            FolderBrowserDialog1.ShowDialog() ' Dialog zur Auswahl des Programmpfades anzeigen
            If CBexplorer.Text = "Total Commander" Then
                If My.Computer.FileSystem.FileExists(FolderBrowserDialog1.SelectedPath & "\TOTALCMD.EXE") Then
                    ' ordentliche Programmdatei im Ordner ausgewählt -> übernehmen
                    TextBox2.Text = FolderBrowserDialog1.SelectedPath.Replace(Strings.Left(My.Application.Info.DirectoryPath, 2), "%DRIVE%")
                    done = True
                Else
                    Select Case MessageBox.Show(sprachdb.language(202).Replace("%p", "Total Commander") _
                               , sprachdb.language(135), MessageBoxButtons.YesNo)
                        ' Yes leaves done False, so the loop reopens the folder dialog.
                        Case DialogResult.Yes ' zurück zur Auswahl der Programm-Datei -> erneuter Durchlauf
                        Case DialogResult.No ' Standard-Explorer als Programm
                            ' The fallback is written to the settings at once, but the combo box
                            ' and TextBox2 stay unchanged, so pressing OK afterwards rewrites
                            ' entries 12 to 14 from the current selection.
                            optionen.einstellungen(12) = "Windows-Explorer"
                            If CheckBox1.Checked = True Then
                                optionen.einstellungen(14) = "Yes"
                            Else
                                optionen.einstellungen(14) = "No"
                            End If
                            optionen.einstellungen(13) = ""
                            done = True
                    End Select
                End If
            Else
                ' Every selection other than Total Commander is checked for SpeedCommander.EXE;
                ' the button is only visible while Windows-Explorer is not selected.
                If My.Computer.FileSystem.FileExists(FolderBrowserDialog1.SelectedPath & "\SpeedCommander.EXE") Then
                    ' ordentliche Programmdatei im Ordner ausgewählt -> übernehmen
                    TextBox2.Text = FolderBrowserDialog1.SelectedPath.Replace(Strings.Left(My.Application.Info.DirectoryPath, 2), "%DRIVE%")
                    done = True
                Else
                    Select Case MessageBox.Show(sprachdb.language(202).Replace("%p", "SpeedCommander") _
                                    , sprachdb.language(135), MessageBoxButtons.YesNo)
                        Case DialogResult.Yes ' zurück zur Auswahl der Programm-Datei -> erneuter Durchlauf
                        Case DialogResult.No ' Standard-Explorer als Programm
                            optionen.einstellungen(12) = "Windows-Explorer"
                            If CheckBox1.Checked = True Then
                                optionen.einstellungen(14) = "Yes"
                            Else
                                optionen.einstellungen(14) = "No"
                            End If
                            optionen.einstellungen(13) = ""
                            done = True
                    End Select
                End If
            End If
        End While
    End Sub

    Private Sub explorer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This runs for both OK and Cancel, since both call Me.Close, so the options form becomes
        ' usable again however this dialog ends.
        optionen.Enabled = True
    End Sub

End Class
