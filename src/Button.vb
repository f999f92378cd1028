' Draws a launcher tile for one program entry and handles its context menu for editing, deleting
' and starting it. TextAnzeige renders title, description and icon onto a copy of bg and makes
' that the background; MouseEnter draws a border straight onto the control, and MouseLeave
' repaints it away. Delete and edit look up the matching "Programm n" section of
' uss_data\settings.ini by comparing name, description, parameter and start with the tile's
' fields. Delete then shifts those sections and the shared arrays on Form1 and List1 down by one.
' The tile's array index comes from its Name with "Button" removed, or from nummer.
Imports System.ComponentModel
Imports System.IO

Public Class Button

    Private hover As String

    Private nStartPos As Point
    Private nDragPos As Point

    Private position As Point

    ''' <summary>
    ''' Compared with the stored Parameter after %DRIVE% has been expanded on both sides.
    ''' </summary>
    Public argument As String
    ''' <summary>
    ''' Compared with the stored Start after expanding %DRIVE% only on the stored side, so this
    ''' holds the expanded path.
    ''' </summary>
    Public start As String
    ''' <summary>
    ''' Index into List1.arguments and List1.startfiles when the entry is started from the context
    ''' menu.
    ''' </summary>
    Friend nummer As Integer
    Public farbetitel, farbedescription As Object
    Public title As String
    Public description As String
    Public image As Image
    ''' <summary>
    ''' Read as four values (alpha, red, green, blue) to build the hover border pen.
    ''' </summary>
    Public farbeborder As Object
    ''' <summary>
    ''' Base picture that TextAnzeige clones on every call; it must be set before the first call.
    ''' </summary>
    Friend bg As Image
    ''' <summary>
    ''' Chooses between the two-line layout with a 32 px icon and the one-line layout with a 16 px
    ''' icon.
    ''' </summary>
    Public compact As Boolean
    ''' <summary>
    ''' Keeps the last rendered bitmap so the next render can dispose it after replacing
    ''' BackgroundImage.
    ''' </summary>
    Private bgimage As Image
    Private _name As String
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), _
    Browsable(True), DefaultValue("")> _
    Private _beschreibung As String
    Private _bild As Image
    Private _bild2 As Image

    ''' <summary>
    ''' Each render starts from a fresh clone of bg, so older text never shows through. The first
    ''' four numbers give the title colour and the next four the description colour. The full layout
    ''' puts the title at (49,6), the description at (50,18) and the icon at (7,3), scaled to 32x32.
    ''' The compact layout draws only the title at (25,3) and a 16x16 icon at (2,2).
    ''' </summary>
    Friend Sub TextAnzeige(ByVal alpha As Integer, ByVal red As Integer, ByVal green As Integer, ByVal blue As Integer, ByVal alpha2 As Integer, ByVal red2 As Integer, ByVal green2 As Integer, ByVal blue2 As Integer, ByVal text As String, ByVal description As String, ByVal Winkel As Short)
        ' Turns on double-buffered user painting so the background bitmap is drawn without
        ' flicker.
        Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer, True)
        Dim gr As Graphics
        Dim image As Bitmap
        ' Clone returns Object, which is converted late-bound to Bitmap; a Nothing bg fails here.
        image = Me.bg.Clone
        gr = Graphics.FromImage(image)
        If Me.compact = False Then
            Dim solidbrush As New SolidBrush(Color.FromArgb(alpha, red, green, blue))
            Dim solidbrush2 As New SolidBrush(Color.FromArgb(alpha2, red2, green2, blue2))
            Dim schrift As New Font("Verdana", 10.25, FontStyle.Bold, GraphicsUnit.Pixel)
            Dim schrift2 As New Font("Arial", 6.75)
            gr.DrawString(text, schrift, solidbrush, 49, 6)
            gr.DrawString(description, schrift2, solidbrush2, 50, 18)
            ' DrawImage throws when image is Nothing, so the tile is still drawn without an icon.
            Try
                gr.DrawImage(Me.image, 7, 3, 32, 32)
            Catch ex As Exception
            End Try
            Me.BackgroundImage = image
            gr.Dispose()
            solidbrush.Dispose() : solidbrush2.Dispose() : schrift.Dispose() : schrift2.Dispose()
        Else
            Dim solidbrush As New SolidBrush(Color.FromArgb(alpha, red, green, blue))
            Dim solidbrush2 As New SolidBrush(Color.FromArgb(alpha2, red2, green2, blue2))
            Dim schrift As New Font("Arial", 10.25, FontStyle.Bold, GraphicsUnit.Pixel)
            gr.DrawString(text, schrift, solidbrush, 25, 3)
            Try
                gr.DrawImage(Me.image, 2, 2, 16, 16)
            Catch ex As Exception
            End Try
            Me.BackgroundImage = image
            gr.Dispose()
            solidbrush.Dispose() : solidbrush2.Dispose() : schrift.Dispose()
        End If
        ' The old bitmap is disposed only after BackgroundImage points at the new one, so the
        ' control never shows a disposed image.
        If Me.bgimage IsNot Nothing Then Me.bgimage.Dispose()
        Me.bgimage = image
    End Sub

    ''' <summary>
    ''' The border is drawn through CreateGraphics rather than in Paint, so any repaint erases it;
    ''' MouseLeave relies on this to remove it.
    ''' </summary>
    Private Sub Button_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        Dim gr As Graphics
        Dim Pen As New Pen(Color.FromArgb(farbeborder(0), farbeborder(1), farbeborder(2), farbeborder(3)))
        gr = Me.CreateGraphics
        ' Width - 1 and Height - 1 keep the right and bottom edges of the rectangle inside the
        ' client area.
        gr.DrawRectangle(Pen, 0, 0, Me.Size.Width - 1, Me.Size.Height - 1)
        gr.Dispose()
        Pen.Dispose()
    End Sub
    Private Sub Button_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Copies a region of SourceImage at 1:1 into a new bitmap of the region's size; the caller
    ''' owns the result. For example, Region (10,20,32,16) yields a 32x16 bitmap taken from source
    ''' pixels x 10 to 41 and y 20 to 35. Any part outside the source stays transparent.
    ''' </summary>
    Public Function GetPicturePart(ByVal SourceImage As Image, _
   ByVal Region As Rectangle) As Bitmap
        Dim myBitmap As New Bitmap(Region.Width, Region.Height)

        Using gr As Graphics = Graphics.FromImage(myBitmap)
            ' The dest Rectangle() could be smaller
            ' to zoom the image.
            Dim DestRect As New Rectangle(0, 0, Region.Width, _
                                          Region.Height)

            Dim SrcRect As Rectangle = Region

            gr.DrawImage(SourceImage, DestRect, SrcRect, _
                         GraphicsUnit.Pixel)
        End Using

        Return myBitmap
    End Function

    Private Sub Button_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
    End Sub


    Private Sub LöschenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LöschenToolStripMenuItem.Click
        ' Message 163 has %p replaced by the title and %n by a line break; only Yes goes on to
        ' delete.
        Dim result As DialogResult = MessageBox.Show(sprachdb.language(163).Replace("%p", Me.title).Replace("%n", vbNewLine), sprachdb.language(139), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If result = System.Windows.Forms.DialogResult.Yes Then
            Dim count, i As Integer
            ' A Name of "Button3" gives 3, which is used as the index into the Form1 and List1
            ' arrays.
            Dim number As Single = Me.Name.Replace("Button", "")
            ' Section i+1 must match the name, description, parameter and start fields; the first
            ' match is deleted.
            For i = 0 To Form1.names.Length - 1
                If INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & i + 1, "Name", "") <> Me.title Then
                    Continue For
                End If
                If INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & i + 1, "Beschreibung", "") <> Me.description Then
                    Continue For
                End If
                ' %DRIVE%, stored and in the tile's parameter, is replaced by the first two characters
                ' of the program folder (for example "E:") before comparing.
                If INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & i + 1, "Parameter", "").Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2)) <> Strings.Replace(Me.argument, "%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2)) Then
                    Continue For
                End If
                If INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & i + 1, "Start", "").Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2)) <> Me.start Then
                    Continue For
                End If
                ' Shifts every later entry down one place, in the file and in both sets of arrays.
                ' Section count+1 receives the values of section count+2. A sort reorders only the
                ' arrays, so they are shifted from this tile's own index, number.
                For count = i To Form1.names.Length - 2
                    ' Example: with 5 entries and a match at i = 1, sections 2 to 4 take the keys
                    ' of sections 3 to 5. Section 5 is deleted further down.
                    INIAccess.INIWrite(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & count + 1, "Name", INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & count + 2, "Name", ""))
                    INIAccess.INIWrite(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & count + 1, "Beschreibung", INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & count + 2, "Beschreibung", ""))
                    INIAccess.INIWrite(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & count + 1, "Symbol", INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & count + 2, "Symbol", ""))
                    ' The stored values are copied as they are, so %DRIVE% stays in its place.
                    INIAccess.INIWrite(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & count + 1, "Start", INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & count + 2, "Start", ""))
                    INIAccess.INIWrite(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & count + 1, "Kategorie", INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & count + 2, "Kategorie", ""))
                    INIAccess.INIWrite(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & count + 1, "Parameter", INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & count + 2, "Parameter", ""))
                Next
                For count = number To Form1.names.Length - 2
                    ' Each List1 array receives Form1's values rather than its own, so from number
                    ' onwards both sets hold the same entries. The List1 symbols array is not
                    ' shifted here.
                    Form1.names(count) = Form1.names(count + 1)
                    Form1.descriptions(count) = Form1.descriptions(count + 1)
                    Form1.arguments(count) = Form1.arguments(count + 1)
                    Form1.startfiles(count) = Form1.startfiles(count + 1)
                    Form1.category(count) = Form1.category(count + 1)
                    Form1.symbols(count) = Form1.symbols(count + 1)
                    Form1.List1.names(count) = Form1.names(count + 1)
                    Form1.List1.descriptions(count) = Form1.descriptions(count + 1)
                    Form1.List1.arguments(count) = Form1.arguments(count + 1)
                    Form1.List1.startfiles(count) = Form1.startfiles(count + 1)
                    Form1.List1.category(count) = Form1.category(count + 1)
                Next
                ' Drops the last element, which is now a copy of the one before it; with one
                ' entry, the arrays become empty.
                ReDim Preserve Form1.names(Form1.names.Length - 2), Form1.descriptions(Form1.descriptions.Length - 2), Form1.symbols(Form1.symbols.Length - 2), Form1.category(Form1.category.Length - 2), Form1.startfiles(Form1.startfiles.Length - 2), Form1.arguments(Form1.arguments.Length - 2)
                ReDim Preserve Form1.List1.names(Form1.List1.names.Length - 2), Form1.List1.descriptions(Form1.List1.descriptions.Length - 2), Form1.List1.category(Form1.List1.category.Length - 2), Form1.List1.startfiles(Form1.List1.startfiles.Length - 2), Form1.List1.arguments(Form1.List1.arguments.Length - 2)
                ' Icon positions follow the array index, so the icon at number goes too. List1.ImageList1
                ' is this same list, so it is removed once.
                Form1.ImageList1.Images.RemoveAt(number)
                ' After the shrink, Length + 1 equals the old entry count, so this removes the
                ' last section, whose values were copied down.
                INIAccess.INIDelete(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & Form1.names.Length + 1)
                ' With the last entry gone the arrays keep one element, as Form1 expects: an empty
                ' names(0) means no entries.
                If Form1.names.Length = 0 Then
                    ' ReDim without Preserve gives one Nothing element, which is then set to "".
                    ReDim Form1.names(0), Form1.descriptions(0), Form1.symbols(0), Form1.category(0), Form1.startfiles(0), Form1.arguments(0)
                    Form1.names(0) = ""
                End If
                ' The list is reloaded for the category shown in ComboBox1; setting 3 decides the
                ' second argument.
                If Form1.einstellungen(3) = "Yes" Then
                    Form1.List1.loaditems(Form1.ComboBox1.Text, True)
                Else
                    Form1.List1.loaditems(Form1.ComboBox1.Text, False)
                End If
                ' Stops after the first match, so a second section with identical fields stays in
                ' place.
                Exit For
            Next
        End If
    End Sub

    Private Sub BearbeitenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BearbeitenToolStripMenuItem.Click
        ' Taken from the control Name as in the delete handler; it picks the symbol and category
        ' from Form1's arrays.
        Dim number As Single = Me.Name.Replace("Button", "")
        For i = 0 To Form1.names.Length - 1
            If INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & i + 1, "Name", "") <> Me.title Then
                Continue For
            End If
            If INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & i + 1, "Beschreibung", "") <> Me.description Then
                Continue For
            End If
            If INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & i + 1, "Parameter", "").Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2)) <> Strings.Replace(Me.argument, "%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2)) Then
                Continue For
            End If
            If INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Programm " & i + 1, "Start", "").Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2)) <> Me.start Then
                Continue For
            End If
            editlist.TextBox1.Text = Me.title
            editlist.TextBox2.Text = Me.description
            ' The drive, which is the first two characters of the program folder, is turned back
            ' into %DRIVE%. For example, with the folder "E:\Tools", "E:\Tools\x.exe" becomes
            ' "%DRIVE%\Tools\x.exe"; every "E:" in the string is replaced.
            editlist.TextBox3.Text = Me.start.Replace(Strings.Left(My.Application.Info.DirectoryPath, 2), "%DRIVE%")
            ' An empty value is shown as language text 162 in parentheses, in grey on a light grey
            ' box.
            If Me.argument <> "" Then
                editlist.TextBox4.Text = Me.argument
                editlist.TextBox4.ForeColor = Color.Black
                editlist.TextBox4.BackColor = Color.White
            Else
                editlist.TextBox4.Text = "(" & sprachdb.language(162) & ")"
                editlist.TextBox4.BackColor = Color.Gainsboro
                editlist.TextBox4.ForeColor = Color.Gray
            End If
            ' The symbol comes from Form1.symbols at this tile's index, not from the matched INI
            ' section.
            If Form1.symbols(number).ToString <> "" Then
                editlist.TextBox5.Text = Form1.symbols(number).ToString
                editlist.TextBox5.ForeColor = Color.Black
                editlist.TextBox5.BackColor = Color.White
            Else
                editlist.TextBox5.Text = "(" & sprachdb.language(162) & ")"
                editlist.TextBox5.BackColor = Color.Gainsboro
                editlist.TextBox5.ForeColor = Color.Gray
            End If
            ' Arrays are reference types, so editlist shares Form1's arrays rather than receiving
            ' copies.
            editlist.names = Form1.names
            editlist.arguments = Form1.arguments
            editlist.startfiles = Form1.startfiles
            editlist.category = Form1.category(number).ToString
            ' Zero-based index of the matched entry; its INI section is "Programm " & i + 1.
            editlist.item = i
            editlist.Show()
        Next
    End Sub

    Private Sub Button_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Menu captions come from language texts 207 and 65.
        Me.BearbeitenToolStripMenuItem.Text = sprachdb.language(207)
        Me.LöschenToolStripMenuItem.Text = sprachdb.language(65)
    End Sub

    Private Sub Button_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    End Sub

    ''' <summary>
    ''' A start value beginning with "\" lies under the Programme folder next to the application.
    ''' Web addresses are handed to the shell. Any other value is used as a full path.
    ''' </summary>
    Private Sub AlsAdministratorAusführenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlsAdministratorAusführenToolStripMenuItem.Click
        Try
            ' List1.argument is set from this entry before startProcess is called.
            Form1.List1.argument = Form1.List1.arguments(nummer)
            If Form1.List1.startfiles(nummer).StartsWith("\") Then
                ' The working folder is the full path minus the file name. For example, the folder
                ' "E:\Tools" and "\App\a.exe" give "E:\Tools\Programme\App\a.exe" and the working
                ' folder "E:\Tools\Programme\App\".
                Form1.List1.startProcess(Strings.Left(Path.GetFullPath(My.Application.Info.DirectoryPath & "\Programme" & Form1.List1.startfiles(nummer).ToString), Path.GetFullPath(My.Application.Info.DirectoryPath & "\Programme" & Form1.List1.startfiles(nummer)).Length - Path.GetFileName(My.Application.Info.DirectoryPath & "\Programme" & Form1.List1.startfiles(nummer)).Length), My.Application.Info.DirectoryPath & "\Programme" & Form1.List1.startfiles(nummer), True)
            ElseIf Form1.List1.startfiles(nummer).StartsWith("http://") Or Form1.List1.startfiles(nummer).StartsWith("https://") Then
                System.Diagnostics.Process.Start(Form1.List1.startfiles(nummer))
            Else
                Form1.List1.startProcess(Strings.Left(Path.GetFullPath(Form1.List1.startfiles(nummer)), Path.GetFullPath(Form1.List1.startfiles(nummer)).Length - Path.GetFileName(Form1.List1.startfiles(nummer)).Length), Form1.List1.startfiles(nummer), True)
            End If
        Catch ex As Exception
            ' Any failure while resolving paths or starting the process is shown only as its
            ' message.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
