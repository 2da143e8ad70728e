' Builds a KG model query from the form's controls, runs it and shows the matching rows in the
' models grid, then lets one row be exported as BIM data. Calcula fills iModel from the controls
' and calls misModelos. It then replaces dtModels with getModelos and reapplies the grid's earlier
' row filter to the new table. actDatos sorts that table and binds it to the grid. shootKG maps a
' selected row into a KGDataPointDTO and passes it to KGBimService for export.
Option Compare Text

Imports GalvaVia.REJILLAS

Imports belvovia.controles
Imports belvovia.datos.Excepcion
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Rejillas

Partial Public Class frmKG
    Inherits controles.frmBaseA

    ''' <summary>
    ''' Single-use fields miH, miL, miNwCode, _AK and _AKTexto are read and then reset at once, so
    ''' the next calculation does not reuse them unless they are set again.
    ''' </summary>
    Private Sub Calcula()
        Try
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", textosTB)
            ' Repaints the form so the status text is visible before the possibly long calculation
            ' starts.
            Me.Refresh()
            fichaRevisada()
            iModel = New KG
            iModel.Idioma = _idioma
            iModel.TIPO = $"{cmbTipo.SelectedValue}-{cmbEjecucion.SelectedValue}-{cmbLamas.SelectedValue}"
            iModel.H = miH : miH = 0
            iModel.L = miL : miL = 0
            iModel.Aire = cmbAire.SelectedValue
            iModel.Techo = cmbTecho.SelectedValue
            iModel.Temperatura = cmbTemperatura.SelectedValue
            iModel.Vena = cmbProyeccion.SelectedValue
            iModel.Vk = txtVk.Text
            iModel.Compuerta = cmbCompuerta.SelectedValue
            ' Maps "L044" to "44" and "L084" to "84"; any other selection gives an empty string.
            iModel.Lama = If(cmbVena.SelectedValue = "L044", "44", If(cmbVena.SelectedValue = "L084", "84", ""))
            iModel.VZU = Me.txtVZU.Text
            iModel.LWA = Me.txtLWA.Text
            iModel.APT = Me.txtAPT.Text
            iModel.X = Me.txtX.Text
            iModel.Y = Me.txtY.Text
            iModel.Vmax = Me.txtVMAX.Text
            iModel.Atoh = txtATH.Text
            iModel.Atok = txtATK.Text
            iModel.Xkr = txtXKR.Text
            iModel.Yh = txtYH.Text
            iModel.I = txtI.Text
            iModel.Tv = txtTV.Text
            ' A pending code in miNwCode takes priority; when it is empty, codigoOn() supplies the
            ' code.
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode) : miNwCode = ""
            iModel.AK = _AK : _AK = ""
            iModel.AKTexto = _AKTexto : _AKTexto = ""
            iModel.misModelos()
            ' The filter is taken before dtModels is replaced, because the new table's view starts
            ' unfiltered. If rFiltro rejects it on the new rows, the filter label and FILTRO are
            ' cleared.
            Dim miFiltro As String = dtModels.DefaultView.RowFilter
            dtModels = iModel.getModelos
            If Not rFiltro(miFiltro, dtModels) Then
                msjFiltro.Text = "" : FILTRO("", "")
            End If
            Me.msjTotal.Text = $"{SacaError("5203", textosTB)}:{dtModels.DefaultView.Count}"
            ' An empty result is raised as a plain Exception, so the generic handler below reports
            ' it with the 5204 text.
            If dtModels.Rows.Count <= 0 Then Throw New System.Exception(SacaError("5204", textosTB))
            actDatos(Me.dgModels, dtModels)
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "KG"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when codeRefresh accepts the row. An AIRE value of "Z" becomes "intake", and any
    ''' other value becomes "outtake".
    ''' </summary>
    Private Sub shootKG(ByVal l As DataRow)

        Try

            If Not codeRefresh(l, _nwCode) Then
                Exit Sub
            End If


            Dim product = New KGDataPointDTO() With {
                    .Type = l("CODIGO"),
                    .Model = l("xEjecucion"),
                    .L = l("L"),
                    .H = l("H"),
                    .Vk = l("VK"),
                    .AirThrow = If(l("AIRE") = "Z", "intake", "outtake"),
                    .OpenDamper = l("COMPUERTA"),
                    .Blades = l("xLamas"),
                    .AirJet = l("xVena"),
                    .CeilingInfluence = l("TECHO"),
                    .Temperature = l("TEMPERATURA"),
                    .Proyeccion = l("MONTAJE"),
                    .AirFlow = l("VZU"),
                    .PressureLoss = l("APT"),
                    .SoundLevel = l("LWA"),
                    .Accesory = l("AK_CODIGO")
                        }


            Dim service = New KGBimService() With {.withBIMTrimble = superFrm.withBIMTrimble, .idioma = superFrm.idioma, .dPoint = product}

            ' Both geometry lines and limits are required; if either is missing, the export stops
            ' with a message.
            If Not service.HasGEOLines Or service.HasLimits = False Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If


            ' Export failures are handled here and never reach msgError. A message containing
            ' "BIM" is reported as a data problem, and anything else as a pipe communication
            ' problem.
            Try
                Dim BIMData = service.CreateExport(service.dPoint.Type)
                ServicioGlobal.saveBIMtest(service.dPoint.Type, BIMData, rutaTemp)
                ServicioGlobal.OutBIM(BIMData, superFrm.withBIMLinear)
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


    Protected Sub actDatos(ByVal dgw As miDGW, ByVal tabla As DataTable)
        Try
            ' The sort is misFiltros joined by commas, for example {"H","L"} gives "H,L". It is
            ' skipped for a null or empty table.
            If Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then tabla.DefaultView.Sort = String.Join(",", misFiltros)
            Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            ' Binding errors are shown in a message box and not rethrown to the caller.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
