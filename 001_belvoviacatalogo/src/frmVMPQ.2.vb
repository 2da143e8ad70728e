' Sets up the frmVMPQ form. On load it creates the measurement and model objects, applies language
' texts, stacks the tagged panels inside the left split pane and opens a help page, then passes
' any startup data to lanzame. The split container's divider moves between 250 and 500 depending
' on whether spnImg is visible, and one shared paint handler draws the panel borders. Helper
' methods reset the input boxes to zero and fill the material and DS combo boxes with fixed
' options. A clsError is shown as it is; other exceptions are put into the shared objError with a
' tag and then shown.
Option Compare Text

Imports System.Drawing.Text
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.controles
Imports belvovia.controles.comun
Imports belvovia.datos.Excepcion
Imports System.Drawing.Drawing2D
Imports ZenvaLio.Reguladores


Partial Public Class frmVMPQ
    Inherits frmBaseA

#Region "Variables y miembros del Formulario"


#End Region

#Region "Formulario"
    ''' <summary>
    ''' Order matters here: Name is set to "frmVMP" before clsIdiomas is built, because that
    ''' constructor receives Name, and the language texts load before the panels and buttons are set
    ''' up.
    ''' </summary>
    Private Sub frmVMPRO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Passes "Linear" when withBIMLinear is set, otherwise "Trimble" when withBIMTrimble
            ' is set, otherwise an empty string, so Linear wins if both flags are true.
            tsMenuBIMCheck(If(withBIMLinear, "Linear", If(withBIMTrimble, "Trimble", "")))
            Name = "frmVMP"
            iMedidas = New clsVMPdim
            iModel = New clsVMP
            spcGrande.SplitterDistance = 250
            'Idiomas

            idiomaForm = New clsIdiomas(idioma, Name)
            CargarIdiomas()

            iniciaCapas(spcGrande.Panel1)

            Botonera.VB_Load()
            Tabulame(kOrdenTabControles)
            ReseteaCh()
            Navegar(rutaGaleria & "HELP\VMPQ.mht")
            ' datosIni has its Delete called only after lanzame has used it.
            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If
            If Not IsNothing(llamado) Then
                tsSD.Enabled = False
            End If

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "VMP"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


    Private Sub CargarIdiomas()
        Try
            'Controles
            revisaIdioma(Me, idiomaForm.getListadoDT())
            'Toolstrip
            revisaTT(Me, idiomaForm.getListadoDT())
            'Me.Text
            Text = "VMPQ"
            'miTitulo
            miTitulo.Text = miTitulo.Text.Replace("[T]", "VMPQ")

            'Etiquetas
            lblAtenuacion.Text = SacaError("VDI2081", textosTB)
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Only the direct children of pnl are visited. Each Panel with a non-empty Tag is moved to (4,
    ''' 22) so the panels overlap. spnImg gets 775x490 and every other tagged panel gets 775x225.
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each ctrl As Control In pnl.Controls
            If TypeOf ctrl Is Panel Then
                If CType(ctrl, Panel).Tag <> "" Then
                    CType(ctrl, Panel).Location = New Point(4, 22)
                    If CType(ctrl, Panel).Name = "spnImg" Then
                        CType(ctrl, Panel).Size = New Size(775, 490)
                    Else
                        CType(ctrl, Panel).Size = New Size(775, 225)
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' When spnImg is shown, Panel2MinSize drops to 0 before the splitter moves to 500, so the
    ''' second pane's minimum does not get in the way.
    ''' </summary>
    Private Sub siFoco(ByVal sender As Object, ByVal e As System.EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 500
        Else
            ' The order is reversed here: the splitter returns to 250 first, then Panel2MinSize
            ' goes back to the designer's default of 25.
            spcGrande.SplitterDistance = 250
            spcGrande.Panel2MinSize = 25
        End If
    End Sub
    ''' <summary>
    ''' Evento que pinta el borde (gris) de los paneles.
    ''' </summary>
    ''' <param name="sender">Vble interna. No usar.</param>
    ''' <param name="e">Vble interna. No usar.</param>
    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spnImg.Paint, spnInicio.Paint, spnResultado.Paint, picVMP.Paint
        Using borde As New Pen(Drawing.Color.DarkGray, 2)
            ' sender is an Object, so Width and Height are late-bound. With a 2-pixel pen and a
            ' 1-pixel inset the border stays inside the control: a 775x225 panel gets a 773x223
            ' rectangle starting at (1,1).
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Only the Enter key starts Calcula; every other key is ignored.
        If e.KeyCode = Keys.Enter Then Calcula()
    End Sub
#End Region

#Region "Metodos"

    ''' <summary>
    ''' Each box gets zero in its field's format. "#,##0", "#0" and "#0.#" all render 0 as "0",
    ''' because the optional decimal digit is dropped.
    ''' </summary>
    Public Sub clear_txtFiltro()
        Try
            txtVzu.Text = String.Format("{0:#,##0}", 0)
            txtRs.Text = String.Format("{0:#0.#}", 0)
            txtApt.Text = String.Format("{0:#0}", 0)
            txtLwaST.Text = String.Format("{0:#0}", 0)
            txtLwaAB.Text = String.Format("{0:#0}", 0)

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "VMP"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbMaterial()
        Try
            Dim opciones As New List(Of cmbItems)

            opciones.Add(New cmbItems("SV", ""))
            opciones.Add(New cmbItems("V2", ""))
            opciones.Add(New cmbItems("V4", ""))
            opciones.Add(New cmbItems("DD", ""))

            ' The option labels are empty, and "SV", the first listed option, is passed to
            ' IniCombo as the third argument.
            IniCombo(cmbMaterial, opciones, "SV")
        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub InicmbDS()
        Try
            Dim opciones As New List(Of cmbItems)

            opciones.Add(New cmbItems("DS0", ""))
            opciones.Add(New cmbItems("DS2", ""))

            ' Only two options are offered, and "DS0" is passed as the third argument, the same
            ' way "SV" is for the material combo.
            IniCombo(cmbDS, opciones, "DS0")
        Catch ex As Exception
            objError.MsgAnexo = "VMP"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#End Region


End Class
