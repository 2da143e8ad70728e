Option Compare Text

Imports ZenlaTo.Difusores
Imports belvovia.controles.comun

''' <summary>
''' The TVO diffuser (clsTVO): the third combo is n; no damper.
''' The STV screen (frmSTV) with this product's calculator, texts, images and BIM data; the code,
''' the damper and the passing of the third option are those of STV.
''' </summary>
Public Class frmTVO
    Inherits frmSTV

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

    Protected Overrides Function PuntoBIM(ByVal l As DataRow) As Object
        Return New BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.TVODataPointDTO() With {.NW = l("NW"), .Gap = l("SEPARA")}
    End Function

    Protected Overrides Function ServicioBIM() As Object
        Return New BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores.TVOBimService
    End Function
End Class
