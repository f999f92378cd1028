' Builds a vertical list of launcher tiles from the parallel entry arrays, starts the program or
' link behind a clicked tile, and handles arrow-key highlighting and scrolling. loaditems must run
' after those arrays, bg and the colour arrays are filled. It rebuilds btnArray, where slot b
' holds the tile of entry b, and wires each tile's Click to btnArray_Click. btnArray_Click maps
' the clicked tile back to its entry index, puts that entry's arguments in argument and calls
' startProcess, which launches through the shared install Process and may hide Form1 and the bg
' form. Timer1 then polls install until it exits and shows those forms again, while list_KeyDown
' moves btnselected over btnArray and marks the current tile with PaintBorder.
Imports System.IO

Public Class list
    ''' <summary>
    ''' One Process object serves every launch. startProcess overwrites its StartInfo and starts it
    ''' again, and Timer1_Tick checks HasExited on it, so only the most recent launch is watched.
    ''' </summary>
    Public install As Process = New Process()

    Dim colors
    ''' <summary>
    ''' Background slice cut from bg for the current row height. Every tile of one loaditems call
    ''' receives this same bitmap, and the next call disposes it before cutting a new one.
    ''' </summary>
    Dim imagebg As Image

#Region "Button-Designierung"
    ''' <summary>
    ''' Entry index of the tile highlighted by the arrow keys. list_KeyDown uses it directly as a
    ''' btnArray index, so it counts entries, not visible rows.
    ''' </summary>
    Public btnselected As Single = 0
    ''' <summary>
    ''' Slot b holds the tile for entry b, so the list holds at most 201 entries (indices 0 to 200).
    ''' A slot stays Nothing when the entry's start file is missing. It holds a tile that was never
    ''' added to the control when the entry is outside the chosen category.
    ''' </summary>
    Public btnArray(200) As Button
    Private btnstart(200) As String
    ''' <summary>
    ''' Four values passed, in order, as the first four arguments of every tile's TextAnzeige call.
    ''' </summary>
    Public farbetitel
    Public farbebeschreibung
    ''' <summary>
    ''' Four values that PaintBorder reads as alpha, red, green and blue for the highlight pen;
    ''' loaditems also hands them to every tile.
    ''' </summary>
    Public farbeborder
    ''' <summary>
    ''' Source bitmap that loaditems slices with GetPicturePart. It must be set before loaditems
    ''' runs, because the slice is cut outside any Try.
    ''' </summary>
    Public bg As Bitmap
    Private position As Point
    Public bgfarbe
#End Region

    Public argument As String

    ''' <summary>
    ''' names, descriptions, category, startfiles and arguments are parallel: index b in each
    ''' describes the same entry, and the same index picks the image from ImageList1 and the slot in
    ''' btnArray. loaditems walks names, so the others are expected to be at least as long. A
    ''' shorter descriptions, arguments or ImageList1 only leaves that tile property unset, while a
    ''' shorter startfiles or category ends the load at that entry.
    ''' </summary>
    Public names() As String
    Public descriptions() As String
    Public category() As String
    Public startfiles() As String
    Public arguments() As String
    Public skin As String
    Public location1 As Point
    ''' <summary>
    ''' Number of tiles placed so far in the current load; loaditems uses it to stack each new tile
    ''' directly below the previous one.
    ''' </summary>
    Public einträge As Single

#Region "Item-Laden"

    ''' <summary>
    ''' Copies the pixels inside Region of SourceImage into a new bitmap of Region's size, placed at
    ''' its top-left corner. The caller owns the result and must dispose it; loaditems keeps it in
    ''' imagebg and disposes it on the next load. A Region with zero or negative width or height
    ''' makes the Bitmap constructor throw.
    ''' </summary>
    Public Function GetPicturePart(ByVal SourceImage As System.Drawing.Image, ByVal Region As System.Drawing.Rectangle) As Bitmap
        Dim miniImage As Bitmap

        miniImage = New Bitmap(Region.Width, Region.Height)

        Using Grafix As Graphics = Graphics.FromImage(miniImage)

            'copy the correct part of the source image into the new image
            Grafix.DrawImage(SourceImage, New Rectangle(0, 0, Region.Width, Region.Height), Region, GraphicsUnit.Pixel)

        End Using

        Return miniImage

    End Function

    ''' <summary>
    ''' ANSI entry point of ExtractIcon, so the file name is marshalled as an ANSI string; the icon
    ''' handle it returns belongs to the caller.
    ''' </summary>
    Private Declare Function ExtractIcon Lib "shell32.dll" Alias "ExtractIconA" (ByVal hInst As IntPtr, ByVal lpszExeFileName As String, ByVal nIconIndex As Integer) As IntPtr
    Public SRCCOPY As Integer = &HCC0020
    ''' <summary>
    ''' GetDC and ReleaseDC work as a pair: a device context obtained with GetDC is handed back with
    ''' ReleaseDC for the same window.
    ''' </summary>
    Private Declare Function GetDC Lib "user32" (ByVal hWnd As Integer) As IntPtr
    Private Declare Function ReleaseDC Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal hDC As IntPtr) As Integer

    Private Declare Function BitBlt Lib "gdi32.dll" (ByVal hDCDest As IntPtr, ByVal XDest As Integer, ByVal YDest As Integer, ByVal WidthDest As Integer, ByVal HeightDest As Integer, ByVal hDCSrc As IntPtr, ByVal XSrc As Integer, ByVal YSrc As Integer, ByVal dwRop As Integer) As Boolean

    ''' <summary>
    ''' Objects from CreateCompatibleDC and CreateCompatibleBitmap are released with DeleteDC and
    ''' DeleteObject, and a bitmap is selected out with SelectObject before it is deleted.
    ''' </summary>
    Private Declare Function CreateCompatibleBitmap Lib "gdi32.dll" (ByVal hDC As IntPtr, ByVal nWidth As Integer, ByVal nHeight As Integer) As IntPtr

    Private Declare Function CreateCompatibleDC Lib "gdi32.dll" (ByVal hdc As IntPtr) As IntPtr
    Private Declare Function DeleteDC Lib "gdi32.dll" (ByVal hDC As IntPtr) As Boolean
    Private Declare Function DeleteObject Lib "gdi32.dll" (ByVal hObject As IntPtr) As Boolean
    Private Declare Function SelectObject Lib "gdi32.dll" (ByVal hDC As IntPtr, ByVal hGdiObj As IntPtr) As IntPtr

    Private Declare Auto Function GetDesktopWindow Lib "user32.dll" () As IntPtr

    ''' <summary>
    ''' Rebuilds the tile list for one category; compact picks 20-pixel rows instead of 38-pixel
    ''' rows. Entries are visited in index order. An entry gets a tile only if its target qualifies:
    ''' a file under the Programme folder for paths starting with a backslash, any http or https
    ''' link, or an existing file otherwise. The tile is shown only if the entry's category matches.
    ''' </summary>
    Public Sub loaditems(ByVal kategorie As String, ByVal compact As Boolean)

        ' Turns on double-buffered user painting for the list so that redrawing many tiles does
        ' not flicker.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or
                               ControlStyles.UserPaint Or
                               ControlStyles.DoubleBuffer, True)
        ' The background slice must match the button size set below: width minus 20, and height 38
        ' or 20. The control must be wider than 20 pixels, because a bitmap with zero or negative
        ' width throws, and this happens outside any Try. The previous call's slice goes with its
        ' buttons below.
        If imagebg IsNot Nothing Then imagebg.Dispose()
        If compact = False Then
            imagebg = GetPicturePart(bg, New Rectangle(0, 0, Me.Width - 20, 38))
        Else
            imagebg = GetPicturePart(bg, New Rectangle(0, 0, Me.Width - 20, 20))
        End If
        ' Expands the %DRIVE% placeholder in place with the first two characters of the program
        ' folder. With the program in D:\Tools\Launcher the prefix is "D:", so
        ' "%DRIVE%\Games\x.exe" becomes "D:\Games\x.exe". Because startfiles itself changes, later
        ' calls and btnArray_Click see the expanded path. This loop is outside any Try, so every
        ' startfiles element must be non-null.
        For a = 0 To startfiles.Length - 1
            If startfiles(a).Contains("%DRIVE%") Then
                startfiles(a) = startfiles(a).Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2))
            End If
        Next

        ' Takes the previous call's buttons off the control so the new set does not stack on top
        ' of them, and frees them; an entry that gets no new tile leaves an empty slot.
        For i = 0 To btnArray.Length - 1
            Me.Controls.Remove(btnArray(i))
            If btnArray(i) IsNot Nothing Then btnArray(i).Dispose() : btnArray(i) = Nothing
        Next


        ' Reset so that the first matching entry of this load lands at y = 0.
        einträge = 0
        ' With an empty names the loop is skipped, and the list stays empty after the old tiles
        ' were removed.
        If names.Length > 0 Then
            ' One Try covers the whole loop. An exception the inner Try blocks do not catch
            ' silently ends the load at that entry and keeps the tiles built so far. Examples are
            ' startfiles or category being shorter than names, or more than 201 entries.
            Try
                For b = 0 To names.Length - 1
                    ' A leading backslash marks a path relative to the Programme folder beside the
                    ' executable. For example, "\Tool\run.exe" is checked as <program
                    ' folder>\Programme\Tool\run.exe.
                    If startfiles(b).ToString.StartsWith("\") Then
                        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Programme" & startfiles(b).ToString) Then
                            ' The tile is created as soon as the file exists, before the category
                            ' check. An entry that is filtered out still fills its btnArray slot,
                            ' but its tile is never added to the control or positioned.
                            btnArray(b) = New Button
                            ' The entry passes when kategorie equals its category, or when
                            ' kategorie equals sprachdb.language(147), which lets every entry
                            ' through.
                            If kategorie = category(b).ToString Or kategorie = sprachdb.language(147) Then
                                ' Counted only for shown tiles, so filtered entries leave no gap.
                                ' If entries 0 and 3 match and 1 and 2 do not, tile 0 sits at y =
                                ' 0 and tile 3 at y = 38.
                                einträge = einträge + 1
                                If compact = False Then
                                    With btnArray(b)
                                        ' nummer stores the entry index on the tile itself; the
                                        ' tile's position on screen does not depend on it.
                                        btnArray(b).nummer = b
                                        ' Each property is set in its own Try, so a missing value
                                        ' leaves just that property at its default and the tile is
                                        ' still built.
                                        Try
                                            btnArray(b).farbedescription = farbebeschreibung
                                        Catch ex1 As Exception
                                        End Try
                                        Try
                                            btnArray(b).argument = arguments(b)
                                        Catch ex2 As Exception
                                        End Try
                                        Try
                                            btnArray(b).start = startfiles(b)
                                        Catch ex3 As Exception

                                        End Try
                                        Try
                                            btnArray(b).farbetitel = farbetitel
                                        Catch ex As Exception

                                        End Try
                                        Try
                                            btnArray(b).description = descriptions(b)
                                        Catch ex0 As Exception

                                        End Try
                                        Try
                                            btnArray(b).title = names(b)
                                        Catch ex4 As Exception

                                        End Try
                                        Try
                                            btnArray(b).farbeborder = farbeborder
                                        Catch ex1a As Exception

                                        End Try
                                        Try
                                            ' The image is picked by entry index, so ImageList1
                                            ' must hold its images in the same order as names.
                                            btnArray(b).image = ImageList1.Images(b)
                                        Catch ex5 As Exception

                                        End Try


                                        ' Every tile of this load receives the same imagebg
                                        ' object, which the next loaditems call disposes.
                                        Try
                                            btnArray(b).BackgroundImage = imagebg
                                            btnArray(b).bg = imagebg

                                        Catch ex6 As Exception
                                        End Try

                                        ' TextAnzeige is outside the per-property Try blocks. If
                                        ' farbetitel or farbedescription is Nothing or has fewer
                                        ' than four elements, the exception reaches the outer
                                        ' Catch and no later entry gets a tile. The last argument
                                        ' is 0 in every branch.
                                        btnArray(b).TextAnzeige(farbetitel(0),
                                                                farbetitel(1),
                                                                farbetitel(2),
                                                                farbetitel(3),
                                                                btnArray(b).farbedescription(0),
                                                                btnArray(b).farbedescription(1),
                                                                btnArray(b).farbedescription(2),
                                                                btnArray(b).farbedescription(3),
                                                                btnArray(b).title,
                                                                btnArray(b).description,
                                                                0)
                                        ' Making the list the parent puts the tile on screen. The
                                        ' width leaves 20 pixels on the right, matching the width
                                        ' of the imagebg slice.
                                        .Parent = Me
                                        .Parent.Controls.Add(btnArray(b))
                                        ' Name and TabIndex use the entry index, so they skip
                                        ' numbers where entries are filtered out or have no file.
                                        .Name = "Button" & b
                                        .TabIndex = b
                                        .Size = New Size(Me.Size.Width - 20, 38)
                                        ' Full-size rows are 38 pixels apart; the first shown tile
                                        ' has einträge = 1 and so y = 0.
                                        .Location = New Point(0, 38 * (einträge - 1))
                                        .Visible = True
                                        ' Every tile shares btnArray_Click, which finds the entry
                                        ' by looking the sender up in btnArray.
                                        AddHandler .Click, AddressOf btnArray_Click

                                    End With
                                Else
                                    'STARTCOMPACTMODUS
                                    With btnArray(b)

                                        ' The compact branch sets the same properties as the
                                        ' full-size one, but marks the tile compact and uses
                                        ' 20-pixel rows.
                                        btnArray(b).compact = True
                                        btnArray(b).nummer = b

                                        Try
                                            btnArray(b).farbedescription = farbebeschreibung
                                        Catch ex1 As Exception
                                        End Try
                                        Try
                                            btnArray(b).argument = arguments(b)
                                        Catch ex2 As Exception
                                        End Try
                                        Try
                                            btnArray(b).start = startfiles(b)
                                        Catch ex3 As Exception

                                        End Try
                                        Try
                                            btnArray(b).farbetitel = farbetitel
                                        Catch ex As Exception

                                        End Try
                                        Try
                                            btnArray(b).description = descriptions(b)
                                        Catch ex0 As Exception

                                        End Try
                                        Try
                                            btnArray(b).title = names(b)
                                        Catch ex4 As Exception

                                        End Try
                                        Try
                                            btnArray(b).farbeborder = farbeborder
                                        Catch ex1a As Exception

                                        End Try
                                        Try
                                            btnArray(b).image = ImageList1.Images(b)
                                        Catch ex5 As Exception

                                        End Try


                                        Try
                                            btnArray(b).BackgroundImage = imagebg
                                            btnArray(b).bg = imagebg

                                        Catch ex6 As Exception
                                        End Try

                                        btnArray(b).TextAnzeige(farbetitel(0),
                                                                farbetitel(1),
                                                                farbetitel(2),
                                                                farbetitel(3),
                                                                btnArray(b).farbedescription(0),
                                                                btnArray(b).farbedescription(1),
                                                                btnArray(b).farbedescription(2),
                                                                btnArray(b).farbedescription(3),
                                                                btnArray(b).title,
                                                                btnArray(b).description,
                                                                0)
                                        .Parent = Me
                                        .Parent.Controls.Add(btnArray(b))
                                        .Name = "Button" & b
                                        .TabIndex = b
                                        .Size = New Size(Me.Size.Width - 20, 20)
                                        ' Compact rows are 20 pixels apart; for example, the third
                                        ' shown tile sits at y = 40.
                                        .Location = New Point(0, 20 * (einträge - 1))
                                        .Visible = True
                                        AddHandler .Click, AddressOf btnArray_Click


                                    End With
                                    '''ENDE STARTCOMPACTMODUS
                                End If
                            End If
                        End If
                    ElseIf startfiles(b).StartsWith("http://") Or startfiles(b).StartsWith("https://") Then
                        ' Links are not checked for existence, so every http or https entry gets a
                        ' tile; btnArray_Click later opens its start value with Process.Start.
                        btnArray(b) = New Button
                        If kategorie = category(b).ToString Or kategorie = sprachdb.language(147) Then
                            einträge = einträge + 1
                            ' Apart from the missing existence check, the link branch builds tiles
                            ' the same way as the file branches.
                            If compact = False Then


                                With btnArray(b)

                                    'nummer ändern
                                    btnArray(b).nummer = b

                                    Try
                                        btnArray(b).farbedescription = farbebeschreibung
                                    Catch ex7 As Exception
                                    End Try

                                    Try
                                        btnArray(b).argument = arguments(b)
                                    Catch ex8 As Exception
                                    End Try
                                    Try
                                        btnArray(b).start = startfiles(b)
                                    Catch ex9 As Exception
                                    End Try
                                    Try
                                        btnArray(b).farbetitel = farbetitel
                                    Catch ex10 As Exception
                                    End Try
                                    Try
                                        btnArray(b).description = descriptions(b)
                                    Catch ex10a As Exception

                                    End Try

                                    Try
                                        btnArray(b).title = names(b)
                                    Catch ex11 As Exception

                                    End Try

                                    Try
                                        btnArray(b).farbeborder = farbeborder
                                    Catch ex11a As Exception
                                    End Try


                                    Try
                                        btnArray(b).image = ImageList1.Images(b)
                                    Catch ex11a As Exception

                                    End Try

                                    Try
                                        btnArray(b).BackgroundImage = imagebg
                                        btnArray(b).bg = imagebg

                                    Catch ex11b As Exception
                                    End Try

                                    btnArray(b).TextAnzeige(farbetitel(0),
                                                                farbetitel(1),
                                                                farbetitel(2),
                                                                farbetitel(3),
                                                                btnArray(b).farbedescription(0),
                                                                btnArray(b).farbedescription(1),
                                                                btnArray(b).farbedescription(2),
                                                                btnArray(b).farbedescription(3),
                                                            btnArray(b).title,
                                                            btnArray(b).description,
                                                            0)

                                    .Parent = Me
                                    .Parent.Controls.Add(btnArray(b))
                                    .Name = "Button" & b
                                    .TabIndex = b
                                    .Size = New Size(Me.Size.Width - 20, 38)
                                    .Location = New Point(0, 38 * (einträge - 1))
                                    .Visible = True
                                    AddHandler .Click, AddressOf btnArray_Click
                                End With
                            Else
                                'STARTCOMPACTMODUS
                                With btnArray(b)

                                    'nummer ändern
                                    btnArray(b).nummer = b
                                    ' The compact link tile is marked compact right after its
                                    ' entry index is set, then filled like the others.
                                    btnArray(b).compact = True
                                    Try
                                        btnArray(b).farbedescription = farbebeschreibung
                                    Catch ex7 As Exception
                                    End Try


                                    Try
                                        btnArray(b).farbetitel = farbetitel
                                    Catch ex10 As Exception
                                    End Try
                                    Try
                                        btnArray(b).description = descriptions(b)
                                    Catch ex10a As Exception

                                    End Try
                                    Try
                                        btnArray(b).argument = arguments(b)
                                    Catch ex8 As Exception
                                    End Try
                                    Try
                                        btnArray(b).start = startfiles(b)
                                    Catch ex9 As Exception
                                    End Try
                                    Try
                                        btnArray(b).title = names(b)
                                    Catch ex11 As Exception

                                    End Try

                                    Try
                                        btnArray(b).farbeborder = farbeborder
                                    Catch ex11a As Exception
                                    End Try


                                    Try
                                        btnArray(b).image = ImageList1.Images(b)
                                    Catch ex11a As Exception

                                    End Try

                                    Try
                                        btnArray(b).BackgroundImage = imagebg
                                        btnArray(b).bg = imagebg

                                    Catch ex11b As Exception
                                    End Try


                                    btnArray(b).TextAnzeige(farbetitel(0),
                                                                farbetitel(1),
                                                                farbetitel(2),
                                                                farbetitel(3),
                                                                btnArray(b).farbedescription(0),
                                                                btnArray(b).farbedescription(1),
                                                                btnArray(b).farbedescription(2),
                                                                btnArray(b).farbedescription(3),
                                                            btnArray(b).title,
                                                            btnArray(b).description,
                                                            0)

                                    .Parent = Me
                                    .Parent.Controls.Add(btnArray(b))
                                    .Name = "Button" & b
                                    .TabIndex = b
                                    .Size = New Size(Me.Size.Width - 20, 20)
                                    .Location = New Point(0, 20 * (einträge - 1))
                                    .Visible = True
                                    AddHandler .Click, AddressOf btnArray_Click

                                End With
                                '''ENDE STARTCOMPACTMODUS
                            End If
                        End If
                        'end starts with https and http
                    Else


                        ' Any other start value is taken as a full path, or a path relative to the
                        ' current directory, and must name an existing file. A value that matches
                        ' no branch, such as an ftp link, gets no tile.
                        If My.Computer.FileSystem.FileExists(startfiles(b).ToString) Then
                            btnArray(b) = New Button
                            ' Same category test as the other branches, comparing category(b)
                            ' directly.
                            If kategorie = category(b) Or kategorie = sprachdb.language(147) Then

                                einträge = einträge + 1

                                ' From here the tile is built exactly as in the Programme-folder
                                ' branch, with 38- or 20-pixel rows.
                                If compact = False Then
                                    With btnArray(b)


                                        'nummer ändern
                                        btnArray(b).nummer = b

                                        Try
                                            btnArray(b).farbedescription = farbebeschreibung
                                        Catch ex12 As Exception
                                        End Try
                                        Try
                                            btnArray(b).argument = arguments(b)
                                        Catch ex13 As Exception
                                        End Try
                                        Try
                                            btnArray(b).start = startfiles(b)
                                        Catch ex14 As Exception

                                        End Try

                                        Try
                                            btnArray(b).farbetitel = farbetitel

                                        Catch ex15 As Exception

                                        End Try
                                        Try
                                            btnArray(b).description = descriptions(b)
                                        Catch ex16 As Exception

                                        End Try
                                        Try
                                            btnArray(b).title = names(b)
                                        Catch ex17 As Exception

                                        End Try

                                        Try
                                            btnArray(b).farbeborder = farbeborder
                                        Catch ex17a As Exception
                                        End Try


                                        Try
                                            btnArray(b).image = ImageList1.Images(b)
                                        Catch ex18 As Exception

                                        End Try

                                        Try
                                            btnArray(b).BackgroundImage = imagebg
                                            btnArray(b).bg = imagebg

                                        Catch ex19 As Exception
                                        End Try

                                        btnArray(b).TextAnzeige(farbetitel(0),
                                                                farbetitel(1),
                                                                farbetitel(2),
                                                                farbetitel(3),
                                                                btnArray(b).farbedescription(0),
                                                                btnArray(b).farbedescription(1),
                                                                btnArray(b).farbedescription(2),
                                                                btnArray(b).farbedescription(3),
                                                            btnArray(b).title,
                                                            btnArray(b).description,
                                                            0)

                                        .Parent = Me
                                        .Parent.Controls.Add(btnArray(b))
                                        .Name = "Button" & b
                                        .TabIndex = b
                                        .Size = New Size(Me.Size.Width - 20, 38)
                                        .Location = New Point(0, 38 * (einträge - 1))
                                        .Visible = True
                                        AddHandler .Click, AddressOf btnArray_Click
                                    End With
                                Else
                                    'STARTCOMPACTMODUS
                                    With btnArray(b)

                                        'nummer ändern
                                        btnArray(b).nummer = b
                                        btnArray(b).compact = True
                                        Try
                                            btnArray(b).farbedescription = farbebeschreibung
                                        Catch ex12 As Exception
                                        End Try

                                        Try
                                            btnArray(b).farbetitel = farbetitel
                                        Catch ex15 As Exception
                                        End Try

                                        Try
                                            btnArray(b).argument = arguments(b)
                                        Catch ex13 As Exception
                                        End Try
                                        Try
                                            btnArray(b).start = startfiles(b)
                                        Catch ex14 As Exception

                                        End Try


                                        Try
                                            btnArray(b).description = descriptions(b)
                                        Catch ex16 As Exception

                                        End Try
                                        Try
                                            btnArray(b).title = names(b)
                                        Catch ex17 As Exception

                                        End Try

                                        Try
                                            btnArray(b).farbeborder = farbeborder
                                        Catch ex17a As Exception
                                        End Try


                                        Try
                                            btnArray(b).image = ImageList1.Images(b)
                                        Catch ex18 As Exception

                                        End Try

                                        Try
                                            btnArray(b).BackgroundImage = imagebg
                                            btnArray(b).bg = imagebg

                                        Catch ex19 As Exception
                                        End Try

                                        btnArray(b).TextAnzeige(farbetitel(0),
                                                                farbetitel(1),
                                                                farbetitel(2),
                                                                farbetitel(3),
                                                                btnArray(b).farbedescription(0),
                                                                btnArray(b).farbedescription(1),
                                                                btnArray(b).farbedescription(2),
                                                                btnArray(b).farbedescription(3),
                                                            btnArray(b).title,
                                                            btnArray(b).description,
                                                            0)

                                        .Parent = Me
                                        .Parent.Controls.Add(btnArray(b))
                                        .Name = "Button" & b
                                        .TabIndex = b
                                        .Size = New Size(Me.Size.Width - 20, 20)
                                        .Location = New Point(0, 20 * (einträge - 1))
                                        .Visible = True
                                        AddHandler .Click, AddressOf btnArray_Click
                                    End With
                                    '''ENDE STARTCOMPACTMODUS
                                End If
                            End If
                        End If
                    End If
                Next

            Catch ex20 As Exception

            End Try
        End If

    End Sub
#End Region


    ''' <summary>
    ''' Relies on argument already holding the clicked entry's arguments, because btnArray_Click sets
    ''' it just before calling.
    ''' </summary>
    Friend Sub startProcess(ByVal path As String, ByVal filename As String, Optional ByVal RunAsAdmin As Boolean = False)
        ' path is the folder the program runs in; btnArray_Click passes the directory part of the
        ' file's full path, ending in a backslash.
        install.StartInfo.WorkingDirectory = path
        install.StartInfo.FileName = filename
        ' %DRIVE% in the arguments is expanded on every launch, with the same two-character drive
        ' prefix that loaditems uses for start files; argument itself stays unchanged. A Nothing
        ' argument throws here, and btnArray_Click's message box shows the error.
        If argument.Contains("%DRIVE%") Then
            install.StartInfo.Arguments = argument.Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2))


        Else
            install.StartInfo.Arguments = argument
        End If


        ' The runas verb only takes effect with UseShellExecute True, in which case Windows asks
        ' for elevation. The other branch resets both fields, because install is reused and would
        ' keep the previous launch's settings. Calls from btnArray_Click use the default False.
        If RunAsAdmin Then
            install.StartInfo.UseShellExecute = True
            install.StartInfo.Verb = "runas"
        Else
            install.StartInfo.UseShellExecute = False
            install.StartInfo.Verb = Nothing
        End If
        ' Start throws, for example when the file no longer exists. The exception goes to the
        ' caller before any window is hidden.
        install.Start()

        ' When Form1.einstellungen(5) is "True", a launch hides Form1 and the bg form and switches
        ' Form1's angezeigt flag and menu entry to match.
        If Form1.einstellungen(5) = "True" Then
            Form1.Hide()
            My.Forms.bg.Hide()
            Form1.angezeigt = "false"
            Form1.ZeigenVersteckenToolStripMenuItem.Text = "Anzeigen"
        End If
        ' When Form1.einstellungen(8) is "Yes", Timer1 starts polling install so the windows come
        ' back when the launched program exits.
        If Form1.einstellungen(8) = "Yes" Then
            Timer1.Start()
        End If

    End Sub

#Region "Button-Click Starter"
    ''' <summary>
    ''' Click handler shared by every tile built in loaditems.
    ''' </summary>
    Private Sub btnArray_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' A right click opens the tile's menu and starts nothing.
        If TypeOf e Is MouseEventArgs AndAlso CType(e, MouseEventArgs).Button = MouseButtons.Right Then Exit Sub
        ' sender is expected to be a tile; this cast is outside the Try.
        Dim j As Button = CType(sender, Button)

        Dim currentIndex As Integer = -1

        ' Looks the tile up by reference, so the index found is the entry index under which
        ' loaditems stored it, whatever its position on screen. A tile missing from btnArray
        ' leaves currentIndex at -1, and nothing starts.
        For i As Integer = LBound(btnArray) To UBound(btnArray)
            If btnArray(i) Is j Then
                currentIndex = i
                Exit For
            End If
        Next i

        If currentIndex > -1 Then
            Try
                ' Must be set before startProcess, which reads argument for the arguments.
                argument = arguments(currentIndex)

                ' The three cases mirror loaditems: a Programme-relative path, a link, or a full
                ' path.
                If startfiles(currentIndex).StartsWith("\") Then

                    ' The working folder is the full path with the file name cut off. For program
                    ' folder C:\App and start value "\Tool\run.exe", the full path is
                    ' C:\App\Programme\Tool\run.exe (29 characters). Taking away run.exe (7
                    ' characters) leaves the first 22 characters, C:\App\Programme\Tool\.
                    startProcess(Strings.Left(System.IO.Path.GetFullPath(My.Application.Info.DirectoryPath & "\Programme" & startfiles(currentIndex).ToString), System.IO.Path.GetFullPath(My.Application.Info.DirectoryPath & "\Programme" & startfiles(currentIndex)).Length - System.IO.Path.GetFileName(My.Application.Info.DirectoryPath & "\Programme" & startfiles(currentIndex)).Length), My.Application.Info.DirectoryPath & "\Programme" & startfiles(currentIndex))
                ElseIf startfiles(currentIndex).StartsWith("http://") Or startfiles(currentIndex).StartsWith("https://") Then

                    ' Links bypass startProcess. argument is not passed, install is not used, and
                    ' the window hiding and Timer1 steps do not run.
                    Process.Start(startfiles(currentIndex))

                Else
                    ' Same split for a full path: D:\Games\x.exe (14 characters) minus x.exe (5)
                    ' gives the working folder D:\Games\ and the file name D:\Games\x.exe.
                    startProcess(Strings.Left(System.IO.Path.GetFullPath(startfiles(currentIndex)), System.IO.Path.GetFullPath(startfiles(currentIndex)).Length - System.IO.Path.GetFileName(startfiles(currentIndex)).Length), startfiles(currentIndex))
                End If
            Catch ex As Exception
                ' Any failure during the launch, including one thrown in startProcess, is shown as
                ' its message and otherwise ignored.
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub
#End Region

#Region "Auto-Show"
    ''' <summary>
    ''' Starts Timer1, whose ticks watch the shared install process.
    ''' </summary>
    Sub wait(ByVal process As Process)
        Timer1.Start()
    End Sub
    ''' <summary>
    ''' Polls the shared install process; each tick does nothing until it has exited. Before install
    ''' has ever been started, HasExited throws, the empty Catch absorbs it, and the timer keeps
    ''' ticking.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            If install.HasExited Then
                My.Forms.bg.Show()
                Form1.Show()
                Form1.angezeigt = "true"
                ' Both forms are first made TopMost, then taken off again when
                ' Form1.einstellungen(4) is "No"; with any other value they stay TopMost.
                My.Forms.bg.TopMost = True
                Form1.TopMost = True
                If Form1.einstellungen(4) = "No" Then
                    My.Forms.bg.TopMost = False
                    Form1.TopMost = False
                End If

                ' Stopping here restores the windows once per exit; the next launch restarts the
                ' timer.
                Timer1.Stop()

            End If
        Catch ex0 As Exception
        End Try
    End Sub
#End Region

#Region "Pfeil Steuerung"
    ''' <summary>
    ''' The arrow keys move the highlight one entry at a time over btnArray. Because btnselected
    ''' counts entries, it can land on an empty slot, where no border is drawn, or on a filtered-out
    ''' tile that is not shown.
    ''' </summary>
    Private Sub list_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Up Then


            ' Up stops at entry 0; from -1 it does nothing.
            If btnselected > 0 Then


                ' Refresh repaints the old tile, which wipes the border PaintBorder drew with
                ' CreateGraphics, because such drawing is not kept across repaints.
                If btnArray(btnselected) IsNot Nothing Then btnArray(btnselected).Refresh()
                btnselected = btnselected - 1

                PaintBorder(btnArray(btnselected))
            End If

        ElseIf e.KeyCode = Keys.Down And btnselected < names.Length - 1 Then


            ' -1 (set when the mouse enters the list) is no tile; Down then selects the first.
            If btnselected > -1 AndAlso btnArray(btnselected) IsNot Nothing Then btnArray(btnselected).Refresh()
            ' Down stops at the last entry; with five names the highlight runs from -1 up to 4.
            btnselected = btnselected + 1


            PaintBorder(btnArray(btnselected))
        Else
            ' Other keys, and Down at the last entry, are marked handled.
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Draws a one-pixel rectangle along the tile's inner edge straight onto its surface; the
    ''' drawing lasts only until the tile's next repaint.
    ''' </summary>
    Friend Sub PaintBorder(ByVal btn As Button)
        ' An entry whose start file is missing has no tile, so its empty slot gets no border.
        If btn Is Nothing Then Return
        ' farbeborder supplies alpha, red, green and blue in that order; each value must lie from
        ' 0 to 255, or FromArgb throws.
        Dim pinsel As Pen = New Pen(Color.FromArgb(farbeborder(0), farbeborder(1), farbeborder(2), farbeborder(3)))

        Dim pfläche As System.Drawing.Graphics
        pfläche = btn.CreateGraphics
        ' Width - 1 and Height - 1 are used because DrawRectangle covers one pixel more than the
        ' given size, so a 300 by 38 tile gets a rectangle from (0,0) to (299,37).
        pfläche.DrawRectangle(pinsel, 0, 0, btn.Size.Width - 1, btn.Size.Height - 1)
        pfläche.Dispose()
    End Sub


    ''' <summary>
    ''' Moves every tile by the scroll distance; scrolling from 0 to 38 shifts each tile 38 pixels
    ''' up, one full-size row. Slots without a tile throw inside the Try and are skipped, and tiles
    ''' that were never shown are moved as well.
    ''' </summary>
    Private Sub VScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        For i As Integer = 0 To names.Length - 1
            Try

                btnArray(i).Location = New Point(0, btnArray(i).Location.Y + (e.OldValue - e.NewValue))

            Catch ex0 As Exception
            End Try
        Next
        ' Scrolling stops Form1.Timer4 whenever Form1.einstellungen(10) is not empty.
        If Form1.einstellungen(10) <> "" Then
            Form1.Timer4.Stop()
        End If

    End Sub
    ''' <summary>
    ''' Scrolling the list itself only stops Timer4 under the same condition; the tiles are not
    ''' moved here.
    ''' </summary>
    Private Sub list_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles MyBase.Scroll
        If Form1.einstellungen(10) <> "" Then
            Form1.Timer4.Stop()
        End If

    End Sub
#End Region
End Class
