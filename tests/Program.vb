Imports System.IO
Imports System.Reflection

''' <summary>
''' What the tests share: the program's data folder, fresh settings, and raising a control's event
''' or calling a form's handler as a user's click would.
''' </summary>
Module Program
    Friend ReadOnly Data As String = My.Application.Info.DirectoryPath & "\uss_data\"

    ''' <summary>
    ''' Writes settings.ini and buttons.uss as given (buttons may be Nothing) and closes every form
    ''' the last test left open, so My.Forms hands out new instances.
    ''' </summary>
    Friend Sub Reset(ByVal settings As String, Optional ByVal buttons As String = Nothing)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        opening.opened = "true"
        Directory.CreateDirectory(Data)
        If settings Is Nothing Then File.Delete(Data & "settings.ini") Else File.WriteAllText(Data & "settings.ini", settings)
        If buttons IsNot Nothing Then File.WriteAllText(Data & "buttons.uss", buttons)
    End Sub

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

    Friend Sub Click(ByVal control As Control)
        Invoke(control, "OnClick", EventArgs.Empty)
        Application.DoEvents()
    End Sub
End Module
