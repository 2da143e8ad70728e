' Sets up a calculation form and its layout. On load it picks the BIM menu entry, creates the
' dimension and model objects, loads the language texts, places the layer panels, sets the tab
' order, resets state, opens the help page and runs any pending start data. Showing or hiding the
' image panel resizes the splitter. Several panels share one border painter, Enter runs Calcula,
' and helpers zero the inputs and fill the combos. Non-clsError exceptions are wrapped in objError
' with a tag before msgError shows them.
Option Compare Text
Imports System.Windows.Forms
Imports System.Drawing
Imports belvovia.datos.clases
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.belvoviaDAL.Modelos.Entidades.Catalogo
Imports belvovia.datos.Excepcion
Imports belvovia.controles.comun

Partial Public Class frmVQEX
    Inherits controles.frmBaseA

#Region "Sub Nuevos"
    Private Sub frmPIANO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Linear is tested first, so it wins when both flags are set, and neither flag passes
            ' an empty string.
            tsMenuBIMCheck(If(withBIMLinear, "Linear", If(withBIMTrimble, "Trimble", "")))
            ' The name must be set before clsIdiomas is built below, because that constructor
            ' receives Me.Name.
            Me.Name = "frmVQEX"
            iMedidas = New ZenvaLio.Reguladores.clsVQEXdim
            iModel = New ZenvaLio.Reguladores.ClsVQEX
            spcGrande.SplitterDistance = 240

            '-----------------------------------------------------------------------------Lee idioma
            idiomaForm = New clsIdiomas(idioma, Me.Name)
            CargarIdiomas()

            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()

            Tabulame(kOrdenTabControles)

            ReseteaCh()

            Navegar(rutaGaleria & "HELP\VQEX.mht")

            picVQEX.Image = CType(rm.GetObject("VQEX_x"), Bitmap)


            ' The start data is deleted after lanzame uses it, so each instance is applied only
            ' once.
            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If

            ' When the form was opened by a caller, tsSD is disabled.
            If Not IsNothing(llamado) Then
                tsSD.Enabled = False
            End If

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "VQEX"
            objError.Excepcion = ex

            msgError(objError)
        End Try
    End Sub
    Private Sub CargarIdiomas()
        Try

            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)

            Me.Text = "VQEX"
            ' Both attenuation labels show the same text, looked up by the same key.
            lblAtenuacion.Text = SacaError("VDI2081", textosTB)
            lblAtenuacionBis.Text = SacaError("VDI2081", textosTB)

        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex

            msgError(objError)
        End Try
    End Sub
    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each kControl As Control In pnl.Controls
            If TypeOf kControl Is Panel Then
                ' Panels with an empty Tag keep their designer position and size. Under Option
                ' Compare Text this comparison ignores case.
                If ((CType(kControl, Panel).Tag) <> "") Then
                    CType(kControl, Panel).Location = New Point(4, 22)
                    If CType(kControl, Panel).Name = "spnImg" Then
                        ' spnImg becomes 985 by 552 and every other layer 985 by 290. All of them
                        ' sit at 4,22.
                        CType(kControl, Panel).Size = New Size(958 + 27, 540 + 12)
                    Else
                        CType(kControl, Panel).Size = New Size(958 + 27, 278 + 12)
                    End If
                End If
            End If
        Next
    End Sub
    Private Sub siFoco(ByVal sender As Object, ByVal e As System.EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            ' The minimum is dropped to 0 before the splitter moves down to 572, so the larger
            ' distance is not limited by Panel2's minimum.
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 560 + 12
        Else
            ' The splitter moves back to 314 before the minimum is restored, so the smaller
            ' distance is set while the minimum is still 0.
            spcGrande.SplitterDistance = 302 + 12
            ' Panel2's minimum goes back to the designer's default of 25.
            spcGrande.Panel2MinSize = 25
        End If
    End Sub
    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint, picVQEX.Paint, spnResultado.Paint, spnImg.Paint
        ' Create rectangle.
        Dim rect As New Rectangle(1, 1, sender.Width - 2, sender.Height - 2)
        ' Create pen.
        Using redPen As New Pen(Color.DarkGray, 2)
            ' Draw rectangle to screen.
            e.Graphics.DrawRectangle(redPen, rect)
        End Using

    End Sub
#End Region

    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' Other keys are ignored.
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If

    End Sub

    Public Sub clear_txtFiltro()

        Try
            ' Formatting zero with "#,##0", "#0.#" or "#0" gives "0" in each case, because "#0.#"
            ' drops the decimal point when there is no fraction.
            txtVzu.Text = String.Format("{0:#,##0}", 0)
            txtVzuBis.Text = String.Format("{0:#,##0}", 0)
            txtVs.Text = String.Format("{0:#0.#}", 0)
            txtVsBis.Text = String.Format("{0:#0.#}", 0)
            txtApt.Text = String.Format("{0:#0}", 0)
            txtLwaST.Text = String.Format("{0:#0}", 0)
            txtLwaAB.Text = String.Format("{0:#0}", 0)

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "VQEX"
            objError.Excepcion = ex

            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbTipo()
        Try
            Dim List As New List(Of cmbItems)
            List.Add(New controles.comun.cmbItems("VQEX", ""))
            ' The model combo gets a single entry, which is also selected.
            IniCombo(cmbModelo, List, "VQEX")

        Catch ex As Exception
            objError.MsgAnexo = "VQEX"
            objError.Excepcion = ex

            msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbModelo()

        Try
            Dim List As New List(Of cmbItems)
            List.Add(New controles.comun.cmbItems("HU", ""))
            List.Add(New controles.comun.cmbItems("JU", ""))
            ' The execution combo offers two entries and starts on HU.
            IniCombo(cmbEjecucion, List, "HU")

        Catch ex As Exception
            objError.MsgAnexo = "VQEX"
            objError.Excepcion = ex

            msgError(objError)
        End Try
    End Sub

End Class
