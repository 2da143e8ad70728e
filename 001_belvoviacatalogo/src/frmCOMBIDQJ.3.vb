' Selects air-terminal models for the values the user enters and lets the user inspect, store or
' export a chosen result. Calcula copies the form inputs into a clsCOMBIDQJ model and asks it for
' the matching models. It then hands the returned table, dtModels, to actDatos, which sorts it by
' misFiltros, rebuilds the grid columns through Estilo and binds it to dgModels. Grid rows are
' mapped back to data rows through dtModels.DefaultView, so the view's sort must match what the
' grid shows. Moving the current cell fills the detail panel through CARGAFICHA, a double click
' offers to store the row, and shootCOMBIDQJ exports a row to BIM.
Option Compare Text

Imports BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs
Imports BELVOVIA.Calculators.BraleTec.Enums
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Combis
Imports BELVOVIA.Utils
Imports ZenlaToC.Combi
Imports BELVOVIA.Utils.Services
Imports belvovia.controles

Partial Public Class frmCOMBIDQJ
    Inherits belvovia.controles.frmBaseA

    Private Sub Calcula()
        Try
            ' Empties the previous results first, so that if an exception occurs before the new
            ' table is assigned no stale rows remain.
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", textosTB)
            msjFiltro.Text = ""
            FILTRO("", "")
            ' Forces a repaint so the status text set above is shown before the model calculation
            ' runs.
            Refresh()
            fichaRevisada()

            iModel = New clsCOMBIDQJ
            With iModel
                .Idioma = _idioma
                .TIPO = "COMBIDQJ"
                .NW = cmbNW.SelectedValue
                ' SelectedIndex is -1 when nothing is selected, and that case is sent as 0.
                .NWx = IIf(lstNW.SelectedIndex < 0, 0, lstNW.SelectedIndex)
                .Aire = cmbAire.SelectedValue
                .VZU = txtVzu.Text
                .VAB = txtVab.Text

                ' Only "A" takes the outtake sound value; every other air mode, including "C",
                ' takes the intake one.
                .LWA = If(cmbAire.SelectedValue = "A", txtLwaab.Text, txtLwazu.Text)
                .APTzu = txtAptzu.Text
                .APTab = txtAptab.Text
                .X = txtX.Text
                .Vmax = txtVmax.Text
                .Atk = txtAtk.Text
                .Xkr = txtXkr.Text
                .I = txtI.Text
                .Tv = txtTv.Text
                iModel.Lamas = cmbLamas.Text
                iModel.Placa = cmbPlaca.Text
                iModel.SAKCompuerta = cmbCompuerta.SelectedValue
                iModel.SAKJunta = cmbJunta.SelectedValue
                ' misModelos runs after every input is set and before getModelos reads the result
                ' table.
                .misModelos()
                dtModels = .getModelos
                ' A bad volume only produces a message; the returned rows are still counted and
                ' shown.
                If .VolumenMal Then
                    msgError(SacaError("5261", textosTB))
                End If
            End With
            ' The count comes from DefaultView, so it reflects any filter on the view, while the
            ' emptiness check below counts every row in the table.
            msjTotal.Text = $"{SacaError("5203", textosTB)}:{dtModels.DefaultView.Count}"


            ' An empty result is raised as a plain Exception, so it is reported through objError
            ' tagged "COMBIDQJ", and actDatos is skipped, leaving the grid bound to whatever it
            ' held before.
            If dtModels.Rows.Count <= 0 Then
                Throw New Exception(SacaError("5204", textosTB))
            End If

            actDatos(dgModels, dtModels)
        Catch ex As BELVOVIA.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "COMBIDQJ"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    
    ''' <summary>
    ''' Builds a BIM data point from one result row. AIRE "Z" maps to "intake" and to the zu flow,
    ''' pressure and sound columns. Any other AIRE value, including "C", maps to "outtake" and the
    ''' ab columns.
    ''' </summary>
    Private Sub shootCOMBIDQJ(ByVal l As DataRow)
        Try
            Dim dataPoint As New COMBIDQJDataPointDTO()
            dataPoint.Type = l("CODIGO")
            dataPoint.NW = l("NW")
            dataPoint.AirThrow = If(l("AIRE") = "Z", "intake", "outtake")
            dataPoint.BladesColor = l("LAMAS")
            dataPoint.FaceplateColor = l("PLACA")
            dataPoint.SAKCDamper = l("SAKCOMPUERTA")
            dataPoint.SAKCRubber = l("SAKJUNTA")
            dataPoint.AirFlow = If(l("AIRE") = "Z", l("VZU"), l("VAB"))
            dataPoint.PressureLoss = If(l("AIRE") = "Z", l("APTzu"), l("APTab"))
            dataPoint.SoundLevel = If(l("AIRE") = "Z", l("LWAzu"), l("LWAab"))
            dataPoint.Accesory = l("SK_CODIGO")
            dataPoint.AccesoryText = l("SK_tEXTO")

            Dim COMBIDQJService As New COMBIDQJBimService() With {
                    .withBIMTrimble = superFrm.withBIMTrimble,
                    .idioma = superFrm.idioma,
                    .dPoint = dataPoint
            }

            ' Or evaluates both checks. Export continues only when the service reports both
            ' geometry lines and limits.
            If Not COMBIDQJService.HasGEOLines() Or Not COMBIDQJService.HasLimits() Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If

            ' Export errors are handled here and never reach the outer handlers.
            Try
                Dim ElementsString As String = COMBIDQJService.CreateExport(COMBIDQJService.dPoint.Type)
                ' A copy of the export string is saved under rutaTemp, keyed by product type,
                ' before it is sent out.
                ServicioGlobal.saveBIMtest(COMBIDQJService.dPoint.Type, ElementsString, rutaTemp)
                ServicioGlobal.OutBIM(ElementsString, superFrm.withBIMLinear)
            Catch ex As Exception
                ' String.Contains is a case-sensitive ordinal check that Option Compare does not
                ' affect, so only messages with "BIM" in capitals count as data problems.
                ' Everything else is reported as a communication failure.
                If ex.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If
            End Try

        Catch ex As BELVOVIA.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    ''' <summary>
    ''' The sort is applied only to a non-null table with rows; otherwise the view keeps its current
    ''' order. Columns are rebuilt before the table is bound. Any error is shown only in a message
    ''' box and is not passed to the caller.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As miDGW, tabla As DataTable)
        Try
            If Not (IsNothing(tabla)) Then
                If tabla.Rows.Count > 0 Then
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

    ''' <summary>
    ''' Rebuilds the grid columns from scratch. NW always comes first, and each other column
    ''' appears, in this order, only when its input is flagged visibleGrid. Column widths are then
    ''' fitted to the right-hand panel.
    ''' </summary>
    Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)
        Dim col As New miCol(df, "NW", "NW", 30, True, alin.tdCenter, "", True, True, Nothing, "", False)
        If txtVzu.visibleGrid Then
            col = New miCol(df, "VZU", "Vzu", 30, False, alin.tdCenter, "[m³/h]", True, False, Nothing, "", False)
        End If
        If txtAptzu.visibleGrid Then
            col = New miCol(df, "APTZU", "Δpt(zu)", 30, False, alin.tdCenter, "[Pa]", True, False, Nothing, "", False)
        End If
        If txtLwazu.visibleGrid Then
            col = New miCol(df, "LWAzu", "Lwa(zu)", 30, False, alin.tdCenter, "[dB(A)]", True, False, Nothing, "", False)
        End If
        If txtVab.visibleGrid Then
            col = New miCol(df, "VAB", "Vab", 30, False, alin.tdCenter, "[m³/h]", True, False, Nothing, "", False)
        End If
        If txtAptab.visibleGrid Then
            col = New miCol(df, "APTAB", "Δpt(ab)", 30, False, alin.tdCenter, "[Pa]", True, False, Nothing, "", False)
        End If
        ' This column depends on Visible rather than visibleGrid, and it is also forced on in
        ' combined mode "C".
        If txtLwaab.Visible = True Or cmbAire.SelectedValue = "C" Then
            col = New miCol(df, "LWAab", "Lwa(ab)", 30, False, alin.tdCenter, "[dB(A)]", True, False, Nothing, "", False)
        End If
        ' The total sound column LWA exists only in combined mode.
        If cmbAire.SelectedValue = "C" Then
            col = New miCol(df, "LWA", "LwaG", 30, False, alin.tdCenter, "[dB(A)]", True, False, Nothing, "", False)
        End If
        If txtX.visibleGrid Then
            col = New miCol(df, "X", "x+y", 25, False, alin.tdCenter, "[m]", True, False, Nothing, "", False)
        End If
        If txtVmax.visibleGrid Then
            col = New miCol(df, "VMAX", "Vmax", 25, False, alin.tdCenter, "[m]", True, False, Nothing, "", False)
        End If
        If txtAtk.visibleGrid Then
            col = New miCol(df, "ATk", "ΔtK", 25, False, alin.tdCenter, "[k]", True, False, Nothing, "", False)
        End If
        If txtXkr.visibleGrid Then
            col = New miCol(df, "XKR", "Xkr", 25, False, alin.tdCenter, "[m]", True, False, Nothing, "", False)
        End If
        If txtI.visibleGrid Then
            col = New miCol(df, "I", "I", 25, False, alin.tdCenter, "", True, False, Nothing, "", False)
        End If
        If txtTv.visibleGrid Then
            col = New miCol(df, "TV", "TV", 25, False, alin.tdCenter, "", True, False, Nothing, "", False)
        End If
        df.reCol(spcGrande.Panel2.Width)
    End Sub
    ' cada vez que cambia la seleccion
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged
        Try
            ' Rows are read through DefaultView because the grid shows the sorted view, not the
            ' table's raw order. Errors other than clsError, for example when there is no current
            ' row while the grid is being rebound, are ignored.
            If dtModels.Rows.Count <= 0 Then Exit Sub
            Dim Lin As DataRow = dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row
            CARGAFICHA(Lin)
        Catch ex As BELVOVIA.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        ' Header cells report index -1 and are ignored.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim elFrmAviso As New frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)
            elFrmAviso.ShowDialog()
            If elFrmAviso.DialogResult = DialogResult.Yes Then
                ' The stored row is taken from the current grid row through the sorted view, the
                ' same mapping used by Gd_move.
                almacenCOMBI.cargaUno(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
            End If
            elFrmAviso.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Hides every result group, then shows the groups for the row's air mode. "A" shows outtake
    ''' values only. "Z" shows intake values plus the throw figures. Any other mode shows everything
    ''' and labels the sound field "LwaG". Exceptions are re-raised to the caller.
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try
            ' los campos que quiero que aparezcan ( saco del select los q no) 
            Dim a0() As String = {"lblrVzu", "lblrVzu_U", "rVzu"}
            Dim a1() As String = {"lblrVab", "lblrVab_U", "rVab"}

            Dim a2() As String = {"lblrLwa", "lblrLwa_U", "rLwa"}
            Dim a3() As String = {"lblrLwazu", "lblrLwazu_U", "rLwazu"}
            Dim a4() As String = {"lblrLwaab", "lblrLwaab_U", "rLwaab"}

            Dim a20() As String = {"lblrAptzu", "lblrAptzu_U", "rAptzu"}
            Dim a30() As String = {"lblrAptab", "lblrAptab_U", "rAptab"}

            Dim a5() As String = {"lblrX", "lblrX_U", "rX"}
            Dim a6() As String = {"lblrVmax", "lblrVmax_U", "rVmax"}
            Dim a7() As String = {"lblrAtK", "lblrAtK_U", "rAtK"}
            Dim a8() As String = {"lblrXkr", "lblrXkr_U", "rXkr"}
            Dim a9() As String = {"lblrI", "rI"}
            Dim a10() As String = {"lblrTv", "rTv"}
            saCam(a0, False) ' vZu
            saCam(a1, False) ' vAb
            saCam(a2, False) ' lWa
            saCam(a3, False) ' lWa zu
            saCam(a4, False) ' lWa ab
            saCam(a20, False) ' APtzu
            saCam(a30, False) ' APtab
            saCam(a5, False) ' x+y
            saCam(a6, False) ' Vmax
            saCam(a7, False) ' ΔKT
            saCam(a8, False) ' Xkr
            saCam(a9, False) ' I
            saCam(a10, False) ' tv
            ' Option Compare Text makes these case comparisons case-insensitive.
            Select Case Lin("AIRE")
                Case "A"
                    saCam(a1, True) ' ab
                    saCam(a4, True) ' ab
                    saCam(a30, True) ' ab
                Case "Z"
                    saCam(a0, True) ' zu
                    saCam(a3, True) ' zu
                    saCam(a20, True) ' zu
                    saCam(a5, True) ' x+y
                    saCam(a6, True) ' Vmax
                    saCam(a7, True) ' ΔKT
                    saCam(a8, True) ' Xkr
                    saCam(a9, True) ' I
                    saCam(a10, True) ' tv
                    lblLWAzu.Text = "Lwa (zu)"
                Case Else

                    saCam(a0, True) ' vZu
                    saCam(a1, True) ' vAb
                    saCam(a2, True) ' lWa
                    saCam(a3, True) ' lWa zu
                    saCam(a4, True) ' lWa ab
                    saCam(a20, True) ' APtzu
                    saCam(a30, True) ' APtab
                    saCam(a5, True) ' x+y
                    saCam(a6, True) ' Vmax
                    saCam(a7, True) ' ΔKT
                    saCam(a8, True) ' Xkr
                    saCam(a9, True) ' I
                    saCam(a10, True) ' tv
                    lblLWAzu.Text = "LwaG"
            End Select

            ' The air-mode image is looked up in the resource manager using the AIRE value as the
            ' key.
            picAire.Image = rm.GetObject(Lin("AIRE"))
            ' Every value is converted even when its group is hidden, so a null cell in any of
            ' these columns makes CInt or CDbl throw. CInt rounds half to even: 12.5 becomes 12
            ' and 13.5 becomes 14.
            rLwa.Text = CInt(Lin("LWA")).ToString("#0")
            rVzu.Text = CInt(Lin("VZU")).ToString("#0")
            rLwazu.Text = CInt(Lin("LWAzu")).ToString("#0")
            rAptzu.Text = CInt(Lin("APTZU")).ToString("#0")
            rVab.Text = CInt(Lin("VAB")).ToString("#0")
            rLwaab.Text = CInt(Lin("LWAab")).ToString("#0")
            rAptab.Text = CInt(Lin("APTAB")).ToString("#0")
            ' CDbl keeps the fraction and the format rounds for display. For example, 1.234 with
            ' "#0.00" shows "1.23".
            rX.Text = CDbl(Lin("X")).ToString("#0.0")
            rVmax.Text = CDbl(Lin("VMAX")).ToString("#0.00")
            rAtk.Text = CDbl(Lin("ATK")).ToString("#0.0")
            rXkr.Text = CDbl(Lin("XKR")).ToString("#0.0")
            rI.Text = CDbl(Lin("I")).ToString("#0.0")
            rTv.Text = CDbl(Lin("TV")).ToString("#0.00")

            ' Once the fields are filled, Botonera is asked to act on the button identified by the
            ' result panel's Tag.
            Botonera.BontonClick(spnResultado.Tag)
        Catch ex As BELVOVIA.datos.Excepcion.clsError
            ' clsError passes through unchanged, and any other exception is wrapped in objError so
            ' callers such as Gd_move can report it.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub Navegar(ByVal file As String)
        Try
            ' A file that does not exist becomes an empty address instead of raising an error.
            visorHtml.Navigate(If(IO.File.Exists(file), file, ""))
        Catch ex As BELVOVIA.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


End Class
