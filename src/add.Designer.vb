<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class add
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(add))
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.NewButton4 = New USB.NewButton
        Me.NewButton3 = New USB.NewButton
        Me.NewButton2 = New USB.NewButton
        Me.NewButton1 = New USB.NewButton
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(62, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(144, 40)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(272, 20)
        Me.TextBox1.TabIndex = 1
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(143, 64)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(273, 20)
        Me.TextBox2.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(62, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Beschreibung:"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(143, 90)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(165, 20)
        Me.TextBox3.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(62, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Pfad:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(62, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Kategorie:"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(143, 117)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(165, 21)
        Me.ComboBox1.Sorted = True
        Me.ComboBox1.TabIndex = 8
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Alle Dateien (*.*)|*.*"
        Me.OpenFileDialog1.Title = "Datei auswählen"
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.Gainsboro
        Me.TextBox4.ForeColor = System.Drawing.Color.Gray
        Me.TextBox4.Location = New System.Drawing.Point(143, 145)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(219, 20)
        Me.TextBox4.TabIndex = 13
        Me.TextBox4.Text = "(optional)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(62, 148)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Paramter:"
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.Gainsboro
        Me.TextBox5.ForeColor = System.Drawing.Color.Gray
        Me.TextBox5.Location = New System.Drawing.Point(143, 171)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(219, 20)
        Me.TextBox5.TabIndex = 15
        Me.TextBox5.Text = "(optional)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(62, 174)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Symbol:"
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.DefaultExt = "png"
        Me.OpenFileDialog2.Filter = "Bilddateien|*.bmp;*.gif;*.jpg;*.ico;*.png"
        Me.OpenFileDialog2.InitialDirectory = My.Application.Info.DirectoryPath
        Me.OpenFileDialog2.Title = "Symbol wählen"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(368, 145)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.TabIndex = 16
        Me.PictureBox1.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(0, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 15)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Label7"
        '
        'NewButton4
        '
        Me.NewButton4.BackgroundImage = CType(resources.GetObject("NewButton4.BackgroundImage"), System.Drawing.Image)
        Me.NewButton4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.NewButton4.BorderColor = System.Drawing.Color.Silver
        Me.NewButton4.BorderColorFocus = System.Drawing.Color.Aqua
        Me.NewButton4.DialogResult = System.Windows.Forms.DialogResult.None
        Me.NewButton4.Image = Global.USB.My.Resources.Resources.computer
        Me.NewButton4.Location = New System.Drawing.Point(314, 87)
        Me.NewButton4.Name = "NewButton4"
        Me.NewButton4.Size = New System.Drawing.Size(102, 25)
        Me.NewButton4.TabIndex = 21
        Me.NewButton4.TabStop = False
        Me.NewButton4.Text = "Durchsuchen"
        Me.NewButton4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NewButton3
        '
        Me.NewButton3.BackgroundImage = CType(resources.GetObject("NewButton3.BackgroundImage"), System.Drawing.Image)
        Me.NewButton3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.NewButton3.BorderColor = System.Drawing.Color.Silver
        Me.NewButton3.BorderColorFocus = System.Drawing.Color.Aqua
        Me.NewButton3.DialogResult = System.Windows.Forms.DialogResult.None
        Me.NewButton3.Image = Global.USB.My.Resources.Resources.add
        Me.NewButton3.Location = New System.Drawing.Point(314, 115)
        Me.NewButton3.Name = "NewButton3"
        Me.NewButton3.Size = New System.Drawing.Size(102, 25)
        Me.NewButton3.TabIndex = 20
        Me.NewButton3.TabStop = False
        Me.NewButton3.Text = "Hinzufügen"
        Me.NewButton3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NewButton2
        '
        Me.NewButton2.BackgroundImage = CType(resources.GetObject("NewButton2.BackgroundImage"), System.Drawing.Image)
        Me.NewButton2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.NewButton2.BorderColor = System.Drawing.Color.Silver
        Me.NewButton2.BorderColorFocus = System.Drawing.Color.Aqua
        Me.NewButton2.DialogResult = System.Windows.Forms.DialogResult.None
        Me.NewButton2.Image = Global.USB.My.Resources.Resources.kreuz16
        Me.NewButton2.Location = New System.Drawing.Point(254, 199)
        Me.NewButton2.Name = "NewButton2"
        Me.NewButton2.Size = New System.Drawing.Size(108, 25)
        Me.NewButton2.TabIndex = 18
        Me.NewButton2.TabStop = False
        Me.NewButton2.Text = "Abbrechen"
        Me.NewButton2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NewButton1
        '
        Me.NewButton1.BackgroundImage = CType(resources.GetObject("NewButton1.BackgroundImage"), System.Drawing.Image)
        Me.NewButton1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.NewButton1.BorderColor = System.Drawing.Color.Silver
        Me.NewButton1.BorderColorFocus = System.Drawing.Color.Aqua
        Me.NewButton1.DialogResult = System.Windows.Forms.DialogResult.None
        Me.NewButton1.Image = Global.USB.My.Resources.Resources.haken16
        Me.NewButton1.Location = New System.Drawing.Point(143, 199)
        Me.NewButton1.Name = "NewButton1"
        Me.NewButton1.Size = New System.Drawing.Size(105, 25)
        Me.NewButton1.TabIndex = 17
        Me.NewButton1.TabStop = False
        Me.NewButton1.Text = "OK"
        Me.NewButton1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = Global.USB.My.Resources.Resources.addc
        Me.PictureBox2.Location = New System.Drawing.Point(402, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 17)
        Me.PictureBox2.TabIndex = 22
        Me.PictureBox2.TabStop = False
        '
        'add
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.USB.My.Resources.Resources.addbg
        Me.ClientSize = New System.Drawing.Size(422, 235)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.NewButton4)
        Me.Controls.Add(Me.NewButton3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.NewButton2)
        Me.Controls.Add(Me.NewButton1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "add"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Eintrag hinzufügen"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents NewButton2 As USB.NewButton
    Friend WithEvents NewButton1 As USB.NewButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents NewButton3 As USB.NewButton
    Friend WithEvents NewButton4 As USB.NewButton
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
End Class
