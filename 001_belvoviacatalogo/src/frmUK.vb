Option Compare Text

''' <summary>
''' UK shutters (ZenlaTo.Obturadores.clsUK).
''' The RF screen (frmRF) with this product's calculator: sizes, flow, store, limits, data
''' sheet and project line work as there.
''' </summary>
Public Class frmUK
    Inherits frmRF

    ''' <summary>
    ''' Each constructor sets the same product, calculator and store only after the base constructor
    ''' returns, so these values replace whatever the base had set.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        producto = "UK"
        modelos = New ZenlaTo.Obturadores.clsUK
        almacenRF = New clsOBTalmacen(idioma)
    End Sub

    ''' <summary>
    ''' modelo reaches only the base, and producto is still forced to "UK" here, which is why frmUKU
    ''' sets "UK-U" again after calling this constructor.
    ''' </summary>
    Public Sub New(ByVal modelo As String)
        MyBase.New(modelo)
        producto = "UK"
        modelos = New ZenlaTo.Obturadores.clsUK
        almacenRF = New clsOBTalmacen(idioma)
    End Sub

    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        MyBase.New(datosIni, formu, Proyecto, linProyecto, Unidades, Precio, Pos1, Pos2, Observa)
        producto = "UK"
        modelos = New ZenlaTo.Obturadores.clsUK
        almacenRF = New clsOBTalmacen(idioma)
    End Sub
    ''' <summary>
    ''' The store form receives the current producto, so a frmUKU screen passes "UK-U"; bloqueo is
    ''' handed on unchanged.
    ''' </summary>
    Protected Overrides Function nuevoAlmacen(xalmacen As DataTable, bloqueo As Integer) As Form
        Return New frmAlmacenOBT(xalmacen, producto, bloqueo)
    End Function

    ''' <summary>
    ''' The limits form likewise takes this screen's producto.
    ''' </summary>
    Protected Overrides Function nuevosLimites(xtitulo As Hashtable, xlimites As DataTable) As Form
        Return New frmLimitesOBT(xtitulo, producto, xlimites)
    End Function
End Class
