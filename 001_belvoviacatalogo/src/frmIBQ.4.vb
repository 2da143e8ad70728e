' Calcula reads the form's controls and pending one-shot values into a new IBQ model, runs it, and
' shows the resulting table in the grid, keeping the previous row filter when it still fits.
' shootIBQ turns one result row into an IBQ data point and sends it through the BIM service for
' export. actDatos sorts and binds a table to a grid. With Option Compare Text, string comparisons
' made with = ignore case.
Option Compare Text

Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports belvovia.controles
Imports belvovia.datos.Excepcion

Partial Public Class frmIBQ
    Inherits frmBaseA

    Private Sub Calcula()
        Try
            ' Clearing the rows and calling Refresh lets the grid and the working message redraw
            ' before the model runs.
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", superFrm.textosTB)
            Refresh()
            fichaRevisada()
            iModel = New GalvaVia.REJILLAS.IBQ
            iModel.Idioma = _idioma
            iModel.TIPO = String.Format("{0}-{1}-{2}", cmbTipo.SelectedValue, cmbEjecucion.SelectedValue, cmbLamas.SelectedValue)
            ' miH, miL, miNwCode, _AK and _AKTexto are used once and then reset, so a later run
            ' does not pick them up unless they are set again.
            iModel.H = CInt(miH)
            miH = 0
            iModel.L = CInt(miL)
            miL = 0

            iModel.Aire = CStr(cmbAire.SelectedValue)
            iModel.Techo = CStr(cmbTecho.SelectedValue)
            iModel.Temperatura = CStr(cmbTemperatura.SelectedValue)

            ' The selected blade value is looked for as a substring of this comma-separated list;
            ' only matches get a damper and a Vk value, all others get zero.
            If "08,8c,15,16".Contains(CStr(cmbLamas.SelectedValue)) Then
                iModel.SS = "SI"
                iModel.Compuerta = CInt(cmbCompuerta.SelectedValue)
                iModel.Vk = CDbl(txtVk.Text)
            Else
                iModel.SS = "NO"
                iModel.Compuerta = 0
                iModel.Vk = 0
            End If

            iModel.Lama = If(cmbVena.SelectedValue = "L044", "44", If(cmbVena.SelectedValue = "L084", "84", ""))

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

            ' A pending new code takes priority; if it is empty, codigoOn supplies the code.
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            miNwCode = ""
            iModel.AK = _AK
            _AK = ""

            iModel.AKTexto = _AKTexto
            _AKTexto = ""

            iModel.misModelos()

            ' The filter is read before dtModels is replaced, because the new table comes with its
            ' own fresh view.
            Dim miF As String = dtModels.DefaultView.RowFilter
            dtModels = iModel.getModelos
            ' When rFiltro returns False for the new table, the filter label and the filter are
            ' cleared.
            If Not (rFiltro(miF, dtModels)) Then

                msjFiltro.Text = ""
                FILTRO("", "")
            End If
            msjTotal.Text = $"{SacaError("5203", superFrm.textosTB)}:{dtModels.DefaultView.Count}"
            ' The count label is set first, so it shows 0 when no rows are found. The exception
            ' raised here then goes to the generic handler, tagged "IBQ".
            If dtModels.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", superFrm.textosTB))
            actDatos(dgModels, dtModels)
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "IBQ"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub shootIBQ(ByVal l As DataRow)
        Try
            ' Nothing is exported unless codeRefresh accepts the row together with _nwCode.
            If codeRefresh(l, _nwCode) Then
                Dim nProducto = New IBQDataPointDTO
                nProducto.Type = CStr(l("CODIGO"))
                nProducto.L = CInt(l("L"))
                nProducto.H = CInt(l("H"))
                nProducto.Vk = CDbl(l("VK"))
                ' Only "Z" (or "z", under Option Compare Text) maps to intake; any other value
                ' becomes outtake.
                nProducto.AirThrow = If(l("AIRE") = "Z", "intake", "outtake")
                nProducto.OpenDamper = CStr(l("COMPUERTA"))
                nProducto.Blades = CStr(l("xLamas"))
                nProducto.AirJet = CStr(l("xVena"))
                nProducto.CeilingInfluence = CStr(l("TECHO"))
                nProducto.Temperature = CStr(l("TEMPERATURA"))
                nProducto.AirFlow = CInt(l("VZU"))
                nProducto.PressureLoss = CInt(l("APT"))
                nProducto.SoundLevel = CInt(l("LWA"))
                nProducto.Accesory = CStr(l("AK_CODIGO"))
                Dim bimIBQ As New BELVOVIA.Calculators.BraleTec.Services.BIMServices.Rejillas.IBQBimService With {.withBIMTrimble = superFrm.withBIMTrimble, .idioma = superFrm.idioma, .dPoint = nProducto}
                ' Export needs both geometry lines and limits; Or evaluates both properties.
                If Not bimIBQ.HasGEOLines Or Not bimIBQ.HasLimits Then
                    MsgBox("Not available BIM data for this product")
                    Exit Sub
                End If
                ' Failures while exporting, saving or outputting stay in this inner handler, and
                ' the message depends on whether "BIM" appears in the error text.
                Try
                    Dim lefile = bimIBQ.CreateExport(bimIBQ.dPoint.Type)
                    ServicioGlobal.saveBIMtest(bimIBQ.dPoint.Type, lefile, rutaTemp)
                    ServicioGlobal.OutBIM(lefile, superFrm.withBIMLinear)
                Catch ex As Exception
                    If ex.Message.Contains("BIM") Then
                        MsgBox("Data BIM problems for this product")
                    Else
                        MsgBox("Net PIPE Communication problems")
                    End If
                End Try
            End If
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
            If Not IsNothing(tabla) Then
                If tabla.Rows.Count > 0 Then
                    ' Rows are sorted by the misFiltros entries joined with commas; an empty or
                    ' missing table is bound without a sort.
                    tabla.DefaultView.Sort = String.Join(",", misFiltros)
                End If
            End If
            Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
