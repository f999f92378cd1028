''' <summary>
''' Collects a new program entry (name, description, start path, category, optional parameter and
''' icon) and appends it as a new "[Programm N]" section to uss_data\settings.ini in the application
''' directory. On load it fills every caption from sprachdb.language, copies the category list from
''' Form1's combo box, and then closes Form1 and bg. Both the Enter key in the input boxes and
''' NewButton1 call apply. apply validates the input, rejects names already in the names array,
''' counts the existing sections to choose N, and writes the keys through INIAccess.INIWrite. Every
''' way of closing the form runs add_FormClosing, which sets opening.opened to "false" and shows
''' Form1 again. Files picked on the application's own drive are stored with a "%DRIVE%" prefix
''' instead of the drive letter.
''' </summary>
Public Class add
    Public names() As String
    Public category() As String
    Public startfiles() As String
    Public arguments() As String


    'Hauptfunktion zum Speichern des neuen Eintrags
    Private Sub apply()
        'Check time
        If TextBox1.Text = "" Then
            'maybe not filled out correctly, notice user
            MessageBox.Show(sprachdb.language(158), sprachdb.language(135), MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Each required field is checked in turn, and only the first empty one is reported, so
            ' the user sees one message at a time.
            Exit Sub
        End If
        If ComboBox1.Text = "" Then
            'maybe not filled out correctly, notice user
            MessageBox.Show(sprachdb.language(159), sprachdb.language(135), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If TextBox3.Text = "" Then
            'maybe not filled out correctly, notice user
            MessageBox.Show(sprachdb.language(160), sprachdb.language(135), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'Check if name already exists
        Try
            ' The duplicate check compares case-sensitively against names. If names was never
            ' assigned, names.Length throws, the Catch below swallows it and no duplicate check
            ' takes place.
            For i As Integer = 0 To names.Length - 1
                If TextBox1.Text = names(i) Then
                    MessageBox.Show(sprachdb.language(161), sprachdb.language(135), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next
        Catch ex As Exception

        End Try

        ' Lese Anzahl der Programme
        Dim zz As Single
        Dim string1 As String
        string1 = "test"

        Using sr As IO.StreamReader = New IO.StreamReader(My.Application.Info.DirectoryPath & "\uss_data\settings.ini")
            Do Until string1 = ""
                string1 = sr.ReadLine
                If string1 <> "" Then
                    If string1.StartsWith("[Programm") Then
                        zz = zz + 1
                    End If
                End If
            Loop
        End Using

        Dim longi1 As Single
        ' The count of "[Programm " headers decides the number of the new section. With a text
        ' compare, "[programm " in lower case is counted as well.
        longi1 = StrCount(My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\uss_data\settings.ini"), "[Programm ", CompareMethod.Text)

        If (TextBox1.Text <> "") And (TextBox3.Text <> "") And (ComboBox1.Text <> "") Then

            ' Because + binds tighter than &, longi1 + 1 is computed before it is joined to the
            ' text. For example, three existing sections give 3, and the new section is "Programm
            ' 4".
            INIAccess.INIWrite(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & longi1 + 1, "Name", TextBox1.Text)
            INIAccess.INIWrite(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & longi1 + 1, "Beschreibung", TextBox2.Text)
            INIAccess.INIWrite(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & longi1 + 1, "Start", TextBox3.Text)
            INIAccess.INIWrite(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & longi1 + 1, "Kategorie", ComboBox1.Text)
            ' Parameter is written only if the box holds real text. Neither the bare language(162)
            ' string nor the "(...)" placeholder set in add_Load counts as real text.
            If (TextBox4.Text <> sprachdb.language(162)) Then
                If (TextBox4.Text <> "") And (TextBox4.Text <> "(" & sprachdb.language(162) & ")") Then
                    INIAccess.INIWrite(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & longi1 + 1, "Parameter", TextBox4.Text)
                End If
            End If
            ' Symbol is written under the same rule: an empty box or the placeholder text means no
            ' icon key is saved.
            If (TextBox5.Text <> "") And (TextBox5.Text.ToString = "(" & sprachdb.language(162) & ")") = False Then
                If TextBox5.Text <> "" Then
                    INIAccess.INIWrite(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & longi1 + 1, "Symbol", TextBox5.Text)
                End If
            End If
        End If
        ' The new Form1 is not the first of the run, so it runs no start actions again.
        opening.opened = "false"
        ' Me.Close below raises add_FormClosing, which sets opening.opened and calls Form1.Show
        ' again after the form is hidden.
        Form1.Show()
        TextBox1.Text = ""
        TextBox3.Text = ""
        TextBox2.Text = ""
        TextBox4.Text = ""
        Me.Close()

    End Sub

    Private Sub add_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        OpenFileDialog2.Title = sprachdb.language(204)
        OpenFileDialog2.Filter = sprachdb.language(206) & "|*.bmp;*.gif;*.jpg;*.ico;*.png"
        OpenFileDialog1.Title = sprachdb.language(204)
        OpenFileDialog1.Filter = sprachdb.language(205) & " (*.*)|*.*"

        ' Both optional boxes start with this placeholder. The Enter/Leave handlers and apply
        ' compare against the same string, so all of them must build it identically.
        TextBox4.Text = ("(" & sprachdb.language(162) & ")")
        TextBox5.Text = ("(" & sprachdb.language(162) & ")")
        Me.Text = sprachdb.language(1) & " - USB-Stick-Starter"
        Label7.Text = sprachdb.language(1)
        NewButton1.Text = sprachdb.language(35)
        NewButton2.Text = sprachdb.language(36)
        NewButton4.Text = sprachdb.language(56)
        NewButton3.Text = sprachdb.language(70)
        Label1.Text = sprachdb.language(60) & ":"
        Label2.Text = sprachdb.language(61) & ":"
        Label3.Text = sprachdb.language(62) & ":"
        Label4.Text = sprachdb.language(46) & ":"
        Label5.Text = sprachdb.language(63) & ":"
        Label6.Text = sprachdb.language(55) & ":"
        addkategorie.Text = sprachdb.language(69)
        addkategorie.Button1.Text = sprachdb.language(35)
        addkategorie.Button2.Text = sprachdb.language(36)
        addkategorie.Label1.Text = sprachdb.language(144)


        ' The items are rebuilt from Form1's list on every load so that categories added since the
        ' last load appear.
        Try
            ComboBox1.Items.Clear()
        Catch ex As Exception
        End Try
        ' Copies every category except the language(147) entry. When Form1.einstellungen(15) is
        ' not "False", the language(3) entry is skipped as well.
        For i As Integer = 0 To Form1.ComboBox1.Items.Count - 1
            If Form1.ComboBox1.Items(i) <> sprachdb.language(147) Then
                If Form1.einstellungen(15) = "False" Then
                    ComboBox1.Items.Add(Form1.ComboBox1.Items(i))

                Else
                    If (Form1.ComboBox1.Items(i) = sprachdb.language(3)) Then
                    Else
                        ComboBox1.Items.Add(Form1.ComboBox1.Items(i))
                    End If
                End If
            End If
        Next
        ' Selecting index 0 requires at least one copied category; an empty list throws
        ' ArgumentOutOfRangeException here.
        ComboBox1.SelectedIndex = 0
        ' Form1 is closed only after its combo box has been read. apply or closing this form shows
        ' it again.
        Form1.Close()
        bg.Close()
    End Sub

    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        ' Strings.Left(..., 2) is the drive part of the application path, such as "E:". On that
        ' drive, "E:\Tools\a.exe" is stored as "%DRIVE%\Tools\a.exe"; paths on other drives are
        ' kept absolute.
        If OpenFileDialog1.FileName.StartsWith(Strings.Left(My.Application.Info.DirectoryPath, 2)) <> True Then
            TextBox3.Text = OpenFileDialog1.FileName
        Else
            TextBox3.Text = "%DRIVE%" & Strings.Right(OpenFileDialog1.FileName, OpenFileDialog1.FileName.Length - 2)
        End If

        Dim strFile As String = OpenFileDialog1.FileName
        ' Only the exact suffixes ".exe" and ".EXE" match. A mixed-case name such as "a.Exe" takes
        ' the file-name branch instead.
        If Strings.Right(strFile, 4) = ".exe" Or Strings.Right(strFile, 4) = ".EXE" Then
            ' For executables, the version resource supplies the product name as the entry name
            ' and the file comments as the description.
            Dim versionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(strFile)
            Try
                TextBox1.Text = versionInfo.ProductName
            Catch ex As Exception
            End Try
            Try
                TextBox2.Text = versionInfo.Comments
            Catch ex As Exception
            End Try

        Else
            ' The file name without its extension. Example: "C:\x\readme.txt" becomes "readme".
            TextBox1.Text = IO.Path.GetFileNameWithoutExtension(strFile)

        End If
    End Sub

    ''' <summary>
    ''' Enter saves the entry; every other key is marked handled.
    ''' </summary>
    Private Sub ComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.apply()
            Exit Sub
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Marking each KeyPress as handled discards typed characters, so the category comes from the
    ''' list. New categories are added through NewButton3.
    ''' </summary>
    Private Sub ComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox1.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Raises the form above the others and puts the cursor in the name box when the form first
    ''' appears.
    ''' </summary>
    Private Sub add_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.BringToFront()
        TextBox1.Select()
    End Sub

    ''' <summary>
    ''' As in the other input boxes, Enter saves the entry straight away.
    ''' </summary>
    Private Sub TextBox3_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.apply()
        End If
    End Sub

    Private Sub TextBox2_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            apply()
        End If
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            apply()
        End If
    End Sub

    ''' <summary>
    ''' Clears the placeholder only if it is still present, so text the user typed is kept when the
    ''' box is re-entered.
    ''' </summary>
    Private Sub TextBox4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Enter
        If TextBox4.Text = ("(" & sprachdb.language(162) & ")") Then
            TextBox4.Text = ("")
            TextBox4.ForeColor = Color.Black
            TextBox4.BackColor = Color.White
        End If
    End Sub

    Private Sub TextBox4_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call Me.apply()
        End If
    End Sub

    ''' <summary>
    ''' A box left empty gets the placeholder back, grey on Gainsboro, so apply later skips writing
    ''' Parameter.
    ''' </summary>
    Private Sub TextBox4_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Leave
        If TextBox4.Text = "" Then
            TextBox4.BackColor = Color.Gainsboro
            TextBox4.ForeColor = Color.Gray
            TextBox4.Text = ("(" & sprachdb.language(162) & ")")
        End If
    End Sub

    ''' <summary>
    ''' Hiding and repainting first removes this form from view before Form1 is shown. The handler
    ''' runs for apply, NewButton2, PictureBox2 and the window's own close.
    ''' </summary>
    Private Sub add_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Hide()
        Me.Update()
        opening.opened = "false"
        Form1.Show()

    End Sub

    Private Sub TextBox5_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.Enter
        ' Focusing the icon box always clears it and opens the picker at once. If nothing ends up
        ' chosen, or the picker is cancelled, the placeholder is restored below.
        TextBox5.Text = ""
        TextBox5.ForeColor = Color.Black
        TextBox5.BackColor = Color.White
        ' A cancelled picker clears FileName, so the branches below are skipped and the
        ' placeholder is restored.
        If OpenFileDialog2.ShowDialog() <> DialogResult.OK Then OpenFileDialog2.FileName = ""
        If OpenFileDialog2.FileName <> "" Then
            ' Images on the application's drive are previewed and stored with the "%DRIVE%"
            ' prefix; images elsewhere go to the Else branch and keep their absolute path.
            If OpenFileDialog2.FileName.StartsWith(Strings.Left(My.Application.Info.DirectoryPath, 2)) Then
                Try
                    ' An image that fails to load leaves the previous preview unchanged; a replaced
                    ' one is disposed, which frees its file.
                    Dim alt As Image = PictureBox1.BackgroundImage
                    PictureBox1.BackgroundImage = Image.FromFile(OpenFileDialog2.FileName)
                    If alt IsNot Nothing Then alt.Dispose()
                Catch ex As Exception
                End Try

                If OpenFileDialog2.FileName.StartsWith(Strings.Left(My.Application.Info.DirectoryPath, 2)) <> True Then
                    TextBox5.Text = OpenFileDialog2.FileName
                Else
                    TextBox5.Text = "%DRIVE%" & Strings.Right(OpenFileDialog2.FileName, OpenFileDialog2.FileName.Length - 2)
                End If
            Else
                Try
                    Dim alt As Image = PictureBox1.BackgroundImage
                    PictureBox1.BackgroundImage = Image.FromFile(OpenFileDialog2.FileName)
                    If alt IsNot Nothing Then alt.Dispose()
                Catch ex As Exception
                End Try
                ' An icon from another drive keeps its full path, in the same way as the start
                ' path in OpenFileDialog1_FileOk.
                TextBox5.Text = OpenFileDialog2.FileName
            End If
        End If

        If TextBox5.Text = "" Then
            TextBox5.BackColor = Color.Gainsboro
            TextBox5.ForeColor = Color.Gray
            TextBox5.Text = ("(" & sprachdb.language(162) & ")")
        End If
    End Sub

    ''' <summary>
    ''' Restores the placeholder when the icon box is left empty, matching TextBox4_Leave.
    ''' </summary>
    Private Sub TextBox5_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.Leave
        If TextBox5.Text = "" Then
            TextBox5.BackColor = Color.Gainsboro
            TextBox5.ForeColor = Color.Gray
            TextBox5.Text = ("(" & sprachdb.language(162) & ")")

        End If
    End Sub

    Private Sub NewButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewButton1.Click
        apply()
    End Sub

    Private Sub NewButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewButton2.Click
        ' Closing goes through add_FormClosing, so Form1 reappears without saving anything.
        Close()
    End Sub

    ''' <summary>
    ''' The category form's captions are set again before each display. It is shown non-modally, so
    ''' this form stays usable.
    ''' </summary>
    Private Sub NewButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewButton3.Click
        addkategorie.Label1.Text = sprachdb.language(144)
        addkategorie.Button1.Text = sprachdb.language(35)
        addkategorie.Button2.Text = sprachdb.language(36)
        addkategorie.Text = sprachdb.language(69) & " - USB-Stick-Starter"
        addkategorie.Show()
    End Sub

    Private Sub NewButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewButton4.Click
        ' The selected file is handled in OpenFileDialog1_FileOk, which fills the start path and,
        ' where it can, the name and description.
        OpenFileDialog1.ShowDialog()
    End Sub

    Private Sub PictureBox2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        ' Swaps in the hover image while the pointer is over the close picture; MouseLeave
        ' restores the normal image.
        PictureBox2.BackgroundImage = My.Resources.addchover
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        PictureBox2.BackgroundImage = My.Resources.addc
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Drag state for moving the form by its background: the form's location and the screen point
    ''' at the moment the left button was pressed.
    ''' </summary>
    Dim nstartpos As Point
    Dim ndragpos As Point
    Private Sub add_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            nstartpos = Me.Location
            ' The press point is converted to screen coordinates so that it stays comparable after
            ' the form moves.
            ndragpos = PointToScreen(New Point(e.X, e.Y))
        End If
    End Sub

    Private Sub add_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim ncurpos As Point = PointToScreen(New Point(e.X, e.Y))
            ' The form moves by the pointer's offset from the press point. For example, a form at
            ' (100,50) pressed at (300,200) with the pointer now at (320,190) moves to (120,40).
            Me.Location = New Point(nstartpos.X + ncurpos.X - ndragpos.X, nstartpos.Y + ncurpos.Y - ndragpos.Y)
        End If
    End Sub

    ''' <summary>
    ''' Used by apply to count the section headers in settings.ini, which sets the number of the
    ''' next section.
    ''' </summary>
    Friend Function StrCount(ByVal sText As String, ByVal sFind As String, _
  Optional ByVal CompareMethod As CompareMethod = CompareMethod.Text) _
  As Long
        ' Return the number of occurrences of sFind in sText.
        ' Return -1 if sFind is an empty string.
        ' Throw an exception if CompareMethod is invalid.

        Dim lCount As Long
        Dim lPos As Long

        ' Exit if we are looking for an empty string.
        If Len(sFind) = 0 Then
            StrCount = -1
            Exit Function
        End If

        ' Repeatedly look for sFind in sText,
        ' starting from the position after the
        ' last one where we found it.
        Do
            ' InStr is 1-based and returns 0 when nothing is found, which ends the loop. Each
            ' search restarts one character after the last match, so overlapping matches count:
            ' "aaa" contains "aa" twice.
            lPos = InStr(CInt(lPos + 1), sText, sFind, CompareMethod)
            If lPos > 0 Then lCount = lCount + 1
        Loop While lPos

        ' Return the result.
        StrCount = lCount

    End Function

End Class
