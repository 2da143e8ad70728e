' Finds AQS models that match the form's inputs and shows them in a grid. Calcula copies the combo
' and text-box values into a new AquarisService, fills its models and binds the returned list to
' dgModels through actDatos. actDatos calls Estilo, which rebuilds the columns for the chosen use
' and configuration. Moving the current cell loads that model's sheet, and double-clicking a row
' can add it to Almacen. shootAQS sends one model to the BIM export. With Option Compare Text, the
' = and <> string tests against combo values ignore case.
Option Compare Text

Imports System.ComponentModel
Imports System.Windows.Forms.AxHost
Imports AutoMapper
Imports BELVOVIA.Calculators.AirThrowDTOs
Imports BELVOVIA.Calculators.Enums
Imports BELVOVIA.Calculators.ImgAirThrow
Imports BELVOVIA.Calculators.ImgFancoil
Imports BELVOVIA.Calculators.ImgLuft
Imports BELVOVIA.Calculators.SLDTO
Imports BELVOVIA.Calculators.VisElems
Imports BELVOVIA.Luft.Documentation.API.Models
Imports BELVOVIA.PIM.API.Client
Imports BELVOVIA.Reports
Imports BELVOVIA.Reports.Catalogo.DTO.Lw.Aqs

Partial Public Class frmAQS
    Inherits controles.frmBaseA

#Region "MEMBROS"

    Private Sub Calcula()
        Try


            ' The curve option and configuration are saved at the start of each run, before
            ' anything below can fail.
            withCurve = btnCurva.Checked

            configurationUsedToCalculate = cmbConfiguracion.SelectedValue

            ' Refresh repaints the form so this message shows while the rest of the method runs on
            ' the UI thread.
            msjTotal.Text = SacaError("5205", textosTB)
            Refresh()
            fichaRevisada()

            ' Each run builds a new service, so no input from an earlier run is kept. Family,
            ' range and suction are fixed values, and the rest come from the controls.
            _iModel = New SelroLix.AQS.AquarisService With {.Idioma = _idioma}
            _iModel.Familia = "AQS"
            _iModel.Gama = "EC"
            _iModel.Tamano = cmbTamano.SelectedValue
            _iModel.Instalacion = cmbInstalacion.SelectedValue
            _iModel.Montaje = cmbMontaje.SelectedValue
            _iModel.Aspiracion = "1"
            _iModel.PosCnxHidra = cmbPosCnxW.SelectedValue
            _iModel.VALFR = cmbVALFR.SelectedValue
            _iModel.VALCL = cmbVALCL.SelectedValue
            _iModel.Actuador = cmbActuador.SelectedValue
            _iModel.PosCnxElec = cmbPosCnxElec.SelectedValue
            _iModel.Bandeja = cmbBandeja.SelectedValue
            _iModel.Bomba = cmbBomba.SelectedValue
            _iModel.MarcoBoca = cmbMarcoBoca.SelectedValue
            _iModel.Filtro = cmbFiltros.SelectedValue
            _iModel.Regulacion = cmbRegulacion.SelectedValue
            _iModel.Uso = cmbUso.SelectedValue
            _iModel.AlturaMar = txtAltitud.Text
            _iModel.CalculoPor = cmbCalculo.SelectedValue
            _iModel.Conducto = cmbConfiguracion.SelectedValue
            _iModel.Systemkurve = btnCurva.Checked


            _iModel.Entra = cmbEntra.SelectedValue

            ' Only the quantities in the Entra mode are parsed, and the others are set to 0. For
            ' example, "VZUPS" sets Vzu and Ps from their boxes and leaves Velocidad at 0. CDbl
            ' throws on non-numeric text, and the generic handler below reports it.
            _iModel.Vzu = If("VZUPS,VZUV".Contains(cmbEntra.SelectedValue), CDbl(txtVzu.Text), 0)
            _iModel.Velocidad = If("VZUV,PSV".Contains(cmbEntra.SelectedValue), CDbl(txtVolt.Text), 0)
            _iModel.Ps = If("VZUPS,PSV".Contains(cmbEntra.SelectedValue), CDbl(txtPs.Text), 0)


            ' The _K inputs are set unless Uso is "C", and the _H inputs unless Uso is "R". So "R"
            ' sets only _K, "C" sets only _H, and any other value sets both.
            If (cmbUso.SelectedValue <> "C") Then
                _iModel.Tw1_K = txtTEW_F.Text 'LastAguaEntrada
                _iModel.Tw2_K = txtTSW_F.Text 'LastAguaSalida
                _iModel.Tr_K = txtTEA_F.Text 'LastAireEntrada
                _iModel.Hr_K = CDbl(txtHR_F.Text) 'LastHumedadEntrada
                _iModel.Vw_K = CDbl(txtCW_F.Text) 'LastVw
            End If


            If (cmbUso.SelectedValue <> "R") Then
                _iModel.Tw1_H = txtTEW_C.Text 'LastAguaEntrada
                _iModel.Tw2_H = txtTSW_C.Text 'LastAguaSalida
                _iModel.Tr_H = txtTEA_C.Text 'LastAireEntrada
                _iModel.Hr_H = CDbl(txtHR_C.Text) 'LastHumedadEntrada
                _iModel.Vw_H = CDbl(txtCW_C.Text) 'LastVw
            End If




            ' The models are filled after every input property is set and before the list is read
            ' from the service.
            _iModel.llenaModelos()



            ' This empty list is replaced at once by the list the service returns.
            _Aquaris = New List(Of SelroLix.AQS.AquarisDTO)


            _Aquaris = _iModel.GetAquarisList


            ' The count is written before the empty check, so a run with no results shows 0 and
            ' then raises message 5204. That exception skips actDatos, so the grid keeps its
            ' earlier rows.
            msjTotal.Text = SacaError("5203", textosTB) + ":" + CStr(_Aquaris.Count)
            If _Aquaris.Count <= 0 Then
                Throw New Exception(SacaError("5204", textosTB))
            End If

            'GENERACION DEL LISTADO A MOSTRAR
            actDatos(dgModels, _Aquaris)


        Catch ex As datos.Excepcion.clsError
            ' clsError exceptions are reported as they are. Any other exception goes into the
            ' shared objError, tagged "AQUARIS".
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "AQUARIS"
            objError.Excepcion = ex
            msgError(objError)

        End Try
    End Sub
    ''' <summary>
    ''' Maps the fields of one AquarisDTO into an AQS data point, using CODIGO as both Type and
    ''' CODIGO, and copies the _K fields into the _F fields and the _H fields into the _C fields. If
    ''' the BIM service has geometry lines, it exports the point, saves the result and sends it out.
    ''' Export failures are sorted by message text: any message containing "BIM" gets the data
    ''' notice, and every other message gets the communication notice.
    ''' </summary>
    Private Sub shootAQS(ByVal l As SelroLix.AQS.AquarisDTO)
        Try
            Dim newDataPoint = New SelteTra.DTOs.DataPointsDTOs.AQSDataPointDTO() With {
                    .Type = l.CODIGO,
                    .CODIGO = l.CODIGO,
                    .TEXTO = l.TEXTO,
                    .USO = l.USO,
                    .VR = l.VZU,
                    .LWA = l.LWArpt,
                    .CW_F = l.VW_K,
                    .QTT_F = l.QT_K,
                    .APW_F = l.PAW_K,
                    .CW_C = l.VW_H,
                    .QTT_C = l.QT_H,
                    .APW_C = l.PAW_H
                    }
            Dim bimService = New SelteTra.Services.BimServices.AQSBimService With {.withBIMTrimble = withBIMTrimble, .idioma = idioma, .dPoint = newDataPoint}

            If Not bimService.HasGEOLines() Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If

            Try
                Dim uid As String = bimService.CreateExport(bimService.dPoint.Type)
                ServicioGlobal.saveBIMtest(bimService.dPoint.Type, uid, rutaTemp)
                ServicioGlobal.OutBIM(uid, withBIMLinear)
            Catch ex As Exception
                If ex.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If
            End Try

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)

        End Try
    End Sub
    Protected Sub actDatos(ByVal dgw As controles.miDGW, ByVal data As IList(Of SelroLix.AQS.AquarisDTO))
        Try
            ' Binds through a BindingSource set to the list it receives.
            Dim d As New BindingList(Of SelroLix.AQS.AquarisDTO)(data)
            Dim bs As New BindingSource

            bs.DataSource = data '<- Lleno el Binding

            ' Estilo clears the columns and builds them again before the grid is bound, so the
            ' columns match the current combo values.
            Estilo(dgw)
            dgw.DataSource = bs
            dgw.Invalidate()
            dgw.reCol(dgw.Width)

            ' Every column is set to automatic sorting after binding, because Estilo recreates the
            ' columns on each call.
            For Each cl As DataGridViewColumn In dgw.Columns()
                cl.SortMode = DataGridViewColumnSortMode.Automatic
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Each miCol is given the grid in its constructor, and the local variables are not used after
    ''' that. The column set depends only on cmbConfiguracion and cmbUso.
    ''' </summary>
    Public Sub Estilo(ByRef df As controles.miDGW)

        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)


        Dim colModelo As New controles.miCol(df, "CODIGOGRID", "MOD", 7 * 9, True, 1, "", True, True, Color.Empty, "", False)

        Dim colVelocidad As New controles.miCol(df, "VELOCIDAD", "V", 20, False, 0, "[V]", True, False, Color.Empty, "N1", False)
        Dim colVzu As New controles.miCol(df, "VZU", "VL", 25, False, 0, "[m³/h]", True, False, Color.Empty, "", False)
        Dim colPs As New controles.miCol(df, "PS", "ps", 20, False, 0, "[Pa]", True, False, Color.Empty, "", False)
        Dim colPotencia As New controles.miCol(df, "POTENCIA", "W", 25, False, 0, "[W]", True, False, Color.Empty, "", False)
        Dim colSfp As New controles.miCol(df, "SFP", "SFP", 30, False, 0, "[kW/(m³/s)]", True, False, Color.Empty, "N3", False)

        ' "DL" binds the LWA property, and any other configuration binds LWAd, both under the
        ' header "LWA".
        If cmbConfiguracion.SelectedValue = "DL" Then

            Dim colLwa As New controles.miCol(df, "LWA", "LWA", 25, False, 0, "[dB(A)]", True, False, Color.Empty, "N0", False)
        Else

            Dim colLwa As New controles.miCol(df, "LWAd", "LWA", 25, False, 0, "[dB(A)]", True, False, Color.Empty, "N0", False)

        End If


        ' The blue _K columns appear unless Uso is "C", which matches how Calcula fills the _K
        ' inputs. QS has a _K column here, but no _H column is built below.
        If cmbUso.SelectedValue <> "C" Then

            Dim colQtK As New controles.miCol(df, "QT_K", " QT", 30, False, 0, "[kW]", True, False, Color.Blue, "N2", False)
        End If


        If cmbUso.SelectedValue <> "C" Then
            Dim colQsK As New controles.miCol(df, "QS_K", " QS", 30, False, 0, "[kW]", True, False, Color.Blue, "N2", False)
        End If

        If cmbUso.SelectedValue <> "C" Then
            Dim colVwK As New controles.miCol(df, "VW_K", "VW", 30, False, 0, "[l/h]", True, False, Color.Blue, "", False)
        End If


        If cmbUso.SelectedValue <> "C" Then

            Dim colPawK As New controles.miCol(df, "PAW_K", "∆pW", 30, False, 0, "[kPa]", True, False, Color.Blue, "N1", False)
        End If


        If cmbUso.SelectedValue <> "C" Then

            Dim colTw2K As New controles.miCol(df, "TW2_K", "TW2", 30, False, 0, "[°C]", True, False, Color.Blue, "N1", False)

        End If


        If cmbUso.SelectedValue <> "C" Then
            Dim colTl2K As New controles.miCol(df, "TL2_K", "TL2", 30, False, 0, "[°C]", True, False, Color.Blue, "N1", False)
        End If


        If cmbUso.SelectedValue <> "C" Then
            Dim colHr2K As New controles.miCol(df, "HR2_K", "HR2", 23, False, 0, "[%]", True, False, Color.Blue, "", False)
        End If

        ' The red _H columns appear unless Uso is "R", which matches the _H inputs in Calcula.
        If cmbUso.SelectedValue <> "R" Then
            Dim colQtH As New controles.miCol(df, "QT_H", " QT", 30, False, 0, "[kW]", True, False, Color.Red, "N2", False)
        End If


        If cmbUso.SelectedValue <> "R" Then
            Dim colVwH As New controles.miCol(df, "VW_H", "VW", 30, False, 0, "[l/h]", True, False, Color.Red, "", False)
        End If


        If cmbUso.SelectedValue <> "R" Then
            Dim colPawH As New controles.miCol(df, "PAW_H", "∆pW", 30, False, 0, "[kPa]", True, False, Color.Red, "N1", False)
        End If

        If cmbUso.SelectedValue <> "R" Then
            Dim colTw2H As New controles.miCol(df, "TW2_H", "tW2", 30, False, 0, "[°C]", True, False, Color.Red, "N1", False)
        End If


        If cmbUso.SelectedValue <> "R" Then
            Dim colTl2H As New controles.miCol(df, "TL2_H", "tL2", 30, False, 0, "[°C]", True, False, Color.Red, "N1", False)
        End If

        If cmbUso.SelectedValue <> "R" Then
            Dim colHr2H As New controles.miCol(df, "HR2_H", "HR2", 23, False, 0, "[%]", True, False, Color.Red, "", False)
        End If

        ' The columns are resized to one pixel less than the grid width after all of them are
        ' created.
        df.reCol(df.Width - 1)
    End Sub


    ''' <summary>
    ''' Nothing happens in withBIMLinear mode or on header clicks, where the row or column index is
    ''' -1.
    ''' </summary>
    Private Sub DGdView_CellMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        If Not withBIMLinear Then
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Dim frmAviso As New controles.frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)
                frmAviso.ShowDialog()
                If frmAviso.DialogResult = DialogResult.Yes Then

                    ' The row is read from CurrentRow, and double-clicking a cell makes its row
                    ' current.
                    Dim aquarisDto = CType(dgModels.CurrentRow.DataBoundItem, SelroLix.AQS.AquarisDTO)
                    Dim a = Mapper.Map(Of ListadoAqsDTO)(aquarisDto)
                    ' The new ID is one more than the largest ID in Almacen, padded with zeros to
                    ' four characters. For example, a largest ID of 12 gives "0013".
                    a.ID = (Almacen.Max(Function(item) item.ID) + 1).ToString().PadLeft(4, "0")
                    Almacen.Add(a)

                End If
                ' The dialog is disposed whatever the answer was.
                frmAviso.Dispose()
            End If
        End If
    End Sub

    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged

        Try

            ' An empty grid has no current row to load, so the method returns early.
            If dgModels.Rows.Count <= 0 Then
                Exit Sub
            End If

            ' The bound item is the AquarisDTO for that row, because actDatos binds the grid to a
            ' list of that type.
            Dim modelo As SelroLix.AQS.AquarisDTO = dgModels.CurrentRow.DataBoundItem
            ' Any exception raised while loading the sheet is caught and discarded, so no message
            ' is shown.
            CARGAFICHA(modelo)

        Catch ex As Exception
        End Try

    End Sub

#End Region
End Class
