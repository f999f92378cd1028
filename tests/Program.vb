Imports System.IO
Imports System.Reflection

''' <summary>
''' What the tests share: the program's data folder, fresh settings, calling a form's handler as a
''' user's click would, and answering the message boxes the program shows.
''' </summary>
Module Program
    Friend ReadOnly Data As String = My.Application.Info.DirectoryPath & "\uss_data\"

    ''' <summary>
    ''' Texts of the message boxes and titles of the file pickers shown since the last Reset; each
    ''' box is answered with Answer (or its first button), each picker with Cancel, as soon as it
    ''' shows.
    ''' </summary>
    Friend Messages As New List(Of String)
    Friend Answer As DialogResult = DialogResult.OK
    Private WithEvents Answerer As New Timer With {.Interval = 50, .Enabled = True}

    ''' <summary>
    ''' Writes settings.ini and buttons.uss as given (buttons may be Nothing) and closes every form
    ''' the last test left open, so My.Forms hands out new instances.
    ''' </summary>
    Friend Sub Reset(ByVal settings As String, Optional ByVal buttons As String = Nothing)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        opening.opened = "true"
        Messages.Clear()
        Answer = DialogResult.OK
        Directory.CreateDirectory(Data)
        If settings Is Nothing Then File.Delete(Data & "settings.ini") Else File.WriteAllText(Data & "settings.ini", settings)
        If buttons IsNot Nothing Then File.WriteAllText(Data & "buttons.uss", buttons)
    End Sub

    ''' <summary>
    ''' Opens the main window on the given settings as the program does.
    ''' </summary>
    Friend Function ShowForm1(ByVal settings As String, Optional ByVal buttons As String = "") As Form1
        Reset(settings, buttons)
        My.Forms.Form1.Show()
        Application.DoEvents()
        Return My.Forms.Form1
    End Function

    ''' <summary>
    ''' The tiles List1 shows, top to bottom, and their titles.
    ''' </summary>
    Friend Function Tiles(ByVal f As Form1) As Button()
        Return f.List1.Controls.OfType(Of Button)().OrderBy(Function(b) b.Top).ToArray()
    End Function

    Friend Function Titles(ByVal f As Form1) As String()
        Return Tiles(f).Select(Function(b) b.title).ToArray()
    End Function

    ''' <summary>
    ''' Waits up to 5 s for a file that a started program writes.
    ''' </summary>
    Friend Function WaitFor(ByVal file As String) As Boolean
        For i = 1 To 50
            If IO.File.Exists(file) Then Return True
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function

    ''' <summary>
    ''' Calls a handler or protected method by name, e.g. Invoke(form, "OnClick", EventArgs.Empty).
    ''' </summary>
    Friend Function Invoke(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Dim t As Type = target.GetType()
        Do
            Dim m As MethodInfo = t.GetMethods(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly).FirstOrDefault(Function(x) x.Name = name AndAlso x.GetParameters().Length = args.Length)
            If m IsNot Nothing Then Return m.Invoke(target, args)
            t = t.BaseType
        Loop
    End Function

    Private Sub Answerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Answerer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType().Name = "MessageBoxForm").ToList()
            Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)))
            Dim buttons() As System.Windows.Forms.Button = CType(f.GetType().GetField("buttons", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), System.Windows.Forms.Button())
            Dim pick As System.Windows.Forms.Button = buttons.FirstOrDefault(Function(b) b IsNot Nothing AndAlso b.Text.Replace("&", "") = Answer.ToString())
            If pick Is Nothing Then pick = buttons(0)
            pick.PerformClick()
        Next
        For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType().Name = "DialogForm").ToList()
            Messages.Add(f.Text)
            f.DialogResult = DialogResult.Cancel
        Next
    End Sub
End Module
