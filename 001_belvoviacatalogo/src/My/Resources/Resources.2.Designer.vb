Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  Clase de recurso fuertemente tipado, para buscar cadenas traducidas, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class forDisa
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Devuelve la instancia de ResourceManager almacenada en caché utilizada por esta clase.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("belvovia.catalogo.forDisa", GetType(forDisa).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Reemplaza la propiedad CurrentUICulture del subproceso actual para todas las
        '''  búsquedas de recursos mediante esta clase de recurso fuertemente tipado.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property DISA_300() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISA_300", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISA_360() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISA_360", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISA_601() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISA_601", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISA_B() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISA_B", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISA_H() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISA_H", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISA_W() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISA_W", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISA300H1calor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISA300H1calor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISA300H1frio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISA300H1frio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISA300H1friocalor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISA300H1friocalor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISA300H2calor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISA300H2calor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISA300H2frio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISA300H2frio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISA300H2friocalor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISA300H2friocalor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISA300HT1friocalor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISA300HT1friocalor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISA300HT2friocalor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISA300HT2friocalor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISA360H1calor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISA360H1calor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISA360H1frio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISA360H1frio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISA360H1friocalor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISA360H1friocalor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISA360HT1friocalor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISA360HT1friocalor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISA601H2calor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISA601H2calor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISA601H2frio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISA601H2frio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISA601H2friocalor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISA601H2friocalor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISA601HT2friocalor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISA601HT2friocalor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISABH1calor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISABH1calor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISABH1frio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISABH1frio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISABH1friocalor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISABH1friocalor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISABHT1friocalor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISABHT1friocalor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISAHH1calor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISAHH1calor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISAHH1frio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISAHH1frio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISAHH1friocalor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISAHH1friocalor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISAHHT1friocalor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISAHHT1friocalor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISAWH1calor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISAWH1calor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISAWH1frio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISAWH1frio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISAWH1friocalor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISAWH1friocalor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DISAWHT1friocalor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DISAWHT1friocalor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property V_DISA300_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("V_DISA300_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property V_DISA300_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("V_DISA300_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property V_DISA360() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("V_DISA360", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property V_DISA601() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("V_DISA601", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property V_DISAH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("V_DISAH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property V_DISAW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("V_DISAW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property V_FONDO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("V_FONDO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''  Clase de recurso fuertemente tipado, para buscar cadenas traducidas, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class resRSRRC
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Devuelve la instancia de ResourceManager almacenada en caché utilizada por esta clase.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("belvovia.catalogo.resRSRRC", GetType(resRSRRC).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Reemplaza la propiedad CurrentUICulture del subproceso actual para todas las
        '''  búsquedas de recursos mediante esta clase de recurso fuertemente tipado.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property BK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BK", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DBB() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DBB", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DK", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property VR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("VR", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Class
End Namespace
