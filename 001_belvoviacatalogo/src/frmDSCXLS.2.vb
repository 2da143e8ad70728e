' Runs the toolbar and the calculation workflow of the DSCXLS diffuser selection form. Calcula
' checks the inputs with fichaRevisada and copies them into a clsDSCXLS model. It then replaces
' dtModels with the model's result table and binds that table to dgModels through actDatos, which
' sorts by misFiltros and restyles the grid. The toolbar actions work on the row under the grid's
' current cell, found through dtModels.DefaultView: they open its data sheet, export it to BIM, or
' write it as a project line. In the handlers that show errors, clsError is shown as it is and any
' other exception is first wrapped in objError.
Option Compare Text
Imports belvovia.catalogo.clases
Imports belvovia.catalogo.cosas
Imports belvovia.catalogo.enums
Imports System.Resources
Imports eCarga
Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports belvovia.controles

Partial Public Class frmDSCXLS
    Inherits frmBaseA
    ''' <summary>
    ''' Helper object; GrabarLinea uses it to open the project dialog and to refresh the project
    ''' lines after saving.
    ''' </summary>
    Protected cosas As clsCosas
    ''' <summary>
    ''' Store of chosen rows: tsAlmacen opens it only when getAlmacen already has rows, and a
    ''' confirmed double-click on the grid adds the current row through cargaUno.
    ''' </summary>
    Protected almacenDSC As clsDIFalmacen

    ''' <summary>
    ''' One-shot code for the next calculation: Calcula uses it when it is not empty, otherwise
    ''' codigoOn(), and then clears it.
    ''' </summary>
    Private miNwCode As String

    ''' <summary>
    ''' Result table of the last calculation. Calcula replaces the instance, so code must read it
    ''' through this field. Grid row indexes map to it only through DefaultView.
    ''' </summary>
    Private dtModels As DataTable
    Protected modProyecto As clsProyecto
    Protected modLineas As clsLineas
    ''' <summary>
    ''' Pos1, Pos2, Observa and Unidades are the initial values handed to frmProyectoLinea when a
    ''' line is recorded.
    ''' </summary>
    Private Pos1 As String
    Private Pos2 As String

    Private Observa As String
    ''' <summary>
    ''' Project line being edited; 0 is passed to FichaLin when there is none. GrabarLinea locks and
    ''' unlocks it and may reset it to 0.
    ''' </summary>
    Private linProyecto As Integer
    Private Unidades As Integer
    ''' <summary>
    ''' Passed as the price only when linProyecto is not 0; otherwise 0 is passed.
    ''' </summary>
    Private precio As Integer
    Private llamado As Form
    ''' <summary>
    ''' Column names joined with commas to form the sort expression in actDatos, and also handed to
    ''' miStilo in Estilo.
    ''' </summary>
    Private misFiltros() As String


#Region "botones"
    ''' <summary>
    ''' Dispatches on the item name. Row actions take the current row through DefaultView because
    ''' the grid index follows the sorted and filtered view, not dtModels.Rows. They do nothing when
    ''' the table is empty or no row is current.
    ''' </summary>
    Private Sub menu_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsInfo" : showlimits()
                Case "tsBIM"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then shootDSC(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case "tsCalculo" : Calcula()
                Case "tsReset" : resetForm()
                Case "tsFiltroSi" : FiltroSi()
                Case "tsFiltroNo" : FILTRO("", "")
                Case "tsConfor" : reLanza()
                Case "tsProyecto"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then GrabarLinea(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case "tsFicha"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then Informa(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case "tsAlmacen"
                    If almacenDSC.getAlmacen.Rows.Count > 0 Then miAlmacen()
                Case "tsDocumentos"
                    Dim documentos As New frmDocumentos("DSCXLS")
                    documentos.Show()
                Case "tsSalir" : Close()
            End Select
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Collects the mCaja boxes in pnCalculo whose names start with txt and passes them, with the
    ''' selected air type, to frmLimitesNew, which opens as an MDI child of this form's parent.
    ''' </summary>
    Sub showlimits()
        Dim Lista As New List(Of mCaja)
        For Each cc As Control In pnCalculo.Controls
            If TypeOf cc Is mCaja AndAlso cc.Name.StartsWith("txt") Then
                Lista.Add(cc)
            End If
        Next
        Dim limites As New frmLimitesNew(Lista, "DSCXLS", cmbAire.SelectedValue)
        limites.MdiParent = ParentForm
        limites.Show()
    End Sub


    ''' <summary>
    ''' Clears the results and the filter, restores the default image, values and combos, ticks the
    ''' plenum box, then unbinds the grid by passing Nothing to actDatos and reapplies the form
    ''' limits.
    ''' </summary>
    Public Sub resetForm()
        dtModels.Clear()
        dgModels.Refresh()
        msjTotal.Text = ""
        msjFiltro.Text = ""
        FILTRO("", "")
        picDSC.Image = CType(rm.GetObject("DSCXLS"), Bitmap)
        iniValues()
        IniCmbTipo()
        IniCmbAire()
        chkPlenum.Checked = True
        Botonera.BontonClick(spnInicio.Tag)
        actDatos(dgModels, Nothing)
        limitesForm()
    End Sub

    Private Sub lanzaPL(ByVal estalinea As DataRow, Optional ByVal disposicion As String = "")

    End Sub

    ''' <summary>
    ''' A False result from codeRefresh cancels opening the sheet.
    ''' </summary>
    Private Sub Informa(ByVal l As DataRow)
        Try
            If codeRefresh(l, True) = False Then Exit Sub
            With New frmFichaDifusorCompleta(l, "DSCXLS")
                .Show()
                .BringToFront()
                .Focus()
            End With
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Variant without a row argument: it takes the current grid row through DefaultView and does
    ''' not call codeRefresh.
    ''' </summary>
    Private Sub Informa()
        Try
            With New frmFichaDifusorCompleta(dtModels.DefaultView(dgModels.CurrentRow.Index).Row, "DSCXLS")
                .Show()
                .BringToFront()
                .Focus()
            End With
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Needs an active project. An invalid ProActID is set to 0, the user is warned and offered the
    ''' project dialog, and the method stops if there is still none. Errors are rethrown to the
    ''' caller instead of being shown here.
    ''' </summary>
    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try
            If modProyecto.okProyecto(frmContainer.ProActID) = False Then frmContainer.ProActID = 0

            If frmContainer.ProActID = 0 Then
                Dim frmError As New frmAvisoNw(SacaError("202", textosTB), "", 0, 1, Nothing)
                frmError.ShowDialog()
                frmError.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            Dim l As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            If codeRefresh(l, True) = False Then Exit Sub

            ' The line stays locked for the whole edit; the Finally block releases it on every
            ' exit, including exceptions. If the lock fails, message 930 is shown.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                Dim codigo As String = Lin.Item("CODIGO")
                Dim texto As String = Lin.Item("TEXTO")
                ' Example: linProyecto 12 with precio 40 passes 40.0; linProyecto 0 passes 0
                ' whatever precio holds.
                Dim elPrecio As Double = IIf(linProyecto <> 0, CDbl(precio), 0)
                Using er As New frmProyectoLinea(Pos1, Pos2, codigo, texto, Observa, Unidades, elPrecio, False, "DSCXLS", Lin)
                er.ShowDialog()

                If er.estado Then
                    ' For an existing line, answering Yes releases its lock and sets linProyecto
                    ' to 0, so FichaLin below receives 0.
                    If linProyecto <> 0 Then
                        Using f As New frmAvisoNw(SacaError("5211", textosTB) + "?", "", 3, 1, Nothing)
                            f.ShowDialog()
                            If f.DialogResult = DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                                linProyecto = 0
                            End If
                        End Using
                    End If

                    ' Stored values come from the dialog's text boxes, not from the row; the row
                    ' itself is serialized with varios.filaXML.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, er.txtPos1.Text, er.txtPos2.Text, er.txtArticulo.Text, er.txtDescripcion.Text, er.txtUnidades.Text, er.txtPrecio.Text, "DSCXLS", er.txtObservaciones.Text, "", varios.filaXML(Lin), "", er.comercialXML)

                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If
                End Using

                Finally
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", textosTB))
            End If

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub reLanza()
        Try

            Dim confort As New frmComfort()
            confort.Show()
            confort.Focus()
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Sends every input to a new clsDSCXLS, computes the matching models, keeps the current filter
    ''' when it still applies, and binds the result to the grid.
    ''' </summary>
    Private Sub Calcula()
        Try
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", textosTB)
            Refresh()
            ' fichaRevisada throws on invalid input, so no model is built and the Catch shows the
            ' message.
            fichaRevisada()
            iModel = New ZenlaTo.Difusores.clsDSCXLS
            iModel.Idioma = _idioma
            iModel.TIPO = "DSCXLS"
            iModel.Largo = txtL.Text
            iModel.Aire = cmbAire.SelectedValue
            iModel.Lama = cmbLamasPos.SelectedValue
            iModel.Ranura = 1
            ' The plenum check box becomes the string SI or NO.
            iModel.Sak = If(chkPlenum.Checked, "SI", "NO")
            iModel.Compuerta = cmbCompuerta.SelectedValue
            iModel.VZU = txtVZU.Text
            iModel.LWA = txtLWA.Text
            iModel.APT = txtAPT.Text
            iModel.X = txtX.Text
            iModel.Vmax = txtVMAX.Text
            iModel.Atok = txtATK.Text
            iModel.Xkr = txtXKR.Text
            iModel.Atoh = txtATH.Text
            iModel.Yh = txtYH.Text
            iModel.I = txtI.Text
            iModel.Tv = txtTV.Text
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            miNwCode = ""
            iModel.misModelos()
            ' The filter is read here because dtModels is replaced on the next line. rFiltro
            ' returning False clears both the filter and its label.
            Dim miFiltro As String = dtModels.DefaultView.RowFilter
            dtModels = iModel.getModelos
            If rFiltro(miFiltro, dtModels) = False Then
                msjFiltro.Text = ""
                FILTRO("", "")
            End If
            ' The count is written before the empty check, so an empty result still shows 0 and
            ' the grid is left unbound while the error is shown.
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", textosTB), dtModels.DefaultView.Count)
            If dtModels.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", textosTB))
            actDatos(dgModels, dtModels)
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DSC-"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Maps row columns onto a DSCXLS data point for BIM export; AIRE "Z" becomes intake and any
    ''' other value outtake.
    ''' </summary>
    Private Sub shootDSC(ByVal l As DataRow)
        Try
            If Not codeRefresh(l, True) Then Exit Sub

            Dim point As New BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.DSCXLSDataPointDTO
            point.Type = l.Item("CODIGO")
            point.L = l.Item("L")
            point.AirThrow = If(l.Item("AIRE") = "Z", "intake", "outtake")
            point.OpenDamper = l.Item("DS")
            point.Slot = l.Item("RANURAS")
            point.Blade = l.Item("LAMAS")
            point.Accesory = l.Item("SK_CODIGO")
            point.AirFlow = l.Item("VZU")
            point.PressureLoss = l.Item("APT")
            point.SoundLevel = l.Item("LWA")

            Dim bimService = New BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores.DSCXLSBimService With {
                .withBIMTrimble = withBIMTrimble,
                .idioma = idioma,
                .dPoint = point
            }

            ' Both geometry lines and limits must be present, otherwise the export stops with a
            ' notice.
            If Not bimService.HasGEOLines() Or Not bimService.HasLimits() Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If

            ' Export failures are handled here and never reach msgError: a message containing
            ' "BIM" is reported as a data problem, and anything else as a pipe communication
            ' problem.
            Try
                Dim bimString = bimService.CreateExport(bimService.dPoint.Type)
                ServicioGlobal.saveBIMtest(bimService.dPoint.Type, bimString, rutaTemp)
                ServicioGlobal.OutBIM(bimString, withBIMLinear)
            Catch ex As Exception
                If ex.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If
            End Try
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub


    ''' <summary>
    ''' Sets the sort only on a non-empty table; passing Nothing unbinds the grid. Estilo runs
    ''' before binding so the columns exist first. Errors go to a plain message box.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As miDGW, ByVal tabla As DataTable)
        Try
            If Not IsNothing(tabla) AndAlso Not tabla.Rows.Count <= 0 Then
                tabla.DefaultView.Sort = String.Join(",", misFiltros)
            End If
            Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


End Class
