' Computes DBBRR model rows from the form's inputs, shows them in a styled grid, and lets the user
' save the selected row as a project line or export it as BIM data. Calcula builds a DBBRR object
' from combo and text box values and fills dtModels from it. It then puts back the earlier row
' filter and binds the table through actDatos, which sorts it and calls Estilo to rebuild the
' columns. GrabarLinea needs an active project and a lock on linProyecto, and a Finally block
' releases that lock. Option Compare Text makes string comparisons with = ignore case, so a combo
' value of "ss" also matches "SS".
Option Compare Text

Imports System.Drawing.Drawing2D
Imports BELVOVIA.Calculators.Enums
Imports GalvaVia.REJILLAS
Imports BELVOVIA.Calculators.BraleTec
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices
Imports SLPlenum
Imports QuaviLia
Imports ZenlaTo
Imports ZenvaLio
Imports System.Xml.Serialization
Imports ZenlaToC
Imports BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
Imports PeldaLix
Imports BELVOVIA.Calculators.SLImgLW
Imports System.Drawing.Imaging
Imports GalvaVia.GLOBALES
Imports PelnoNia

Partial Public Class frmDBBRR
    Inherits controles.frmBaseA

    ''' <summary>
    ''' Saves the given model row as a project line: it makes sure a project is active, refreshes
    ''' the code of the current grid row, locks the line, opens the line editor and writes the
    ''' result through modLineas.
    ''' </summary>
    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try
            ' A stored project id that is no longer valid is reset to 0, so the user is asked to
            ' pick a project instead of writing to a stale one.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim miAviso = New controles.frmAvisoNw(SacaError("202", controles.superFrm.textosTB), "", 0, 1, Nothing)
                miAviso.ShowDialog()
                miAviso.Dispose()

                ' Opens the project dialog; if the user still picks no project, nothing is saved.
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If

            ' The grid index goes through DefaultView because the view may be sorted or filtered,
            ' so the same index in dtModels.Rows could be a different row.
            Dim miFila = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            If Not codeRefresh(miFila, _nwCode) Then Exit Sub

            ' The lock is taken before the editor opens; if it fails, message 930 is shown and the
            ' line is not touched.
            If Not modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                msgError(SacaError("930", controles.superFrm.textosTB))
                Exit Sub
            End If

            ' Everything after a successful lock sits in this Try so the Finally block releases
            ' the lock even if the dialog or the save throws.
            Try
            Dim lCatalogo As String = Lin("CODIGO")
            Dim lTexto As String = Lin("TEXTO")
            ' A price is passed only when an existing line is being edited; a new line starts with
            ' 0.
            Dim miPrecio As Double = IIf(linProyecto <> 0, CDbl(precio), 0)
            Using miLinea = New frmProyectoLinea(Pos1, Pos2, lCatalogo, lTexto, Observa, Unidades, miPrecio, False, "DBBRR", Lin)
            miLinea.ShowDialog()
            If miLinea.estado Then
                If linProyecto <> 0 Then
                    ' When editing an existing line, the user is asked (text 5211) whether to save
                    ' it as a new one; Yes unlocks the old line and sets linProyecto to 0, so
                    ' FichaLin is called with 0 instead of the old id.
                    Using miAviso = New controles.frmAvisoNw(SacaError("5211", controles.superFrm.textosTB) + "?", "", 3, 1, Nothing)
                        miAviso.ShowDialog()
                        If miAviso.DialogResult = DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                    End Using
                End If

                ' The model row is stored as XML through filaXML, next to the commercial XML
                ' collected by the editor.
                modLineas.FichaLin(linProyecto, frmContainer.ProActID, miLinea.txtPos1.Text, miLinea.txtPos2.Text,
                                   miLinea.txtArticulo.Text, miLinea.txtDescripcion.Text,
                                   miLinea.txtUnidades.Text, miLinea.txtPrecio.Text, "DBBRR", miLinea.txtObservaciones.Text,
                                   "", filaXML(Lin), "", miLinea.comercialXML)

                modLineas.setLinea(linProyecto)
                cosas.revisaLP(Me, llamado)

            End If
            End Using
            Finally
            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
            End Try

        Catch ex As datos.Excepcion.clsError
            ' Errors that are already clsError are passed on unchanged; any other exception is
            ' wrapped in objError.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Opens a new frmComfort window; any failure is ignored.
    ''' </summary>
    Private Sub reLanza()
        Try
            Dim Ventana As Control
            Ventana = New frmComfort
            Ventana.Show()
            Ventana.Focus()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Recalculates the model list from the current inputs and rebinds the grid, keeping the user's
    ''' row filter when it can still be applied.
    ''' </summary>
    Private Sub Calcula()
        Try
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", controles.superFrm.textosTB)
            Me.Refresh()

            fichaRevisada() 'Condicion para mostrar o no, la ficha revisada

            iModel = New DBBRR
            iModel.Idioma = _idioma
            iModel.TIPO = "DBBRR"
            iModel.NW = cmbNW.SelectedValue
            ' miL and miS are used once and then cleared, so a preset length or slot value affects
            ' only this calculation.
            iModel.L = miL : miL = 0
            iModel.S = miS : miS = Nothing  'Agg-2019-06-13
            iModel.Aire = cmbAire.SelectedValue
            iModel.Lamas = cmbModImpulsion.SelectedValue
            ' A damper is sent only when SS is chosen; otherwise Compuerta is Nothing and SS is
            ' "NO".
            If cmbSSK.SelectedValue = "SS" Then
                iModel.SS = "SI"
                iModel.Compuerta = cmbCompuerta.SelectedValue
            Else
                iModel.SS = "NO"
                iModel.Compuerta = Nothing
            End If

            iModel.Vk = txtVk.Text
            iModel.VZU = txtVZU.Text
            iModel.LWA = txtLWA.Text
            iModel.APT = txtAPT.Text
            iModel.X = txtX.Text
            iModel.Vmax = txtVMAX.Text
            iModel.Atoh = txtATH.Text
            iModel.Yh = txtYH.Text
            iModel.I = txtI.Text
            iModel.Tv = txtTV.Text
            ' A pending code in miNwCode takes priority over codigoOn() and is cleared after use.
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            miNwCode = ""

            iModel.misModelos()
            ' The filter is read before dtModels is replaced, because the new table has its own
            ' DefaultView with no filter.
            Dim miFiltro As String = dtModels.DefaultView.RowFilter
            dtModels = iModel.getModelos

            ' If the old filter cannot be applied to the new rows, the filter and its message are
            ' cleared.
            If Not rFiltro(miFiltro, dtModels) Then
                msjFiltro.Text = ""
                FILTRO("", "")
            End If

            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", controles.superFrm.textosTB), dtModels.DefaultView.Count)
            ' An empty result throws message 5204; the catch below shows it and the grid is not
            ' rebound, while msjTotal already shows a count of 0.
            If dtModels.Rows.Count <= 0 Then
                Throw New Exception(SacaError("5204", controles.superFrm.textosTB))
            End If

            actDatos(dgModels, dtModels)
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "AL"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the data sheet for the row under the cursor; errors are ignored, for example when
    ''' CurrentRow is Nothing during rebinding.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged
        Try
            If dtModels.Rows.Count <= 0 Then Exit Sub
            Dim f = dtModels.DefaultView(Me.dgModels.CurrentRow.Index).Row
            cargaFicha(f)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Maps a model row onto a DBBRRDataPointDTO and exports its BIM document when geometry and
    ''' limits exist for it.
    ''' </summary>
    Private Sub shootDBBRR(l As DataRow)
        Try

            Dim miFila = l
            If Not codeRefresh(miFila, _nwCode) Then Exit Sub

            Dim dPoint As New DBBRRDataPointDTO

            dPoint.Type = miFila("CODIGO")
            dPoint.Model = miFila("xTipo")
            dPoint.NW = miFila("NW")
            dPoint.L = miFila("L")
            dPoint.Slots = miFila("RANURAS")
            dPoint.Vk = miFila("VK")
            ' AIRE "Z" becomes "intake" and any other value becomes "outtake".
            dPoint.AirThrow = If(miFila("AIRE") = "Z", "intake", "outtake")
            dPoint.Damper = miFila("xCompuerta")
            dPoint.OpenDamper = miFila("COMPUERTA")
            dPoint.Blades = miFila("xModImpulsion")
            dPoint.AirFlow = miFila("VZU")
            dPoint.PressureLoss = miFila("APT")
            dPoint.SoundLevel = miFila("LWA")

            Dim BImAL = New Services.BIMServices.Rejillas.DBBRRBimService
            BImAL.withBIMTrimble = withBIMTrimble
            BImAL.idioma = idioma
            BImAL.dPoint = dPoint

            With BImAL
                ' Or evaluates both checks; the export goes ahead only when both HasGEOLines and
                ' HasLimits are true.
                If (Not .HasGEOLines() Or Not .HasLimits()) Then
                    MsgBox("Not available BIM data for this product")
                    Exit Sub
                End If

                Try
                    Dim miDoc = .CreateExport(.dPoint.Type)
                    ' A copy of the document is saved under rutaTemp before OutBIM sends it on.
                    ServicioGlobal.saveBIMtest(.dPoint.Type, miDoc, rutaTemp)
                    ServicioGlobal.OutBIM(miDoc, withBIMLinear)  '13-03-2024 
                Catch ex As Exception
                    ' Failures are sorted only by whether the message contains "BIM"; every other
                    ' failure is reported as a pipe communication problem.
                    If ex.Message.Contains("BIM") Then
                        MsgBox("Data BIM problems for this product")
                    Else
                        MsgBox("Net PIPE Communication problems")
                    End If
                End Try
            End With
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Sorts by the misFiltros columns joined with commas, so {"NW","L"} gives "NW,L". The sort is
    ''' set only when the table has rows.
    ''' </summary>
    Protected Sub actDatos(dgw As controles.miDGW, tabla As DataTable)
        Try
            If Not IsNothing(tabla) AndAlso (tabla.Rows.Count > 0) Then tabla.DefaultView.Sort = String.Join(",", misFiltros)
            ' Columns are rebuilt before DataSource is set, so the binding uses the custom column
            ' set.
            Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Clears and recreates the grid columns: fixed model and result columns first, then optional
    ''' ones.
    ''' </summary>
    Public Sub Estilo(ByRef df As controles.miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)

        Dim colTipo As New controles.miCol(df, "TIPO", "Mod.", 30, True, controles.alin.Izquierda, "", True, True, Nothing, "", False)
        Dim colNW As New controles.miCol(df, "NW", "NW", 30, True, controles.alin.Centro, "", True, True, Nothing, "", False)
        Dim colL As New controles.miCol(df, "L", "L", 30, True, controles.alin.Centro, "", True, True, Nothing, "", False)
        Dim colS As New controles.miCol(df, "RANURAS", "S", 30, True, controles.alin.Centro, "", True, True, Nothing, "", False)

        ' The header reads Vzu when air type Z is selected and Vab otherwise.
        Dim colVZU As New controles.miCol(df, "VZU", IIf(cmbAire.SelectedValue = "Z", "Vzu", "Vab"), 30, False, controles.alin.Defecto, "[m³/h]", True, False, Nothing, "", False)
        Dim colAPT As New controles.miCol(df, "APT", "Δpt", 30, False, controles.alin.Defecto, "[Pa]", True, False, Nothing, "", False)
        Dim colLWA As New controles.miCol(df, "LWA", "Lwa", 30, False, controles.alin.Defecto, "[dB(A)]", True, False, Nothing, "", False)

        'Condicion para mostrar o no, variables 
        If txtX.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("X")) > 0 Then
            ' An optional column appears when its text box is flagged visibleGrid or its values
            ' across dtModels add up to more than zero, so an all-zero column stays hidden.
            Dim colX As New controles.miCol(df, "X", "x+y", 30, False, controles.alin.Defecto, "[m]", True, False, Nothing, "", False)
        End If
        If txtVMAX.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("VMAX")) > 0 Then
            Dim colVMAX As New controles.miCol(df, "VMAX", "Vmax", 30, False, controles.alin.Defecto, "[m/s]", True, False, Nothing, "", False)
        End If
        If txtATH.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("ATOH")) > 0 Then
            Dim colATOH As New controles.miCol(df, "ATOH", "Δth", 30, False, controles.alin.Defecto, "[k]", True, False, Nothing, "", False)
        End If
        If txtYH.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("YH")) > 0 Then
            Dim colYH As New controles.miCol(df, "YH", "Yh", 30, False, controles.alin.Defecto, "[m]", True, False, Nothing, "", False)
        End If
        If txtI.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("I")) > 0 Then
            Dim colI As New controles.miCol(df, "I", "I", 30, False, controles.alin.Defecto, "", True, False, Nothing, "", False)
        End If
        If txtTV.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("TV")) > 0 Then
            Dim colTV As New controles.miCol(df, "TV", "TV", 30, False, controles.alin.Defecto, "", True, False, Nothing, "", False)
        End If

        ' Column widths are fitted to the right panel width minus 12.
        df.reCol(spcGrande.Panel2.Width - 12)

    End Sub

End Class
