<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.StartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AktionenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ProgrammZurListeHinzufügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SortierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NachAlphabetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NachKategorieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZeigenVersteckenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÜberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BeendenUndUSBStickEntfernenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgrammBeendneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.VistaButton5 = New USB.VistaButton()
        Me.VistaButton4 = New USB.VistaButton()
        Me.List1 = New USB.list()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(241, 400)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(132, 21)
        Me.ComboBox1.TabIndex = 5
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipText = "Das Programm wurde in den Tray minimiert. Wenn Sie das Programm beenden wollen, " & _
    "machen Sie einen Rechtsklick auf das Icon und wählen ""Beenden"" aus."
        Me.NotifyIcon1.BalloonTipTitle = "USB-Stick-Starter"
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "USB-Stick-Starter"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartToolStripMenuItem, Me.AktionenToolStripMenuItem, Me.ToolStripSeparator1, Me.ProgrammZurListeHinzufügenToolStripMenuItem, Me.ToolStripSeparator2, Me.SortierenToolStripMenuItem, Me.ZeigenVersteckenToolStripMenuItem, Me.OptionenToolStripMenuItem, Me.ÜberToolStripMenuItem, Me.BeendenUndUSBStickEntfernenToolStripMenuItem, Me.ProgrammBeendneToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(253, 214)
        '
        'StartToolStripMenuItem
        '
        Me.StartToolStripMenuItem.Enabled = False
        Me.StartToolStripMenuItem.Name = "StartToolStripMenuItem"
        Me.StartToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.StartToolStripMenuItem.Text = "Start"
        '
        'AktionenToolStripMenuItem
        '
        Me.AktionenToolStripMenuItem.Enabled = False
        Me.AktionenToolStripMenuItem.Name = "AktionenToolStripMenuItem"
        Me.AktionenToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.AktionenToolStripMenuItem.Text = "Aktionen"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(249, 6)
        '
        'ProgrammZurListeHinzufügenToolStripMenuItem
        '
        Me.ProgrammZurListeHinzufügenToolStripMenuItem.Image = My.Resources.Resources.add
        Me.ProgrammZurListeHinzufügenToolStripMenuItem.Name = "ProgrammZurListeHinzufügenToolStripMenuItem"
        Me.ProgrammZurListeHinzufügenToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.ProgrammZurListeHinzufügenToolStripMenuItem.Text = "Programm zur Liste hinzufügen"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(249, 6)
        '
        'SortierenToolStripMenuItem
        '
        Me.SortierenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NachAlphabetToolStripMenuItem, Me.NachKategorieToolStripMenuItem})
        Me.SortierenToolStripMenuItem.Image = My.Resources.Resources.arrow_switch
        Me.SortierenToolStripMenuItem.Name = "SortierenToolStripMenuItem"
        Me.SortierenToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.SortierenToolStripMenuItem.Text = "Sortieren"
        '
        'NachAlphabetToolStripMenuItem
        '
        Me.NachAlphabetToolStripMenuItem.Name = "NachAlphabetToolStripMenuItem"
        Me.NachAlphabetToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.NachAlphabetToolStripMenuItem.Text = "Nach Alphabet"
        '
        'NachKategorieToolStripMenuItem
        '
        Me.NachKategorieToolStripMenuItem.Name = "NachKategorieToolStripMenuItem"
        Me.NachKategorieToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.NachKategorieToolStripMenuItem.Text = "Nach Kategorie"
        '
        'ZeigenVersteckenToolStripMenuItem
        '
        Me.ZeigenVersteckenToolStripMenuItem.Image = My.Resources.Resources.monitor
        Me.ZeigenVersteckenToolStripMenuItem.Name = "ZeigenVersteckenToolStripMenuItem"
        Me.ZeigenVersteckenToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.ZeigenVersteckenToolStripMenuItem.Text = "Zeigen/Verstecken"
        '
        'OptionenToolStripMenuItem
        '
        Me.OptionenToolStripMenuItem.Image = My.Resources.Resources.wrench
        Me.OptionenToolStripMenuItem.Name = "OptionenToolStripMenuItem"
        Me.OptionenToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.OptionenToolStripMenuItem.Text = "Optionen"
        '
        'ÜberToolStripMenuItem
        '
        Me.ÜberToolStripMenuItem.Name = "ÜberToolStripMenuItem"
        Me.ÜberToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.ÜberToolStripMenuItem.Text = "Über..."
        '
        'BeendenUndUSBStickEntfernenToolStripMenuItem
        '
        Me.BeendenUndUSBStickEntfernenToolStripMenuItem.Name = "BeendenUndUSBStickEntfernenToolStripMenuItem"
        Me.BeendenUndUSBStickEntfernenToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.BeendenUndUSBStickEntfernenToolStripMenuItem.Text = "Beenden und USB-Stick entfernen"
        '
        'ProgrammBeendneToolStripMenuItem
        '
        Me.ProgrammBeendneToolStripMenuItem.Image = CType(resources.GetObject("ProgrammBeendneToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ProgrammBeendneToolStripMenuItem.Name = "ProgrammBeendneToolStripMenuItem"
        Me.ProgrammBeendneToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.ProgrammBeendneToolStripMenuItem.Text = "Beenden"
        '
        'Timer1
        '
        Me.Timer1.Interval = 7000
        '
        'Timer2
        '
        Me.Timer2.Interval = 1
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Timer4
        '
        Me.Timer4.Interval = 100000
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "application_form_edit.png")
        Me.ImageList2.Images.SetKeyName(1, "application_home.png")
        Me.ImageList2.Images.SetKeyName(2, "bin_closed.png")
        Me.ImageList2.Images.SetKeyName(3, "book_edit.png")
        Me.ImageList2.Images.SetKeyName(4, "calculator.png")
        Me.ImageList2.Images.SetKeyName(5, "calendar_view_day.png")
        Me.ImageList2.Images.SetKeyName(6, "camera.png")
        Me.ImageList2.Images.SetKeyName(7, "cd_edit.png")
        Me.ImageList2.Images.SetKeyName(8, "clock.png")
        Me.ImageList2.Images.SetKeyName(9, "cog.png")
        Me.ImageList2.Images.SetKeyName(10, "control_play_blue.png")
        Me.ImageList2.Images.SetKeyName(11, "date.png")
        Me.ImageList2.Images.SetKeyName(12, "drive_network.png")
        Me.ImageList2.Images.SetKeyName(13, "email.png")
        Me.ImageList2.Images.SetKeyName(14, "film.png")
        Me.ImageList2.Images.SetKeyName(15, "folder.png")
        Me.ImageList2.Images.SetKeyName(16, "folder_camera.png")
        Me.ImageList2.Images.SetKeyName(17, "folder_edit.png")
        Me.ImageList2.Images.SetKeyName(18, "folder_find.png")
        Me.ImageList2.Images.SetKeyName(19, "folder_go.png")
        Me.ImageList2.Images.SetKeyName(20, "folder_image.png")
        Me.ImageList2.Images.SetKeyName(21, "folder_page.png")
        Me.ImageList2.Images.SetKeyName(22, "folder_picture.png")
        Me.ImageList2.Images.SetKeyName(23, "folder_user.png")
        Me.ImageList2.Images.SetKeyName(24, "group.png")
        Me.ImageList2.Images.SetKeyName(25, "image.png")
        Me.ImageList2.Images.SetKeyName(26, "monitor.png")
        Me.ImageList2.Images.SetKeyName(27, "page_white_acrobat.png")
        Me.ImageList2.Images.SetKeyName(28, "page_white_code.png")
        Me.ImageList2.Images.SetKeyName(29, "page_white_compressed.png")
        Me.ImageList2.Images.SetKeyName(30, "page_white_edit.png")
        Me.ImageList2.Images.SetKeyName(31, "page_white_excel.png")
        Me.ImageList2.Images.SetKeyName(32, "page_white_magnify.png")
        Me.ImageList2.Images.SetKeyName(33, "page_white_powerpoint.png")
        Me.ImageList2.Images.SetKeyName(34, "page_white_word.png")
        Me.ImageList2.Images.SetKeyName(35, "photo.png")
        Me.ImageList2.Images.SetKeyName(36, "wrench.png")
        Me.ImageList2.Images.SetKeyName(37, "page_edit.png")
        Me.ImageList2.Images.SetKeyName(38, "photo.png")
        Me.ImageList2.Images.SetKeyName(39, "music.png")
        '
        'VistaButton5
        '
        Me.VistaButton5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.VistaButton5.BorderColor = System.Drawing.Color.Silver
        Me.VistaButton5.BorderColorFocus = System.Drawing.Color.Aqua
        Me.VistaButton5.DialogResult = System.Windows.Forms.DialogResult.None
        Me.VistaButton5.Image = My.Resources.Resources.wrench
        Me.VistaButton5.Location = New System.Drawing.Point(241, 325)
        Me.VistaButton5.Name = "VistaButton5"
        Me.VistaButton5.Size = New System.Drawing.Size(133, 25)
        Me.VistaButton5.TabIndex = 9
        Me.VistaButton5.TabStop = False
        Me.VistaButton5.Text = "Optionen"
        Me.VistaButton5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'VistaButton4
        '
        Me.VistaButton4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.VistaButton4.BorderColor = System.Drawing.Color.Silver
        Me.VistaButton4.BorderColorFocus = System.Drawing.Color.Aqua
        Me.VistaButton4.DialogResult = System.Windows.Forms.DialogResult.None
        Me.VistaButton4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VistaButton4.Image = My.Resources.Resources.add
        Me.VistaButton4.Location = New System.Drawing.Point(241, 356)
        Me.VistaButton4.Name = "VistaButton4"
        Me.VistaButton4.Size = New System.Drawing.Size(133, 25)
        Me.VistaButton4.TabIndex = 7
        Me.VistaButton4.TabStop = False
        Me.VistaButton4.Text = "Neuer Eintrag"
        Me.VistaButton4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'List1
        '
        Me.List1.AllowDrop = True
        Me.List1.AutoScroll = True
        Me.List1.BackColor = System.Drawing.Color.Transparent
        Me.List1.Location = New System.Drawing.Point(5, 72)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(227, 365)
        Me.List1.TabIndex = 6
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(380, 451)
        Me.ControlBox = False
        Me.Controls.Add(Me.VistaButton5)
        Me.Controls.Add(Me.VistaButton4)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.List1)
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "USB-Stick-Starter"
        Me.TransparencyKey = System.Drawing.Color.Gainsboro
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents List1 As list
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents StartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgrammZurListeHinzufügenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZeigenVersteckenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgrammBeendneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VistaButton4 As USB.VistaButton
    Friend WithEvents VistaButton5 As USB.VistaButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OptionenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents SortierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NachAlphabetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NachKategorieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AktionenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents BeendenUndUSBStickEntfernenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÜberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
