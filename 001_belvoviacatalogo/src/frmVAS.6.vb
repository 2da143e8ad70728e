' Builds a list of regulator models from the form's inputs, shows it in a grid, and lets the user
' load a chosen row or export it as BIM data. Calcula copies the combo and text box values into a
' new clsVAS model, takes the table that model returns, puts back the earlier row filter and binds
' the table through actDatos. actDatos calls Estilo, which rebuilds the grid columns for the
' current inputs. The grid handlers map a grid row to a dtReguladores row through its DefaultView.
' Option Compare Text makes string comparisons here, such as the "flow" check, ignore case.
Option Compare Text

Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports belvovia.controles
Imports belvovia.controles.comun
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Reguladores
Imports System.Diagnostics.CodeAnalysis
Imports BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices
Imports BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs

Partial Public Class frmVAS
    Inherits belvovia.controles.frmBaseA

    Private Sub Calcula()
        Try
            dtReguladores.Clear()
            ' The status text is set and Refresh repaints the form, so the message shows before
            ' the calculation blocks the UI thread.
            msjTotal.Text = SacaError("5205", textosTB)

            Refresh()
            fichaRevisada()

            ' A new model is made on every run, so no values carry over from an earlier
            ' calculation.
            iModel = New ZenvaLio.Reguladores.clsVAS

            With iModel
                .Idioma = idioma
                .Modelo = cmbTipo.SelectedValue & "-" & cmbModelo.SelectedValue
                .Motor = CType(cmbMotor.SelectedItem, cmbItems).ID
                .MotorTexto = CType(cmbMotor.SelectedItem, cmbItems).Text
                .Aire = cmbFlujo.SelectedValue
                .FDS = cmbDS.SelectedValue
                .Ejecucion = cmbEjecucion.SelectedValue
                .Union = cmbPiezaUnion.SelectedValue
                .Junta = cmbConexion.SelectedValue
                .Material = cmbMaterial.SelectedValue
                .Bateria = cmbCalentador.SelectedValue
                .Modo = cmbModo.SelectedValue
                .Compuerta = cmbCompuerta.SelectedValue
                .VZUbis = txtVzuBis.Text
                .VZU = txtVzu.Text
                .VSbis = txtVsBis.Text
                .VS = txtVs.Text
                .AP = txtApt.Text
                .NW = cmbNW.SelectedValue
                ' SelectedIndex is -1 when no list item is selected, and that case is sent as 0.
                .NWX = IIf(lstNW.SelectedIndex < 0, 0, lstNW.SelectedIndex)
                ' A sound limit of 0 or less means no limit was given, so the field's limiteMaximo
                ' is used. For example, with 0 typed, the limit becomes that maximum.
                .LwaST = IIf(txtLwaST.Text > 0, txtLwaST.Text, txtLwaST.limiteMaximo)
                .LwaAB = IIf(txtLwaAB.Text > 0, txtLwaAB.Text, txtLwaAB.limiteMaximo)
                .limitesVS = {txtVs.limiteMinimo, txtVs.limiteMaximo}
                ' The heating fields are assigned only while the heating panel is shown; otherwise
                ' the model keeps its own values.
                If pnBateria.Visible Then
                    .Traum = txtTR.Text
                    .Tew = txtTEW.Text
                    ' Only one water input is supplied. "flow" sends Vw with Tsw set to 0; any
                    ' other mode sends Tsw with Vw set to 0.
                    If cmbCalculoAgua.SelectedValue = "flow" Then
                        .Vw = CDbl(txtVW.Text)
                        .Tsw = 0.0
                    Else
                        .Vw = 0
                        .Tsw = txtTSW.Text
                    End If
                    .Altitud = txtAltitud.Text
                End If
                ' Every property is assigned before Iniciame and then llenaModelos run.
                .Iniciame()
                .llenaModelos()
            End With

            ' Clear at the start removed the rows but not the view's RowFilter, so the user's last
            ' filter is saved here before the table is replaced.
            Dim mFlitro As String = dtReguladores.DefaultView.RowFilter

            dtReguladores = iModel.getModelos
            ' When rFiltro reports failure, the filter message is blanked and FILTRO is called
            ' with empty values.
            If Not rFiltro(mFlitro, dtReguladores) Then
                msjFiltro.Text = ""
                FILTRO("", "")
            End If

            ' The count shown is the filtered view's count, while the check below tests the
            ' unfiltered rows. So 10 rows all hidden by the filter show 0 but do not raise the
            ' error.
            msjTotal.Text = SacaError("5203", textosTB) & ":" & dtReguladores.DefaultView.Count

            If dtReguladores.Rows.Count <= 0 Then
                ' This plain Exception is caught by the general handler below and reported with
                ' the "VAS" tag.
                Throw New Exception(SacaError("5204", textosTB))
            End If

            actDatos(dgSeleccion, dtReguladores)

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "VAS" : objError.Excepcion = ex : msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Maps a result row onto a BIM data point and exports it, stopping early when ReglerEnd
    ''' rejects the row.
    ''' </summary>
    Private Sub shootVRAR(ByVal l As DataRow)
        Try
            If Not ReglerEnd(l) Then Exit Sub
            ' AirThrow is fixed to "intake", and Variabel is true only when VZU_bis is above 0,
            ' which is the variable-flow case.
            Dim dataPoint As VASDataPointDTO = New VASDataPointDTO() With {
                .Type = l("CODIGO"),
                .AirThrow = "intake",
                .AirFlow = l("VZU"),
                .PressureLoss = l("AP"),
                .SoundLevel = l("LWAst"),
                .Model = l("MODELO"),
                .NW = l("NW"),
                .Material = l("MATERIAL"),
                .Variabel = CInt(l("VZU_bis")) > 0,
                .MountingDirection = l("EJECUCION"),
                .Motor = l("MOTOR"),
                .MotorText = l("MOTORTEXTO"),
                .Mode = l("MODO"),
                .Ductconnection = l("JUNTA"),
                .DS = l("FDS"),
                .TransitionPiece = l("UNION"),
                .HeatingRegister = l("BATERIA"),
                .DamperPosition = l("COMPUERTA")
            }

            Dim bimService = New VASBimService With {.withBIMTrimble = withBIMTrimble, .idioma = idioma, .dPoint = dataPoint}
            ' Or evaluates both checks. The export stops if either the geometry lines or the
            ' limits are missing.
            If Not bimService.HasGEOLines() _
                Or bimService.HasLimits() = False Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If
            ' Export errors are handled here with their own messages. A message that contains
            ' "BIM" is treated as a data problem, and anything else as a communication problem.
            Try
                Dim siteString = bimService.CreateExport(bimService.dPoint.Type)
                ' The export string is saved under rutaTemp before it is sent on.
                ServicioGlobal.saveBIMtest(bimService.dPoint.Type, siteString, rutaTemp)
                ServicioGlobal.OutBIM(siteString, withBIMLinear)
            Catch exNETPIPE As Exception
                If exNETPIPE.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If
            End Try
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador" : objError.Excepcion = ex : msgError(objError)
        End Try
    End Sub


    Protected Sub actDatos(ByVal dgw As belvovia.controles.miDGW, ByVal tabla As DataTable)
        Try

            ' The record tool strip is shown only when a table exists.
            tsFicha.Visible = Not IsNothing(tabla)

            Estilo(dgw)
            If Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then
                ' Sorting by the misFiltros columns is applied only when there are rows to sort.
                tabla.DefaultView.Sort = String.Join(",", misFiltros)
            End If

            dgw.DataSource = tabla

            dgw.Invalidate()

        Catch exG As Exception
            MsgBox(exG)
        End Try
    End Sub

    ''' <summary>
    ''' Clears and rebuilds every column on each call, in display order: model, NW, area, flow,
    ''' velocity, pressure, sound, then heating.
    ''' </summary>
    Public Sub Estilo(ByRef df As belvovia.controles.miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)

        Dim colModelo As New miCol(df, "MODELO", "", 35, True, alin.izquierda, "", True, True, Nothing, "", False)
        Dim colNw As New miCol(df, "NW", "NW", 35, True, alin.izquierda, "", True, True, Nothing, "", False)
        Dim colArea As New miCol(df, "AREA", "S", 35, False, alin.centro, "[m²]", True, False, Nothing, "", False)

        ' When both bis inputs are 0 a single column is shown. Otherwise a min/max pair is shown,
        ' with the "_BIS" field as min and the plain field as max. For example, txtVzuBis = 200
        ' shows VZU_BIS as "VZU -" and VZU as "VZU +". Each text is converted to a number, so
        ' non-numeric text throws.
        If txtVsBis.Text = 0.0 And CInt(txtVzuBis.Text) = 0 Then
            Dim colVzu As New miCol(df, "VZU", "VZU", 25, False, alin.centro, "[m³/h]", True, False, Nothing, "", False)
        Else
            Dim colVzuMin As New miCol(df, "VZU_BIS", "VZU -", 25, False, alin.centro, "Vzu min [m³/h]", True, False, Nothing, "", False)
            Dim colVzuMax As New miCol(df, "VZU", "VZU +", 25, False, alin.centro, "Vzu max [m³/h]", True, False, Nothing, "", False)
        End If


        If txtVsBis.Text = 0.0 And CInt(txtVzuBis.Text) = 0 Then
            Dim colVs As New miCol(df, "VK", "Vs", 20, False, alin.centro, "[m/s]", True, False, Nothing, "", False)
        Else
            Dim colVsMin As New miCol(df, "VK_BIS", "Vs -", 20, False, alin.centro, "Vs min [m/s]", True, False, Nothing, "", False)
            Dim colVsMax As New miCol(df, "VK", "Vs +", 20, False, alin.centro, "Vs max [m/s]", True, False, Nothing, "", False)
        End If

        Dim colAp As New miCol(df, "AP", "Δpt", 30, False, alin.centro, "[Pa]", True, False, Nothing, "", False)


        If txtVsBis.Text = 0.0 And CInt(txtVzuBis.Text) = 0 Then
            Dim colLwaSt As New miCol(df, "LWAst", "Lwa[st]", 35, False, alin.centro, "[dB(A)]", True, False, Nothing, "", False)
            Dim colLwaAb As New miCol(df, "LWAab", "Lwa[ab]", 35, False, alin.centro, "[dB(A)]", True, False, Nothing, "", False)
        Else
            Dim colLwaStMin As New miCol(df, "LWAst_bis", "Lwa[st] -", 35, False, alin.centro, "[dB(A)]", True, False, Nothing, "", False)
            Dim colLwaStMax As New miCol(df, "LWAst", "Lwa[st] +", 35, False, alin.centro, "[dB(A)]", True, False, Nothing, "", False)
            Dim colLwaAbMin As New miCol(df, "LWAab_bis", "Lwa[ab] -", 35, False, alin.centro, "[dB(A)]", True, False, Nothing, "", False)
            Dim colLwaAbMax As New miCol(df, "LWAab", "Lwa[ab] +", 35, False, alin.centro, "[dB(A)]", True, False, Nothing, "", False)
        End If

        ' The heating columns match the heating fields, which Calcula sends only while this panel
        ' is visible.
        If pnBateria.Visible Then
            Dim colTew As New miCol(df, "Tew", "T1", 25, False, alin.centro, "[ºC]", True, False, Nothing, "", False)
            Dim colTsw As New miCol(df, "Tsw", "T2", 25, False, alin.centro, "[ºC]", True, False, Nothing, "", False)
            Dim colAtw As New miCol(df, "Atw", "Δtw", 25, False, alin.centro, "[ºC]", True, False, Nothing, "", False)
            Dim colTraum As New miCol(df, "Traum", "Tr", 25, False, alin.centro, "[ºC]", True, False, Nothing, "", False)
            Dim colQk As New miCol(df, "Qk", "Qt", 25, False, alin.centro, "[W]", True, False, Nothing, "", False)
            Dim colVw As New miCol(df, "Vw", "Vw", 25, False, alin.centro, "[l/h]", True, False, Nothing, "", False)
            Dim colApw As New miCol(df, "Apw", "Δpw", 25, False, alin.centro, "[kPa]", True, False, Nothing, "", False)
        End If

        ' The columns are fitted to the grid panel's width minus 15.
        df.reCol(pnGrid.Width - 15)

    End Sub

    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgSeleccion.CurrentCellChanged
        Try

            If dtReguladores.Rows.Count <= 0 Then Exit Sub

            ' The grid shows the sorted and filtered DefaultView, so the grid row index is looked
            ' up in the view rather than in Rows.
            Dim selRow As DataRow = dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row
            Call CARGAFICHA(selRow)

        Catch exG As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Header cells have index -1 and are ignored.
    ''' </summary>
    Private Sub DataGridView1ellMouseDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgSeleccion.CellMouseDoubleClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim avisoNW As New frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)
            avisoNW.ShowDialog()
            If avisoNW.DialogResult = Windows.Forms.DialogResult.Yes Then
                ' The row is taken from the grid's current row through the view, not from
                ' e.RowIndex.
                almacenVAS.cargaUno(dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row)
            End If
            ' The dialog is disposed only after its DialogResult has been read.
            avisoNW.Dispose()
        End If
    End Sub


End Class
