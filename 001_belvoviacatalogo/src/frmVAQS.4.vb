' Sets up a calculation form: on load it creates the two model objects, applies translated texts,
' lays out the tagged panels, prepares the button bar and tab order, resets state and optionally
' replays startup data. The splitter position follows the visibility of spnImg, several panels get
' a painted frame, Enter runs Calcula, and clear_txtFiltro zeroes the input boxes. Option Compare
' Text makes every string comparison here case-insensitive.
Option Compare Text

Imports ZenvaLio.Reguladores
Imports System
Imports ZenlaToC
Imports ZenvaLio

Partial Public Class frmVAQS
    Inherits controles.frmBaseA

#Region "Eventos"
    Private Sub frmPIANO_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Passes "Linear" if withBIMLinear is set, otherwise "Trimble" if withBIMTrimble is
            ' set, otherwise an empty string.
            tsMenuBIMCheck(If(withBIMLinear, "Linear", If(withBIMTrimble, "Trimble", "")))

            ' Set before clsIdiomas is built, because the form name is passed to it to select this
            ' form's texts.
            Me.Name = "frmVAQS"

            iMedidas = New ZenvaLio.Reguladores.clsVAQSdim

            iModel = New ZenvaLio.Reguladores.ClsVAQS

            spcGrande.SplitterDistance = 240

            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(idioma, Me.Name)
            ' Depends on idiomaForm, which is assigned on the line above.
            CargarIdiomas()

            iniciaCapas(spcGrande.Panel1)

            Botonera.VB_Load()

            Tabulame(kOrdenTabControles)

            ReseteaCh()

            Navegar(rutaGaleria & "HELP\VAQS.mht")

            picVAQS.Image = CType(rm.GetObject("VAQS_x"), System.Drawing.Bitmap)

            ' Startup data is applied once through lanzame and then deleted, so it is not
            ' replayed.
            If Not datosIni Is Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If

            If Not IsNothing(llamado) Then
                tsSD.Enabled = False
            End If

        Catch exND As datos.Excepcion.clsError
            msgError(exND)

        Catch ex As Exception
            objError.MsgAnexo = "VAQS"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region
#Region "Métodos Privados"
    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            ' The caption is assigned after both list-based passes, so it always ends as this
            ' fixed value.
            Me.Text = "VAQS"
            lblAtenuacion.Text = SacaError("VDI2081", textosTB)
            lblAtenuacionBis.Text = SacaError("VDI2081", textosTB)
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each capa As Control In pnl.Controls
            If TypeOf capa Is Panel Then
                ' Only direct child panels with a non-empty Tag are moved and resized. spnImg gets
                ' the tall 552 height and the others get 290.
                If CType(capa, Panel).Tag <> "" Then
                    CType(capa, Panel).Location = New Point(4, 22)
                    If CType(capa, Panel).Name = "spnImg" Then
                        CType(capa, Panel).Size = New Size(985, 552)
                    Else
                        CType(capa, Panel).Size = New Size(985, 290)
                    End If
                End If
            End If
        Next
    End Sub

#End Region
    Private Sub siFoco(sender As System.Object, e As System.EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            ' The minimum size is cleared first so the splitter is free to move to 572. With a
            ' width of 1000, the old minimum of 686 would block that move.
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            spcGrande.SplitterDistance = 314
            ' Computed after the new distance is set, so Panel2 keeps the rest of the width. With
            ' a width of 1000 that is 686, which holds the splitter at 314.
            spcGrande.Panel2MinSize = spcGrande.Width - spcGrande.SplitterDistance
        End If
    End Sub

    Private Sub frm_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint, spnImg.Paint, spnResultado.Paint, picVAQS.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            ' A 2-pixel pen drawn from (1,1) with size reduced by 2 keeps the frame inside the
            ' control's bounds.
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, CInt(sender.Width - 2), CInt(sender.Height - 2)))
        End Using
    End Sub

    Private Sub btnInfoRegler_Click(sender As Object, e As EventArgs) Handles btnInfoRegler.Click
        Try
            Dim f As String = rutaGaleria & "HELP\REGLER-VAQS.pdf"
            Process.Start(If(IO.File.Exists(f), f, Nothing))
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub control_Enter(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        ' Only the Enter key triggers the calculation.
        If e.KeyCode = Keys.Enter Then

            Calcula()

        End If
    End Sub

    Public Sub clear_txtFiltro()
        Try

            ' Formatting zero gives "0" for every pattern here, because the optional # digits and
            ' the decimal part drop out.
            txtVzu.Text = String.Format("{0:#,##0}", 0)
            txtVzuBis.Text = String.Format("{0:#,##0}", 0)
            txtVs.Text = String.Format("{0:#0.#}", 0)
            txtVsBis.Text = String.Format("{0:#0.#}", 0)
            txtApt.Text = String.Format("{0:#0}", 0)
            txtLwaST.Text = String.Format("{0:#0}", 0)
            txtLwaAB.Text = String.Format("{0:#0}", 0)
        Catch exND As datos.Excepcion.clsError
            msgError(exND)

        Catch ex As Exception
            objError.MsgAnexo = "VAQS"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
End Class
