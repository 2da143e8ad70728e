' Prepares the form on load by choosing a BIM option for tsMenuBIMCheck, creating the Aquaris
' service with the form's language, and loading texts, layers, buttons and tabs, then hands any
' datosIni to lanzame and deletes it.
Imports belvovia.controles
Imports belvovia.datos.Excepcion
Imports BELVOVIA.Calculators.Enums.Enumerados

Partial Public Class frmAQS
    Inherits belvovia.controles.frmBaseA

#Region "PROPIEDADES Y VARIABLES"
#End Region

#Region "EVENTOS BASE"
    Private Sub frmAQS_Load(ByVal sender As System.Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            ' Linear wins over Trimble when both flags are set, and neither gives an empty string.
            tsMenuBIMCheck(If(superFrm.withBIMLinear, "Linear", If(superFrm.withBIMTrimble, "Trimble", "")))
            ' This is set before the language lookup below, which reads Me.Name.
            Me.Name = "frmAQS"
            _iModel = New SelroLix.AQS.AquarisService() With {.Idioma = _idioma}

            Control.CheckForIllegalCrossThreadCalls = False

            ' This works out to 240.
            spcGrande.Panel2MinSize = 490 - 250

            Me.idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(superFrm.idioma, Me.Name)
            CargarIdiomas()

            iniciaCapas(spcGrande.Panel1)

            Botonera.VB_Load()

            Tabulame()
            ReseteaCh()

            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If

        Catch ex As clsError
            Me.msgError(ex)
        Catch ex As Exception
            ' Other exceptions are wrapped in objError and tagged before being shown.
            objError.MsgAnexo = "AQUARIS"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

#End Region
End Class
