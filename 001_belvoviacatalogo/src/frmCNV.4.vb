' Configures one product family: Calcula checks the inputs (fichaRevisada, with bounds set by
' limitesForm), copies them into a new clsCNV, fills dgModels with the models it returns, and
' keeps them in _GridCnvList. Moving the grid's current cell loads that row's results through
' CARGAFICHA. A double-click can add a mapped copy of the row to Almacen. GrabarLinea writes a row
' into the active project while that line is locked, and shootCNV sends a row to BIM export.
' limitesForm reads iModel before Calcula replaces it, so its bounds come from the model built by
' the previous Calcula run.
Imports System.ComponentModel
Imports AutoMapper
Imports belvovia.controles
Imports belvovia.datos
Imports SelroLix
Imports SelroLix.DTOs
Imports SelroLix.CNV
Imports SelteTra.DTOs.DataPointsDTOs
Imports SelteTra.Services.BimServices
Imports SelroLix.Compartidas
Imports belvovia.catalogo.Services.ImagesProduct
Imports BELVOVIA.Calculators.ImgChlWater
Imports BELVOVIA.Calculators.TextService

Partial Public Class frmCNV
    Inherits controles.frmBaseA


#Region "--------------------------------------GRABAR LINEA PRESUPUESTO"

    ''' <summary>
    ''' Opens the project-line dialog for a grid row and saves the result through modLineas. It
    ''' needs an active project and a successful lock on linProyecto. The row is also turned into a
    ''' DataRow so it can be stored as XML with the line.
    ''' </summary>
    Private Sub GrabarLinea(ByVal Lin As CnvDTO)
        Dim miLin As DataRow = ObjToRow(Lin)

        Dim opcModel As String

        Try
            ' An invalid project id is reset to 0 so that the following check treats it as "no
            ' project".
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0

            ' Warns, opens the project dialog and re-reads ProActID; it gives up only if the user
            ' still picked no project.
            If frmContainer.ProActID = 0 Then
                Dim fL As New controles.frmAvisoNw(SacaError("202", textosTB), "", 0, 1, Nothing)
                fL.ShowDialog()
                fL.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If

            ' When the lock fails, nothing is edited and message 930 is shown; when it succeeds,
            ' the Finally block always releases it.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                opcModel = Lin.CODIGO
                Dim opcDesc As String = CStr(Lin.TEXTO)
                ' The stored price is carried over only when an existing line is being edited; a
                ' new line starts at 0.
                Dim opcPrecio As Double = CDbl(IIf(linProyecto <> 0, precio, 0))

                Using fL As New frmProyectoLinea(Pos1, Pos2, opcModel, opcDesc, Observa, Unidades, opcPrecio, False, "CNV", miLin)
                fL.ShowDialog()

                If fL.estado Then
                    ' For an existing line the user is asked a question; answering Yes unlocks
                    ' that line and sets linProyecto to 0, so FichaLin and the final unlock then
                    ' work with 0.
                    If linProyecto <> 0 Then
                        Dim fv7 As Form = New controles.frmAvisoNw(SacaError("5211", textosTB) & "?", "", 3, 1, Nothing)
                        fv7.ShowDialog()
                        If fv7.DialogResult = DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        fv7.Dispose()
                    End If
                    ' The saved values come from the dialog's text boxes, so user edits win over
                    ' the original row; only the XML column uses the unedited miLin.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, fL.txtPos1.Text, fL.txtPos2.Text, fL.txtArticulo.Text, fL.txtDescripcion.Text, fL.txtUnidades.Text, fL.txtPrecio.Text, "CNV", fL.txtObservaciones.Text, "", filaXML(miLin), "", fL.comercialXML)
                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If

                End Using
                Finally
                ' Uses the current linProyecto, which may already be 0 after the Yes branch above.
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", textosTB))
            End If
        Catch ex As Excepcion.clsError
            ' Application errors pass through unchanged; any other exception is wrapped in
            ' objError so callers see one error type.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
#End Region

#Region "--------------------------------------REFRESCO COMPONENTES"

    ''' <summary>
    ''' Opens a new frmComfort without a modal dialog; errors are reported here, not rethrown.
    ''' </summary>
    Private Sub reLanza()
        Try
            Dim f As Control = New frmComfort

            f.Show()
            f.Focus()
        Catch eS As Excepcion.clsError
            msgError(eS)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Disables btnCarcasa until a result row is loaded (CARGAFICHA enables it again) and shows a
    ''' working message, which Refresh paints before the calculation.
    ''' </summary>
    Private Sub Calcula()
        Try
            btnCarcasa.Enabled = False
            msjTotal.Text = SacaError("5205", textosTB)
            Refresh()
            ' Throws on out-of-range input, so the catch below reports it and no model is built.
            fichaRevisada()
            iModel = New clsCNV

            iModel.Idioma = _idioma
            iModel.Modelo = CStr(cmbModelo.SelectedValue)
            iModel.Base = CInt(txtB.SelectedValue)
            iModel.Basex = 0
            iModel.Largo = CInt(txtL.SelectedValue)
            ' With no lstL selection (index -1), Largox becomes 0; otherwise it is the selected
            ' index, not a value.
            iModel.Largox = CInt(IIf(lstL.SelectedIndex < 0, 0, lstL.SelectedIndex))
            iModel.Alto = CInt(txtH.SelectedValue)
            iModel.Altox = 0
            ' _LG and _CARCASA are used once and then cleared, so the next run falls back to LG 0
            ' and casing position "S".
            iModel.LG = _LG
            _LG = 0
            iModel.PosicionCarcasa = If(String.IsNullOrEmpty(_CARCASA), "S", _CARCASA)
            _CARCASA = ""
            iModel.Traumc = CDbl(txtTR_C.Text)
            iModel.Tewc = CDbl(txtTEW_C.Text)

            ' Mode 0 sends the water flow and a zero outlet temperature; any other mode sends the
            ' outlet temperature and a zero flow.
            If cmbCalculo.SelectedIndex = 0 Then
                ' The text goes through CDbl first and is then rounded by CInt, e.g. "125.6" gives
                ' 126.
                iModel.Vwc = CInt(CDbl(txtVW_C.Text))
                iModel.Tswc = 0
            Else
                iModel.Vwc = 0
                iModel.Tswc = txtTSW_C.Text
            End If
            iModel.Altitud = CInt(txtAltitud.Text)
            iModel.PosicionConexiones = CStr(cmbPosCnxW.SelectedValue)
            iModel.Ejecucion = CStr(cmbRemate.SelectedValue)
            iModel.SoporteRejilla = CStr(cmbRejSop.SelectedValue)
            iModel.Rejilla = CStr(cmbRej.SelectedValue)
            iModel.Patas = CStr(cmbPatas.SelectedValue)
            iModel.CnxHidraulica = CStr(cmbCnxW.SelectedValue)
            ' Valve and actuator codes are joined into one string, e.g. "A" and "B" give "AB".
            iModel.RegHidraulica = CStr(cmbValW.SelectedValue & cmbActW.SelectedValue)
            iModel.Control = CStr(cmbCnxElectrica.SelectedValue)
            iModel.Boca = CStr(cmbBocas.SelectedValue)
            iModel.BocaDiametro = CStr(cmbBocasDia.SelectedValue)
            iModel.Aislamiento = CStr(cmbAisla.SelectedValue)
            iModel.Tapa = CStr(cmbTapa.SelectedValue)

            ' Order matters: Iniciame, then llenaModelos, then getCNV reads the resulting list.
            iModel.Iniciame()
            iModel.llenaModelos()
            _GridCnvList = iModel.getCNV

            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", textosTB), _GridCnvList.Count)
            ' The difference warning does not stop the run; the grid is still filled.
            If iModel.diferenciaATW Then
                msgError(SacaError("8805", textosTB))
            End If

            ' An empty result is raised as an error, so actDatos is skipped and the grid keeps its
            ' previous binding, while _GridCnvList is already empty.
            If _GridCnvList.Count <= 0 Then
                Throw New Exception(SacaError("5204", textosTB))
            End If

            actDatos(Me.dgModels, _GridCnvList)

        Catch eS As Excepcion.clsError
            msgError(eS)
        Catch ex As Exception
            objError.MsgAnexo = "CNV"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#End Region

#Region "--------------------------------------GRAFICOS"


    ''' <summary>
    ''' Copies the row's code, text, LG, length, flow, capacity and pressure drop into a data point
    ''' and hands it to CNVBimService for export.
    ''' </summary>
    Private Sub shootCNV(l As CnvDTO)
        Try
            Dim cnv = New CNVDataPointDTO With
            {
                .Type = l.CODIGO,
                .CODIGO = l.CODIGO,
                .TEXTO = l.TEXTO,
                .LG = l.LG,
                .L = CInt(l.L),
                .CW_C = l.VW_C,
                .QTT_C = l.QK_C,
                .APW_C = l.APW_C
            }

            Dim bimService = New CNVBimService With
            {
                .withBIMTrimble = withBIMTrimble,
                .idioma = idioma,
                .dPoint = cnv
            }

            ' Without geometry lines there is nothing to export, so the method stops after a
            ' message.
            If Not bimService.HasGEOLines Then
                MsgBox("Not available BIM data for this product")
                Return
            End If

            ' Export errors are handled here: a message containing "BIM" is reported as a data
            ' problem, and anything else as a communication problem.
            Try
                Dim jsonpieces = bimService.CreateExport(bimService.dPoint.Type)
                ' A copy of the export is saved under rutaTemp before it is sent out.
                ServicioGlobal.saveBIMtest(bimService.dPoint.Type, jsonpieces, rutaTemp)
                ServicioGlobal.OutBIM(jsonpieces, withBIMLinear)
            Catch exBim As Exception

                If exBim.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If
            End Try
        Catch eS As Excepcion.clsError
            msgError(eS)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#End Region

#Region "--------------------------------------GRIDS"

    ''' <summary>
    ''' Rebuilds the grid columns and binds the list through a new BindingSource; errors only show a
    ''' message box and are not rethrown.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As miDGW, ByVal data As IList(Of CnvDTO))

        Try

            Dim bl As New BindingList(Of CnvDTO)(data)
            Dim bs As New BindingSource
            bs.DataSource = data

            ' Columns are cleared and recreated before binding, so each call starts from the same
            ' layout.
            Estilo(dgw)

            dgw.DataSource = bs
            dgw.Invalidate()

            'Relacionado con el tamaño del documento

            dgw.reCol(dgw.Width)

            ' Iniciar el ordenamiento automáticamente haciendo clic en la cabecera
            For Each columna As DataGridViewColumn In dgw.Columns
                ' Lets every column sort when its header is clicked.
                columna.SortMode = DataGridViewColumnSortMode.Automatic
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Clears the columns, applies the grid style with misFiltros, and defines the model,
    ''' dimension, capacity, flow, pressure and temperature columns with their unit captions.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()

        df.colorBelvovia = True

        df.miStilo(False, True, misFiltros, False)

        Dim colModelo As New miCol(df, "MODELO", "MOD", 30, True, alin.izquierda, "", True, False, Nothing, "", False)

        Dim colH As New miCol(df, "H", "H", 30, True, alin.centro, "", True, False, Nothing, "", False)
        Dim colB As New miCol(df, "B", "B", 30, True, alin.centro, "", True, False, Nothing, "", False)
        Dim colL As New miCol(df, "L", "L", 30, True, alin.centro, "", True, False, Nothing, "", False)
        Dim colQk As New miCol(df, "Qk_c", "QT", 30, False, alin.centro, "[W]", True, False, Nothing, "", False)
        Dim colVw As New miCol(df, "Vw_c", "VW", 30, False, alin.centro, "[l/h]", True, False, Nothing, "", False)
        Dim colApw As New miCol(df, "Apw_c", "ΔpW", 30, False, alin.centro, "[kPa]", True, False, Nothing, "", False)
        Dim colAtw As New miCol(df, "Atw_c", "ΔtW", 30, False, alin.centro, "[ºC]", True, False, Nothing, "", False)

        Dim colTew As New miCol(df, "Tew_c", "tW1", 30, False, alin.centro, "[ºC]", True, False, Nothing, "", False)
        Dim colTsw As New miCol(df, "Tsw_c", "tW2", 30, False, alin.centro, "[ºC]", True, False, Nothing, "", False)
        Dim colTraum As New miCol(df, "Traum_c", "tR", 30, False, alin.centro, "[ºC]", True, False, Nothing, "", False)

        ' Column widths are spread over the results panel width minus 15.
        df.reCol(spcGrande.Panel2.Width - 15)


    End Sub

    ''' <summary>
    ''' Each change of current cell loads that row's results; any exception, such as no current row,
    ''' is silently ignored.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged

        Try
            If _GridCnvList.Count <= 0 Then Exit Sub
            Dim M As CnvDTO = dgModels.CurrentRow.DataBoundItem

            CARGAFICHA(M)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Only works when withBIMLinear is off; header or row-header clicks (index -1) are ignored.
    ''' </summary>
    Private Sub DGdView_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        If Not withBIMLinear Then
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Dim f As New controles.frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)
                f.ShowDialog()

                If (f.DialogResult = DialogResult.Yes) Then
                    Dim lOrg = Mapper.Map(Of BELVOVIA.Reports.Catalogo.DTO.Lw.Cnv.ListadoCnvDTO)(CType(dgModels.CurrentRow.DataBoundItem, SelroLix.DTOs.CnvDTO))
                    ' New ID = highest numeric ID in Almacen + 1, padded to four digits, e.g.
                    ' "0003" and "0007" give "0008", and an empty list gives "0001".
                    lOrg.ID = (Almacen.Select(Function(item) CDbl(item.ID)).DefaultIfEmpty(0).Max() + 1).ToString.PadLeft(4, "0"c)
                    Almacen.Add(lOrg)
                End If


                f.Dispose()
            End If
        End If

    End Sub

#End Region

#Region "FICHA"


    ''' <summary>
    ''' Shows the selected model's temperatures, capacity, flow and pressure drop, passes
    ''' spnResultado's tag to Botonera.BontonClick, and enables btnCarcasa.
    ''' </summary>
    Public Sub CARGAFICHA(Model As CnvDTO)
        Try

            btnCarcasa.Enabled = True

            ' "#0.#" keeps at most one decimal, e.g. 45.26 shows as "45.3"; "#0" rounds to a whole
            ' number.
            txtTEWr_C.Text = CDbl(Model.TEW_C).ToString("#0.#")
            txtTSWr_C.Text = CDbl(Model.TSW_C).ToString("#0.#")
            txtTRr_C.Text = CDbl(Model.TRAUM_C).ToString("#0.#")
            txtQTT_C.Text = CDbl(Model.QK_C).ToString("#0")
            txtCWr_C.Text = CDbl(Model.VW_C).ToString("#0")
            txtAPWr_C.Text = CDbl(Model.APW_C).ToString("#0.##")

            Botonera.BontonClick(spnResultado.Tag)


        Catch eS As Excepcion.clsError
            Throw eS
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub

#End Region

#Region "--------------------------------------HTML"


    Private Sub Navegar(ByVal file As String)
        Try
            ' A missing file navigates to an empty string instead of the path.
            visorHtml.Navigate(If(IO.File.Exists(file), file, ""))
        Catch eS As Excepcion.clsError
            msgError(eS)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#End Region

#Region "--------------------------------------LIMITES CONTROLES"


    ''' <summary>
    ''' Refreshes the bounds, then checks the room temperature, inlet temperature, and flow or
    ''' outlet temperature in that order; the first failure focuses its box and throws.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            limitesForm()
            If Not txtTR_C.LimitesMira(0, 0, False) Then
                txtTR_C.Focus()
                Throw New Exception(SacaError("5201", textosTB) & " Tr " + vbCrLf + vbCrLf + txtTR_C.limiteText)
            End If

            ''tew 
            If Not txtTEW_C.LimitesMira(0, 0, False) Then
                txtTEW_C.Focus()
                Throw New Exception(SacaError("5201", textosTB) & " Tw " + vbCrLf + vbCrLf + txtTEW_C.limiteText)
            End If

            ''vw
            If cmbCalculo.SelectedIndex = 0 Then 'Caudal
                If Not txtVW_C.LimitesMira(0, 0, False) Then
                    txtVW_C.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vw " + vbCrLf + vbCrLf + txtVW_C.limiteText)
                End If
            Else        'T

                If Not txtTSW_C.LimitesMira(0, 0, False) Then
                    txtTSW_C.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Atw " + vbCrLf + vbCrLf + txtTSW_C.limiteText)
                End If
            End If

            ' In outlet-temperature mode the outlet must be at least 5 ºC below the inlet: with
            ' inlet 45, outlet 41 fails (46 > 45) and outlet 40 passes.
            If cmbCalculo.SelectedIndex = 1 Then
                If (CDbl(txtTSW_C.Text) + 5) > CDbl(txtTEW_C.Text) Then
                    txtTEW_C.Focus()
                    Throw New Exception(SacaError("CALE", textosTB) & ":  TW2 > TW1-5ºC ")
                End If
            End If

        Catch eS As Excepcion.clsError
            Throw eS
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Sets the min/max bounds of the input boxes from iModel's limit functions; flow bounds also
    ''' depend on the B, H, L text and the lstL selection.
    ''' </summary>
    Private Sub limitesForm()
        Try
            ' Non-numeric dimension text counts as 0.
            Dim b As Integer = If(IsNumeric(txtB.Text), CInt(txtB.Text), 0)
            Dim h As Integer = If(IsNumeric(txtH.Text), CInt(txtH.Text), 0)
            Dim l As Integer = If(IsNumeric(txtL.Text), CInt(txtL.Text), 0)

            Dim vLim = iModel.Vw_cLim(b, h, l, "", "", lstL.SelectedItem)
            Dim alMin As Integer = CInt(iModel.AltitudLim(0))
            Dim alMax As Integer = CInt(iModel.AltitudLim(1))

            Dim trmi = iModel.Traum_cLim(0)
            Dim trma = iModel.Traum_cLim(1)

            Dim tswmi = iModel.Tsw_cLim(0)
            Dim tswmax = iModel.Tsw_cLim(1)

            Dim tewmi = iModel.Tew_cLim(0)
            Dim tewmax = iModel.Tew_cLim(1)

            Dim vwmi = vLim(0)
            Dim vwmax = vLim(1)


            txtTR_C.limiteMinimo = trmi
            txtTR_C.limiteMaximo = trma

            txtTEW_C.limiteMinimo = tewmi
            txtTEW_C.limiteMaximo = tewmax

            txtTSW_C.limiteMinimo = tswmi
            txtTSW_C.limiteMaximo = tswmax

            txtVW_C.limiteMinimo = vwmi
            txtVW_C.limiteMaximo = vwmax

            txtAltitud.limiteMinimo = alMin
            txtAltitud.limiteMaximo = alMax

            ' LG bounds are fixed at 850–4000 rather than taken from the model.
            txtLG.limiteMinimo = 850
            txtLG.limiteMaximo = 4000

        Catch eS As Excepcion.clsError
            Throw eS
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

#End Region


End Class
