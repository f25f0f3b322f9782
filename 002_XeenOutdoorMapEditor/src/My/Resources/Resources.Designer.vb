Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("XeenOutdoorMapEditor.Resources", GetType(Resources).Assembly)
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

        Friend ReadOnly Property Enemy01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Enemy01", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L00() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L00", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L01", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L02() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L02", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L03() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L03", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L04() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L04", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L05() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L05", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L06() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L06", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L07() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L07", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L08() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L08", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L09() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L09", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L10() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L10", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L11() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L11", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L12() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L12", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L13() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L13", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L14() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L14", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L15() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L15", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L17() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L17", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L19() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L19", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L20() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L20", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L21() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L21", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L22() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L22", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L23() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L23", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L25() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L25", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L26() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L26", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L27() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L27", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L28() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L28", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L29() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L29", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L30() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L30", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L31() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L31", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L33() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L33", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L34() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L34", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L35() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L35", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L36() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L36", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L37() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L37", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L38() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L38", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L39() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L39", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L40() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L40", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L41() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L41", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L42() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L42", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L43() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L43", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L44() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L44", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L45() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L45", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L46() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L46", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L47() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L47", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L49() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("L49", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LHc00() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LHc00", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LHc01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LHc01", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LHc02() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LHc02", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LHc03() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LHc03", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LHc04() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LHc04", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LHc05() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LHc05", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LHc06() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LHc06", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LHc07() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LHc07", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LHc08() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LHc08", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LHc09() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LHc09", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LHc10() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LHc10", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LHc11() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LHc11", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LHc12() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LHc12", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LHc13() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LHc13", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LHc14() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LHc14", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LHc15() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LHc15", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LLc00() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LLc00", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LLc01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LLc01", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LLc02() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LLc02", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LLc03() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LLc03", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LLc04() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LLc04", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LLc05() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LLc05", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LLc06() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LLc06", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LLc07() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LLc07", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LLc08() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LLc08", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LLc09() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LLc09", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LLc10() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LLc10", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LLc11() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LLc11", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LLc12() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LLc12", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LLc13() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LLc13", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LLc14() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LLc14", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LLc15() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LLc15", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Object01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Object01", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
