Option Compare Text

Imports ZenlaTo.Difusores
Imports belvovia.controles.comun

''' <summary>
''' The TVO diffuser (clsTVO): the third combo is n; no damper.
''' The DQJSL screen (frmDQJSL) with this product's calculator, texts, images and code: flow,
''' limits, store, data sheet, project line and BIM work as there.
''' </summary>
Public Class frmTVO
    Inherits frmDQJSL

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        MyBase.New(datosIni, formu, Proyecto, linProyecto, Unidades, Precio, Pos1, Pos2, Observa)
    End Sub

    Protected Overrides ReadOnly Property Producto As String
        Get
            Return "TVO"
        End Get
    End Property

    Protected Overrides ReadOnly Property Cuadro As String
        Get
            Return "DQJ"
        End Get
    End Property

    Protected Overrides Function NuevoModelo() As IDifusores
        Return New clsTVO()
    End Function

    Public Overrides Sub IniCmbVena()
        Try
            Dim dt As New List(Of cmbItems)
            dt.Add(New cmbItems("1", "1"))
            dt.Add(New cmbItems("2", "2"))
            dt.Add(New cmbItems("3", "3"))

            IniCombo(cmbVena, dt, "1")
            lblVena.Text = "n"

        Catch ex As Exception
            objError.MsgAnexo = "DQJ"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Overrides Sub IniCmbCompuerta()
        MyBase.IniCmbCompuerta()
        ' The damper is not an option of this product.
        lblCompuerta.Visible = False
        cmbCompuerta.Visible = False
    End Sub

    Protected Overrides Sub pasaVena()
        iModel.Separa = CDbl(cmbVena.SelectedValue)
    End Sub

    Protected Overrides Sub leeVena(ByVal l As DataRow)
        cmbVena.SelectedValue = l("SEPARA").ToString
    End Sub

    Overrides Function codigoOn() As String
        Try
            ' The parts of the code in the order of the calculator's CreaCodigo and Descripcion.
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}", cmbTipo.SelectedValue, cmbAire.SelectedValue, "000", "SB", "SM", "0")
        Catch ex As Exception : Return Nothing : End Try
    End Function

    Protected Overrides Function PuntoBIM(ByVal l As DataRow) As Object
        Return New BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.TVODataPointDTO()
    End Function

    Protected Overrides Function ServicioBIM() As Object
        Return New BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores.TVOBimService
    End Function
End Class
