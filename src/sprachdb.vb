' Holds the shared language string table, filled from a .lng file, and a helper that measures the
' usable desktop width.
Imports System.IO

Module sprachdb
    Friend language(217) As String

    Friend Sub loadDB(ByVal Sprache As String)
        Try
            Using meinSR As New StreamReader(My.Application.Info.DirectoryPath & "\uss_data\languages\" & Sprache & ".lng", System.Text.Encoding.UTF8)
                ' Reads exactly 218 lines, one per slot, keeping the text after the first "=". A
                ' short file or a line without "=" throws, which shows the message and exits the
                ' application.
                For a As Integer = 0 To language.Length - 1
                    Dim str As Object = meinSR.ReadLine.Split("=")
                    language(a) = str(1)
                Next
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Adds up the working-area widths of all screens.
    ''' </summary>
    Friend Function BildschirmBreite() As Integer
        Dim breite As Single
        For i As Integer = 0 To UBound(Screen.AllScreens)
            breite += Screen.AllScreens(i).WorkingArea.Width
        Next
        Return CInt(breite)
    End Function
End Module
