Option Compare Text

Imports ZenlaTo.Difusores
Imports belvovia.controles.comun

''' <summary>
''' The STV diffuser (clsSTV): the third combo is the separation S [mm]; no damper.
''' The DQJSL screen (frmDQJSL) with this product's calculator, texts, images and code: flow,
''' limits, store, data sheet, project line and BIM work as there.
''' </summary>
Public Class frmSTV
    Inherits frmDQJSL

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        MyBase.New(datosIni, formu, Proyecto, linProyecto, Unidades, Precio, Pos1, Pos2, Observa)
    End Sub

    Protected Overrides ReadOnly Property Producto As String
        Get
            Return "STV"
        End Get
    End Property

    Protected Overrides ReadOnly Property Cuadro As String
        Get
            Return "DQJ"
        End Get
    End Property

    Protected Overrides Function NuevoModelo() As IDifusores
        Return New clsSTV()
    End Function

    Public Overrides Sub IniCmbVena()
        Try
            Dim dt As New List(Of cmbItems)
            dt.Add(New cmbItems("10", "10"))
            dt.Add(New cmbItems("20", "20"))
            dt.Add(New cmbItems("30", "30"))

            IniCombo(cmbVena, dt, "10")
            lblVena.Text = "S [mm]"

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
        Return New BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.STVDataPointDTO() With {.NW = l("NW"), .Gap = l("SEPARA")}
    End Function

    Protected Overrides Function ServicioBIM() As Object
        Return New BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores.STVBimService
    End Function
End Class
