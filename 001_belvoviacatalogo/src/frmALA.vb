Option Compare Text

''' <summary>
''' ALA shutters (ALA, ALA-S, ALA-SO, ALAS-F; ZenlaTo.Obturadores): the RF screen (frmRF) with the
''' calculator of the model that the menu or the project line names. The coefficients are those
''' of supply air ("Z"); the store is the shutters' one.
''' </summary>
Public Class frmALA
    Inherits frmRF

    Public Sub New(ByVal modelo As String)
        MyBase.New(modelo)
        elModelo(modelo)
    End Sub

    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        MyBase.New(datosIni, formu, Proyecto, linProyecto, Unidades, Precio, Pos1, Pos2, Observa)
        elModelo(datosIni("TIPO").ToString)
    End Sub

    Private Sub elModelo(modelo As String)
        producto = If(modelo = "", "ALA", modelo)
        Select Case modelo
            Case "ALA-S" : modelos = New ZenlaTo.Obturadores.clsALAS
            Case "ALA-SO" : modelos = New ZenlaTo.Obturadores.clsALASO
            Case "ALAS-F" : modelos = New ZenlaTo.Obturadores.clsALASF
            Case Else : modelos = New ZenlaTo.Obturadores.clsALA
        End Select
        modelos.OPC = "Z"
        almacenRF = New clsOBTalmacen(idioma)
    End Sub
    Protected Overrides Function nuevoAlmacen(xalmacen As DataTable, bloqueo As Integer) As Form
        Return New frmAlmacenOBT(xalmacen, producto, bloqueo)
    End Function

    Protected Overrides Function nuevosLimites(xtitulo As Hashtable, xlimites As DataTable) As Form
        Return New frmLimitesOBT(xtitulo, producto, xlimites)
    End Function
End Class
