Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VistaButton
    #Region "Component Designer generated code"

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer
    Private components1 As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Sub Dispose1(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent1()
        Me.SuspendLayout()
        '
        'VistaButton
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6, 13)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "VistaButton"
        Me.Size = New System.Drawing.Size(145, 26)
        Me.ResumeLayout(False)
    End Sub

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (Me.components Is Nothing) Then
                Me.components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents label As System.Windows.Forms.Label
    Friend WithEvents picture As System.Windows.Forms.PictureBox

    'Required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.label = New System.Windows.Forms.Label
        Me.picture = New System.Windows.Forms.PictureBox
        CType(Me.picture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'label
        '
        Me.label.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label.BackColor = System.Drawing.Color.Transparent
        Me.label.Location = New System.Drawing.Point(1, 1)
        Me.label.Name = "label"
        Me.label.Size = New System.Drawing.Size(98, 48)
        Me.label.TabIndex = 1
        Me.label.Text = "label"
        Me.label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picture
        '
        Me.picture.BackColor = System.Drawing.Color.Transparent
        Me.picture.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picture.Location = New System.Drawing.Point(5, 16)
        Me.picture.Name = "picture"
        Me.picture.Size = New System.Drawing.Size(16, 16)
        Me.picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picture.TabIndex = 2
        Me.picture.TabStop = False
        '
        'VistaButton
        '
        Me.Controls.Add(Me.picture)
        Me.Controls.Add(Me.label)
        Me.Name = "VistaButton"
        Me.Size = New System.Drawing.Size(100, 50)
        CType(Me.picture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
