Imports System.IO

Public Class AppListTests
    <Fact>
    Public Sub RowsComeFromTheListFileAndTheClickedRowIsHighlighted()
        File.WriteAllLines(Data & "AppList.uss", {"Editor;Schreibt Texte", "Rechner;Rechnet"})
        Dim form As New Form
        Dim list As New AppList
        form.Controls.Add(list)
        form.Show()
        ' Sorting by Top follows the screen rows; each AppList.uss line gives two labels, the part
        ' before ';' above the part after it.
        Dim labels() As Label = list.Controls.OfType(Of Label)().OrderBy(Function(l) l.Top).ToArray()
        Assert.Equal({"Editor", "Schreibt Texte", "Rechner", "Rechnet"}, labels.Select(Function(l) l.Text).ToArray())
        ' labels(3) belongs to the second row, so both Rechner labels turn DodgerBlue while the
        ' first row stays white.
        Invoke(labels(3), "OnClick", EventArgs.Empty)
        Assert.Equal({Color.White, Color.White, Color.DodgerBlue, Color.DodgerBlue}, labels.Select(Function(l) l.BackColor).ToArray())
        form.Dispose()
    End Sub
End Class
