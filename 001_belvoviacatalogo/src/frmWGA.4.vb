' Builds a WGA model from the form's selections and typed values, asks it for matching models, and
' shows the result in the grid through actDatos. The row filter is carried over from the previous
' result. shootWGA turns a chosen result row into a data point and sends a BIM export of it. Text
' comparisons with = are case-insensitive here.
Option Compare Text

Imports belvovia.controles
Imports BELVOVIA.Calculators.BraleTec
Imports BELVOVIA.Calculators.BraleTec.DTOs

Partial Public Class frmWGA
    Inherits belvovia.controles.frmBaseA



    Private Sub Calcula()
        Try
            dtModels.Clear()
            ' Refresh repaints the form, so this message shows while the calculation runs.
            msjTotal.Text = SacaError("5205", textosTB)
            Refresh()
            fichaRevisada()

            iModel = New GalvaVia.REJILLAS.WGA
            iModel.Idioma = _idioma

            ' The type key is three selections joined by hyphens, for example "A-B-C".
            iModel.TIPO = cmbTipo.SelectedValue & "-" & cmbEjecucion.SelectedValue & "-" & cmbToberas.SelectedValue

            iModel.L = cmbL.SelectedValue
            iModel.H = cmbH.SelectedValue
            ' A list with no selection has SelectedIndex -1, which is sent as 0.
            iModel.Lx = IIf(lstL.SelectedIndex < 0, 0, lstL.SelectedIndex)
            iModel.Hx = IIf(lstH.SelectedIndex < 0, 0, lstH.SelectedIndex)
            iModel.Techo = cmbTecho.SelectedValue
            iModel.Temperatura = cmbTemperatura.SelectedValue
            iModel.Vena = cmbVena.SelectedValue
            ' Under Option Compare Text this check also matches "ss". Without it, the damper value
            ' is forced to 0.
            If cmbSSK.SelectedValue = "SS" Then
                iModel.SS = "SI"
                iModel.Compuerta = cmbCompuerta.SelectedValue
            Else
                iModel.SS = "NO"
                iModel.Compuerta = 0
            End If
            ' Equals is not affected by Option Compare Text, so only an uppercase "C" reads txtVk.
            ' Any other value gives 0.
            iModel.Vk = If(cmbVena.SelectedValue.Equals("C"), txtVk.Text, 0)
            iModel.VZU = txtVZU.Text
            iModel.LWA = txtLWA.Text
            iModel.APT = txtAPT.Text
            iModel.X = txtX.Text
            iModel.Y = txtY.Text
            iModel.Vmax = txtVMAX.Text
            iModel.Atoh = txtATH.Text
            iModel.Yh = txtYH.Text
            iModel.Atok = txtATK.Text
            iModel.Xkr = txtXKR.Text
            iModel.I = txtI.Text
            iModel.Tv = txtTV.Text

            ' A pending code is used for one calculation only, then cleared on the next line.
            ' Otherwise codeOn supplies one.
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            miNwCode = ""
            iModel.misModelos()

            ' The filter is saved before dtModels is replaced, because the new table brings its
            ' own DefaultView. If rFiltro reports failure, the filter is cleared.
            Dim miFiltro As String = dtModels.DefaultView.RowFilter
            dtModels = iModel.getModelos() ' *** obtengo los modelos ***
            If Not rFiltro(miFiltro, dtModels) Then
                msjFiltro.Text = ""
                FILTRO("", "")
            End If
            ' The total counts the filtered view. The empty check below counts all rows.
            msjTotal.Text = $"{SacaError("5203", textosTB)}:{dtModels.DefaultView.Count}"
            If dtModels.Rows.Count <= 0 Then
                ' An empty result raises a general exception. It is caught below and reported with
                ' annex "AL".
                Throw New Exception(SacaError("5204", textosTB))
            End If
            ' *** actualizo datos ***
            actDatos(dgModels, dtModels)
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "AL"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub shootWGA(ByVal l As DataRow)
        Try


            ' Stops without exporting when codeRefresh returns False.
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            Dim dp As New DataPointsDTOs.WGADataPointDTO With {
                .Type = l("CODIGO"),
                .Model = l("xEjecucion"),
                .NozzlePosition = l("xConfiguracion"),
                .L = l("L"),
                .H = l("H"),
                .Vk = l("VK"),
                .AirThrow = If(l("AIRE") = "Z", "intake", "outtake"),
                .Damper = l("xCompuerta"),
                .OpenDamper = l("COMPUERTA"),
                .CeilingInfluence = l("TECHO"),
                .Temperature = l("TEMPERATURA"),
                .AirJet = l("MONTAJE"),
                .AirFlow = l("VZU"),
                .PressureLoss = l("APT"),
                .SoundLevel = l("LWA"),
                .Accesory = l("AK_CODIGO")
                         }

            Dim calc As New Services.BIMServices.Rejillas.WGABimService With {
                .withBIMTrimble = WithBIMTrimble,
                .idioma = idioma,
                .dPoint = dp
            }


            ' Or evaluates both flags. Missing either the geometry or the limits stops the export.
            If Not calc.HasGEOLines Or Not calc.HasLimits Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If

            Try
                ' The export string is saved as a test file under rutaTemp before it is sent.
                Dim st As String = calc.CreateExport(calc.dPoint.Type)
                ServicioGlobal.saveBIMtest(calc.dPoint.Type, st, rutaTemp)
                ServicioGlobal.OutBIM(st, WithBIMLinear)
            Catch ex As Exception

                ' String.Contains is case-sensitive, so only messages containing "BIM" in
                ' uppercase get the data warning.
                If ex.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If
            End Try
        Catch exErr As datos.Excepcion.clsError
            msgError(exErr)
        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Protected Sub actDatos(ByVal dgw As miDGW, ByVal tabla As DataTable)
        Try
            ' Sorting is skipped for a null or empty table. The grid is still styled and bound.
            If Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then tabla.DefaultView.Sort = String.Join(",", misFiltros)
            Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            objError.Excepcion = ex
            ' Errors are wrapped in objError and rethrown, so the caller reports them.
            Throw objError
        End Try
    End Sub


End Class
