Option Compare Text

Imports ZenlaTo.Difusores
Imports belvovia.controles.comun

''' <summary>
''' The SIA linear diffuser (clsSIA): the third combo is its length L [mm]; no damper, no BIM data.
''' The DQJSL screen (frmDQJSL) with this product's calculator, texts, images and code: flow,
''' limits, store, data sheet, project line and BIM work as there.
''' </summary>
Public Class frmSIA
    Inherits frmDQJSL

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        MyBase.New(datosIni, formu, Proyecto, linProyecto, Unidades, Precio, Pos1, Pos2, Observa)
    End Sub

    Protected Overrides ReadOnly Property Producto As String
        Get
            Return "SIA"
        End Get
    End Property

    Protected Overrides ReadOnly Property Cuadro As String
        Get
            Return "DQJ"
        End Get
    End Property

    Protected Overrides Function NuevoModelo() As IDifusores
        Return New clsSIA()
    End Function

    Public Overrides Sub IniCmbVena()
        Try
            Dim dt As New List(Of cmbItems)
            dt.Add(New cmbItems("500", "500"))
            dt.Add(New cmbItems("1000", "1000"))
            dt.Add(New cmbItems("1500", "1500"))
            dt.Add(New cmbItems("2000", "2000"))

            IniCombo(cmbVena, dt, "1000")
            lblVena.Text = "L [mm]"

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
        iModel.Largo = CInt(cmbVena.SelectedValue)
    End Sub

    Protected Overrides Sub leeVena(ByVal l As DataRow)
        cmbVena.SelectedValue = l("L").ToString
    End Sub

    Protected Overrides Sub shootDQJSL(l As DataRow)
        ' There are no BIM data for this product.
        MsgBox("Not available BIM data for this product")
    End Sub

    Overrides Function codigoOn() As String
        Try
            ' The parts of the code in the order of the calculator's CreaCodigo and Descripcion.
            Return String.Format("{0}-{1}-{2}", cmbTipo.SelectedValue, cmbAire.SelectedValue, CStr(cmbVena.SelectedValue).PadLeft(5, "0"))
        Catch ex As Exception : Return Nothing : End Try
    End Function
End Class
