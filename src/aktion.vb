' Asks whether to run a program, shows that program's icon and starts it on confirmation. On load
' it fills the texts from the language table and replaces %DRIVE% in path with the application's
' drive. If the file is missing, the form closes; otherwise it shows the icon from ExtractIcon for
' .exe files and from the shell for other files. Button1 starts the resolved path with its folder
' as working directory and with parameter as arguments, shows any error, then closes the form. The
' fields path, parameter and aktionsname are read in Load and Click, so they must be set before
' the form is shown.
Imports System.Runtime.InteropServices

''' <summary>
''' Asks before starting the program at path; aktionsname is the name shown in the question,
''' parameter the argument string.
''' </summary>
Public Class aktion
    Public ergebnis As Boolean
    Public aktionsname As String
    Public path As String
    Public parameter As String

    Private Declare Auto Function SHGetFileInfo Lib "shell32.dll" ( _
        ByVal pszPath As String, _
        ByVal dwFileAttributes As Integer, _
        ByRef psfi As SHFILEINFO, _
        ByVal cbFileInfo As Integer, _
        ByVal uFlags As Integer _
    ) As IntPtr

    Private Declare Function ExtractIcon Lib "shell32.dll" Alias "ExtractIconA" ( _
        ByVal hInst As IntPtr, _
        ByVal lpszExeFileName As String, _
        ByVal nIconIndex As Integer _
    ) As IntPtr

    Private Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Boolean

    Private Const SHGFI_ICON As Integer = &H100
    Private Const SHGFI_SMALLICON As Integer = &H1
    Private Const SHGFI_LARGEICON As Integer = &H0

    ''' <summary>
    ''' Passed by reference to SHGetFileInfo; the two strings are marshalled inline as fixed buffers
    ''' of 260 and 80 characters.
    ''' </summary>
    Private Structure SHFILEINFO
        Public hIcon As IntPtr
        Public iIcon As Integer
        Public dwAttributes As Integer

        <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=260)> _
        Public szDisplayName As String

        <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=80)> _
        Public szTypeName As String
    End Structure

    Private nIndex As Object = 0

    ''' <summary>
    ''' Returns a copy of the shell icon for any file, or Nothing if the call throws.
    ''' </summary>
    Public Shared Function GetDefaultIcon(ByVal arg As String) As System.Drawing.Icon


        Dim ic As System.Drawing.Icon = Nothing
        Dim info As SHFILEINFO
        Try

            info = New SHFILEINFO()
            info.szDisplayName = New String(Chr(0), 260)
            info.szTypeName = New String(Chr(0), 80)

            Dim hImg As IntPtr = SHGetFileInfo( _
                arg, 0, info, Marshal.SizeOf(info), _
                SHGFI_ICON)

            ' The clone keeps the returned Icon usable after DestroyIcon frees the shell's handle
            ' on the next line.
            ic = CType(System.Drawing.Icon.FromHandle(info.hIcon).Clone(), System.Drawing.Icon)
            DestroyIcon(info.hIcon)

        Catch ex As Exception
            info.szDisplayName = New String(Chr(0), 260)

        End Try
        Return ic
    End Function

    ''' <summary>
    ''' In the argument string, %DRIVE% becomes the drive, for example "E:"; Start returns without
    ''' waiting for the process.
    ''' </summary>
    Private Sub startProcess(ByVal path As String, ByVal filename As String, ByVal nowait As Boolean)
        Dim p As New Process()
        p.StartInfo.WorkingDirectory = path
        p.StartInfo.FileName = filename
        If parameter.Contains("%DRIVE%") Then
            p.StartInfo.Arguments = parameter.Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2))
        Else
            p.StartInfo.Arguments = parameter
        End If
        p.Start()

    End Sub

    Private Sub aktion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sprachtexte setzen
        TextBox1.Text = language(151).Replace("%p", aktionsname)
        Me.Text = language(139) & " - USB-Stick-Starter"
        Button1.Text = language(88)
        Button2.Text = language(89)

        ' Icon anzeigen
        Dim str2 As String = path.Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2))
        ' Closing during Load ends the dialog before it appears, so no question is asked for a
        ' missing file.
        If Not My.Computer.FileSystem.FileExists(str2) Then
            Me.Close()
            Exit Sub
        End If
        ' Only these two spellings take this branch; a name ending in ".Exe" goes to
        ' GetDefaultIcon.
        If (Strings.Right(str2, 4) = ".exe") Or (Strings.Right(str2, 4) = ".EXE") Then
            Dim h As IntPtr = ExtractIcon(Me.Handle, str2, 0)
            ' ExtractIcon gives zero when the file has no icon and 1 when it is not an executable;
            ' only other handles are drawn, and each is freed after ToBitmap has copied it.
            If Not h = IntPtr.Zero And Not h = New IntPtr(1) Then
                Dim ico As System.Drawing.Icon = System.Drawing.Icon.FromHandle(h)
                PictureBox1.BackgroundImage = ico.ToBitmap
                DestroyIcon(h)
            End If
        Else
            PictureBox1.BackgroundImage = GetDefaultIcon(str2).ToBitmap
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' The working directory is the full path cut by the file name's length:
            ' "E:\Apps\x.exe" (13 characters) minus "x.exe" (5) leaves "E:\Apps\".
            startProcess(Strings.Left(System.IO.Path.GetFullPath(path.Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2))), System.IO.Path.GetFullPath(path.Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2))).Length - System.IO.Path.GetFileName(path.Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2))).Length), path.Replace("%DRIVE%", Strings.Left(My.Application.Info.DirectoryPath, 2)).ToString, True)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' Runs after both success and a shown error, so the dialog never stays open after Button1.
        Me.Close()
    End Sub

End Class
