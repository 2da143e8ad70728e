' Builds lists of KGRR grille models and shows them in a grid, and exports one chosen model as BIM
' data. Each calculation creates a GalvaVia.REJILLAS.KGRR object, fills it from the form's
' controls and loop values, calls misModelos, and takes the rows from getModelos into dtModels,
' which actDatos then binds to dgModels. The fields miH, miL, miNwCode, _AK and _AKTexto are used
' once by the next model built and then reset, so only that first model sees their values. Option
' Compare Text makes every string "=" here case-insensitive, including the "A", "Z", "L044" and
' "L084" tests.
Option Compare Text

Imports GalvaVia.REJILLAS
Imports SLImgLW
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Rejillas
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs


Partial Public Class frmKGRR
    Inherits controles.frmBaseA




    ''' <summary>
    ''' Sweeps a fixed grid of sizes: 4 H values, 6 L values, 2 air directions, and damper openings
    ''' (4 for "Z", 3 for "A"), giving 4 × 6 × 7 = 168 combinations. For each one it looks for the
    ''' lowest and the highest sound level within txtLWA's limits that give models, and merges both
    ''' result sets into dtModels.
    ''' </summary>
    Public Sub CalculaLimites()



        ' The grid is cleared and the waiting message is repainted before the long loop starts, so
        ' the user sees the new state while it runs.
        dtModels.Clear()
        Me.msjTotal.Text = SacaError("5205", textosTB)
        Refresh()
        fichaRevisada()

        Try

            Dim Potencia() As Integer = {65, 115, 215, 315}
            Dim Corriente() As Integer = {500, 750, 1000, 1500, 1750, 2000}
            Dim Compuerta As String()



            For Each H As Integer In Potencia
                For Each L As Integer In Corriente
                    For Each Sentido As String In {"Z", "A"}
                        If Sentido = "A" Then
                            ' Compuerta is declared as a String array but holds numbers. The For
                            ' Each below reads each one back as an Integer.
                            Compuerta = {0, 50, 100}
                        Else
                            Compuerta = {0, 25, 50, 100}
                        End If

                        ' An opening of 0 means the model is built without a damper. Any other
                        ' value is passed on as the damper opening.
                        For Each iComp As Integer In Compuerta

                            'For criciente
                            For iLW As Integer = txtLWA.limiteMinimo To txtLWA.limiteMaximo

                                ' A new KGRR object is built for each attempt, so nothing from an
                                ' earlier LWA value carries over into this one.
                                iModel = New GalvaVia.REJILLAS.KGRR
                                iModel.Idioma = _idioma
                                iModel.TIPO = String.Format("{0}-{1}", cmbTipo.SelectedValue, cmbLamas.SelectedValue)
                                iModel.H = H
                                ' miH and miL are cleared even though H and L come from the loops
                                ' here, so a later Calcula call cannot pick up stale values.
                                miH = 0

                                iModel.L = L
                                miL = 0
                                iModel.Aire = Sentido
                                iModel.Techo = cmbTecho.SelectedValue
                                iModel.Temperatura = cmbTemperatura.SelectedValue

                                If iComp = 0 Then
                                    iModel.SS = "NO"
                                    iModel.Compuerta = 0
                                    iModel.Vk = 0
                                Else
                                    iModel.SS = "SI"
                                    iModel.Compuerta = iComp
                                    ' Vk is 3 only for an intake ("Z") with a damper. Exhaust
                                    ' ("A") always gets 0.
                                    iModel.Vk = If(Sentido = "A", 0, 3)
                                End If

                                ' "L044" maps to "44" and "L084" maps to "84". Any other vein
                                ' selection gives an empty Lama.
                                iModel.Lama = If(cmbVena.SelectedValue = "L044", "44", If(cmbVena.SelectedValue = "L084", "84", ""))

                                iModel.VZU = 0

                                iModel.LWA = iLW
                                iModel.APT = 0
                                iModel.X = txtX.Text
                                iModel.Y = txtY.Text
                                iModel.Vmax = txtVMAX.Text
                                iModel.Atoh = txtATH.Text
                                iModel.Atok = txtATK.Text
                                iModel.Xkr = txtXKR.Text
                                iModel.Yh = txtYH.Text
                                iModel.I = txtI.Text
                                iModel.Tv = txtTV.Text

                                ' miNwCode, _AK and _AKTexto are cleared right after use. So only
                                ' the first model of the whole sweep gets them, and every later
                                ' one gets codigoOn() and empty strings.
                                iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
                                miNwCode = ""

                                iModel.AK = _AK
                                _AK = ""
                                iModel.AKTexto = _AKTexto
                                _AKTexto = ""
                                iModel.misModelos()

                                ' Exit For leaves only the LWA loop. For example, with limits
                                ' 20..60 where only 35..45 give rows, the upward scan stops at 35
                                ' and merges those rows.
                                If iModel.getModelos.Rows.Count > 0 Then
                                    dtModels.Merge(iModel.getModelos)
                                    Exit For
                                End If
                            Next
                            'End For criciente

                            'For decreciente
                            For iLW As Integer = txtLWA.limiteMaximo To txtLWA.limiteMinimo Step -1
                                ' This mirror scan walks down from the maximum. In the 35..45
                                ' example it stops at 45, so each combination adds at most two
                                ' result sets.
                                iModel = New GalvaVia.REJILLAS.KGRR
                                iModel.Idioma = _idioma
                                iModel.TIPO = String.Format("{0}-{1}", cmbTipo.SelectedValue, cmbLamas.SelectedValue)
                                iModel.H = H
                                miH = 0

                                iModel.L = L
                                miL = 0
                                iModel.Aire = Sentido
                                iModel.Techo = cmbTecho.SelectedValue
                                iModel.Temperatura = cmbTemperatura.SelectedValue

                                If iComp = 0 Then
                                    iModel.SS = "NO"
                                    iModel.Compuerta = 0
                                    iModel.Vk = 0
                                Else
                                    iModel.SS = "SI"
                                    iModel.Compuerta = iComp
                                    iModel.Vk = If(Sentido = "A", 0, 3)
                                End If

                                iModel.Lama = If(cmbVena.SelectedValue = "L044", "44", If(cmbVena.SelectedValue = "L084", "84", ""))

                                iModel.VZU = 0

                                iModel.LWA = iLW
                                iModel.APT = 0
                                iModel.X = txtX.Text
                                iModel.Y = txtY.Text
                                iModel.Vmax = txtVMAX.Text
                                iModel.Atoh = txtATH.Text
                                iModel.Atok = txtATK.Text
                                iModel.Xkr = txtXKR.Text
                                iModel.Yh = txtYH.Text
                                iModel.I = txtI.Text
                                iModel.Tv = txtTV.Text

                                iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
                                miNwCode = ""
                                iModel.AK = _AK
                                _AK = ""
                                iModel.AKTexto = _AKTexto
                                _AKTexto = ""
                                iModel.misModelos()

                                If iModel.getModelos.Rows.Count > 0 Then
                                    dtModels.Merge(iModel.getModelos)
                                    Exit For
                                End If
                            Next
                            'End For decreciente
                        Next
                    Next
                Next
            Next

            ' The count is taken from DefaultView, so any RowFilter already on dtModels is
            ' reflected in the number shown.
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", textosTB), dtModels.DefaultView.Count)

            ' An empty result is raised as a plain Exception, so it is reported through the
            ' generic handler below with the "KG" tag.
            If dtModels.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", textosTB))

            actDatos(Me.dgModels, dtModels)


        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)

        Catch ex As Exception
            objError.MsgAnexo = "KG"
            objError.Excepcion = ex
            msgError(objError)

        End Try


    End Sub

    ''' <summary>
    ''' Builds a single model from the user's current selections, replaces dtModels with its
    ''' results, and tries to keep the active row filter.
    ''' </summary>
    Private Sub Calcula()

        Try

            dtModels.Clear()
            Me.msjTotal.Text = SacaError("5205", textosTB)
            Refresh()
            fichaRevisada()

            iModel = New GalvaVia.REJILLAS.KGRR
            iModel.Idioma = _idioma
            iModel.TIPO = String.Format("{0}-{1}", cmbTipo.SelectedValue, cmbLamas.SelectedValue)
            ' miH and miL are read once and reset to 0. Whatever set them before this call decides
            ' the size used for this calculation.
            iModel.H = CInt(miH)
            miH = 0

            iModel.L = CInt(miL)
            miL = 0
            iModel.Aire = cmbAire.SelectedValue
            iModel.Techo = cmbTecho.SelectedValue
            iModel.Temperatura = cmbTemperatura.SelectedValue
            iModel.Vk = txtVk.Text
            iModel.Compuerta = cmbCompuerta.SelectedValue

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

            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            miNwCode = ""

            iModel.AK = _AK
            _AK = ""
            iModel.AKTexto = _AKTexto
            _AKTexto = ""

            iModel.misModelos()

            ' The filter is saved before dtModels is replaced, because the new table's view starts
            ' without the old RowFilter.
            Dim iFiltro As String = dtModels.DefaultView.RowFilter

            dtModels = iModel.getModelos

            ' If rFiltro cannot apply the saved filter to the new table, the filter message is
            ' cleared and FILTRO is called with empty arguments.
            If Not rFiltro(iFiltro, dtModels) Then
                msjFiltro.Text = ""
                FILTRO("", "")
            End If

            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", textosTB), dtModels.DefaultView.Count)

            If dtModels.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", textosTB))

            actDatos(Me.dgModels, dtModels)

        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)

        Catch ex As Exception
            objError.MsgAnexo = "KG"
            objError.Excepcion = ex
            msgError(objError)

        End Try

    End Sub

    ''' <summary>
    ''' Turns a grid row into a KGRRDataPointDTO, checks that the BIM service has geometry lines and
    ''' limits, then creates the export, saves a copy and sends it out.
    ''' </summary>
    Private Sub shootKGRR(l As DataRow)
        Try
            ' If codeRefresh returns False, the method exits without any message.
            If Not codeRefresh(l, _nwCode) Then Exit Sub
            ' Column values are passed in as they are. The only change is that AIRE "Z" becomes
            ' "intake" and every other value becomes "outtake".
            Dim dPoint As New KGRRDataPointDTO With {
                    .Type = l("CODIGO"),
                    .Model = l("TIPO"),
                    .L = l("L"),
                    .H = l("H"),
                    .NW = l("NW"),
                    .Vk = l("VK"),
                    .AirThrow = If(l("AIRE") = "Z", "intake", "outtake"),
                    .OpenDamper = l("COMPUERTA"),
                    .Blades = l("xLamas"),
                    .CeilingInfluence = l("TECHO"),
                    .Temperature = l("TEMPERATURA"),
                    .AirFlow = l("VZU"),
                    .PressureLoss = l("APT"),
                    .SoundLevel = l("LWA")
                }

            Dim calcService As New KGRRBimService With {
                    .withBIMTrimble = controles.superFrm.withBIMTrimble,
                    .idioma = controles.superFrm.idioma,
                    .dPoint = dPoint
                }

            ' Or evaluates both checks, and a missing result from either one stops the export with
            ' a message.
            If Not calcService.HasGEOLines() Or Not calcService.HasLimits() Then
                MsgBox("Not available BIM data for this product", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            Try
                ' The inner Try keeps export failures out of msgError. Messages containing "BIM"
                ' (an ordinal, case-sensitive Contains) are shown as data problems, and all others
                ' as communication problems.
                Dim CodeBIM = calcService.CreateExport(calcService.dPoint.Type)
                ' The export is saved under rutaTemp before OutBIM is called, so a copy exists
                ' even if sending it fails.
                ServicioGlobal.saveBIMtest(calcService.dPoint.Type, CodeBIM, rutaTemp)
                ServicioGlobal.OutBIM(CodeBIM, controles.superFrm.withBIMLinear)
            Catch exc As Exception
                If exc.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product", MsgBoxStyle.OkOnly)
                Else
                    MsgBox("Net PIPE Communication problems", MsgBoxStyle.OkOnly)
                End If
            End Try

        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


    ''' <summary>
    ''' Sorts the table by the columns in misFiltros, joined with commas, but only when the table
    ''' has rows. It then styles the grid and binds the table.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As controles.miDGW, ByVal tabla As DataTable)

        Try


            If Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then
                tabla.DefaultView.Sort = String.Join(",", misFiltros)
            End If

            Estilo(dgw)

            dgw.DataSource = tabla
            dgw.Invalidate()

        Catch ex As Exception
            ' Errors here are shown only as a raw message box, not through msgError like the other
            ' methods.
            MsgBox(ex.Message)
        End Try

    End Sub

End Class
