' Runs a grille-model calculation from the form's selections and entries, then shows the result
' table in a grid while trying to keep the user's active row filter. Calcula fills a REJILLAS.AL
' model, asks it for models, and binds the returned table through actDatos. shootAL turns one
' result row into a data-point DTO and sends that row's BIM export out. miH, miL, miNwCode, _AK
' and _AKTexto are each read once per calculation and then reset. Option Compare Text makes the
' "=" string tests here case-insensitive.
Option Compare Text

Imports GalvaVia

Partial Public Class frmAL
    Inherits belvovia.controles.frmBaseA


#Region "Global"

#End Region

#Region "Calcula"

    Private Sub Calcula()
        Try
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", controles.superFrm.textosTB) 'mostramos texto calculando...
            ' Repaints so the "calculating" text appears before the calculation blocks the UI
            ' thread.
            Me.Refresh()
            '' ''check ficha revisada 

            fichaRevisada()
            ''
            iModel = New REJILLAS.AL

            iModel.Idioma = _idioma

            iModel.TIPO = String.Format("{0}-{1}", cmbTipo.SelectedValue, cmbLamas.SelectedValue)
            ' H and L are cleared right after being read, so a later run that does not set them
            ' again passes 0.
            iModel.H = CInt(miH)
            miH = 0
            iModel.L = CInt(miL)
            miL = 0
            iModel.Aire = cmbAire.SelectedValue
            iModel.Techo = cmbTecho.SelectedValue
            iModel.Temperatura = cmbTemperatura.SelectedValue
            iModel.Vena = cmbProyeccion.SelectedValue 'aqui cambio, vena(vena) a cmbProyecion(Vena)
            ' Blade codes 05, 06, 15 and 16 enable the damper and Vk inputs; any other code sends
            ' SS "NO" with both values at 0.
            If "05,06,15,16".Contains(cmbLamas.SelectedValue) Then
                iModel.SS = "SI"
                iModel.Compuerta = CInt(cmbCompuerta.SelectedValue)
                iModel.Vk = CDbl(txtVk.Text)
            Else
                iModel.SS = "NO"
                iModel.Compuerta = 0
                iModel.Vk = 0
            End If
            ' L044 maps to "44" and L084 to "84"; any other selection leaves Lama empty.
            iModel.Lama = If(cmbVena.SelectedValue = "L044", "44", If(cmbVena.SelectedValue = "L084", "84", ""))


            ' Empty or non-numeric text makes these conversions throw, which ends in the general
            ' handler tagged "AL".
            iModel.VZU = CInt(txtVZU.Text)
            iModel.LWA = CDbl(txtLWA.Text)
            iModel.APT = CDbl(txtAPT.Text)
            iModel.X = CDbl(txtX.Text)
            iModel.Y = CDbl(txtY.Text)
            iModel.Vmax = CDbl(txtVMAX.Text)
            iModel.Atoh = CDbl(txtATH.Text)
            iModel.Atok = CDbl(txtATK.Text)
            iModel.Xkr = CDbl(txtXKR.Text)
            iModel.Yh = CDbl(txtYH.Text)
            iModel.I = CDbl(txtI.Text)
            iModel.Tv = CDbl(txtTV.Text)
            ' A stored code takes priority over codigoOn(), and it is cleared so it applies to one
            ' run only.
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            miNwCode = ""

            iModel.AK = _AK
            _AK = ""
            iModel.AKTexto = _AKTexto
            _AKTexto = ""

            ' misModelos must run before getModelos reads the result table.
            iModel.misModelos()

            'ACTUALIZAMOS TABLA
            Dim filtroClbs = dtModels.DefaultView.RowFilter
            dtModels = iModel.getModelos
            ' The filter is captured before the table is replaced because the new view starts with
            ' no filter; if it cannot be reapplied, the filter message and filter are reset.
            If Not rFiltro(filtroClbs, dtModels) Then 'Mantenemos los filtros activos
                msjFiltro.Text = ""
                FILTRO("", "")
            End If

            ' The total counts filtered view rows, not all rows; a 12-row result whose filter
            ' leaves 3 shows 3.
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", controles.superFrm.textosTB), dtModels.DefaultView.Count)
            ' An empty result raises message 5204 before the grid is rebound, so the grid keeps
            ' its earlier data.
            If dtModels.Rows.Count <= 0 Then Throw New System.Exception(SacaError("5204", controles.superFrm.textosTB))
            actDatos(dgModels, dtModels)
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "AL"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

#End Region

    Private Sub shootAL(ByVal l As DataRow)
        Try
            ' Stops quietly when codeRefresh reports False for this row.
            If Not codeRefresh(l, _nwCode) Then Exit Sub
            Dim dPoint As New BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.ALDataPointDTO

            dPoint.Type = l("CODIGO")
            dPoint.Model = l("TIPO")
            dPoint.L = l("L")
            dPoint.H = l("H")
            dPoint.Vk = l("VK")
            ' "Z" means intake; any other value, including empty, becomes outtake.
            dPoint.AirThrow = If(l("AIRE") = "Z", "intake", "outtake")
            dPoint.OpenDamper = l("COMPUERTA")
            dPoint.Blades = l("xLamas")
            dPoint.AirJet = l("xVena")
            dPoint.CeilingInfluence = l("TECHO")
            dPoint.Temperature = l("TEMPERATURA")
            dPoint.Proyeccion = l("MONTAJE")
            dPoint.AirFlow = l("VZU")
            dPoint.PressureLoss = l("APT")
            dPoint.SoundLevel = l("LWA")
            dPoint.Accesory = l("AK_CODIGO")


            Dim m = New BELVOVIA.Calculators.BraleTec.Services.BIMServices.Rejillas.ALBimService() With {.withBIMTrimble = controles.superFrm.withBIMTrimble, .idioma = controles.superFrm.idioma, .dPoint = dPoint}
            ' Export needs both geometry lines and limits; either one missing stops it.
            If Not m.HasGEOLines Or Not m.HasLimits Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If
            Try
                'read data bim file and create export 
                Dim data As String = m.CreateExport(m.dPoint.Type)
                ServicioGlobal.saveBIMtest(m.dPoint.Type, data, rutaTemp) 'save data to backup and use on tests 
                'write bimdata to bimpoint service 
                ServicioGlobal.OutBIM(data, controles.superFrm.withBIMLinear)

            Catch ex As Exception
                ' The wording of the message picks which box is shown.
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

    Protected Sub actDatos(ByVal dgw As controles.miDGW, ByVal tabla As Data.DataTable)
        Try
            ' A sort is set only when rows exist, e.g. misFiltros {"A","B"} becomes "A,B".
            If Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then tabla.DefaultView.Sort = String.Join(",", misFiltros)

            Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
