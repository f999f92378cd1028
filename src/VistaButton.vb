Imports System.ComponentModel

<DefaultProperty("Text"), DefaultEvent("Click")> _
Public Class VistaButton
    Inherits System.Windows.Forms.UserControl
    Implements IButtonControl

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        theForm = Me.ParentForm
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackgroundImageLayout = ImageLayout.Stretch
        ' Double buffering with all painting done in WM_PAINT limits flicker when the background
        ' picture is swapped.
        SetStyle(ControlStyles.DoubleBuffer, True)
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        _bordercolor = Color.Silver
        _bordercolorFocus = Color.Aqua
        _imagemargin = 5
        _text = Me.Name
        _showFocus = False
        ' This matches _showFocus = False, so the control starts without tab focus.
        Me.TabStop = False
        _dialogResult = Windows.Forms.DialogResult.None
    End Sub


    ' -------------------------------------------------------------------------------------
    ' ------- Properties  -------------------------------------------------------------------
    ' -------------------------------------------------------------------------------------

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), Browsable(True)> _
    Overrides Property Text() As String
        Get
            Return _text
        End Get
        Set(ByVal value As String)
            _text = value ' set the text in the control string
            ' _text is what ProcessMnemonic searches for the accelerator, and the label only
            ' displays it.
            label.Text = value ' hand down to label text
            Me.Invalidate()
        End Set
    End Property

    <DefaultValue(GetType(Color), "Silver")> _
    Public Property BorderColor() As Color
        Get
            Return _bordercolor
        End Get
        Set(ByVal Value As Color)
            _bordercolor = Value
            Me.Invalidate()
        End Set
    End Property

    <DefaultValue(GetType(Color), "Aqua")> _
    Public Property BorderColorFocus() As Color
        Get
            Return _bordercolorFocus
        End Get
        Set(ByVal Value As Color)
            _bordercolorFocus = Value
            Me.Invalidate()
        End Set
    End Property

    <DefaultValue(5)> _
    Public Property ImageMargin() As Integer
        Get
            Return _imagemargin
        End Get
        Set(ByVal value As Integer)
            _imagemargin = value
            LayOutControls()
        End Set
    End Property

    <DefaultValue(GetType(Image), Nothing)> _
    Public Property Image() As Image
        Get
            Return _image
        End Get
        Set(ByVal value As Image)
            _image = value 'set the image in the control
            ' picture.Image has to be set before LayOutControls, because the layout reads the
            ' width from picture.Image.
            picture.Image = _image 'hand down to picturebox
            Me.Invalidate()
            LayOutControls() 'update layout to fit image to text
        End Set
    End Property

    <DefaultValue(ContentAlignment.MiddleCenter)> _
    Public Property TextAlign() As System.Drawing.ContentAlignment
        Get
            ' The alignment is stored on the label only, with no field of its own.
            Return label.TextAlign
        End Get
        Set(ByVal value As System.Drawing.ContentAlignment)
            label.TextAlign = value
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property ShowFocus() As Boolean
        Get
            Return _showFocus
        End Get
        Set(ByVal value As Boolean)
            _showFocus = value
            ' Tab focus follows ShowFocus, so the control only takes keyboard focus when it can
            ' show it.
            Me.TabStop = value
        End Set
    End Property

    ' ---------- Implement IButtonControl -----------
    Public Overridable Property DialogResult() As System.Windows.Forms.DialogResult Implements System.Windows.Forms.IButtonControl.DialogResult
        Get
            'Tells you what the dialog result of forms is
            Return _dialogResult
        End Get
        Set(ByVal Value As System.Windows.Forms.DialogResult)
            _dialogResult = Value
        End Set
    End Property

    Public Overridable Sub NotifyDefault(ByVal value As Boolean) Implements System.Windows.Forms.IButtonControl.NotifyDefault
        'don't know what this is, but seems to work without it??
    End Sub

    Public Overridable Sub PerformClick() Implements System.Windows.Forms.IButtonControl.PerformClick
        ' Via an accelerator key or code, do the entire animated click
        SetMouseOver()
        clickHandler(Me, Nothing)
        ' clickHandler's own SetMouseLeave only clears keepDown, so this second call is what
        ' restores the normal background picture.
        SetMouseLeave()
    End Sub

    ' -------------------------------------------------------------------------------------
    ' ------------------- image  -------------------------------------------	
    ' -------------------------------------------------------------------------------------
    Public _backimg As Image
    Public _backimgover As Image
    Public _backimgpressed As Image
    Private _backcolor As Color
    Private _backcolorDefault As Color = Color.FromKnownColor(KnownColor.Control) '<-- to be phased out
    Private _backcolorFocus As Color
    Private _backcolorDown As Color


    ' -------------------------------------------------------------------------------------
    ' ------- Private fields  ---------------------------------------------------------------
    ' -------------------------------------------------------------------------------------
    Private _bordercolor As Color
    Private _bordercolorFocus As Color
    Private _imagemargin As Integer
    Private _showFocus As Boolean
    Private _image, _imageSmooth As Image
    Private _imageRaised, _imageDown As Image
    Private _dialogResult As System.Windows.Forms.DialogResult
    Private _text As String
    Private blueBorder As Boolean = False
    Private keepDown As Boolean = False


    Private Sub SetMouseOver()
        blueBorder = True
        Me.BackgroundImage = _backimgover
        Me.Invalidate()
    End Sub


    Private Sub SetMouseLeave()
        blueBorder = False
        ' A pending keepDown is consumed here and the background is left unchanged. Only the next
        ' call restores _backimg.
        If keepDown = True Then
            keepDown = False
        Else
            Me.BackgroundImage = _backimg
            Me.Invalidate()
        End If
    End Sub

    Private Sub SetMouseDown()
        blueBorder = True
        Me.BackgroundImage = _backimgpressed
        Me.Invalidate()
    End Sub


    Private Sub label_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles label.MouseEnter, _
    picture.MouseEnter
        ' Animate Mouse Hover
        SetMouseOver()

    End Sub

    Private Sub label_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles label.MouseDown, _
    picture.MouseDown
        ' Animate Mouse Down
        SetMouseDown()

    End Sub

    Private Sub label_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles label.MouseUp, _
    picture.MouseUp
        'Animate Mouse Up
        SetMouseOver()

    End Sub

    Private Sub label_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles label.MouseLeave, _
    picture.MouseLeave
        ' Animate Mouse Leave
        SetMouseLeave()

    End Sub

    Private Sub label_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles label.MouseMove, _
    picture.MouseMove
        'to overcome the deficiency of the mouseover/mouseleave triggers in the Aero theme for XPpro
        If e.Button = MouseButtons.Left Then
            SetMouseDown()
        Else
            SetMouseOver()
        End If
    End Sub


    ' -------------------------------------------------------------------------------------
    ' ------------------- SHARED HANDLERS -------------------------------------------	
    ' -------------------------------------------------------------------------------------
    Private Sub NewFlatButton_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        ' Keyboard focus shows the hover look only when ShowFocus is on. Leaving the control
        ' always resets the look.
        If ShowFocus Then
            SetMouseOver()
        End If
    End Sub


    Private Sub NewFlatButton_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        'Animate Mouse Leave
        SetMouseLeave()
    End Sub

    Private Sub NewFlatButton_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    End Sub

    Private Sub LayOutControls()
        'Autoresize routine : layout the controls depending on 
        'whether or not we have a image
        picture.Top = 1
        ' Together with Top = 1, this leaves a 1 px gap above and below the picture.
        picture.Height = Me.Height - 2
        picture.Left = 1

        If picture.Image Is Nothing Then
            picture.Width = 0
        Else
            ' With a 16 px image and the default margin of 5, the picture area is 16 + 2*5 = 26 px
            ' wide.
            picture.Width = picture.Image.Width + (_imagemargin * 2)
        End If

        ' The label starts 3 px inside the picture area. For the example above, 1 + 26 - 3 = 24.
        ' Without an image the label starts at -2.
        label.Left = picture.Left + (picture.Width) - 3
        ' For a 145 px control with that image, the label width is 145 - (1 + 26) - 1 = 117.
        label.Width = Me.Width - (picture.Left + picture.Width) - 1
    End Sub

    Private Sub NewFlatButton_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        LayOutControls()
    End Sub

    ' -------------------------------------------------------------------------------------
    ' ------------------- Click handler	-------------------------------------------	
    ' -------------------------------------------------------------------------------------

    ' Declare the click to propagate our Click even back to consumer
    Public Event Click(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Validate runs before Click is raised, so edits pending in other controls on the form are
    ''' validated first. This needs ParentForm to be set. PerformClick and the key handler pass
    ''' Nothing as e, so Click subscribers must accept a Nothing argument.
    ''' </summary>
    Private Sub clickHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles label.Click, picture.Click
        '' Validate containers on click
        Me.ParentForm.Validate()
        ' As with a Button, a DialogResult other than None goes to the form, so a dialog closes with it.
        If _dialogResult <> Windows.Forms.DialogResult.None Then Me.ParentForm.DialogResult = _dialogResult
        ' The flag makes the SetMouseLeave below skip the background reset once, so the pressed or
        ' hover picture stays until the next real leave.
        keepDown = True
        RaiseEvent Click(Me, e)
        SetMouseLeave()
    End Sub

    ' -------------------------------------------------------------------------------------
    ' ------------------- Enter key does click	-------------------------------------------	
    ' -------------------------------------------------------------------------------------
    Private Sub NewFlatButton_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If ShowFocus = True Then
            Select Case e.KeyChar
                ' Chr(Keys.Enter) is Chr(13) and Chr(Keys.Space) is Chr(32). These keys only act
                ' while ShowFocus is on.
                Case Chr(Keys.Enter), Chr(Keys.Space)
                    ' The pressed picture is set first. The keepDown set in clickHandler then
                    ' keeps it shown after the click.
                    SetMouseDown()
                    clickHandler(Me, Nothing)
            End Select
        End If
    End Sub

    ' _________________________________________________________
    ' ------------- Accelerator Handler ----------------------
    ' _________________________________________________________
    Private WithEvents theForm As System.Windows.Forms.Form 'A form is the only WinForms type that gets KeyPress Events.

    Private Sub theForm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles theForm.KeyPress
        ' The theForm handles the KeyPress event for Accelerators
        MsgBox("KeyPRess")
    End Sub

    ' This handles the accelerator keys clicking the button in the VB.NET Way
    Protected Overrides Function ProcessMnemonic(ByVal charCode As Char) As Boolean
        ' Only the first "&" is considered. With "Save &As" the index is 5 and the key is "A". A
        ' trailing "&" or text without one returns False.
        Dim AmpersandLoc As Int32 = _text.IndexOf("&") ' get index of ampersand
        If AmpersandLoc > -1 And AmpersandLoc < _text.Length - 1 Then 'there is room for an accelerator 
            Dim AcceleratorChar As Char = _text.Chars(AmpersandLoc + 1) ' character after the ampersand is AC
            ' The match ignores case, so both Alt+A and Alt+a trigger the click.
            If Char.ToLower(AcceleratorChar) = Char.ToLower(charCode) Then
                PerformClick()
                Return True
            End If
        End If
        Return False
    End Function

End Class
