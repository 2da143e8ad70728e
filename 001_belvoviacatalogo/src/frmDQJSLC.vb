Option Compare Text

Imports ZenlaTo.Difusores

''' <summary>
''' The DQJSLC diffuser (clsDQJSLC): DQJSL with its connection box (Sak).
''' The DQJSL screen (frmDQJSL) with this product's calculator, texts, images and code: flow,
''' limits, store, data sheet, project line and BIM work as there.
''' </summary>
Public Class frmDQJSLC
    Inherits frmDQJSL

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        MyBase.New(datosIni, formu, Proyecto, linProyecto, Unidades, Precio, Pos1, Pos2, Observa)
    End Sub

    Protected Overrides ReadOnly Property Producto As String
        Get
            Return "DQJSLC"
        End Get
    End Property

    Protected Overrides ReadOnly Property Cuadro As String
        Get
            Return "DQJ"
        End Get
    End Property

    Protected Overrides Function NuevoModelo() As IDifusores
        Return New clsDQJSLC()
    End Function

    Protected Overrides Sub pasaVena()
        MyBase.pasaVena()
        iModel.Sak = "SI"
    End Sub

    Overrides Function codigoOn() As String
        Try
            ' The parts of the code in the order of the calculator's CreaCodigo and Descripcion.
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}", cmbTipo.SelectedValue, cmbAire.SelectedValue, "000", "SB", "9010", "L9010", cmbVena.SelectedValue, "SM", "A0", "0")
        Catch ex As Exception : Return Nothing : End Try
    End Function

    Protected Overrides Function PuntoBIM(ByVal l As DataRow) As Object
        Return New BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.DQJSLCDataPointDTO() With {.NW = l("NW"), .OpenDamper = l("COMPUERTA"), .AirJet = l("LAMAS"), .Accesory = l("SK_CODIGO")}
    End Function

    Protected Overrides Function ServicioBIM() As Object
        Return New BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores.DQJSLCBimService
    End Function
End Class
