Option Strict On
Option Explicit On


Namespace My.Resources
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '<summary>
        '  Returns the cached ResourceManager instance used by this class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("USB.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '<summary>
        '  Overrides the current thread's CurrentUICulture property for all
        '  resource lookups using this strongly typed resource class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property actionBG() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("actionBG", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property add() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("add", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property addbg() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("addbg", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property addc() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("addc", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property addchover() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("addchover", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property arrow_refresh() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("arrow_refresh", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property arrow_switch() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("arrow_switch", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property assistbg() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("assistbg", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property assistentexit() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("assistentexit", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property assistentexithover() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("assistentexithover", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property bottom() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("bottom", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property bottom1() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("bottom1", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property buttonbg() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("buttonbg", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property buttonbg_pressed() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("buttonbg_pressed", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property choosecategory() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("choosecategory", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property computer() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("computer", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property computer_add() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("computer_add", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property cross() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("cross", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property custom() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("custom", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property dokumente() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("dokumente", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property haken16() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("haken16", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property help() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("help", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property hoch() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("hoch", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property hover() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("hover", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property image_delete() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("image_delete", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property images() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("images", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property info() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("info", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property joystick() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("joystick", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property kreuz16() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("kreuz16", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property loading() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("loading", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property lock() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("lock", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property monitor() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("monitor", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property monitor_01() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("monitor_01", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property monitor_02() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("monitor_02", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property monitor_03() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("monitor_03", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property monitor_04() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("monitor_04", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property monitor_05() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("monitor_05", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property monitor_06() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("monitor_06", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property monitor_selected_01() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("monitor_selected_01", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property monitor_selected_02() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("monitor_selected_02", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property monitor_selected_03() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("monitor_selected_03", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property monitor_selected_04() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("monitor_selected_04", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property monitor_selected_05() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("monitor_selected_05", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property monitor_selected_06() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("monitor_selected_06", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property music() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("music", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property newbutton_hover_left() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("newbutton_hover_left", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property newbutton_hover_middle() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("newbutton_hover_middle", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property newbutton_hover_right() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("newbutton_hover_right", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property newbutton_left() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("newbutton_left", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property newbutton_middle() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("newbutton_middle", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property newbutton_pressed_left() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("newbutton_pressed_left", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property newbutton_pressed_middle() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("newbutton_pressed_middle", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property newbutton_pressed_right() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("newbutton_pressed_right", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property newbutton_right() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("newbutton_right", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property normal() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("normal", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property optionen() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("optionen", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property ordner() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("ordner", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property page_word() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("page_word", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property pictures() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("pictures", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property pressed() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("pressed", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property runter() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("runter", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property shape_square_key() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("shape_square_key", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property skindl() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("skindl", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property splash() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("splash", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property top() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("top", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property transp() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("transp", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property tray() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("tray", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property videos() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("videos", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property world() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("world", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property world_go() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("world_go", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property world_go1() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("world_go1", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property wrench() As System.Drawing.Bitmap
            Get
                Dim objectValue As Object = Global.USB.My.Resources.Resources.ResourceManager.GetObject("wrench", resourceCulture)
                Return CType(objectValue,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
