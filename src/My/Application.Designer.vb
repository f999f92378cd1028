Namespace My

    ''' <summary>
    ''' Start code: the first start goes through the language window sprache (which hands over to
    ''' start), every later start opens Form1. The program ends when its last form closes, since
    ''' Form1 closes and is shown again as a new instance whenever another window takes over.
    ''' </summary>
    Partial Friend Class MyApplication

        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            If INIAccess.INIRead(My.Application.Info.DirectoryPath & "\uss_data\settings.ini", "Einstellungen", "FirstRun", "True") <> "False" Then
                Me.MainForm = Global.USB.My.Forms.sprache
            Else
                Me.MainForm = Global.USB.My.Forms.Form1
            End If
        End Sub
    End Class
End Namespace
