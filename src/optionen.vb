Public Class optionen
    Inherits System.Windows.Forms.Form
    Friend names(0) As String
    Friend descriptions(0) As String
    Friend startfiles(0) As String
    Friend category(0) As String
    Friend arguments(0) As String
    Friend symbols(0) As String
    Friend einstellungen(17) As String
    Friend ordner(0) As String
    Friend skin
    Friend abstand(2) As Single
    Friend action(0) As String
    Friend action1(0) As String
    Friend action2(0) As String
    Friend action3(0) As String
    Friend action4(0) As String
    Friend change As String
    Friend LBProgramme As New ListBox
    Friend BtnProgrammePrüfen As New Button
    Friend LBKategorien As New ListBox
    Friend LBSkins As New ListBox
    Friend ListBox2 As New ListBox
    Friend TextBox16 As New TextBox

    Friend Sub SetActionPB(ByVal text As String)
    End Sub
End Class
