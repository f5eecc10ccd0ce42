Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DontSpy.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property appicon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appicon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Sorry, that product key is invalid..
        '''</summary>
        Friend ReadOnly Property BADKEY() As String
            Get
                Return ResourceManager.GetString("BADKEY", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cap() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cap", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string holding the order page address.
        '''</summary>
        Friend ReadOnly Property CHECKOUT_URL() As String
            Get
                Return ResourceManager.GetString("CHECKOUT_URL", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Desktop1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Desktop1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property e_mail_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("e_mail_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to thank You. Full Key: {0} 
        '''   
        '''These can only be used to upgrade to the latest version..
        '''</summary>
        Friend ReadOnly Property FULL_KEY() As String
            Get
                Return ResourceManager.GetString("FULL_KEY", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to &lt;UL&gt;
        '''
        '''&lt;LI&gt;Click Thank You above to order.&lt;/LI&gt;
        '''
        '''&lt;LI&gt;Enter Key Below&lt;/LI&gt;&lt;/UL&gt;.
        '''</summary>
        Friend ReadOnly Property INPUT_KEY() As String
            Get
                Return ResourceManager.GetString("INPUT_KEY", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Log() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Log", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string holding the product id.
        '''</summary>
        Friend ReadOnly Property PRODUCT_ID() As String
            Get
                Return ResourceManager.GetString("PRODUCT_ID", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 2009.
        '''</summary>
        Friend ReadOnly Property PRODUCT_YEAR() As String
            Get
                Return ResourceManager.GetString("PRODUCT_YEAR", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SpyCatch() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SpyCatch", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Your ID has been suspended, please contact customer care..
        '''</summary>
        Friend ReadOnly Property SUSPENDED() As String
            Get
                Return ResourceManager.GetString("SUSPENDED", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Continue trial version..
        '''</summary>
        Friend ReadOnly Property TRAIL_CONTINUE() As String
            Get
                Return ResourceManager.GetString("TRAIL_CONTINUE", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property tray_default() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("tray_default", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Your trial period has ended.
        '''</summary>
        Friend ReadOnly Property TRIAL_END() As String
            Get
                Return ResourceManager.GetString("TRIAL_END", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Trial upgrade key accepted..
        '''</summary>
        Friend ReadOnly Property TRIAL_READY() As String
            Get
                Return ResourceManager.GetString("TRIAL_READY", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
