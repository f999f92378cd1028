' A UserControl that acts as a skinned push button, with a label and a picture box placed inside
' it. Mouse, keyboard and focus events swap a three-part background between normal, hover and
' pressed image sets: the middle part goes on the control itself and the two edges on PictureBox1
' and PictureBox2. Clicks on the label or picture, Space or Enter while ShowFocus is on, a
' matching mnemonic and PerformClick all run through clickHandler. clickHandler validates the
' parent form, hands it any DialogResult and raises this control's own Click event. Setting Text,
' Image or ImageMargin pushes the value into the inner controls, and Image and ImageMargin also
' re-run the layout.
Imports System.Drawing.Drawing2D

<ComponentModel.DefaultEvent("Click")> _
  <ComponentModel.DefaultProperty("Text")> _
  Partial Public Class NewButton
    Inherits UserControl
    Implements IButtonControl

    Private _backcolor As Color
    Private _backcolorDefault As Color = Color.FromKnownColor(KnownColor.Control)
    Private _backcolorFocus As Color
    Private _backcolorDown As Color
    Private _bordercolor As Color
    Private _bordercolorFocus As Color
    Private _imagemargin As Integer
    Private _showFocus As Boolean
    Private _image As Image
    Private _imageSmooth As Image
    Private _imageRaised As Image
    Private _imageDown As Image
    Private _dialogResult As DialogResult

    Public _backimg As Image
    Public _backimgover As Image
    Public _backimgpressed As Image

    Private _text As String

    Private blueBorder As Boolean = False
    ''' <summary>
    ''' Set just before Click is raised so that the next SetMouseLeave returns early and only clears
    ''' the flag, leaving the current images in place; the SetMouseLeave after that restores the
    ''' normal images.
    ''' </summary>
    Private keepDown As Boolean = False

    ''' <summary>
    ''' Hides UserControl.Click and is raised only from clickHandler, so clicks on the inner label
    ''' or picture reach subscribers through this event.
    ''' </summary>
    Public Shadows Event Click(ByVal sender As Object, ByVal e As EventArgs)

    Public Sub New()
        InitializeComponent()

        ' Stretching lets the middle image fill whatever width the control has, between the two
        ' edge images.
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)

        _bordercolor = Color.Silver
        _bordercolorFocus = Color.Aqua
        _imagemargin = 5
        ' Text starts out as the control's Name; the label only receives the text when the Text
        ' setter runs.
        _text = Me.Name
        _showFocus = False

        ' TabStop stays off until ShowFocus is turned on, because the ShowFocus setter copies its
        ' value into TabStop.
        Me.TabStop = False
        _dialogResult = DialogResult.None

    End Sub

#Region " IButtonControl Implementation "

    <ComponentModel.Browsable(True), _
      ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public Overrides Property Text() As String
        Get
            Return _text
        End Get
        Set(ByVal value As String)
            ' _text is kept as well as label.Text because ProcessMnemonic reads the ampersand from
            ' _text.
            _text = value
            label.Text = value
            Invalidate()
        End Set
    End Property

    <ComponentModel.DefaultValue(GetType(Color), "Silver")> _
    Public Property BorderColor() As Color
        Get
            Return _bordercolor
        End Get
        Set(ByVal value As Color)
            _bordercolor = value
            Invalidate()
        End Set
    End Property

    <ComponentModel.DefaultValue(GetType(Color), "Aqua")> _
    Public Property BorderColorFocus() As Color
        Get
            Return _bordercolorFocus
        End Get
        Set(ByVal value As Color)
            _bordercolorFocus = value
            Invalidate()
        End Set
    End Property


    <ComponentModel.DefaultValue(5)> _
    Public Property ImageMargin() As Integer
        Get
            Return _imagemargin
        End Get
        Set(ByVal value As Integer)
            ' The margin is applied on both sides of the image when LayOutControls sizes the
            ' picture box.
            _imagemargin = value
            LayOutControls()
        End Set
    End Property

    <ComponentModel.DefaultValue(GetType(Image), Nothing)> _
    Public Property Image() As Image
        Get
            Return _image
        End Get
        Set(ByVal value As Image)
            _image = value
            picture.Image = _image
            Invalidate()
            LayOutControls()
        End Set
    End Property

    <ComponentModel.DefaultValue(System.Drawing.ContentAlignment.MiddleCenter)> _
    Public Shadows Property TextAlign() As ContentAlignment
        Get
            Return label.TextAlign
        End Get
        Set(ByVal value As ContentAlignment)
            ' No field backs this property; the label's own alignment is read and written
            ' directly.
            label.TextAlign = value
        End Set
    End Property

    <ComponentModel.DefaultValue(False)> _
    Public Property ShowFocus() As Boolean
        Get
            Return _showFocus
        End Get
        Set(ByVal value As Boolean)
            _showFocus = value
            Me.TabStop = value
        End Set
    End Property

    Public Overridable Property DialogResult() As System.Windows.Forms.DialogResult Implements System.Windows.Forms.IButtonControl.DialogResult
        Get
            Return _dialogResult
        End Get
        Set(ByVal Value As System.Windows.Forms.DialogResult)
            _dialogResult = Value
        End Set
    End Property

    Public Overridable Sub NotifyDefault(ByVal value As Boolean) Implements System.Windows.Forms.IButtonControl.NotifyDefault

    End Sub

    Public Overridable Sub PerformClick() Implements System.Windows.Forms.IButtonControl.PerformClick
        ' Shows the hover images, runs the normal click path and then restores the normal images.
        ' Inside clickHandler, SetMouseLeave only clears keepDown, so the call after it is the one
        ' that actually resets the images.
        SetMouseOver()
        clickHandler(Me, Nothing)
        SetMouseLeave()
    End Sub

#End Region

#Region " Mouse handling Logic "

    Private Sub SetMouseOver()
        blueBorder = True
        ' Each image is disposed before a new one is taken from My.Resources, so frequent state
        ' changes such as MouseMove do not pile up bitmaps; all three BackgroundImage values must
        ' already be set before this runs.
        Me.BackgroundImage.Dispose() : PictureBox1.BackgroundImage.Dispose() : PictureBox2.BackgroundImage.Dispose()
        Me.BackgroundImage = My.Resources.newbutton_hover_middle
        PictureBox1.BackgroundImage = My.Resources.newbutton_hover_left
        PictureBox2.BackgroundImage = My.Resources.newbutton_hover_right

        Invalidate()
    End Sub

    Private Sub SetMouseLeave()
        blueBorder = False
        If keepDown Then keepDown = False : Return
        Me.BackgroundImage.Dispose() : PictureBox1.BackgroundImage.Dispose() : PictureBox2.BackgroundImage.Dispose()
        Me.BackgroundImage = My.Resources.newbutton_middle
        PictureBox1.BackgroundImage = My.Resources.newbutton_left
        PictureBox2.BackgroundImage = My.Resources.newbutton_right

        Invalidate()
    End Sub

    Private Sub SetMouseDown()
        blueBorder = True
        Me.BackgroundImage.Dispose() : PictureBox1.BackgroundImage.Dispose() : PictureBox2.BackgroundImage.Dispose()
        Me.BackgroundImage = My.Resources.newbutton_pressed_middle
        PictureBox1.BackgroundImage = My.Resources.newbutton_pressed_left
        PictureBox2.BackgroundImage = My.Resources.newbutton_pressed_right

        Invalidate()
    End Sub

    Private Sub label_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles label.MouseEnter, picture.MouseEnter
        SetMouseOver()
    End Sub

    Private Sub label_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles label.MouseDown, picture.MouseDown
        SetMouseDown()
    End Sub

    Private Sub label_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles label.MouseUp, picture.MouseUp
        SetMouseOver()
    End Sub

    Private Sub label_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles label.MouseLeave, picture.MouseLeave
        SetMouseLeave()
    End Sub

    ''' <summary>
    ''' Every move reapplies a state: pressed while the left button is held, hover otherwise, so
    ''' dragging out and back in shows the correct look.
    ''' </summary>
    Private Sub label_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles label.MouseMove, picture.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            SetMouseDown()
        Else
            SetMouseOver()
        End If
    End Sub

    Private Sub NewFlatButton_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        ' The hover images stand in for a focus cue, so gaining focus only shows them when
        ' ShowFocus is on.
        If ShowFocus Then
            SetMouseOver()
        End If
    End Sub

    Private Sub NewFlatButton_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        SetMouseLeave()
    End Sub

    Private Sub NewFlatButton_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

    End Sub
#End Region

#Region " Layout and Size "

    ''' <summary>
    ''' For Height 30, Width 100, a 16-pixel-wide image and margin 5, the picture sits at (1,1) and
    ''' is 26 by 28, and the label starts at 24 and is 72 wide. With no image the picture is 0 wide,
    ''' and the label starts at -2 and is 98 wide.
    ''' </summary>
    Private Sub LayOutControls()
        picture.Top = 1
        picture.Height = Me.Height - 2
        picture.Left = 1
        If picture.Image Is Nothing Then
            picture.Width = 0
        Else
            picture.Width = picture.Image.Width + _imagemargin * 2
        End If

        ' UPDATE TEXT LABEL
        label.Left = (picture.Left + picture.Width) - 3
        label.Width = Me.Width - (picture.Left + picture.Width) - 1

    End Sub

    Private Sub NewFlatButton_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        LayOutControls()
    End Sub
#End Region

#Region " Input Focus and validation "

    ' for AcceptButton forms etc 
    Private WithEvents theForm As Form = Me.ParentForm

    Private Sub clickHandler(ByVal sender As Object, ByVal e As EventArgs) Handles label.Click, picture.Click

        ' The form is validated before Click is raised, so handlers see values that have passed
        ' validation; this line needs the control to be on a form.
        Me.ParentForm.Validate()
        ' As with a Button, a DialogResult other than None goes to the form, so a dialog closes with it.
        If _dialogResult <> DialogResult.None Then Me.ParentForm.DialogResult = _dialogResult
        ' Keeps the closing SetMouseLeave below from switching back to the normal images, so the
        ' hover or pressed look stays after a click.
        keepDown = True
        RaiseEvent Click(Me, e)
        SetMouseLeave()
    End Sub

    Private Sub NewFlatButton_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If ShowFocus Then
            Select Case e.KeyChar
                ' Space or Enter shows the pressed images and clicks; because of keepDown those
                ' images stay until the next mouse or focus change.
                Case " "c, ControlChars.Cr
                    SetMouseDown()
                    clickHandler(Me, Nothing)
            End Select
        End If
    End Sub

#End Region

    Private Sub theForm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles theForm.KeyPress
        MsgBox("KeyPRess")
    End Sub

    Protected Overrides Function ProcessMnemonic(ByVal charCode As Char) As Boolean

        ' Only the first ampersand is checked. For "&Save", n is 0 and the mnemonic is 'S',
        ' matched without regard to case; a lone ampersand at the end is skipped by the length
        ' test.
        Dim n As Integer = _text.IndexOf("&")

        If (n > -1) And (n < _text.Length - 1) Then

            ' found amespersand
            ' get char
            Dim mn As Char = _text.Chars(n + 1)
            If (Char.ToLower(mn) = Char.ToLower(charCode)) Then
                ' A match clicks through the same path as a mouse click, and returning True tells
                ' the form the mnemonic was handled.
                PerformClick()
                Return True
            End If

        End If

        Return False

    End Function

End Class
