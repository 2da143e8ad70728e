Option Compare Text

Imports ZenlaTo.Difusores

''' <summary>
''' The BDA diffuser (clsBDA): sizes and damper, no third option.
''' The DQJSL screen (frmDQJSL) with this product's calculator, texts, images and code: flow,
''' limits, store, data sheet, project line and BIM work as there.
''' </summary>
Public Class frmBDA
    Inherits frmDQJSL

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        MyBase.New(datosIni, formu, Proyecto, linProyecto, Unidades, Precio, Pos1, Pos2, Observa)
    End Sub

    Protected Overrides ReadOnly Property Producto As String
        Get
            Return "BDA"
        End Get
    End Property

    Protected Overrides ReadOnly Property Cuadro As String
        Get
            Return "DQJ"
        End Get
    End Property

    Protected Overrides Function NuevoModelo() As IDifusores
        Return New clsBDA()
    End Function

    Public Overrides Sub IniCmbVena()
        Try
            ' This product has no third option.
            lblVena.Visible = False
            cmbVena.Visible = False
            ' With no pattern to choose, the throw fields and images are those of every pattern but "V".
            checkVar()
            checkPic()
        Catch ex As Exception
            objError.MsgAnexo = "DQJ"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Protected Overrides Sub pasaVena()
        ' This product has no third option.
    End Sub

    Protected Overrides Sub leeVena(ByVal l As DataRow)
        ' This product has no third option.
    End Sub

    Overrides Function codigoOn() As String
        Try
            ' The parts of the code in the order of the calculator's CreaCodigo and Descripcion.
            Return String.Format("{0}-{1}-{2}-{3}", cmbTipo.SelectedValue, "SB", "000", "0")
        Catch ex As Exception : Return Nothing : End Try
    End Function

    Protected Overrides Function PuntoBIM(ByVal l As DataRow) As Object
        Return New BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.BDADataPointDTO() With {.NW = l("NW"), .OpenDamper = l("COMPUERTA"), .Accesory = l("SK_CODIGO")}
    End Function

    Protected Overrides Function ServicioBIM() As Object
        Return New BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores.BDABimService
    End Function
End Class
