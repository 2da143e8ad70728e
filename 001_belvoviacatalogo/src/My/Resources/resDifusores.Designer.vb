Namespace My.Resources
    
    '''<summary>
    '''  Clase de recurso fuertemente tipado, para buscar cadenas traducidas, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "15.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class resDifusores

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Devuelve la instancia de ResourceManager almacenada en caché utilizada por esta clase.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("belvovia.catalogo.resDifusores", GetType(resDifusores).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Reemplaza la propiedad CurrentUICulture del subproceso actual para todas las
        '''  búsquedas de recursos mediante esta clase de recurso fuertemente tipado.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property _4DE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4DE", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property _4DF() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4DF", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ABLA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ABLA", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property BDA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BDA", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property CDD_A_Q() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CDD_A_Q", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property CDD_A_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CDD_A_R", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property CDD_A_S() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CDD_A_S", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property CDD_B_Q() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CDD_B_Q", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property CDD_B_S() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CDD_B_S", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property CDD_C_Q() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CDD_C_Q", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property CDD_E_Q() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CDD_E_Q", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property CDD_E_S() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CDD_E_S", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property CDD_K_Q() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CDD_K_Q", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property CDD_K_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CDD_K_R", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property CDD_K_S() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CDD_K_S", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DAV_F_Q() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DAV_F_Q", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DAV_F_S() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DAV_F_S", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DAV_Q() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DAV_Q", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DAV_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DAV_R", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DBB_A() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DBB_A", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DBB_B() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DBB_B", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DBB_C() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DBB_C", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DBB_RR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DBB_RR", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DBBRR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DBBRR", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DHV() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DHV", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DO_Q() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DO_Q", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DO_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DO_R", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DQC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DQC", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DQD_L() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DQD_L", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DQD_R_L() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DQD_R_L", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DQF() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DQF", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DQF_Q() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DQF_Q", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DQF_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DQF_R", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DQJ_Q_SQ() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DQJ_Q_SQ", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DQJ_Q_SR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DQJ_Q_SR", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DQJ_R_SR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DQJ_R_SR", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DQJ_S_SQ() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DQJ_S_SQ", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DQJ_S_SR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DQJ_S_SR", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DQJA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DQJA", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DQJB() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DQJB", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DQJF_R_SR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DQJF_R_SR", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DQJR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DQJR", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DQJSL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DQJSL", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DQJSLC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DQJSLC", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DSA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DSA", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DSC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DSC", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DSCL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DSCL", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DSCP() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DSCP", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DSCPL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DSCPL", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DSCU() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DSCU", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DSCXL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DSCXL", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DSCXLS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DSCXLS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DSX() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DSX", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DSX_XXL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DSX_XXL", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DSX_XXL_W() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DSX_XXL_W", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DSXL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DSXL", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property DSXW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DSXW", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property IDA_Q() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("IDA_Q", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property IDA_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("IDA_R", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property IGA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("IGA", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property IKA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("IKA", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property IVA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("IVA", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property KWB_D() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("KWB_D", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property KWB_KL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("KWB_KL", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property KWB_S() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("KWB_S", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property LWD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LWD", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PIL_B_Q() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PIL_B_Q", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PIL_B_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PIL_B_R", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PIL_G_QK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PIL_G_QK", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PIL_G_QS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PIL_G_QS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PIL_G_QV() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PIL_G_QV", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PIL_G_RK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PIL_G_RK", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PIL_G_RS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PIL_G_RS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PIL_G_RV() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PIL_G_RV", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PIL_N_QK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PIL_N_QK", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PIL_N_QS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PIL_N_QS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PIL_N_QV() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PIL_N_QV", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PIL_N_RK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PIL_N_RK", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PIL_N_RS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PIL_N_RS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PIL_N_RV() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PIL_N_RV", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PUSH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PUSH", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property QA_H() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QA_H", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property QA_R() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QA_R", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property QA_V() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QA_V", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property QDS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QDS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property SAQ() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SAQ", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property SAR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SAR", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property SIA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SIA", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property STVA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("STVA", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property STVZ() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("STVZ", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property TVO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TVO", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property WDA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WDA", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Busca un recurso adaptado de tipo System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property ZMD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ZMD", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Class
End Namespace
