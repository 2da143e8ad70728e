' Reads flow, velocity, pressure-drop and sound-power inputs from the form, runs a clsBK
' calculation with them and shows the resulting models in dgSeleccion through the shared table
' dtCompuertas. Calcula is the entry point: it saves the inputs in the ult* fields, rebinds the
' grid through actDatos and Estilo, and, when nothing matches, calls lanzaInforme. lanzaInforme
' reruns the calculation over all records with those saved inputs and opens a data form. Moving
' the current cell fills the result sheet through CARGAFICHA, while FiltroSi and FILTRO narrow the
' same table's DefaultView. misFiltros, set in actDatos, decides both the sort order and which
' columns can be filtered, and Option Compare Text makes the = and <> string comparisons
' case-insensitive.
Option Compare Text

Imports BELVOVIA.Calculators.SoldeVo.Compuertas
Imports BELVOVIA.Reports.Products
Imports BELVOVIA.Reports.Catalogo
Imports BELVOVIA.Reports

Imports belvovia.controles
Imports belvovia.datos.Excepcion
Partial Public Class frmCompuerta
    Inherits belvovia.controles.frmBaseA


    Private Sub Calcula()

        Try



            ' Switches to the start panel and empties the table before calculating, so a failed
            ' run leaves no old rows; Refresh paints the wait message now because the work below
            ' blocks until it is done.
            Botonera.BontonClick(spnInicio.Tag)
            dtCompuertas.Clear()
            msjTotal.Text = SacaError("5205", textosTB)
            Refresh()
            fichaRevisada()

            ' Each array holds entered value, lower limit, upper limit, except that velocity's
            ' upper limit is fixed at 10 instead of the box maximum; the text converts implicitly,
            ' so non-numeric input throws and ends in the generic catch.
            Dim aVZU As Integer() = {txtVzu.Text, txtVzu.limiteMinimo, txtVzu.limiteMaximo}
            Dim aVS As Double() = {txtVstirn.Text, txtVstirn.limiteMinimo, 10}
            Dim aAPT As Integer() = {txtApt.Text, txtApt.limiteMinimo, txtApt.limiteMaximo}

            Dim aLWAST As Integer() = {txtLwaST.Text, txtLwaST.limiteMinimo, txtLwaST.limiteMaximo}


            ' These copies let lanzaInforme rerun the same query later, whatever the user changes
            ' in the form afterwards.
            ultModelo = cmbModelo.SelectedValue
            ultASG = IIf(btnASG.Checked, "SI", "")
            ultVZU = txtVzu.Text
            ultVS = txtVstirn.Text
            ultAPT = txtApt.Text
            ultLWA = txtLwaST.Text

            ultVZUlim = aVZU
            ultVSlim = aVS
            ultAPTlim = aAPT
            ultLWAlim = aLWAST

            ' Options on hidden panels are saved as Nothing, so choices that do not apply to the
            ' chosen model are left out.
            If pnEjecucion.Visible Then ultEjecuta = cmbEjecuta.SelectedValue Else ultEjecuta = Nothing
            If pnActua.Visible Then ultActuador = cmbActua.SelectedValue Else ultActuador = Nothing
            If pnL.Visible Then ultLargo = cmbL.SelectedItem Else ultLargo = Nothing


            iModel = New BELVOVIA.Calculators.SoldeVo.Compuertas.clsBK
            iModel.Idioma = idioma

            iModel.Modelo = cmbModelo.SelectedValue
            iModel.VZU = txtVzu.Text
            iModel.VS = txtVstirn.Text
            iModel.AP = txtApt.Text
            iModel.Lwa = txtLwaST.Text
            iModel.ASG = IIf(btnASG.Checked, "SI", "")
            If pnEjecucion.Visible Then
                iModel.EJECUTA = cmbEjecuta.SelectedValue
            End If
            If pnActua.Visible Then
                iModel.ACTUADOR = cmbActua.SelectedValue
            End If

            ' The upper limit is the entered value when positive, otherwise the box maximum: VZU
            ' 1200 gives {min, 1200}, VZU 0 gives {min, max}.
            iModel.limitesVZU = {txtVzu.limiteMinimo, IIf(txtVzu.Text > 0, txtVzu.Text, txtVzu.limiteMaximo)}

            iModel.limitesVS = {txtVstirn.limiteMinimo, IIf(txtVstirn.Text > 0, txtVstirn.Text, txtVstirn.limiteMaximo)}

            ' Pressure drop and sound power start from 0 rather than from the box minimum.
            iModel.limitesAP = {0, IIf(txtApt.Text > 0, txtApt.Text, txtApt.limiteMaximo)}
            iModel.limitesLWA = {0, IIf(txtLwaST.Text > 0, txtLwaST.Text, txtLwaST.limiteMaximo)}


            ' The same object is cast to IBKQ here and to IBKR below; a list with nothing selected
            ' reports index -1, which is sent as 0.
            If pnQ.Visible Then
                CType(iModel, IBKQ).Base = cmbB.SelectedItem
                CType(iModel, IBKQ).BaseX = IIf(lstB.SelectedIndex < 0, 0, lstB.SelectedIndex)
                CType(iModel, IBKQ).Altura = cmbH.SelectedItem
                CType(iModel, IBKQ).AlturaX = IIf(lstH.SelectedIndex < 0, 0, lstH.SelectedIndex)

            End If
            If pnR.Visible Then
                CType(iModel, IBKR).Diametro = cmbNW.SelectedItem
                CType(iModel, IBKR).DiametroX = IIf(lstNW.SelectedIndex < 0, 0, lstNW.SelectedIndex)

            End If
            If pnL.Visible Then iModel.largo = cmbL.SelectedItem

            ' Iniciame is called before misModelos here and in lanzaInforme; VsOut only adds a
            ' warning, and the models are still listed.
            iModel.Iniciame()
            iModel.misModelos()
            If iModel.VsOut Then
                msgError(SacaError("5251", textosTB))
            End If

            ' The filter is read before the table is replaced, because Clear above removed the
            ' rows but kept the view's filter, while the table returned by getModelos comes with
            ' its own unfiltered view.
            Dim myFiltro As String = dtCompuertas.DefaultView.RowFilter

            dtCompuertas = iModel.getModelos
            ' When rFiltro returns False for the saved filter, the label and filter are reset so
            ' the count below matches the view.
            If Not rFiltro(myFiltro, dtCompuertas) Then
                msjFiltro.Text = ""
                FILTRO("", "")
            End If
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", textosTB), dtCompuertas.DefaultView.Count)
            ' An empty result opens the full data form instead of showing an empty grid.
            If dtCompuertas.Rows.Count <= 0 Then
                lanzaInforme()
            Else
                actDatos(dgSeleccion, dtCompuertas)

            End If

        Catch ex As clsError
            ' A clsError is shown as is; any other exception is wrapped in the shared objError
            ' tagged BK.
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "BK"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    Private Sub lanzaInforme()
        Dim itMitipo As IBKx = New clsBK
        Dim dtAux As DataTable


        itMitipo.todosReg = True

        itMitipo.Modelo = ultModelo
        itMitipo.ASG = ultASG
        itMitipo.EJECUTA = ultEjecuta
        itMitipo.ACTUADOR = ultActuador
        itMitipo.largo = ultLargo

        itMitipo.VZU = ultVZU
        itMitipo.VS = ultVS
        itMitipo.AP = ultAPT
        itMitipo.Lwa = ultLWA
        CType(itMitipo, IBKR).Diametro = 0
        CType(itMitipo, IBKQ).Base = 0
        CType(itMitipo, IBKQ).Altura = 0


        itMitipo.Iniciame()
        itMitipo.misModelos()
        If itMitipo.getModelos.Rows.Count > 0 Then
            If ultModelo.Contains("BSK-RPR") Then
                dtAux = itMitipo.getModelos

                Dim mirpirA As New frmDatosBKR(dtAux, ultModelo, ultVZUlim, ultVSlim, ultAPTlim, ultLWAlim)
                mirpirA.Show()
            Else

                dtAux = itMitipo.getModelos

                Dim mirpirB As New frmDatosBKQ(dtAux, ultModelo, ultVZUlim, ultVSlim, ultAPTlim, ultLWAlim)
                mirpirB.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' tsFicha is shown only when a table exists. Models containing BSK-RPR sort by MODELO then D,
    ''' the others by MODELO, B, H; with an empty table misFiltros keeps its previous value, which
    ''' Estilo then receives.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As miDGW, ByVal tabla As DataTable)
        Try


            tsFicha.Visible = Not IsNothing(tabla)

            If Not IsNothing(tabla) Then
                If tabla.Rows.Count > 0 Then

                    If cmbModelo.SelectedValue.ToString.Contains("BSK-RPR") Then
                        misFiltros = {"MODELO", "D"}
                    Else
                        misFiltros = {"MODELO", "B", "H"}
                    End If

                    tabla.DefaultView.Sort = String.Join(",", misFiltros)
                End If

            End If
            ' Estilo runs before binding so its columns already exist when DataSource is set; it
            ' also clears the columns of the previous binding.
            Estilo(dgw)
            dgw.DataSource = tabla


            dgw.Invalidate()


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Rebuilds every grid column from scratch: MODELO, then D when pnR is shown or B and H when
    ''' pnQ is shown, then size, weight, flow, velocity, pressure and both sound-power columns with
    ''' their unit captions, and finally passes reCol the grid panel width less 15.
    ''' </summary>
    Overloads Sub Estilo(ByRef df As belvovia.controles.miDGW) 'Estilo para la grilla formulario


        df.Columns.Clear()
        df.colorBelvovia = True

        df.miStilo(False, True, misFiltros, False)


        Dim miTipo As New belvovia.controles.miCol(df, "MODELO", "", 40, True, alin.Derecha, "", True, True, Nothing, "", False)

        If pnR.Visible Then
            Dim miTipoD As New belvovia.controles.miCol(df, "D", "NW", 35, True, alin.Derecha, "", True, True, Nothing, "", False)
        End If
        If pnQ.Visible Then

            Dim miTipoB As New belvovia.controles.miCol(df, "B", "B", 35, True, alin.Derecha, "", True, True, Nothing, "", False)
        End If
        If pnQ.Visible Then
            Dim miTipoH As New belvovia.controles.miCol(df, "H", "H", 35, True, alin.Derecha, "", True, True, Nothing, "", False)
        End If
        Dim miTipoL As New belvovia.controles.miCol(df, "L", "L", 40, True, alin.Derecha, "", True, False, Nothing, "", False)
        Dim miTipoAREA As New belvovia.controles.miCol(df, "AREA", "S", 40, False, alin.Izquierda, "[m²]", True, False, Nothing, "", False)
        Dim miTipoPESO As New belvovia.controles.miCol(df, "PESO", "Kg", 40, False, alin.Izquierda, "[Kg]", True, False, Nothing, "", False)



        Dim miVZU As New belvovia.controles.miCol(df, "VZU", "Vzu", 45, False, alin.Izquierda, "[m³/h]", True, False, Nothing, "", False)
        Dim miVS As New belvovia.controles.miCol(df, "VS", "Vstirn", 45, False, alin.Izquierda, "[m/s]", True, False, Nothing, "", False)
        Dim miAP As New belvovia.controles.miCol(df, "AP", "Δpts", 45, False, alin.Izquierda, "[Pa]", True, False, Nothing, "", False)

        Dim miLWAst As New belvovia.controles.miCol(df, "LWAstr", "Lwa[st]", 45, False, alin.Izquierda, "[dB(A)]", True, False, Nothing, "", False)

        Dim miLWAab As New belvovia.controles.miCol(df, "LWAab", "Lwa[ab]", 45, False, alin.Izquierda, "[dB(A)]", True, False, Nothing, "", False)

        pnLWAab.Visible = True


        df.reCol(pnGrid.Width - 15)


    End Sub

    ''' <summary>
    ''' The grid shows dtCompuertas.DefaultView, so the grid row index is a position in the sorted,
    ''' filtered view, not in Rows; going through the view finds the right DataRow. Any exception,
    ''' including those rethrown by CARGAFICHA or a missing current row, is dropped without a
    ''' message.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgSeleccion.CurrentCellChanged
        Try
            If Not dtCompuertas.Rows.Count > 0 Then Exit Sub


            Dim lineaEsp As DataRow = dtCompuertas.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row
            CARGAFICHA(lineaEsp)


        Catch ex As Exception

        End Try
    End Sub


    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgSeleccion.CellMouseDoubleClick
        ' Header cells report index -1, so only data cells open the confirmation; Aviso is
        ' disposed by hand because a form shown with ShowDialog is not disposed when it closes.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim Aviso As New frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)

            Aviso.ShowDialog()

            If Aviso.DialogResult = DialogResult.Yes Then
                almacenBK.CargaUno(dtCompuertas.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row)
            End If
            Aviso.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Fills the result sheet from one row: velocity, pressure drop and both sound-power totals,
    ''' plus the eight band values labelled 63 to 8000 for the str and ab sets, then switches to the
    ''' result panel. A clsError is rethrown as is; any other exception is wrapped in objError and
    ''' thrown, so the caller decides how to report it.
    ''' </summary>
    Public Sub CARGAFICHA(Lin As DataRow)
        Try

            txtVZU_r.Text = String.Format("{0:#,##0}", Lin("VZU").ToString)

            txtVstirn_r.Text = String.Format("{0:0#.#0}", Lin("VS").ToString)
            txtAPT_r.Text = String.Format("{0:#0}", Lin("AP").ToString)
            txtLWAst_r.Text = String.Format("{0:#0}", Lin("LWAstr").ToString)

            txt63st.Text = String.Format("{0:#0}", Lin("F63str").ToString)
            txt125st.Text = String.Format("{0:#0}", Lin("F125str").ToString)
            txt250st.Text = String.Format("{0:#0}", Lin("F250str").ToString)
            txt500st.Text = String.Format("{0:#0}", Lin("F500str").ToString)
            txt1000st.Text = String.Format("{0:#0}", Lin("F1000str").ToString)
            txt2000st.Text = String.Format("{0:#0}", Lin("F2000str").ToString)
            txt4000st.Text = String.Format("{0:#0}", Lin("F4000str").ToString)
            txt8000st.Text = String.Format("{0:#0}", Lin("F8000str").ToString)
            txtLWAab_r.Text = String.Format("{0:#0}", Lin("LWAab").ToString)

            txt63ab.Text = String.Format("{0:#0}", Lin("F63ab").ToString)
            txt125ab.Text = String.Format("{0:#0}", Lin("F125ab").ToString)
            txt250ab.Text = String.Format("{0:#0}", Lin("F250ab").ToString)
            txt500ab.Text = String.Format("{0:#0}", Lin("F500ab").ToString)
            txt1000ab.Text = String.Format("{0:#0}", Lin("F1000ab").ToString)
            txt2000ab.Text = String.Format("{0:#0}", Lin("F2000ab").ToString)
            txt4000ab.Text = String.Format("{0:#0}", Lin("F4000ab").ToString)
            txt8000ab.Text = String.Format("{0:#0}", Lin("F8000ab").ToString)

            Botonera.BontonClick(spnResultado.Tag)
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError

        End Try
    End Sub


    ''' <summary>
    ''' An empty Valor clears both the filter and its label; otherwise the condition is ANDed onto
    ''' the current filter, e.g. MODELO='X' followed by B=500 gives MODELO='X' AND B=500, and Texto
    ''' is appended to the label. The count always reflects the view after this step.
    ''' </summary>
    Public Sub FILTRO(ByVal Valor As String, Texto As String)
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtCompuertas.DefaultView.RowFilter = ""

            Else
                msjFiltro.Text += Texto
                If dtCompuertas.DefaultView.RowFilter <> "" Then
                    Valor = " AND " & Valor
                End If
                dtCompuertas.DefaultView.RowFilter += Valor
            End If
            msjTotal.Text = SacaError("5203", textosTB) & ":" & dtCompuertas.DefaultView.Count
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Builds a filter from the active cell, but only when its column is in misFiltros and the
    ''' filter does not already hold a condition on that column; otherwise nothing changes.
    ''' </summary>
    Private Sub FiltroSi()
        Try

            Dim miEtiqueta As String
            If dtCompuertas.DefaultView.Count < 1 Then Exit Sub


            Dim cadena As String = ""
            Dim texto As String = ""

            Dim celActiva As DataGridViewCell = dgSeleccion.CurrentCell

            miEtiqueta = celActiva.DataGridView.Columns(celActiva.ColumnIndex).Name



            ' Option Compare Text makes this name match case-insensitive. The check that follows
            ' puts a space before the label and before the whole filter, so a label only matches
            ' at the start of a condition, e.g. D= does not match inside a longer name ending in
            ' D, and the first condition still matches.
            If Array.Exists(misFiltros, Function(x As String) x = miEtiqueta) Then

                'esta marcado para filtrar y veremos si ya está filtrando por esta etiqueta
                If Not (" " & dtCompuertas.DefaultView.RowFilter).Contains(" " & miEtiqueta & "=") Then

                    ' String values are quoted, with single quotes doubled. Other values are
                    ' written with the invariant culture, so a decimal uses a point as DataView
                    ' expressions need. The label text uses the current culture for display.
                    If celActiva.ValueType.Name = "String" Then
                        cadena = String.Format("{0}='{1}'", miEtiqueta, Convert.ToString(celActiva.Value).Replace("'", "''"))
                    Else
                        cadena = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", miEtiqueta, celActiva.Value)
                    End If
                    texto = String.Format("{0}={1} ", miEtiqueta, celActiva.Value)


                End If

            End If
            If cadena <> "" Then
                FILTRO(cadena, texto)

            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Only an existing file is loaded into visorHtml, otherwise an empty address is passed; errors
    ''' other than clsError are wrapped and tagged Configurador.
    ''' </summary>
    Private Sub Navegar(ByVal file As String)
        Try

            visorHtml.Navigate(If(IO.File.Exists(file), file, ""))
        Catch ex As clsError  'esta es mia
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

End Class
