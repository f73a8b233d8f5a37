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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("PELRORIX.Resources", GetType(Resources).Assembly)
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
        
        Friend ReadOnly Property _Date() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_Date", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property btnTstripData_Image() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btnTstripData.Image", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property btnTstripHeader_Image() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btnTstripHeader.Image", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Control_And_Meas() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Control_And_Meas", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property CT() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CT", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property File() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("File", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property FOTO_CB() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FOTO_CB", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property FOTO_CONTROL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FOTO_CONTROL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property FOTO_CT() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FOTO_CT", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property FOTO_PT() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FOTO_PT", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property FOTO_REACTOR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FOTO_REACTOR", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property FOTO_TANDELTA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FOTO_TANDELTA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property FOTO_VT() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FOTO_VT", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property GroundGrid() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GroundGrid", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property HeaderCB() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HeaderCB", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property HeaderCT() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HeaderCT", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property HeaderGG() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HeaderGG", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property HeaderPT() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HeaderPT", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property HeaderVT() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HeaderVT", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Help() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Help", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Line() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Line", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property manual() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("manual", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property meter_off_gray() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("meter_off_gray", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property meter_on_gray() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("meter_on_gray", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property microohm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("microohm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Reactor_Big() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Reactor_Big", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Reactor_Small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Reactor_Small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Reactor_Small1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Reactor_Small1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Reactor_Small2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Reactor_Small2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Reactor_Small3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Reactor_Small3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ReactorConnected_Big() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ReactorConnected_Big", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ReactorConnected_Small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ReactorConnected_Small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ReactorNotConnected_Big() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ReactorNotConnected_Big", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ReactorNotConnected_Small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ReactorNotConnected_Small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ReactorWarning_Big() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ReactorWarning_Big", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ReactorWarning_Small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ReactorWarning_Small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SMALL_CONTROL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SMALL_CONTROL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SMALL_FOTO_CB() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SMALL_FOTO_CB", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SMALL_FOTO_CT() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SMALL_FOTO_CT", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SMALL_FOTO_PT() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SMALL_FOTO_PT", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SMALL_FOTO_REACTOR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SMALL_FOTO_REACTOR", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SMALL_FOTO_TANDELTA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SMALL_FOTO_TANDELTA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SMALL_FOTO_VT() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SMALL_FOTO_VT", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SMALL_GroundGrid() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SMALL_GroundGrid", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Substation() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Substation", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TanDelta_Big() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TanDelta_Big", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TanDelta_Capacitance() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TanDelta_Capacitance", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TanDelta_Small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TanDelta_Small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TanDeltaConnected_Big() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TanDeltaConnected_Big", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TanDeltaConnected_Small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TanDeltaConnected_Small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TanDeltaNotConnected_Big() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TanDeltaNotConnected_Big", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TanDeltaNotConnected_Small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TanDeltaNotConnected_Small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TanDeltaWarning_Big() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TanDeltaWarning_Big", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property TanDeltaWarning_Small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TanDeltaWarning_Small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property UnbalanceGen1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("UnbalanceGen1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property UnbalanceGen2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("UnbalanceGen2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property UnbalanceGen3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("UnbalanceGen3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property UnbalanceMeas1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("UnbalanceMeas1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property UnbalanceMeas2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("UnbalanceMeas2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property UnbalanceMeas3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("UnbalanceMeas3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
