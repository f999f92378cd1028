''' <summary>
''' Lets the user pick an icon from ListView1 for the optionen form, which is expected to be
''' disabled while this dialog is open. Selecting an item with text enables Button1, Button1 writes
''' the choice back, and every close re-enables optionen.
''' </summary>
Public Class symbole
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        If ListView1.FocusedItem.Text <> "" Then
            If Button1.Enabled = False Then
                Button1.Enabled = True
            End If
        Else
            Button1.Enabled = False
        End If
        Label2.Text = language(105) & ": " & ListView1.FocusedItem.Text
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The item's position is stored rather than its text, so the fourth item gives "Icon:3".
        optionen.TextBox16.Text = "Icon:" & ListView1.FocusedItem.Index
        Me.Close()

    End Sub

    ''' <summary>
    ''' Runs however the dialog closes, including Button2 and the window's close box.
    ''' </summary>
    Private Sub symbole_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        optionen.Enabled = True
        optionen.TextBox16.Select()
    End Sub
End Class
