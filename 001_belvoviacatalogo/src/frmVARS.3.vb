' Drives a form that builds its model object, loads language texts, lays out stacked panels inside
' a split container and opens a help page during Load, then applies any pending datosIni through
' Lanzame. While open, the splitter moves as the image panel shows or hides, each panel and the
' image get a grey border, Enter runs Calcula, and a change in cmbNW reruns limitesForm. Option
' Compare Text makes every string comparison here ignore case.
Option Compare Text
Imports ClsModel = ZenvaLio.Reguladores.ClsVARS
Imports System.IO
Imports belvovia.controles.comun
Imports belvovia.controles
Imports belvovia.datos.Aplicacion.Grupos
Imports System.Resources
Imports belvovia.controles.superFrm
Imports belvovia.datos.Excepcion
Imports belvovia.datos
Partial Public Class frmVARS
    Inherits frmBaseA


    Private Sub frmVARS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            tsMenuBIMCheck(If(withBIMLinear, "Linear", If(withBIMTrimble, "Trimble", "")))
            ' The name is set before it is handed to clsIdiomas, and idiomaForm must exist before
            ' CargarIdiomas reads its listing.
            Me.Name = "frmVARS"
            iModel = New ClsModel
            spcGrande.SplitterDistance = 240
            idiomaForm = New clsIdiomas(idioma, Me.Name)
            CargarIdiomas()
            Call iniciaCapas(spcGrande.Panel1)
            Call Botonera.VB_Load()

            Call Tabulame(kOrdenTabControles)
            Call ReseteaCh()
            Call Navegar(rutaGaleria & "HELP\VARS.mht")
            Me.picVARS.Image = CType(rm.GetObject("VARS_x"), Bitmap)
            ' Pending start data is applied only after all other setup has run, so nothing later
            ' in Load overrides what Lanzame sets.
            If datosIni IsNot Nothing Then
                Lanzame(datosIni)
                datosIni.Delete()
            End If
            ' When llamado is set, tsSD is disabled.
            If IsNothing(llamado) = False Then
                tsSD.Enabled = False
            End If
        Catch ex As clsError
            Call msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "VARS"
            objError.Excepcion = ex
            Call msgError(objError)
        End Try

    End Sub
    Private Sub CargarIdiomas()
        Try

            Call revisaIdioma(Me, idiomaForm.getListadoDT)
            Call revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = "VARS"
            Me.lblAtenuacion.Text = SacaError("VDI2081", textosTB)
            Me.lblAtenuacionBis.Text = SacaError("VDI2081", textosTB)
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            Call msgError(objError)
        End Try
    End Sub
#Region "NEW Y ... CON CAPAS EN FORMULARIO"
    Private Sub iniciaCapas(ByVal pnl As Control)
        ' Only direct children of the given panel are visited; nested panels are left alone.
        For Each C As Control In pnl.Controls
            If TypeOf C Is Panel Then
                ' A Tag of Nothing compares equal to "" in this comparison, so untagged panels
                ' keep their designer layout.
                If DirectCast(C, Panel).Tag <> "" Then
                    DirectCast(C, Panel).Location = New Point(4, 22)
                    ' Case-insensitive match, so "SPNIMG" would also get the taller size.
                    If DirectCast(C, Panel).Name = "spnImg" Then
                        DirectCast(C, Panel).Size = New Size(985, 552)
                    Else
                        DirectCast(C, Panel).Size = New Size(985, 290)
                    End If
                End If
            End If
        Next
    End Sub
    Private Sub siFoco(ByVal sender As Object, ByVal e As System.EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            ' Panel2MinSize is cleared first so the larger distance of 572 is not rejected by the
            ' minimum size of the second panel.
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            ' The distance is set first, then Panel2MinSize goes back to the designer's default
            ' of 25.
            spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = 25
        End If

    End Sub
    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spnImg.Paint, spnInicio.Paint, spnResultado.Paint, picVARS.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            ' The 2-pixel pen is drawn one pixel in, so on a 985x552 panel the rectangle is
            ' 983x550 at (1,1) and stays inside the edges.
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

#End Region

#Region "COSAS COMUNES EN TODOS LOS FORMULARIOS"

    Private Sub btnInfoRegler_Click(sender As Object, e As EventArgs) Handles btnInfoRegler.Click
        Dim docPDF As String = rutaGaleria & "HELP\REGLER-VARS.pdf"
        Dim unPDF As String = Nothing
        Try
            If IO.File.Exists(docPDF) Then
                unPDF = docPDF
            End If
            ' If the PDF is missing, unPDF is still Nothing, the call throws, and the empty Catch
            ' means the click has no visible effect.
            Process.Start(unPDF)
        Catch ex As Exception

        End Try
    End Sub


#End Region

#Region "FUNCIONES ESPECIFICAS DE CADA FORMULARIO"
    Public Overrides Sub control_Enter(sender As Object, e As KeyEventArgs)
        ' Only the Enter key starts a calculation; other keys pass through unchanged.
        If e.KeyCode = Keys.Enter Then : Call Calcula()
        End If
    End Sub
    Public Sub clear_txtFiltro()
        Try
            ' Each format of zero yields "0"; the optional # after the point in "#0.#" prints no
            ' decimal for a whole number.
            Me.txtVzu.Text = String.Format("{0:#,##0}", 0)
            Me.txtVzuBis.Text = String.Format("{0:#,##0}", 0)
            Me.txtVs.Text = String.Format("{0:#0.#}", 0)
            Me.txtVsBis.Text = String.Format("{0:#0.#}", 0)
            Me.txtApt.Text = String.Format("{0:#0}", 0)
            Me.txtLwaST.Text = String.Format("{0:#0}", 0)
            Me.txtLwaAB.Text = String.Format("{0:#0}", 0)
        Catch ex As clsError
            Call msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "VARS"
            objError.Excepcion = ex
            Call msgError(objError)
        End Try
    End Sub

    Sub IniCmbTipo()
        Dim uList As New List(Of cmbItems)
        Try
            uList.Add(New cmbItems("VARS", ""))
            Call IniCombo(Me.cmbModelo, uList, "VARS")
        Catch ex As Exception
        End Try
    End Sub
    Sub IniCmbTam()
        Dim uList As New List(Of cmbItems)
        Try
            ' Eleven sizes from 0 to 400, with "0" as the value first selected.
            uList.Add(New cmbItems("0", ""))
            uList.Add(New cmbItems("100", ""))
            uList.Add(New cmbItems("125", ""))
            uList.Add(New cmbItems("160", ""))
            uList.Add(New cmbItems("200", ""))
            uList.Add(New cmbItems("225", ""))
            uList.Add(New cmbItems("250", ""))
            uList.Add(New cmbItems("280", ""))
            uList.Add(New cmbItems("315", ""))
            uList.Add(New cmbItems("355", ""))
            uList.Add(New cmbItems("400", ""))

            Call IniCombo(Me.cmbNW, uList, "0")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txt_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNW.SelectedValueChanged
        Try
            ' Any failure while limits are recalculated is ignored, so the selection change itself
            ' always goes through.
            Call limitesForm()
        Catch
        End Try
    End Sub
#End Region
End Class
