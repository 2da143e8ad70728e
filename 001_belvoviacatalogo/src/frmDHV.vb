Option Compare Text

Imports ZenlaTo.Difusores
Imports belvovia.controles.comun

''' <summary>
''' The DHV diffuser (clsDHV): the third combo is its plenum (NO/SRK).
''' The DQJSL screen (frmDQJSL) with this product's calculator, texts, images and code: flow,
''' limits, store, data sheet, project line and BIM work as there.
''' </summary>
Public Class frmDHV
    Inherits frmDQJSL

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        MyBase.New(datosIni, formu, Proyecto, linProyecto, Unidades, Precio, Pos1, Pos2, Observa)
    End Sub

    Protected Overrides ReadOnly Property Producto As String
        Get
            Return "DHV"
        End Get
    End Property

    Protected Overrides ReadOnly Property Cuadro As String
        Get
            Return "DQJ"
        End Get
    End Property

    Protected Overrides Function NuevoModelo() As IDifusores
        Return New clsDHV()
    End Function

    Public Overrides Sub IniCmbVena()
        Try
            Dim dt As New List(Of cmbItems)
            dt.Add(New cmbItems("NO", "NO"))
            dt.Add(New cmbItems("SRK", "SRK"))

            IniCombo(cmbVena, dt, "NO")
            lblVena.Text = "Plenum"

        Catch ex As Exception
            objError.MsgAnexo = "DQJ"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Protected Overrides Sub pasaVena()
        iModel.Sak = cmbVena.SelectedValue
    End Sub

    Protected Overrides Sub leeVena(ByVal l As DataRow)
        cmbVena.SelectedValue = l("SAK").ToString
    End Sub

    Overrides Function codigoOn() As String
        Try
            ' The parts of the code in the order of the calculator's CreaCodigo and Descripcion.
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}", cmbTipo.SelectedValue, "R", cmbAire.SelectedValue, "000", "SB", "9010", "SM", "0", "0")
        Catch ex As Exception : Return Nothing : End Try
    End Function

    Protected Overrides Function PuntoBIM(ByVal l As DataRow) As Object
        Return New BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.DHVDataPointDTO() With {.NW = l("NW"), .OpenDamper = l("COMPUERTA"), .SAK = l("SAK"), .Accesory = l("SK_CODIGO")}
    End Function

    Protected Overrides Function ServicioBIM() As Object
        Return New BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores.DHVBimService
    End Function
End Class
