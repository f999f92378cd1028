''' <summary>
''' Lets the user choose a language before the start form opens. On load, the combo box lists each
''' .lng file in uss_data\languages by its name up to the first dot, and "Deutsch" is preselected.
''' If that folder cannot be read, the application exits. Key presses in the combo box are
''' swallowed, so only listed names can be chosen. However the form is closed, the selected name
''' goes into the start form's sprache1 and the start form is shown.
''' </summary>
Public Class sprache
    Private Sub sprache_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim folderInfo As New System.IO.DirectoryInfo(My.Application.Info.DirectoryPath & "\uss_data\languages\")
            For Each fileInfo As System.IO.FileInfo In folderInfo.GetFiles("*.lng")
                Me.ComboBox1.Items.Add(fileInfo.Name.Split(".")(0))
            Next
        Catch ex As Exception
            Application.Exit()
        End Try
        Me.ComboBox1.SelectedItem = "Deutsch"
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub sprache_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Forms.start.sprache1 = CStr(Me.ComboBox1.SelectedItem)
        My.Forms.start.Show()
    End Sub

    Private Sub ComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox1.KeyPress
        ' um das Bearbeiten des Textes zu unterbinden:
        e.Handled = True
    End Sub
End Class
