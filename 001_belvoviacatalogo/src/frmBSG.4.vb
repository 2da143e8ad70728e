' Calculates BSG grille models from the form's selections and shows them in the grid, and sends a
' chosen result row to a BIM export. Calcula copies the combo and text values into a new iModel
' and runs the calculation. It then takes the result table, reapplies or clears the previous row
' filter, and passes the table to actDatos to sort and bind. shootBSG maps one result row's
' columns into a BSGDataPointDTO, checks that the BIM service has geometry and limits, then
' exports. Option Compare Text makes the string comparisons here, such as "SS" and "Z",
' case-insensitive.
Option Compare Text

Imports GalvaVia
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Partial Public Class frmBSG
    Inherits belvovia.controles.frmBaseA

    'Formulario de vista de rejillas BSG

    Private Sub Calcula()
        'Calcula y actualiza la vista y la tabla de datos
        Try

            ' Old rows are cleared before the status message and Refresh, so stale results are not
            ' shown while the calculation runs.
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", textosTB)
            Refresh()
            fichaRevisada()
            iModel = New REJILLAS.BSG
            With iModel
                .Idioma = _idioma
                .TIPO = String.Format("{0}-{1}", cmbTipo.SelectedValue, cmbEjecucion.SelectedValue)
                .OPC = cmbMaterial.SelectedValue
                ' miH and miL are read once and reset to 0, so a pending height or length applies
                ' to this calculation only.
                .H = miH : miH = 0
                .L = miL : miL = 0
                .Aire = cmbAire.SelectedValue
                .Techo = cmbTecho.SelectedValue
                .Temperatura = cmbTemperatura.SelectedValue

                If cmbSSK.SelectedValue = "SS" Then
                    .SS = "SI"
                    .Compuerta = cmbCompuerta.SelectedValue
                    .Vk = txtVk.Text
                Else
                    .SS = "NO"
                    ' Without SS, the damper and Vk are forced to 0 whatever the controls hold.
                    .Compuerta = 0
                    .Vk = 0
                End If
                ' L044 gives "44", L084 gives "84", and any other value gives an empty string.
                .Lama = If(cmbVena.SelectedValue = "L044", "44", If(cmbVena.SelectedValue = "L084", "84", ""))
                .VZU = txtVZU.Text
                .LWA = txtLWA.Text
                .APT = txtAPT.Text
                .X = txtX.Text
                .Y = txtY.Text
                .Vmax = txtVMAX.Text
                .Atoh = txtATH.Text
                .Atok = txtATK.Text
                .Xkr = txtXKR.Text
                .Yh = txtYH.Text
                .I = txtI.Text
                .Tv = txtTV.Text
                'Para calcular el modelo, el Codigo será o el nuevo (nwCode) o el que venga vacio
                .NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn, miNwCode)
                ' Cleared after use, so the next call falls back to codigoOn unless a new code is
                ' set.
                miNwCode = ""
                'Accesorios
                .AK = _AK : _AK = ""
                .AKTexto = _AKTexto : _AKTexto = ""
                'Calcula
                .misModelos()


                ' The filter is captured before dtModels is replaced by the new table; if rFiltro
                ' returns False, the filter message is emptied and FILTRO is called with empty
                ' arguments.
                Dim oldFilter As String = dtModels.DefaultView.RowFilter
                dtModels = .getModelos
                If Not rFiltro(oldFilter, dtModels) Then
                    msjFiltro.Text = "" : Call FILTRO("", "")
                End If

                ' The count uses DefaultView.Count, the rows visible after filtering, while the
                ' next check uses Rows.Count; for example, 10 rows with 3 visible shows 3 and
                ' raises no error.
                msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", textosTB), dtModels.DefaultView.Count)
                If dtModels.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", textosTB))
            End With
            ' Binding is skipped when the table is empty, because the exception above jumps to the
            ' handlers.
            actDatos(dgModels, dtModels)
        Catch ox As belvovia.datos.Excepcion.clsError
            msgError(ox)
        Catch ex As Exception
            objError.MsgAnexo = "AL"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub shootBSG(dr As DataRow)
        Try
            ' The export stops when codeRefresh returns False.
            If Not codeRefresh(dr, _nwCode) Then Return

            Dim dpAL As New BSGDataPointDTO

            With dpAL
                .Type = dr.Item("CODIGO")
                .Model = dr.Item("xEjecucion")
                .L = dr.Item("L")
                .H = dr.Item("H")
                .Vk = dr.Item("VK")
                ' Any AIRE value other than Z becomes "outtake".
                .AirThrow = If(dr.Item("AIRE") = "Z", "intake", "outtake")
                .Damper = dr.Item("xCompuerta")
                .OpenDamper = dr.Item("COMPUERTA")
                .CeilingInfluence = dr.Item("TECHO")
                .Material = dr.Item("xMaterial")
                .AirFlow = dr.Item("VZU")
                .PressureLoss = dr.Item("APT")
                .SoundLevel = dr.Item("LWA")
                .Accesory = dr.Item("AK_CODIGO")
            End With

            Dim BIMService As New Rejillas.BSGBimService With {
                .withBIMTrimble = withBIMTrimble,
                .idioma = idioma,
                .dPoint = dpAL
            }

            ' Or evaluates both checks; missing either lines or limits ends with a message.
            If Not BIMService.HasGEOLines() Or Not BIMService.HasLimits() Then
                MsgBox("Not available BIM data for this product")
                Return
            End If

            Try
                Dim test = BIMService.CreateExport(BIMService.dPoint.Type)
                ServicioGlobal.saveBIMtest(BIMService.dPoint.Type, test, rutaTemp)
                ServicioGlobal.OutBIM(test, withBIMLinear)
            Catch ex As Exception
                ' String.Contains is case-sensitive, unlike the Option Compare Text comparisons.
                If ex.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If
            End Try

        Catch ox As belvovia.datos.Excepcion.clsError
            msgError(ox)
        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Protected Sub actDatos(ByVal dgw As belvovia.controles.miDGW, ByVal tabla As DataTable)
        Try
            ' The sort is set only for a non-empty table; the misFiltros entries are joined with
            ' commas, so {"L","H"} gives "L,H".
            If Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then tabla.DefaultView.Sort = String.Join(",", misFiltros)
            Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

End Class
