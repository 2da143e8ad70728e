Option Compare Text

Imports ZenlaTo.Difusores
Imports belvovia.controles.comun

''' <summary>
''' The DQF diffuser (clsDQF): the third combo is its execution (R/Q), which goes into the code.
''' The DQJSL screen (frmDQJSL) with this product's calculator, texts, images and code: flow,
''' limits, store, data sheet, project line and BIM work as there.
''' </summary>
Public Class frmDQF
    Inherits frmDQJSL

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        MyBase.New(datosIni, formu, Proyecto, linProyecto, Unidades, Precio, Pos1, Pos2, Observa)
    End Sub

    Protected Overrides ReadOnly Property Producto As String
        Get
            Return "DQF"
        End Get
    End Property

    Protected Overrides ReadOnly Property Cuadro As String
        Get
            Return "DQJ"
        End Get
    End Property

    Protected Overrides Function NuevoModelo() As IDifusores
        Return New clsDQF()
    End Function

    Public Overrides Sub IniCmbVena()
        Try
            Dim dt As New List(Of cmbItems)
            dt.Add(New cmbItems("R", "R"))
            dt.Add(New cmbItems("Q", "Q"))

            IniCombo(cmbVena, dt, "R")

        Catch ex As Exception
            objError.MsgAnexo = "DQJ"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Protected Overrides Sub pasaVena()
        ' The execution is a part of the code only.
    End Sub

    Protected Overrides Sub leeVena(ByVal l As DataRow)
        cmbVena.SelectedValue = l("xEjecucion").ToString
    End Sub

    Overrides Function codigoOn() As String
        Try
            ' The parts of the code in the order of the calculator's CreaCodigo and Descripcion.
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}", cmbTipo.SelectedValue, cmbVena.SelectedValue, cmbAire.SelectedValue, "000", "SB", "9010", "SM", "0")
        Catch ex As Exception : Return Nothing : End Try
    End Function

    Protected Overrides Function PuntoBIM(ByVal l As DataRow) As Object
        Return New BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.DQFDataPointDTO() With {.NW = l("NW"), .OpenDamper = l("COMPUERTA"), .SAK = l("SAK"), .Accesory = l("SK_CODIGO")}
    End Function

    Protected Overrides Function ServicioBIM() As Object
        Return New BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores.DQFBimService
    End Function
End Class
