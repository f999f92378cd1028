Imports System.IO

Public Class AppListTests
    <Fact>
    Public Sub RowsComeFromTheListFileAndTheClickedRowIsHighlighted()
        ' Under MONO_IOMAP the list file's "D:\..." path lies in a folder "D:" of the current one.
        Dim folder As String = Path.Combine(Environment.CurrentDirectory, "D:/Daten/Visual Studio 2005/Projects/Buttons/Buttons/bin/Debug")
        Directory.CreateDirectory(folder)
        File.WriteAllLines(folder & "/AppList.uss", {"Editor;Schreibt Texte", "Rechner;Rechnet"})
        Dim form As New Form
        Dim list As New AppList
        form.Controls.Add(list)
        form.Show()
        Dim labels() As Label = list.Controls.OfType(Of Label)().OrderBy(Function(l) l.Top).ToArray()
        Assert.Equal({"Editor", "Schreibt Texte", "Rechner", "Rechnet"}, labels.Select(Function(l) l.Text).ToArray())
        Invoke(labels(3), "OnClick", EventArgs.Empty)
        Assert.Equal({Color.White, Color.White, Color.DodgerBlue, Color.DodgerBlue}, labels.Select(Function(l) l.BackColor).ToArray())
        form.Dispose()
    End Sub
End Class
