<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class optionen
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.CheckBox10 = New System.Windows.Forms.CheckBox
        Me.CheckBox11 = New System.Windows.Forms.CheckBox
        Me.CheckBox12 = New System.Windows.Forms.CheckBox
        Me.CheckBox13 = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.BtnExplorer = New System.Windows.Forms.Button
        Me.LBSkins = New System.Windows.Forms.ListBox
        Me.BtnSkinDL = New System.Windows.Forms.Button
        Me.LBKategorien = New System.Windows.Forms.ListBox
        Me.BtnKategorie = New System.Windows.Forms.Button
        Me.LBProgramme = New System.Windows.Forms.ListBox
        Me.BtnProgramm = New System.Windows.Forms.Button
        Me.BtnProgrammePrüfen = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.BtnAktion = New System.Windows.Forms.Button
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.ListBox3 = New System.Windows.Forms.ListBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox14 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox15 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBox16 = New System.Windows.Forms.TextBox
        Me.BtnSymbol = New System.Windows.Forms.Button
        Me.BtnSpeichern = New System.Windows.Forms.Button
        Me.BtnAbbrechen = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Location = New System.Drawing.Point(6, 6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(448, 262)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.CheckBox1)
        Me.TabPage1.Controls.Add(Me.CheckBox2)
        Me.TabPage1.Controls.Add(Me.CheckBox3)
        Me.TabPage1.Controls.Add(Me.CheckBox4)
        Me.TabPage1.Controls.Add(Me.CheckBox5)
        Me.TabPage1.Controls.Add(Me.CheckBox6)
        Me.TabPage1.Controls.Add(Me.CheckBox7)
        Me.TabPage1.Controls.Add(Me.CheckBox8)
        Me.TabPage1.Controls.Add(Me.CheckBox9)
        Me.TabPage1.Controls.Add(Me.CheckBox10)
        Me.TabPage1.Controls.Add(Me.CheckBox11)
        Me.TabPage1.Controls.Add(Me.CheckBox12)
        Me.TabPage1.Controls.Add(Me.CheckBox13)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.ComboBox1)
        Me.TabPage1.Controls.Add(Me.BtnExplorer)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(440, 236)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Einstellungen"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.LBSkins)
        Me.TabPage2.Controls.Add(Me.BtnSkinDL)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(440, 236)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Skin"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.LBKategorien)
        Me.TabPage3.Controls.Add(Me.BtnKategorie)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(440, 236)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Kategorien"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.LBProgramme)
        Me.TabPage4.Controls.Add(Me.BtnProgramm)
        Me.TabPage4.Controls.Add(Me.BtnProgrammePrüfen)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(440, 236)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Programme"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.PictureBox1)
        Me.TabPage5.Controls.Add(Me.BtnAktion)
        Me.TabPage5.Controls.Add(Me.ListBox2)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(440, 236)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Aktionen"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.ListBox3)
        Me.TabPage6.Controls.Add(Me.Label2)
        Me.TabPage6.Controls.Add(Me.TextBox14)
        Me.TabPage6.Controls.Add(Me.Label3)
        Me.TabPage6.Controls.Add(Me.TextBox15)
        Me.TabPage6.Controls.Add(Me.Label4)
        Me.TabPage6.Controls.Add(Me.TextBox16)
        Me.TabPage6.Controls.Add(Me.BtnSymbol)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(440, 236)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Ordner-Schaltflächen"
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(6, 6)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(210, 20)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Tag = "0;Yes;No;11"
        Me.CheckBox1.Text = "Kategorien verwenden"
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(6, 29)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(210, 20)
        Me.CheckBox2.TabIndex = 1
        Me.CheckBox2.Tag = "1;Yes;No;12"
        Me.CheckBox2.Text = "Laufwerksbelegung anzeigen"
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(6, 52)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(210, 20)
        Me.CheckBox3.TabIndex = 2
        Me.CheckBox3.Tag = "2;Yes;No;13"
        Me.CheckBox3.Text = "Ordner-Schaltflächen anzeigen"
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(6, 75)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(210, 20)
        Me.CheckBox4.TabIndex = 3
        Me.CheckBox4.Tag = "3;Yes;No;14"
        Me.CheckBox4.Text = "Kompakte Liste"
        '
        'CheckBox5
        '
        Me.CheckBox5.Location = New System.Drawing.Point(6, 98)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(210, 20)
        Me.CheckBox5.TabIndex = 4
        Me.CheckBox5.Tag = "4;Yes;No;15"
        Me.CheckBox5.Text = "Immer im Vordergrund"
        '
        'CheckBox6
        '
        Me.CheckBox6.Location = New System.Drawing.Point(6, 121)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(210, 20)
        Me.CheckBox6.TabIndex = 5
        Me.CheckBox6.Tag = "5;True;False;16"
        Me.CheckBox6.Text = "Nach dem Start verstecken"
        '
        'CheckBox7
        '
        Me.CheckBox7.Location = New System.Drawing.Point(6, 144)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(210, 20)
        Me.CheckBox7.TabIndex = 6
        Me.CheckBox7.Tag = "6;Free;Used;17"
        Me.CheckBox7.Text = "Freien Speicher anzeigen"
        '
        'CheckBox8
        '
        Me.CheckBox8.Location = New System.Drawing.Point(226, 6)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(210, 20)
        Me.CheckBox8.TabIndex = 7
        Me.CheckBox8.Tag = "8;Yes;No;18"
        Me.CheckBox8.Text = "Auf das Programmende warten"
        '
        'CheckBox9
        '
        Me.CheckBox9.Location = New System.Drawing.Point(226, 29)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(210, 20)
        Me.CheckBox9.TabIndex = 8
        Me.CheckBox9.Tag = "9;Yes;No;19"
        Me.CheckBox9.Text = "Einfacher Klick auf das Tray-Symbol"
        '
        'CheckBox10
        '
        Me.CheckBox10.Location = New System.Drawing.Point(226, 52)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(210, 20)
        Me.CheckBox10.TabIndex = 9
        Me.CheckBox10.Tag = "10;1;;20"
        Me.CheckBox10.Text = "Automatisch verstecken"
        '
        'CheckBox11
        '
        Me.CheckBox11.Location = New System.Drawing.Point(226, 75)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(210, 20)
        Me.CheckBox11.TabIndex = 10
        Me.CheckBox11.Tag = "11;Yes;No;21"
        Me.CheckBox11.Text = "Versteckt starten"
        '
        'CheckBox12
        '
        Me.CheckBox12.Location = New System.Drawing.Point(226, 98)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(210, 20)
        Me.CheckBox12.TabIndex = 11
        Me.CheckBox12.Tag = "15;True;False;22"
        Me.CheckBox12.Text = "Kategorie ausblenden"
        '
        'CheckBox13
        '
        Me.CheckBox13.Location = New System.Drawing.Point(226, 121)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(210, 20)
        Me.CheckBox13.TabIndex = 12
        Me.CheckBox13.Tag = "17;True;False;23"
        Me.CheckBox13.Text = "Hinweis im Infobereich zeigen"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(226, 147)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Sortierung:"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(306, 144)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(120, 21)
        Me.ComboBox1.TabIndex = 14
        '
        'BtnExplorer
        '
        Me.BtnExplorer.Location = New System.Drawing.Point(226, 173)
        Me.BtnExplorer.Name = "BtnExplorer"
        Me.BtnExplorer.Size = New System.Drawing.Size(200, 23)
        Me.BtnExplorer.TabIndex = 15
        Me.BtnExplorer.Text = "Dateimanager..."
        '
        'LBSkins
        '
        Me.LBSkins.Location = New System.Drawing.Point(6, 6)
        Me.LBSkins.Name = "LBSkins"
        Me.LBSkins.Size = New System.Drawing.Size(200, 212)
        Me.LBSkins.Sorted = True
        Me.LBSkins.TabIndex = 0
        '
        'BtnSkinDL
        '
        Me.BtnSkinDL.Location = New System.Drawing.Point(212, 6)
        Me.BtnSkinDL.Name = "BtnSkinDL"
        Me.BtnSkinDL.Size = New System.Drawing.Size(160, 23)
        Me.BtnSkinDL.TabIndex = 1
        Me.BtnSkinDL.Text = "Skins herunterladen"
        '
        'LBKategorien
        '
        Me.LBKategorien.Location = New System.Drawing.Point(6, 6)
        Me.LBKategorien.Name = "LBKategorien"
        Me.LBKategorien.Size = New System.Drawing.Size(200, 212)
        Me.LBKategorien.TabIndex = 0
        '
        'BtnKategorie
        '
        Me.BtnKategorie.Location = New System.Drawing.Point(212, 6)
        Me.BtnKategorie.Name = "BtnKategorie"
        Me.BtnKategorie.Size = New System.Drawing.Size(160, 23)
        Me.BtnKategorie.TabIndex = 1
        Me.BtnKategorie.Text = "Kategorie hinzufügen"
        '
        'LBProgramme
        '
        Me.LBProgramme.Location = New System.Drawing.Point(6, 6)
        Me.LBProgramme.Name = "LBProgramme"
        Me.LBProgramme.Size = New System.Drawing.Size(200, 212)
        Me.LBProgramme.TabIndex = 0
        '
        'BtnProgramm
        '
        Me.BtnProgramm.Location = New System.Drawing.Point(212, 6)
        Me.BtnProgramm.Name = "BtnProgramm"
        Me.BtnProgramm.Size = New System.Drawing.Size(160, 23)
        Me.BtnProgramm.TabIndex = 1
        Me.BtnProgramm.Text = "Eintrag hinzufügen"
        '
        'BtnProgrammePrüfen
        '
        Me.BtnProgrammePrüfen.Location = New System.Drawing.Point(212, 35)
        Me.BtnProgrammePrüfen.Name = "BtnProgrammePrüfen"
        Me.BtnProgrammePrüfen.Size = New System.Drawing.Size(160, 23)
        Me.BtnProgrammePrüfen.TabIndex = 2
        Me.BtnProgrammePrüfen.Text = "Programme prüfen"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Location = New System.Drawing.Point(6, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(164, 54)
        Me.PictureBox1.TabIndex = 0
        '
        'BtnAktion
        '
        Me.BtnAktion.Location = New System.Drawing.Point(6, 66)
        Me.BtnAktion.Name = "BtnAktion"
        Me.BtnAktion.Size = New System.Drawing.Size(164, 23)
        Me.BtnAktion.TabIndex = 1
        Me.BtnAktion.Text = "Aktion hinzufügen"
        '
        'ListBox2
        '
        Me.ListBox2.Location = New System.Drawing.Point(176, 6)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(256, 212)
        Me.ListBox2.TabIndex = 2
        '
        'ListBox3
        '
        Me.ListBox3.Location = New System.Drawing.Point(6, 6)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(200, 212)
        Me.ListBox3.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(212, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Name:"
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(270, 6)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(160, 20)
        Me.TextBox14.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(212, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Ziel:"
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(270, 32)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(160, 20)
        Me.TextBox15.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(212, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Symbol:"
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(270, 58)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.ReadOnly = True
        Me.TextBox16.Size = New System.Drawing.Size(160, 20)
        Me.TextBox16.TabIndex = 6
        '
        'BtnSymbol
        '
        Me.BtnSymbol.Location = New System.Drawing.Point(270, 84)
        Me.BtnSymbol.Name = "BtnSymbol"
        Me.BtnSymbol.Size = New System.Drawing.Size(160, 23)
        Me.BtnSymbol.TabIndex = 7
        Me.BtnSymbol.Text = "Symbol wählen"
        '
        'BtnSpeichern
        '
        Me.BtnSpeichern.Image = Global.USB.My.Resources.Resources.haken16
        Me.BtnSpeichern.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSpeichern.Location = New System.Drawing.Point(254, 274)
        Me.BtnSpeichern.Name = "BtnSpeichern"
        Me.BtnSpeichern.Size = New System.Drawing.Size(100, 23)
        Me.BtnSpeichern.TabIndex = 1
        Me.BtnSpeichern.Text = "Speichern"
        '
        'BtnAbbrechen
        '
        Me.BtnAbbrechen.Image = Global.USB.My.Resources.Resources.kreuz16
        Me.BtnAbbrechen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnAbbrechen.Location = New System.Drawing.Point(360, 274)
        Me.BtnAbbrechen.Name = "BtnAbbrechen"
        Me.BtnAbbrechen.Size = New System.Drawing.Size(94, 23)
        Me.BtnAbbrechen.TabIndex = 2
        Me.BtnAbbrechen.Text = "Abbrechen"
        '
        'optionen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnAbbrechen
        Me.ClientSize = New System.Drawing.Size(460, 303)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.BtnSpeichern)
        Me.Controls.Add(Me.BtnAbbrechen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "optionen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Optionen - USB-Stick-Starter"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents BtnExplorer As System.Windows.Forms.Button
    Friend WithEvents LBSkins As System.Windows.Forms.ListBox
    Friend WithEvents BtnSkinDL As System.Windows.Forms.Button
    Friend WithEvents LBKategorien As System.Windows.Forms.ListBox
    Friend WithEvents BtnKategorie As System.Windows.Forms.Button
    Friend WithEvents LBProgramme As System.Windows.Forms.ListBox
    Friend WithEvents BtnProgramm As System.Windows.Forms.Button
    Friend WithEvents BtnProgrammePrüfen As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents BtnAktion As System.Windows.Forms.Button
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents BtnSymbol As System.Windows.Forms.Button
    Friend WithEvents BtnSpeichern As System.Windows.Forms.Button
    Friend WithEvents BtnAbbrechen As System.Windows.Forms.Button
End Class
