''' <summary>
''' Collects one new action (a name, a path, a Yes/No flag, a category from ComboBox1 and optional
''' extra text) and appends it to the five parallel arrays on optionen, whose entries belong
''' together by shared index. It then updates optionen.ListBox2, which lists only the actions of the
''' category held in optionen.change. Whenever this dialog closes, by either button or otherwise,
''' optionen is enabled and brought to the front. The file picker fills the path box and rewrites
''' paths on the application's own drive to begin with %DRIVE%.
''' </summary>
Public Class addaction
    Private Sub addaction_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        optionen.Enabled = True
        optionen.BringToFront()
    End Sub
    
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Name and path are both required; if either is empty, an error is shown and nothing is
        ' appended.
        If TextBox13.Text = "" Then MessageBox.Show(language(178), language(135), MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
        If TextBox14.Text = "" Then MessageBox.Show(language(179), language(135), MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
        ' All five arrays grow by one together, so Length - 1 is the new slot in each. For
        ' example, five entries become six, with the new one at index 5.
        ReDim Preserve optionen.action(optionen.action.Length) : ReDim Preserve optionen.action1(optionen.action1.Length) : ReDim Preserve optionen.action2(optionen.action2.Length) : ReDim Preserve optionen.action3(optionen.action3.Length) : ReDim Preserve optionen.action4(optionen.action4.Length)
        optionen.action(optionen.action.Length - 1) = TextBox13.Text : optionen.action2(optionen.action2.Length - 1) = TextBox14.Text
        If RadioButton6.Checked = True Then
            optionen.action1(optionen.action1.Length - 1) = "Yes"
        Else
            optionen.action1(optionen.action1.Length - 1) = "No"
        End If
        optionen.action3(optionen.action3.Length - 1) = ComboBox1.Text

        ' The placeholder text set in Load counts as empty. In that case action4's new slot is
        ' left as Nothing.
        If TextBox1.Text <> "" And TextBox1.Text <> "(" & language(162) & ")" Then optionen.action4(optionen.action4.Length - 1) = TextBox1.Text
        ' If the chosen category is the one the list already shows, the name is just added.
        ' Otherwise the view switches to that category and the list is rebuilt.
        If ComboBox1.Text = language(153) Then
            If optionen.change = language(153) Then
                optionen.ListBox2.Items.Add(TextBox13.Text)
            Else
                optionen.change = language(153) : optionen.SetActionPB(language(154)) : optionen.ListBox2.Items.Clear()
                optionen.ListBox2.Height = 0
                ' Heights run 0, 16, ..., 208 (14 steps, since 224 exceeds 212), with a 30 ms
                ' sleep each. This blocks the UI for about 0.4 s.
                For i = 0 To 212 Step 16
                    optionen.ListBox2.Height = i : Threading.Thread.Sleep(30)
                Next
                ' The rebuild scans every stored action, including the one just appended. Because
                ' change was set just before, only the matching-category branch applies.
                For i = 0 To optionen.action.Length - 1
                    If optionen.change = language(153) Then
                        If optionen.action3(i) = language(153) Then optionen.ListBox2.Items.Add(optionen.action(i))
                    Else
                        If optionen.action3(i) = language(154) Then optionen.ListBox2.Items.Add(optionen.action(i))
                    End If
                Next
            End If
        Else
            If optionen.change = language(153) Then
                ' This mirrors the branch above, switching the view to the language(154) entries
                ' instead.
                optionen.change = language(154) : optionen.SetActionPB(language(153)) : optionen.ListBox2.Items.Clear()
                optionen.ListBox2.Height = 0
                For i = 0 To 212 Step 16
                    optionen.ListBox2.Height = i : Threading.Thread.Sleep(30)
                Next
                For i = 0 To optionen.action.Length - 1
                    If optionen.change = language(153) Then
                        If optionen.action3(i) = language(153) Then optionen.ListBox2.Items.Add(optionen.action(i))
                    Else
                        If optionen.action3(i) = language(154) Then optionen.ListBox2.Items.Add(optionen.action(i))
                    End If
                Next
            Else
                optionen.ListBox2.Items.Add(TextBox13.Text)
            End If
        End If
        Close()
    End Sub

    Private Sub addaction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        OpenFileDialog1.Title = language(204) : OpenFileDialog1.Filter = language(205) & " (*.*)|*.*"
        TextBox1.Text = "(" & language(162) & ")"
        ' Index 0 is preselected. The swallowed key events below mean only list choices ever reach
        ' action3.
        ComboBox1.SelectedIndex = 0 : RadioButton6.Text = language(88) : RadioButton7.Text = language(89) : Label50.Text = language(60) & ":"
        RadioButton6.Checked = True
    End Sub

    Private Sub ComboBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        e.Handled = True
    End Sub

    Private Sub ComboBox1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox1.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Entering the box clears the placeholder and restores normal colours so real text can be
    ''' typed.
    ''' </summary>
    Private Sub TextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Enter
        If TextBox1.Text = "(" & language(162) & ")" Then
            TextBox1.Text = "" : TextBox1.BackColor = Color.White : TextBox1.ForeColor = Color.Black
        End If
    End Sub

    Private Sub TextBox1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Leave
        ' Leaving the box empty restores the grey placeholder, which Button1_Click ignores.
        If TextBox1.Text = "" Then
            TextBox1.BackColor = Color.Silver : TextBox1.ForeColor = Color.DimGray : TextBox1.Text = "(" & language(162) & ")"
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        OpenFileDialog1.ShowDialog()
    End Sub

    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        ' The first two characters of the application directory are its drive prefix. A file on
        ' that same drive, such as C:\tools\x.exe, is stored as %DRIVE%\tools\x.exe.
        If OpenFileDialog1.FileName.StartsWith(Strings.Left(My.Application.Info.DirectoryPath, 2)) = False Then
            TextBox14.Text = OpenFileDialog1.FileName
        Else
            TextBox14.Text = "%DRIVE%" & Strings.Right(OpenFileDialog1.FileName, OpenFileDialog1.FileName.Length - 2)
        End If
    End Sub
End Class
