' Sets up a first run of a USB stick launcher: the form shows its texts in the language chosen in
' sprache1, and closing it writes the launcher's settings and button files, creates matching
' folders beside the program, then opens Form1. Every caption, category name and folder name comes
' from the sprachdb language table, so the files follow the language loaded at start.
Imports System.IO
Imports System.IO.Ports
Imports Microsoft

Public Class start

    Dim programme(0) As String
    Dim exitvalid As Boolean = False
    ''' <summary>
    ''' Used both to load the language table at start and as the Language value written to
    ''' settings.ini on close.
    ''' </summary>
    Friend sprache1 As String = "Deutsch"

    ''' <summary>
    ''' sprachdb.loadDB must run before any language() lookup below, or the captions cannot be
    ''' filled.
    ''' </summary>
    Private Sub start_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ''starteinstellungen laden
        sprachdb.loadDB(sprache1)
        Me.Text = sprachdb.language(185) + " - USB-Stick-Starter"
        Label28.Text = sprachdb.language(185) + "!"
        Label15.Text = sprachdb.language(186)
        Label4.Text = sprachdb.language(187)
        Label3.Text = sprachdb.language(188)
        Label7.Text = sprachdb.language(189)
        Label14.Text = sprachdb.language(190)
        Label20.Text = sprachdb.language(191)
        Label19.Text = sprachdb.language(192)
        Label18.Text = sprachdb.language(193)
        Label17.Text = sprachdb.language(194)
        Label2.Text = sprachdb.language(195)
        Label1.Text = sprachdb.language(196)
        NewButton1.Text = sprachdb.language(197)
    End Sub

    ''' <summary>
    ''' Runs on any close, including the window's close box, not only through NewButton1. The
    ''' uss_data folder must already exist, because StreamWriter does not create missing
    ''' directories.
    ''' </summary>
    Private Sub start_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ''einstellungsdateien schreiben (wichtig!!)
        Using writer As New IO.StreamWriter(My.Application.Info.DirectoryPath + "\uss_data\settings.ini", False)
            ' False overwrites any existing settings.ini, so earlier settings are replaced by
            ' these fixed defaults.
            writer.WriteLine("[Einstellungen]")
            writer.WriteLine("Language=" + sprache1)
            writer.WriteLine("Skin=Standard")
            writer.WriteLine("UseCategories=Yes")
            writer.WriteLine("ShowDriveState=Yes")
            writer.WriteLine("ShowButtons=Yes")
            writer.WriteLine("CompactList=No")
            writer.WriteLine("AlwaysOnTop=No")
            writer.WriteLine("FirstRun=False")
            writer.WriteLine("HideOnClick=True")
            writer.WriteLine("DriveStateView=Used")
            writer.WriteLine("Sorting=None")
            writer.WriteLine("WaitForExit=Yes")
            writer.WriteLine("[Kategorien]")
            ' The category names are written in the loaded language, one per line under
            ' [Kategorien].
            writer.WriteLine(sprachdb.language(208))
            writer.WriteLine(sprachdb.language(209))
            writer.WriteLine(sprachdb.language(210))
            writer.WriteLine(sprachdb.language(211))
            writer.WriteLine(sprachdb.language(212))
        End Using

        ' Each line holds a caption, a path, five empty fields and an icon number.
        Using createtools As New IO.StreamWriter(My.Application.Info.DirectoryPath + "\uss_data\buttons.uss")

            ' True only when the program sits at a drive root such as "E:\", since Left of three
            ' characters then equals the whole path.
            If My.Application.Info.DirectoryPath = Microsoft.VisualBasic.Left(My.Application.Info.DirectoryPath, 3) Then
                createtools.WriteLine(sprachdb.language(127) + ";\" + sprachdb.language(127) + ";;;;;Icon:37")
                createtools.WriteLine(sprachdb.language(128) + ";\" + sprachdb.language(128) + ";;;;;Icon:38")
                createtools.WriteLine(sprachdb.language(129) + ";\" + sprachdb.language(129) + ";;;;;Icon:39")
                createtools.WriteLine(sprachdb.language(130) + ";\" + sprachdb.language(130) + ";;;;;Icon:6")
            Else
                ' Drops the drive letter and colon, e.g. "E:\USS" (length 6) becomes "\USS", so
                ' each stored path starts at the drive root without naming a drive. At a root this
                ' would leave "\" and give a doubled backslash, which is why the other branch
                ' exists.
                Dim dirright As String = Microsoft.VisualBasic.Right(My.Application.Info.DirectoryPath, My.Application.Info.DirectoryPath.Length - 2)
                createtools.WriteLine(sprachdb.language(127) + ";" + dirright + "\" + sprachdb.language(127) + ";;;;;Icon:37")
                createtools.WriteLine(sprachdb.language(128) + ";" + dirright + "\" + sprachdb.language(128) + ";;;;;Icon:38")
                createtools.WriteLine(sprachdb.language(129) + ";" + dirright + "\" + sprachdb.language(129) + ";;;;;Icon:39")
                createtools.WriteLine(sprachdb.language(130) + ";" + dirright + "\" + sprachdb.language(130) + ";;;;;Icon:6")
            End If
        End Using

        ' Creates the four folders that the buttons point to, plus one more. Any exception is
        ' caught and ignored, so Form1 still opens.
        Try
            If Not My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath + "\" + sprachdb.language(127)) Then
                My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath + "\" + sprachdb.language(127))
            End If
            If Not My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath + "\" + sprachdb.language(128)) Then
                My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath + "\" + sprachdb.language(128))
            End If
            If Not My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath + "\" + sprachdb.language(129)) Then
                My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath + "\" + sprachdb.language(129))
            End If
            If Not My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath + "\" + sprachdb.language(130)) Then
                My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath + "\" + sprachdb.language(130))
            End If
            If Not My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath + "\" + sprachdb.language(214)) Then
                My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath + "\" + sprachdb.language(214))
            End If
        Catch ex As Exception
        End Try
        ' Reached only after both files are written and the folders are handled.
        Form1.Show()
    End Sub

    Private Sub NewButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewButton1.Click
        ' Close raises FormClosing, which does all the writing.
        Me.Close()
    End Sub

End Class
