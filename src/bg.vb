' Builds and manages a skinned background window that moves together with Form1. loading draws a
' face onto facebitmap from fields the caller assigns beforehand (images, colors, positions,
' options), keeps a clean copy in first, and passes the result to SetBitmap. The hover handlers
' paint button highlights onto copies of first, and the leave handlers restore it. Dragging moves
' this window and Form1 together, snaps both into a screen corner, and pauses dragging until
' Timer1 ticks. Dropped files prefill the add form, and the two picture boxes either hide both
' windows or open optionen.
Imports System
Imports System.IO
Imports System.Drawing
Imports System.Security
Imports System.Security.Cryptography
Imports System.Media
Imports System.Net.UdpClient
Imports System.Drawing.Text
Imports System.Runtime.InteropServices
Imports Microsoft.Win32.Registry
Imports Microsoft.Win32
Imports System.Drawing.Imaging

''' <summary>
''' Everything visible on this form passes through SetBitmap from PerPixelAlphaForm, called by
''' loading and by the hover handlers with a freshly composed bitmap.
''' </summary>
Public Class bg
    Inherits PerPixelAlphaForm
    ''' <summary>
    ''' This is the canvas loading draws onto, and it must be assigned before loading runs. The
    ''' hover handlers replace it with a clone of first before drawing a highlight.
    ''' </summary>
    Public facebitmap As Bitmap
    ''' <summary>
    ''' This is the top-left point of the category caption, and lblcategorie1 is the caption's
    ''' color.
    ''' </summary>
    Public lblcategorie As Point
    Public lblcategorie1 As Color
    ''' <summary>
    ''' This is the top-left corner of the drive bar. progress2 holds the bar's width at index 0 and
    ''' its height at index 1, stored as Object and converted to numbers where used.
    ''' </summary>
    Public progress As Point
    ''' <summary>
    ''' This image fills the used or free part of the bar. It is tiled horizontally when the filled
    ''' width is larger than the image.
    ''' </summary>
    Public progress1 As Image
    Public progress2(1) As Object
    ''' <summary>
    ''' fill paints the empty bar background, and speicher colors the centered size text.
    ''' </summary>
    Public fill As Color
    Public minimize As Bitmap
    Public minimizehover As Bitmap
    Dim first As Image
    Public speicher As Color
    ''' <summary>
    ''' When this is False, loading and the PictureBox2 hover handlers skip the options button
    ''' images.
    ''' </summary>
    Public options As Boolean
    Public options1 As Bitmap
    Public optionshover As Bitmap
    Public options2 As Point
    Dim nstartpos As Point    ' Initial form position
    Dim ndragpos As Point    ' The mouse position on the screen for the drag
    ''' <summary>
    ''' This is set after a corner snap so that further MouseMove events do not move the window.
    ''' Timer1_Tick clears it.
    ''' </summary>
    Dim stopdragging As Boolean = False
    Dim mousepoint As Point

    ''' <summary>
    ''' This Win32 call returns nonzero when the key is down or was pressed since the previous call.
    ''' Codes 1, 2 and 4 are the left, right and middle mouse buttons.
    ''' </summary>
    Private Declare Function GetAsyncKeyState Lib "user32.dll" (ByVal vKey As Integer) As UInteger

    Private Sub bg_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter

        ' The Then branch is empty, so Form1 is raised only while none of the three mouse buttons
        ' is down.
        If GetAsyncKeyState(1) > 0 Or GetAsyncKeyState(2) > 0 Or GetAsyncKeyState(4) > 0 Then
        Else
            Form1.BringToFront()
        End If
        ' Form1.Timer4 stops whenever this window is entered, and bg_MouseLeave may start it
        ' again.
        Form1.Timer4.Stop()
    End Sub

    Private Sub bg_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter

        Form1.Timer4.Stop()


    End Sub

    Private Sub bg_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        ' Timer4 restarts only when einstellungen(10) holds a value. With an empty entry it stays
        ' stopped after the pointer leaves.
        If Form1.einstellungen(10) <> "" Then
            Form1.Timer4.Start()
        End If

    End Sub

    ''' <summary>
    ''' Layers are drawn in order (caption, buttons, bar, text), so later layers cover earlier ones
    ''' where they overlap. All the public fields used here must be set first.
    ''' </summary>
    Public Sub loading()
        ' This lets bg_DragEnter and bg_DragDrop receive dropped files.
        Me.AllowDrop = True


        Dim col As SolidBrush
        col = New SolidBrush(Color.FromArgb(lblcategorie1.A, lblcategorie1.R, lblcategorie1.G, lblcategorie1.B))

        Dim col2 As SolidBrush
        col2 = New SolidBrush(Me.fill)

        Dim col3 As SolidBrush
        col3 = New System.Drawing.SolidBrush(Me.speicher)

        Dim g As Graphics

        g = Graphics.FromImage(Me.facebitmap)
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' The caption appears only when einstellungen(0) is "Yes". Any exception from the text
        ' lookup or the drawing is swallowed, so the rest of the face still renders.
        If Form1.einstellungen(0) = "Yes" Then
            Try
                g.DrawString(sprachdb.language(2) & ":", New Font("Microsoft Sans Serif", 10, System.Drawing.FontStyle.Regular, GraphicsUnit.Pixel), col, Me.lblcategorie.X, Me.lblcategorie.Y)
            Catch ex As Exception

            End Try

        End If
        ' The button image is placed at PictureBox1's position, so it lines up with the area whose
        ' Click and hover events are handled below.
        g.DrawImage(Me.minimize, Me.PictureBox1.Location.X, Me.PictureBox1.Location.Y, Me.minimize.Width, Me.minimize.Height)
        If options = True Then
            g.DrawImage(options1, PictureBox2.Location.X, PictureBox2.Location.Y, options1.Width, options1.Height)
        End If


        ' The bar is drawn only when einstellungen(1) is "Yes". An einstellungen(6) value of
        ' "Used" selects the used-space view, and any other value selects the free-space view.
        If Form1.einstellungen(1) = "Yes" Then

            If Form1.einstellungen(6) = "Used" Then
                Dim rec = New Rectangle(Me.progress.X, Me.progress.Y, CType(progress2(0), Integer), CType(Me.progress2(1), Integer))
                g.FillRectangle(col2, rec)
                ' rec2 starts one pixel up and left of the fill and is one pixel larger. Because
                ' DrawRectangle covers width+1 pixels, the black outline lands just outside the
                ' filled area on every side.
                Dim rec2 = New Rectangle(progress.X - 1, progress.Y - 1, progress2(0) + 1, progress2(1) + 1)
                g.DrawRectangle(Pens.Black, rec2)

                Dim width As Single
                Dim offset As Single
                offset = 0
                ' The drive is the first three characters of the application folder, such as
                ' "C:\". The result is the used share in percent: with 500 GB total and 200 GB
                ' free, (500-200)/500*100 = 60.
                width = (My.Computer.FileSystem.GetDriveInfo(Strings.Left(My.Application.Info.DirectoryPath, 3)).TotalSize - My.Computer.FileSystem.GetDriveInfo(Strings.Left(My.Application.Info.DirectoryPath, 3)).TotalFreeSpace) / My.Computer.FileSystem.GetDriveInfo(Strings.Left(My.Application.Info.DirectoryPath, 3)).TotalSize * 100
                ' This scales the share to the bar width: a 200-pixel bar gives 200*0.6 = 120
                ' filled pixels.
                width = progress2(0) * (width / 100)
                ' For a 50-pixel progress1, full tiles go at offsets 0 and 50, then a last tile of
                ' 120-100 = 20 pixels at offset 100, and offset 150 ends the loop. A fill no wider
                ' than the image stretches a single copy to width.
                If Me.progress1.Width < width Then
                    While offset < width
                        If offset + progress1.Width > width Then
                            g.DrawImage(Me.progress1, Me.progress.X + offset, Me.progress.Y, width - offset, progress2(1))
                        Else
                            g.DrawImage(Me.progress1, Me.progress.X + offset, Me.progress.Y, progress1.Width, Me.progress2(1))
                        End If
                        offset += Me.progress1.Width
                    End While
                Else

                    g.DrawImage(Me.progress1, Me.progress.X + 0, Me.progress.Y + 0, width, progress2(1))
                End If

                Dim Fo As StringFormat
                Fo = New StringFormat()
                Fo.Alignment = StringAlignment.Center
                Fo.LineAlignment = StringAlignment.Center

                Dim p As Point
                ' This is half the bar size using integer division; a 200x16 bar gives (100, 8).
                p = New Point((progress2(0) \ 2), (progress2(1) \ 2))

                ' After this shift, the centered StringFormat puts the text's middle at progress
                ' plus half the bar size. For example, progress (10, 40) places it at (110, 48),
                ' the bar's center.
                g.TranslateTransform(p.X, p.Y)

                ' In language(111), %u becomes used gigabytes and %t becomes total gigabytes, each
                ' computed as bytes divided by 1024 three times and shown with one decimal, such
                ' as 300.0 and 500.0.
                g.DrawString(sprachdb.language(111).Replace("%u", Format(My.Computer.FileSystem.GetDriveInfo(Strings.Left(My.Application.Info.DirectoryPath, 3)).TotalSize / 1024 / 1024 / 1024 - My.Computer.FileSystem.GetDriveInfo(Strings.Left(My.Application.Info.DirectoryPath, 3)).TotalFreeSpace / 1024 / 1024 / 1024, "N1")).Replace("%t", Format(My.Computer.FileSystem.GetDriveInfo(Strings.Left(My.Application.Info.DirectoryPath, 3)).TotalSize / 1024 / 1024 / 1024, "N1")), New Font("Arial Narrow", 9, FontStyle.Regular, GraphicsUnit.Pixel), col3, Me.progress.X + 0, Me.progress.Y, Fo)

            Else
                Dim rec = New Rectangle(Me.progress.X, Me.progress.Y, CType(progress2(0), Integer), CType(Me.progress2(1), Integer))
                g.FillRectangle(col2, rec)
                Dim rec2 = New Rectangle(progress.X - 1, progress.Y - 1, progress2(0) + 1, progress2(1) + 1)
                g.DrawRectangle(Pens.Black, rec2)

                Dim width As Single
                Dim offset As Single
                offset = 0
                ' The free-space view draws the same way, but its share is free/total: 200/500*100
                ' = 40 percent, or 80 pixels on a 200-pixel bar. language(112) takes %f for free
                ' gigabytes and %t for total gigabytes.
                width = My.Computer.FileSystem.GetDriveInfo(Strings.Left(My.Application.Info.DirectoryPath, 3)).TotalFreeSpace / My.Computer.FileSystem.GetDriveInfo(Strings.Left(My.Application.Info.DirectoryPath, 3)).TotalSize * 100
                width = progress2(0) * (width / 100)
                If Me.progress1.Width < width Then
                    While offset < width
                        If offset + progress1.Width > width Then
                            g.DrawImage(Me.progress1, Me.progress.X + offset, Me.progress.Y, width - offset, progress2(1))
                        Else
                            g.DrawImage(Me.progress1, Me.progress.X + offset, Me.progress.Y, progress1.Width, Me.progress2(1))
                        End If
                        offset += Me.progress1.Width
                    End While
                Else

                    g.DrawImage(Me.progress1, Me.progress.X + 0, Me.progress.Y + 0, width, progress2(1))
                End If

                Dim Fo As StringFormat
                Fo = New StringFormat()
                Fo.Alignment = StringAlignment.Center
                Fo.LineAlignment = StringAlignment.Center

                Dim p As Point
                p = New Point((progress2(0) \ 2), (progress2(1) \ 2))

                g.TranslateTransform(p.X, p.Y)

                g.DrawString(sprachdb.language(112).Replace("%f", Format(My.Computer.FileSystem.GetDriveInfo(Strings.Left(My.Application.Info.DirectoryPath, 3)).TotalFreeSpace / 1024 / 1024 / 1024, "N1")).Replace("%t", Format(My.Computer.FileSystem.GetDriveInfo(Strings.Left(My.Application.Info.DirectoryPath, 3)).TotalSize / 1024 / 1024 / 1024, "N1")), New Font("Arial Narrow", 9, FontStyle.Regular, GraphicsUnit.Pixel), col3, Me.progress.X + 0, Me.progress.Y, Fo)

            End If
           
        End If
        g.Dispose()
        col.Dispose() : col2.Dispose() : col3.Dispose()
        ' This snapshot of the finished face is taken after all drawing and before any hover image
        ' is painted. The MouseLeave handlers show it again, and the hover handlers draw onto a
        ' fresh copy of it.
        Me.first = Me.facebitmap.Clone
        ' If SetBitmap fails, its message is shown in a dialog instead of the exception leaving
        ' loading.
        Try

            Me.SetBitmap(facebitmap)

        Catch ex As Exception
            MessageBox.Show(ex.Message, sprachdb.language(135), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
     
    End Sub
    Private Sub bg_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

        Form1.BringToFront()
        ' A left press records the window location and the screen-space pointer. MouseMove offsets
        ' from both, so the grabbed point stays under the cursor.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            nstartpos = Me.Location
            ndragpos = Me.PointToScreen(New Point(e.X, e.Y))
        End If

    End Sub

    Private Sub bg_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

        If Not stopdragging Then

            '' If the user is using the mouse drag...
            If e.Button = Windows.Forms.MouseButtons.Left Then

                Dim pos As Point
                pos = Me.PointToScreen(New Point(e.X, e.Y))

                ' The new location is the start location plus the pointer's movement. Starting at
                ' (300, 200), pressed at (350, 210) and now at (400, 260), the result is (350,
                ' 250). Form1 gets the same point, so both windows share one location.
                Me.Location = New Point(nstartpos.X + pos.X - ndragpos.X, nstartpos.Y + pos.Y - ndragpos.Y)
                Form1.Location = New Point(nstartpos.X + pos.X - ndragpos.X, nstartpos.Y + pos.Y - ndragpos.Y)

                ' If the new position leaves under 20 pixels to the right edge
                ' (sprachdb.BildschirmBreite) and to the bottom of the working area, both windows
                ' jump to that corner. The next three checks handle the bottom-left, top-left and
                ' top-right corners the same way.
                If sprachdb.BildschirmBreite - (nstartpos.X + pos.X - ndragpos.X) - Me.Width < 20 And My.Computer.Screen.WorkingArea.Height - (nstartpos.Y + pos.Y - ndragpos.Y) - Me.Height < 20 Then
                    Me.Location = New Point(sprachdb.BildschirmBreite - Me.Width, My.Computer.Screen.WorkingArea.Height - Me.Height)
                    Form1.Location = Me.Location
                    ' Dragging pauses until Timer1 ticks, so the next pointer moves cannot pull
                    ' the window back out of the corner.
                    stopdragging = True
                    Timer1.Start()
                End If
                If nstartpos.X + pos.X - ndragpos.X < 20 And nstartpos.Y + pos.Y - ndragpos.Y + Me.Height > My.Computer.Screen.WorkingArea.Height - 20 Then
                    Me.Location = New Point(0, My.Computer.Screen.WorkingArea.Height - Me.Height)
                    Form1.Location = Me.Location
                    stopdragging = True
                    Timer1.Start()
                End If

                If nstartpos.X + pos.X - ndragpos.X < 20 And nstartpos.Y + pos.Y - ndragpos.Y < 20 Then
                    Me.Location = New Point(0, 0)
                    Form1.Location = New Point(0, 0)
                    stopdragging = True
                    Timer1.Start()
                End If

                If sprachdb.BildschirmBreite - (nstartpos.X + pos.X - ndragpos.X) - Me.Width < 20 And nstartpos.Y + pos.Y - ndragpos.Y < 20 Then
                    Me.Location = New Point(sprachdb.BildschirmBreite - Me.Width, 0)
                    Form1.Location = Me.Location
                    stopdragging = True
                    Timer1.Start()
                End If


            End If

        End If
    End Sub
   
    ''' <summary>
    ''' This hides both windows, gives ZeigenVersteckenToolStripMenuItem the text language(116), and
    ''' sets Form1.angezeigt to the string "false". tray is shown only when einstellungen(17) is
    ''' "True".
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Hide()
        Form1.Hide()
        Form1.ZeigenVersteckenToolStripMenuItem.Text = sprachdb.language(116)
        Form1.angezeigt = "false"
        If Form1.einstellungen(17) = "True" Then
            tray.Show()
            tray.BringToFront()
        End If

    End Sub

    Private Sub PictureBox1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        Dim g As Graphics
        ' Drawing starts from a fresh clone of first, so highlights never pile up. The leave
        ' handler simply shows first again.
        Me.facebitmap = Me.first.Clone
        g = Graphics.FromImage(Me.facebitmap)
        g.DrawImage(Me.minimizehover, Me.PictureBox1.Location.X, Me.PictureBox1.Location.Y, Me.minimizehover.Width, Me.minimizehover.Height)
        g.Dispose()
        Me.SetBitmap(facebitmap)
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        Me.SetBitmap(Me.first)
    End Sub

    ''' <summary>
    ''' For each dropped file, TextBox3 gets the path, TextBox1 the product name, and TextBox2 the
    ''' version comments. When the product name is empty, TextBox1 gets the text after the last
    ''' backslash instead. Form1's lists are copied to add before it is shown.
    ''' </summary>
    Private Sub bg_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop

        Try
            ' Handle FileDrop data.
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                ' Assign the file names to a string array, in 
                ' case the user has selected multiple files.
                Dim files() As String = CType(e.Data.GetData(DataFormats.FileDrop, True), String())
                Dim file As String
                For Each file In files
                    ' The drive is compared by its first two characters, such as "C:". Paths on
                    ' the application's drive are stored with that prefix replaced, so
                    ' C:\Tools\x.exe becomes %DRIVE%\Tools\x.exe. Other paths are kept as given.
                    If Not file.StartsWith(Strings.Left(My.Application.Info.DirectoryPath, 2)) Then
                        Dim di As FileVersionInfo = FileVersionInfo.GetVersionInfo(file)
                        add.TextBox3.Text = file
                        add.TextBox1.Text = di.ProductName
                        If di.ProductName = "" Then
                            Dim teile As Array
                            teile = file.Split("\")
                            add.TextBox1.Text = teile(teile.Length - 1)
                        End If
                        add.TextBox2.Text = di.Comments
                        addkategorie.category = Form1.category
                        add.names = Form1.names
                        add.category = Form1.category
                        add.startfiles = Form1.startfiles
                        Form1.ending = "false"
                        add.Show()
                        add.BringToFront()
                        add.TextBox1.Select()
                        Me.Close()
                        Form1.Close()
                    Else
                        Dim di As FileVersionInfo = FileVersionInfo.GetVersionInfo(file)
                        file = file.Replace(Strings.Left(My.Application.Info.DirectoryPath, 2), "%DRIVE%")
                        add.TextBox3.Text = file
                        add.TextBox1.Text = di.ProductName
                        If di.ProductName = "" Then
                            Dim teile As Array
                            teile = file.Split("\")
                            add.TextBox1.Text = teile(teile.Length - 1)
                        End If
                        add.TextBox2.Text = di.Comments
                        addkategorie.category = Form1.category
                        add.names = Form1.names
                        add.category = Form1.category
                        add.startfiles = Form1.startfiles
                        Form1.ending = "false"
                        add.Show()
                        add.BringToFront()
                        add.TextBox1.Select()
                        Form1.Close()
                        Me.Close()
                    End If
                Next
            End If
        Catch ex As Exception
            ' Any failure while reading the drop or the version info shows language(198) instead
            ' of the exception text.
            MessageBox.Show(sprachdb.language(198), sprachdb.language(135), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
      
    End Sub

    Private Sub bg_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
        ' Whatever format is offered, this last assignment leaves the effect as Copy. bg_DragDrop
        ' then decides what it accepts by checking for FileDrop.
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub bg_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp

    End Sub

    Private Sub bg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        ' Clicking the background moves focus to Form1.List1.
        Form1.List1.Focus()
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' This sets Form1.ending to "false" and copies Form1's lists, settings, skin and spacing
        ' values into optionen. It then shows optionen and closes this window and Form1.
        Form1.ending = "false"
        optionen.names = Form1.names
        optionen.descriptions = Form1.descriptions
        optionen.startfiles = Form1.startfiles
        optionen.category = Form1.category
        optionen.arguments = Form1.arguments
        optionen.einstellungen = Form1.einstellungen
        optionen.ordner = Form1.ordner2
        optionen.skin = Form1.skin
        optionen.abstand = Form1.abstand
        optionen.symbols = Form1.symbols
        optionen.Show()
        Me.Close()
        Form1.Close()
    End Sub

    Private Sub PictureBox2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        ' As in loading, the options hover image is drawn only when options is True.
        If options = True Then
            Dim g As Graphics
            Me.facebitmap = Me.first.Clone
            g = Graphics.FromImage(Me.facebitmap)
            g.DrawImage(Me.optionshover, Me.PictureBox2.Location.X, Me.PictureBox2.Location.Y, Me.optionshover.Width, Me.optionshover.Height)
            g.Dispose()
            Me.SetBitmap(facebitmap)
        End If
        
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        If options = True Then
            Me.SetBitmap(Me.first)
        End If
        

    End Sub
    Private Sub bg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated


        ' This applies the same mouse-button check as bg_Enter. Here, though, Timer4 stops only
        ' when einstellungen(10) is non-empty.
        If GetAsyncKeyState(1) > 0 Or GetAsyncKeyState(2) > 0 Or GetAsyncKeyState(4) > 0 Then
        Else
            Form1.BringToFront()
        End If

        If Form1.einstellungen(10) <> "" Then
            Form1.Timer4.Stop()
        End If

    End Sub
   

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The first tick after a snap turns dragging back on and stops the timer, so it fires once
        ' per snap.
        stopdragging = False
        Timer1.Stop()
    End Sub
End Class
