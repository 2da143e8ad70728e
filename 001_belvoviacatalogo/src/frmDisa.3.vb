' Loading the form builds its model and language texts, lays out the panels and button bar, then
' applies any model name or initial data set before loading. The model name is cleared after it is
' selected, and the initial data is deleted once shown. IniCombo fills a combo box from a
' delimited string.
Option Compare Text

Imports belvovia.datos
Imports belvovia.controles
Imports SelroLix
Imports SelroLix.disa
Imports belvovia.controles.superFrm

Partial Public Class frmDisa
    Inherits belvovia.controles.frmBaseA

#Region "Constructor y Destructor."

    Private Sub frmDISA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            iModel = New disa.clsDISA
            iModel.Idioma = superFrm.idioma
            Me.spcGrande.Panel2MinSize = 240

            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(superFrm.idioma, Me.Name)
            CargarIdiomas()

            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()
            Botonera.BontonClick(spnInicio.Tag)
            Tabulame()

            ReseteaCh()
            'Iniciar el frm con los datos que pasamos en el constructor (al estar en datos is nothing) 
            If miModelo <> "" Then
                cmbModelo.SelectedItem = miModelo
                ' Clearing the stored name keeps a later load from selecting it again.
                miModelo = ""
                txtPs.Focus()
            End If
            If Not datosIni Is Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            ' Other exceptions are tagged with this form's name before being shown.
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#End Region

#Region "Inicializaciones"

    Public Sub IniCombo(cmb As ComboBox, valores As String, MsgAnexo As String, Optional sep As String = " ", Optional marca As Integer = 0)
        Try
            cmb.Items.Clear()
            ' Consecutive separators leave empty items in the list.
            cmb.Items.AddRange(valores.Split(sep))
            ' An out-of-range index throws, and the error is reported with the caller's MsgAnexo.
            cmb.SelectedIndex = marca
        Catch ex As Exception
            objError.MsgAnexo = MsgAnexo
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region

End Class
