' Runs a grille selection calculation from the form's inputs, shows the resulting models in a
' grid, and exports BIM data for a chosen result row. Calcula copies combo and text box values
' into a new model, uses up the one-shot fields miH, miL, miNwCode, _AK and _AKTexto, loads the
' models, reapplies the previous row filter and binds the table through actDatos. shootIBR turns
' one result row into a data point for a BIM service. With Option Compare Text, "=" string tests
' such as "L044" or "Z" ignore case.
Option Compare Text

Imports belvovia.controles
Imports belvovia.datos.Excepcion


Partial Public Class frmIBR
    Inherits controles.frmBaseA

    Private Sub Calcula()

        Try
            ''Rutina de calculo
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", superFrm.textosTB)
            ' Repaints the form so the progress message shows before the calculation blocks the
            ' UI.
            Me.Refresh()
            fichaRevisada() 'Ver si la ficha de salida está iniciada y si no, iniciarla

            iModel = New GalvaVia.REJILLAS.IBR
            iModel.Idioma = _idioma
            iModel.Tipo = String.Format("{0}-{1}-{2}", cmbTipo.SelectedValue, cmbEjecucion.SelectedValue, cmbLamas.SelectedValue)

            ' H and L are used once and then reset to 0, so a later run does not reuse them unless
            ' they are set again.
            iModel.H = CInt(miH)
            miH = 0

            iModel.L = CInt(miL)
            miL = 0

            iModel.AIRE = cmbAire.SelectedValue
            iModel.TECHO = cmbTecho.SelectedValue
            iModel.TEMPERATURA = cmbTemperatura.SelectedValue

            ' Damper and VK come from the controls only when the blade code is in this list;
            ' otherwise SS is "NO" and both are 0.
            If "08,8c,15,16".Contains(cmbLamas.SelectedValue) Then ' Compuerta y VK para lamas fijos 4 vías
                iModel.SS = "SI"
                iModel.Compuerta = cmbCompuerta.SelectedValue
                iModel.VK = txtVk.Text
            Else
                iModel.SS = "NO"
                iModel.Compuerta = 0
                iModel.VK = 0
            End If

            ' "L044" becomes "44", "L084" becomes "84", and any other vein value becomes an empty
            ' string.
            iModel.Lama = If(cmbVena.SelectedValue = "L044", "44", If(cmbVena.SelectedValue = "L084", "84", ""))
            iModel.VZU = txtVZU.Text
            iModel.LWA = txtLWA.Text
            iModel.APT = txtAPT.Text
            iModel.X = txtX.Text
            iModel.Y = txtY.Text
            iModel.Vmax = txtVMAX.Text
            iModel.Atoh = txtATH.Text
            iModel.Atok = txtATK.Text
            iModel.Xkr = txtXKR.Text
            iModel.Yh = txtYH.Text
            iModel.I = txtI.Text
            iModel.Tv = txtTV.Text
            ' A pending new code wins over codigoOn(), and it is cleared so it applies to this run
            ' only.
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            miNwCode = ""
            iModel.AK = _AK
            _AK = ""
            iModel.AKTexto = _AKTexto
            _AKTexto = ""

            iModel.misModelos() 'cargar los Modelos disponibles

            'Filtrar
            Dim miFiltro As String = dtModels.DefaultView.RowFilter
            dtModels = iModel.getModelos 'Obtenemos los datos
            If Not rFiltro(miFiltro, dtModels) Then
                msjFiltro.Text = ""
                FILTRO("", "")
            End If

            ' The count shown is the filtered view, but the empty-result error below tests the
            ' unfiltered rows.
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", superFrm.textosTB), dtModels.DefaultView.Count)
            If dtModels.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", superFrm.textosTB))

            actDatos(dgModels, dtModels)
        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "IBR"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#Region "Code & Data Overrides"
    Private Sub shootIBR(l As DataRow)
        Try
            ' Does nothing more when codeRefresh returns false for this row.
            If Not codeRefresh(l, _nwCode) Then Exit Sub
            ' An AIRE value of "Z" maps to "intake", and any other value maps to "outtake".
            Dim datapoint As New BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.IBRDataPointDTO With {
                .Type = l("CODIGO"),
                .L = l("L"),
                .H = l("H"),
                .Vk = l("VK"),
                .AirThrow = If(l("AIRE") = "Z", "intake", "outtake"),
                .OpenDamper = l("COMPUERTA"),
                .Blades = l("xLamas"),
                .AirJet = l("xVena"),
                .CeilingInfluence = l("TECHO"),
                .Temperature = l("TEMPERATURA"),
                .AirFlow = l("VZU"),
                .PressureLoss = l("APT"),
                .SoundLevel = l("LWA"),
                .Accesory = l("AK_CODIGO")
            }
            Dim model As New BELVOVIA.Calculators.BraleTec.Services.BIMServices.Rejillas.IBRBimService With {
                .withBIMTrimble = superFrm.withBIMTrimble,
                .idioma = superFrm.idioma,
                .dPoint = datapoint
            }
            With model
                ' The export needs both geometry lines and limits; if either is missing, the
                ' method stops.
                If Not .HasGEOLines Or Not .HasLimits Then
                    MsgBox("Not available BIM data for this product")
                    Exit Sub
                End If

                'Lo metí en un TRY porque el BIMService lo lanza en las validaciones, pero no quiero que pare y muestre el error
                Try
                    Dim xmlBI As String = .CreateExport(.dPoint.Type)
                    ' A copy of the export XML is saved under rutaTemp before it is sent out.
                    ServicioGlobal.saveBIMtest(.dPoint.Type, xmlBI, rutaTemp)
                    ServicioGlobal.OutBIM(xmlBI, superFrm.withBIMLinear)
                Catch ex As Exception

                    ' Messages that mention "BIM" count as data problems, and all others count as
                    ' communication problems.
                    If ex.Message.Contains("BIM") Then
                        MsgBox("Data BIM problems for this product")
                    Else
                        MsgBox("Net PIPE Communication problems")
                    End If

                End Try

            End With
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region


#Region "Init & Set"
    Protected Sub actDatos(dgw As controles.miDGW, tabla As DataTable)
        Try
            If Not IsNothing(tabla) Then
                If tabla.Rows.Count > 0 Then
                    ' The default view is sorted by the misFiltros columns, joined with commas,
                    ' only when the table has rows.
                    tabla.DefaultView.Sort = String.Join(",", misFiltros)
                End If
            End If

            ' The style is applied before binding, then Invalidate forces the grid to redraw.
            Estilo(dgw)
            dgw.DataSource = tabla

            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

End Class
