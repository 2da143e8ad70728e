' Shows and filters the DISA catalogue on this form. CARGAFICHA fills the detail fields from one
' catalogue row, redraws the room sketch and picks model-specific label texts. FILTRO and its two
' private wrappers build up a row filter on dtDISA's default view, one clicked grid cell at a
' time. The combo and button handlers rebuild lists and redraw when the inputs change. revisaLG
' writes an edited length back into the row. Under Option Compare Text, the = and <> string tests
' here ignore case, but StartsWith does not.
Option Compare Text

Imports SelroLix.disa
Imports belvovia.controles
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Excepcion

Partial Public Class frmDisa
    Inherits belvovia.controles.frmBaseA

#Region "VARIABLES"

#End Region

#Region "CONTROLES"

#End Region

#Region "FUNCIONES"

    ''' <summary>
    ''' Fills the form from a catalogue row. A clsError is rethrown unchanged; any other exception
    ''' is stored in the shared objError, which is then thrown.
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)

        Try

            'Cargamos los textos de la ficha
            txtPEP.Text = CDbl(Lin("Ps")).ToString("#0")
            ' "#0" formats with no decimals and "#0.0" with one. Each CDbl fails on a DBNull
            ' field, and that failure goes to the catch below.
            txtCAPls.Text = CDbl(Lin("Vls")).ToString("#0.0")
            txtCAPmh.Text = CDbl(Lin("Vmh")).ToString("#0.0")

            ' Fields ending in _F and _C hold the two sets of results, shown in matching text
            ' boxes.
            txtTAP_F.Text = CDbl(Lin("T1_f")).ToString("#0.0")
            txtTAA_F.Text = CDbl(Lin("T2_f")).ToString("#0.0")
            txtTEA_F.Text = CDbl(Lin("Tw_f")).ToString("#0.0")
            txtCA_F.Text = CDbl(Lin("Vw_F")).ToString("#0")
            txtPT_F.Text = CDbl(Lin("PotenciaTotal_f")).ToString("#0")
            txtPLA_F.Text = CDbl(Lin("PotenciaAire_f")).ToString("#0")
            txtPLAg_F.Text = CDbl(Lin("PotenciaAgua_F")).ToString("#0")
            txtSTA_F.Text = CDbl(Lin("SaltoTermicoAgua_f")).ToString("#0.0")
            txtPCA_F.Text = CDbl(Lin("PerdidaCargaAgua_f")).ToString("#0.0")
            txtLWA.Text = CDbl(Lin("Lwa")).ToString("#0")

            txtTAP_C.Text = CDbl(Lin("T1_c")).ToString("#0.0")
            txtTAA_C.Text = CDbl(Lin("T2_c")).ToString("#0.0")
            txtTEA_C.Text = CDbl(Lin("Tw_c")).ToString("#0.0")
            txtCA_C.Text = CDbl(Lin("Vw_c")).ToString("#0")
            txtPT_C.Text = CDbl(Lin("PotenciaTotal_c")).ToString("#0")
            txtPLA_C.Text = CDbl(Lin("PotenciaAire_c")).ToString("#0")
            txtPLAg_C.Text = CDbl(Lin("PotenciaAgua_C")).ToString("#0")
            txtSTA_C.Text = CDbl(Lin("SaltoTermicoAgua_c")).ToString("#0.0")
            txtPCA_C.Text = CDbl(Lin("PerdidaCargaAgua_c")).ToString("#0.0")

            ' The row's current LG becomes the lower limit, so the length can only be kept or
            ' increased. The upper limit is 2000 for DISA-B models and 3000 for the rest.
            txtLG.limiteMinimo = CInt(Lin("LG").ToString)
            txtLG.limiteMaximo = If(Lin("MODELO").ToString.StartsWith("DISA-B"), 2000, 3000)
            txtLG.Text = Lin("LG")

            ' For DISA-B the sketch is drawn without the row; the other models pass the row to
            ' pintaGx.
            If Lin("MODELO").ToString.StartsWith("DISA-B") Then
                txtX.Text = CDbl(Lin("X")).ToString("#0.#")
                txtY.Text = CDbl(Lin("Y")).ToString("#0.#")
                txtLpa.Text = CDbl(Lin("Lpa")).ToString("#0.#")
                txtLsu.Text = CDbl(Lin("Lsu")).ToString("#0.#")
                'Pintamos el dibujo
                Call pintaGx(picCuarto, Nothing)
            Else
                'Esta propiedad está puesta para que no entre en el validated cuando tocamos un botón o en otro control
                txtX.CausesValidation = False : txtY.CausesValidation = False
                txtLpa.CausesValidation = False : txtLsu.CausesValidation = False

                txtX.Text = CDbl(Lin("X")).ToString("#0.#")
                txtY.Text = CDbl(Lin("Y")).ToString("#0.#")
                txtLpa.Text = CDbl(Lin("Lpa")).ToString("#0.#")
                txtLsu.Text = CDbl(Lin("Lsu")).ToString("#0.#")

                ' Validation is switched back on right after the four assignments, so it is off
                ' only while the values load.
                txtX.CausesValidation = True : txtY.CausesValidation = True
                txtLpa.CausesValidation = True : txtLsu.CausesValidation = True
                Call pintaGx(picCuarto, Lin)
            End If

            'Ponemos el valor si es necesario del vector de caudal y velocidad
            If Botonera.pulsado <> spnVel.Tag Then
                Botonera.BontonClick(spnResultado.Tag)
            End If

            ' The localized text must contain at least two parts split by "|". With fewer,
            ' strAtenuacion(1) throws and the error goes through objError.
            Dim strAtenuacion() As String = SacaError("lblAtenuacion", idiomaForm.getListadoDT).Split("|")

            If Lin("MODELO").ToString.StartsWith("DISA-H") Or Lin("MODELO").ToString.StartsWith("DISA-360") Or Lin("MODELO").ToString.StartsWith("DISA-601") Then
                ' For H, 360 and 601 models, every "20" in the second part becomes "15".
                strAtenuacion(1) = strAtenuacion(1).Replace("20", "15")
            End If

            ' DISA-300, DISA-W and DISA-B show only the second part; the other models show both
            ' parts joined again by "|".
            If Lin("MODELO").ToString.StartsWith("DISA-300") Or Lin("MODELO").ToString.StartsWith("DISA-W") Or Lin("MODELO").ToString.StartsWith("DISA-B") Then
                lblAtenuacion.Text = strAtenuacion(1)
            Else
                lblAtenuacion.Text = strAtenuacion(0) & "|" & strAtenuacion(1)
            End If

            ' The same three model families get the sound power caption, and the rest get the
            ' sound pressure caption.
            If Lin("MODELO").ToString.StartsWith("DISA-300") Or Lin("MODELO").ToString.StartsWith("DISA-W") Or Lin("MODELO").ToString.StartsWith("DISA-B") Then
                lblPSo.Text = SacaError("Lwpotencia", superFrm.textosTB)
            Else
                lblPSo.Text = SacaError("Lwpresion", superFrm.textosTB)
            End If

        Catch lg As clsError
            Throw lg
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub

    ''' <summary>
    ''' An empty Valor clears the filter. Any other value is ANDed onto the filter already applied.
    ''' For example, "MODELO ='DISA-W'" followed by "RANURAS =2" gives "MODELO ='DISA-W' AND RANURAS
    ''' =2". Texto is appended to the visible filter description in the same way.
    ''' </summary>
    Public Sub FILTRO(ByVal Valor As String, ByVal Texto As String)

        Try

            If Valor = "" Then
                dtDISA.DefaultView.RowFilter = ""
                msjFiltro.Text = ""
                msjTotal.Text = ""
                If dtDISA.DefaultView.Count > 0 Then
                    msjTotal.Text = SacaError("5203", superFrm.textosTB) + ":" & dtDISA.DefaultView.Count
                End If
            Else
                If dtDISA.DefaultView.RowFilter <> "" Then
                    Valor = " AND " & Valor
                End If
                dtDISA.DefaultView.RowFilter &= Valor
                msjFiltro.Text &= Texto
            End If
            ' Runs in both branches, so the row count is refreshed after clearing as well as after
            ' narrowing.
            msjTotal.Text = SacaError("5203", superFrm.textosTB) + ":" & dtDISA.DefaultView.Count

        Catch lg As clsError
            Throw lg
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub

    ''' <summary>
    ''' Filters on the value in the grid's current cell. The column's mapping name picks the field
    ''' and its prefix in the description.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            ' With no visible rows there is no current row to read, so nothing is filtered.
            If dtDISA.DefaultView.Count < 1 Then
                Exit Sub
            End If
            Dim strFiltro As String = ""
            Dim strTagTex As String = ""

            Dim Celda As DataGridCell = dgSeleccion.CurrentCell

            Dim TipoCol As String = dgSeleccion.TableStyles(0).GridColumnStyles(Celda.ColumnNumber).MappingName.ToString()
            If TipoCol = "MODELO" Then
                ' MODELO, TOBERAS and NW values are quoted as text. RANURAS, LONGITUD, CONEXIONES
                ' and DIAMETRO values are inserted bare, as numbers.
                strFiltro = "MODELO ='" & dtDISA.DefaultView(dgSeleccion.CurrentRowIndex).Row("MODELO") & "'"
                strTagTex = "MOD=" & dtDISA.DefaultView(dgSeleccion.CurrentRowIndex).Row("MODELO") & " "
            ElseIf TipoCol = "RANURAS" Then
                strFiltro = "RANURAS =" & dtDISA.DefaultView(dgSeleccion.CurrentRowIndex).Row("RANURAS")
                strTagTex = "S=" & dtDISA.DefaultView(dgSeleccion.CurrentRowIndex).Row("RANURAS") & " "
            ElseIf TipoCol = "TOBERAS" Then
                strFiltro = "TOBERAS ='" & dtDISA.DefaultView(dgSeleccion.CurrentRowIndex).Row("TOBERAS") & "'"
                strTagTex = "D=" & dtDISA.DefaultView(dgSeleccion.CurrentRowIndex).Row("TOBERAS") & " "
            ElseIf TipoCol = "LONGITUD" Then
                strFiltro = "LONGITUD =" & dtDISA.DefaultView(dgSeleccion.CurrentRowIndex).Row("LONGITUD")
                strTagTex = "L=" & dtDISA.DefaultView(dgSeleccion.CurrentRowIndex).Row("LONGITUD") & " "
            ElseIf TipoCol = "NW" Then
                strFiltro = "NW ='" & dtDISA.DefaultView(dgSeleccion.CurrentRowIndex).Row("NW") & "'"
                strTagTex = "NW=" & dtDISA.DefaultView(dgSeleccion.CurrentRowIndex).Row("NW") & " "
            ElseIf TipoCol = "CONEXIONES" Then
                strFiltro = "CONEXIONES =" & dtDISA.DefaultView(dgSeleccion.CurrentRowIndex).Row("CONEXIONES")
                strTagTex = "S=" & dtDISA.DefaultView(dgSeleccion.CurrentRowIndex).Row("CONEXIONES") & " "
            ElseIf TipoCol = "DIAMETRO" Then
                strFiltro = "DIAMETRO =" & dtDISA.DefaultView(dgSeleccion.CurrentRowIndex).Row("DIAMETRO")
                strTagTex = "Ø=" & dtDISA.DefaultView(dgSeleccion.CurrentRowIndex).Row("DIAMETRO") & " "
            End If

            ' Cells in any other column leave strFiltro empty and change nothing; passing an empty
            ' string would clear the whole filter.
            If strFiltro <> "" Then
                FILTRO(strFiltro, strTagTex)
            End If
        Catch lg As clsError
            Throw lg
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub FiltroNo()

        Try

            ' An empty value makes FILTRO drop every condition and its description.
            FILTRO("", "")

        Catch lg As clsError
            Throw lg
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub

    ''' <summary>
    ''' Errors here are shown through msgError rather than thrown, as in the other IniCmb methods.
    ''' </summary>
    Public Sub IniCmbModelos()

        Try

            cmbModelo.Items.Clear()

            Dim itmModelos() As String = {"DISA-300", "DISA-W", "DISA-H", "DISA-B", "DISA-360"}
            cmbModelo.Items.AddRange(itmModelos)
            ' After Clear there is no selection, so choosing index 0 fires cmbModelo_Changed for
            ' the first model.
            cmbModelo.SelectedIndex = 0

        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            Call msgError(objError)
        End Try

    End Sub
    Private Sub cmbModelo_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbModelo.SelectedIndexChanged
        ' The picture resource name is the model with "-" changed to "_", e.g. "DISA-300" becomes
        ' "DISA_300".
        picDISA.Image = CType(rm.GetObject(cmbModelo.SelectedItem.Replace("-", "_")), Bitmap)
        Navegar(superFrm.rutaGaleria & "HELP\DISA.mht")
        ranuras(cmbModelo.SelectedItem)
        ReseteaModelo()
    End Sub
    ''' <summary>
    ''' Fills cmbUso with three localized texts and selects the first, which fires cmbUso_Changed.
    ''' </summary>
    Public Sub IniCmbUso()

        Try

            cmbUso.Items.Clear()
            Dim itmUso() As String = {IdiomaObj("U01", idiomaForm.getListadoDT), IdiomaObj("U02", idiomaForm.getListadoDT), IdiomaObj("U03", idiomaForm.getListadoDT)}
            cmbUso.Items.AddRange(itmUso)
            cmbUso.SelectedIndex = 0

        Catch ex As Exception
            objError.MsgAnexo = "NBS"
            objError.Excepcion = ex
            Call msgError(objError)
        End Try

    End Sub

    Public Sub IniCmbCalculo()

        Try

            cmbCalculo.Items.Clear()
            Dim itmCalculo() As String = {IdiomaObj("CA01", idiomaForm.getListadoDT), IdiomaObj("CA02", idiomaForm.getListadoDT)}
            cmbCalculo.Items.AddRange(itmCalculo)
            cmbCalculo.SelectedIndex = 0

        Catch ex As Exception
            objError.MsgAnexo = "NBS"
            objError.Excepcion = ex
            Call msgError(objError)
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilding cmbCalculo resets its selection to 0, so the previous index is saved first and
    ''' restored afterwards.
    ''' </summary>
    Private Sub cmbUso_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbUso.SelectedIndexChanged
        CalorFrio()
        Dim Intim As Integer = cmbCalculo.SelectedIndex
        IniCmbCalculo()
        cmbCalculo.SelectedIndex = Intim
        revisadibujos()
    End Sub

    ''' <summary>
    ''' Redraws the sketch with the same rule as CARGAFICHA. When the table is empty, Lin stays
    ''' Nothing.
    ''' </summary>
    Private Sub btnR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnR1.Click, btnR2.Click

        Dim Lin As DataRow = Nothing
        If dtDISA.Rows.Count > 0 Then
            Lin = dtDISA.DefaultView(dgSeleccion.CurrentRowIndex).Row
        End If


        If cmbModelo.SelectedItem = "DISA-B" Then
            Call pintaGx(picCuarto, Nothing)
        Else
            Call pintaGx(picCuarto, Lin)
        End If
    End Sub

    ''' <summary>
    ''' Vu holds the index that was selected before. The value is converted only when the index
    ''' really changes, so a repeated event does not convert it twice.
    ''' </summary>
    Private Sub lstV_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstV.SelectedValueChanged

        'Convert de Valor
        Dim Valor As Double = CDbl(txtV.Text)
        If Vu <> sender.SelectedIndex Then
            If sender.SelectedIndex = 0 Then
                ' Index 0 multiplies by 3.6, any other index divides by it. For example, 10
                ' becomes 36.0, and 36 becomes 10.0.
                txtV.Text = (Valor * 3.6).ToString("#0.0")
            Else
                txtV.Text = (Valor / 3.6).ToString("#0.0")
            End If
        End If
        Vu = sender.SelectedIndex
        ' Limits are recalculated after the unit change.
        limitesForm()
    End Sub
    Private Sub txtConn_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbConexiones.SelectedValueChanged
        conex()
    End Sub
    Private Sub btnHV_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnH.CheckedChanged, btnV.CheckedChanged
        conex()
    End Sub
    Private Sub cmbT_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnT2.CheckedChanged, btnT4.CheckedChanged
        caudal_dif()
        revisadibujos()
    End Sub
    Private Sub txtLG_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLG.Validated
        ' Before the first calculation the grid has no current row, and there is no line to check.
        If dgSeleccion.CurrentRowIndex >= 0 Then revisaLG(dtDISA.DefaultView(dgSeleccion.CurrentRowIndex).Row)
    End Sub

    ''' <summary>
    ''' Returns True only when the length is positive and within txtLG's limits. In that case it is
    ''' stored in the row's LG, and TEXTO is rebuilt from the updated row.
    ''' </summary>
    Public Function revisaLG(ByVal lin As DataRow) As Boolean
        Try

            ' A zero or negative length leaves the row unchanged and returns the default False.
            ' Non-numeric text makes CInt throw, and the catch also returns False.
            If CInt(txtLG.Text) > 0 Then
                If txtLG.LimitesMira() Then
                    lin("LG") = CInt(txtLG.Text)
                    lin("TEXTO") = iModel.sacaTexto(lin)
                    revisaLG = True
                Else
                    ' Out of range: the limit message is shown, the row's stored length is put
                    ' back in the box, and focus returns there for another entry.
                    msgError(txtLG.limiteText)
                    txtLG.Text = lin("LG")
                    txtLG.Focus()
                    revisaLG = False
                End If
            End If

        Catch
            revisaLG = False
        End Try
    End Function
#End Region

End Class
