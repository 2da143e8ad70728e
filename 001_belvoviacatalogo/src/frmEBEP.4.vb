' Runs a regulator selection calculation from the form's inputs, shows the resulting models in a
' grid, and lets the user inspect, filter and store a chosen row. Calcula copies control values
' into a new clsEBEP object, runs it, puts its table into dtReguladores and reapplies the previous
' row filter. actSeleccion then binds and styles the grid and loads the current row into the
' detail fields through CARGAFICHA. Grid clicks reload that detail, and a double click can hand
' the row to almacenEBEP. FILTRO joins filter clauses with AND, and FiltroSi builds a clause from
' the current cell. Option Compare Text makes the string comparisons here, such as Select Case on
' column names, case-insensitive.
Option Compare Text

Imports belvovia.datos.Excepcion
Imports belvovia.controles

Partial Public Class frmEBEP
    Inherits frmBase

#Region "RUTINAS "

    '---Efectua el calculo y carga los modelos en el grid
    Private Sub Calcula()

        ' The technical toolbar is disabled and hidden while the calculation runs, and the Finally
        ' block restores it even when an error is shown.
        Try
            lblContador.Text = SacaError("5206", superFrm.textosTB)
            tbTecnico.Enabled = False
            tbTecnico.Visible = False
            ' Clear removes the rows but keeps the DefaultView's RowFilter, so the user's last
            ' filter can still be read below.
            dtReguladores.Clear()
            Refresh()
            fichaRevisada()
            dgSeleccion.Enabled = True


            modelos = New ZenvaLio.Reguladores.clsEBEP
            ' Motor combo position 2 selects "EBP" and any other position selects "EBE".
            ' CARGAFICHA uses the same position 2 to hide the regulation panel.
            modelos.Modelo = IIf(cmbMotor.SelectedIndex = 2, "EBP", "EBE")
            modelos.Aire = IIf(btnImpulsion.Checked, "Z", "A")
            modelos.ZSQ = IIf(btnZSsi.Checked, "SI", "NO")
            modelos.DS = IIf(btnDSsi.Checked, "SI", "NO")
            modelos.Motor = cmbMotor.SelectedItem.item("mv_id")
            modelos.MotorTexto = cmbMotor.SelectedItem.item("mv_Motor")
            ultVzuMax = txtVzu.Text
            ultVsMax = txtVS.Text
            ultVzuMin = txtVzuBis.Text
            ultVsMin = txtVSBis.Text

            ' ultCalculo is 0 when rbVzu is checked and 1 otherwise.
            ultCalculo = IIf(rbVzu.Checked, 0, 1)

            modelos.VZU = txtVzu.Text
            modelos.VS = txtVS.Text
            modelos.VZUbis = txtVzuBis.Text
            modelos.VSbis = txtVSBis.Text

            modelos.AP = txtApt.Text
            modelos.Diametro = CInt(txtDiam.Text)
            ' No selection (-1) is sent as 0.
            modelos.DiametroX = IIf(lstDiametro.SelectedIndex < 0, 0, lstDiametro.SelectedIndex)
            ' Zero or negative sound power falls back to LimVar(name, 1). Non-numeric text makes
            ' CDbl throw, and the general Catch reports it.
            modelos.LwaST = IIf(CDbl(txtLwaST.Text) > 0, txtLwaST.Text, LimVar("txtLwaST", 1))
            modelos.LwaAB = IIf(CDbl(txtLwaAB.Text) > 0, txtLwaAB.Text, LimVar("txtLwaAB", 1))

            Dim filaMotor As DataRow = miraMotores()

            ' Two-element array holding the motor row's minimum velocity and then its maximum
            ' velocity.
            modelos.limitesVS = {CInt(filaMotor("mv_MinVel")), CInt(filaMotor("mv_MaxVel"))}

            ' Iniciame runs before llenaModelos, and Contador is read only after both have run.
            modelos.Iniciame()
            modelos.llenaModelos()
            lblContador.Text = SacaError("5203", superFrm.textosTB) & ":" & modelos.Contador


            ' The filter is captured before dtReguladores is replaced, because the new table comes
            ' with its own unfiltered default view.
            Dim VistaAct As String = dtReguladores.DefaultView.RowFilter
            dtReguladores = modelos.getModelos
            ' When rFiltro returns False, FILTRO("", "") clears the filter and rewrites the
            ' counter label for the full list.
            If rFiltro(VistaAct, dtReguladores) = False Then
                lblFiltroText.Text = ""
                FILTRO("", "")
            End If

            ' An empty result is raised as a plain Exception, so it reaches msgError through
            ' objError with "Reguladores" as annex.
            If dtReguladores.Rows.Count <= 0 Then
                Throw New Exception(SacaError("5204", superFrm.textosTB))
            End If

            ' Errors thrown by actSeleccion arrive here already as clsError and are shown by the
            ' first Catch.
            actSeleccion()


        Catch ex As clsError
            msgError(ex)

        Catch ex As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex
            msgError(objError)

        Finally
            tbTecnico.Enabled = True
            tbTecnico.Visible = True
        End Try

    End Sub
#End Region

#Region " RUTINAS DE GRID "

    '---Se Inicializa el grid
    Protected Sub actSeleccion()
        Try
            ' The Contains check stops the column from being added twice when the same table is
            ' bound again.
            If dtReguladores.Columns.Contains("RELLENO") = False Then
                dtReguladores.Columns.Add("RELLENO")
            End If

            ' AcceptChanges leaves every row, including the new column's values, in the unchanged
            ' state.
            dtReguladores.AcceptChanges()

            dgSeleccion.DataSource = dtReguladores
            ' The grid shows DefaultView sorted by MODELO then D. CurrentRowIndex is therefore a
            ' view position, and every lookup in this class indexes DefaultView, not Rows.
            dgSeleccion.DataSource.DefaultView.Sort = "MODELO,D"
            dgSeleccion.DataSource.DefaultView.AllowNew = False

            dgSeleccion.TableStyles.Clear()
            Dim miStiloTabla As New DataGridTableStyle
            ' A DataGrid table style applies only when MappingName equals the bound table's
            ' TableName, so the table from getModelos must be named REGULADORES.
            miStiloTabla.MappingName = "REGULADORES"
            dgSeleccion.Stilo(miStiloTabla, False, False)
            Dim miColumna As miColColor
            ' Each column receives the table style in its constructor. The miColumna variable is
            ' overwritten on every line and is not read afterwards.
            miColumna = New miColColor(miStiloTabla, "MODELO", "", "60", "", "", "", 1)
            miColumna = New miColColor(miStiloTabla, "D", "NW", "40", "", "", "", 1)
            miColumna = New miColColor(miStiloTabla, "AREA", "S (m²)", "50", "D", "", "", 1)
            miColumna = New miColColor(miStiloTabla, "VZU", "Vzu.", "50", "D", "", "", 0)
            miColumna = New miColColor(miStiloTabla, "VK", "Vs.", "50", "D", "", "", 0)
            miColumna = New miColColor(miStiloTabla, "AP", "Δpt", "50", "D", "", "", 0)
            miColumna = New miColColor(miStiloTabla, "LWAst", "Lwa[st].", "50", "D", "", "", 0)
            miColumna = New miColColor(miStiloTabla, "LWAab", "Lwa[Ab].", "50", "D", "", "", 0)

            dgSeleccion.relleno(miStiloTabla)
            dgSeleccion.TableStyles.Add(miStiloTabla)

            dgSeleccion.Refresh()


            ' Fills the detail fields from the row at the grid's current position after rebinding.
            CARGAFICHA(dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row)

            Botonera.BontonClick(spnResultado.Tag)


        Catch ex As clsError
            ' A clsError is rethrown unchanged. Any other exception is wrapped in the shared
            ' objError so callers only catch clsError.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub

    Private Sub Grid_Click(ByVal sender As Object, ByVal e As MouseEventArgs) Handles dgSeleccion.MouseDown
        Try
            If dtReguladores.Rows.Count <= 0 Then Exit Sub
            ' A single click refreshes the detail. A double click (Clicks = 2) offers to store the
            ' current row.
            Select Case e.Clicks
                Case 1
                    Dim myHitTestInfo As DataGrid.HitTestInfo
                    myHitTestInfo = dgSeleccion.HitTest(e.X, e.Y)
                    Select Case myHitTestInfo.Type
                        Case DataGrid.HitTestType.Cell
                            ' Only hits on cells reload the detail, so clicks on headers or empty
                            ' grid space are ignored.
                            CARGAFICHA(dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row)

                    End Select

                Case 2
                    Dim w As New frmAvisoNw(SacaError("5206", superFrm.textosTB), "", 1, 1, Nothing)
                    w.ShowDialog()
                    ' The row goes to almacenEBEP.cargaUno only when the dialog returns Yes.
                    If w.DialogResult = System.Windows.Forms.DialogResult.Yes Then
                        almacenEBEP.cargaUno(dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row)
                    End If
                    ' Dispose is needed because forms shown with ShowDialog are not disposed when
                    ' they close.
                    w.Dispose()
            End Select

        Catch ex As clsError
            msgError(ex)

        Catch ex As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#End Region

#Region "RUTINAS AUXILIARES "


    '---Carga los datos del modelo al pie del grid
    Public Sub CARGAFICHA(ByVal Lin As DataRow)

        Try
            'Borra Ficha anterior
            clear_taFiltro()

            ' CInt/CDbl on an empty or non-numeric field throws, and that error is rethrown as
            ' objError. "#,##0" adds group separators, so 12345 becomes "12,345" under an en-US
            ' culture.
            TaDiametro.Text = Format(CInt(Lin("D").ToString), "#,##0")
            taVzu.Text = Format(CInt(Lin("VZU").ToString), "#,##0")
            taApt.Text = Format(CInt(Lin("AP").ToString), "##0")
            ' "#0.0" keeps one decimal, so 3.46 becomes "3.5". The sound and band fields below use
            ' "#0", so 52.6 becomes "53".
            taVs.Text = Format(CDbl(Lin("VK").ToString), "#0.0")
            taLwaST.Text = Format(CDbl(Lin("LWAst").ToString), "#0")
            taLwaAB.Text = Format(CDbl(Lin("LWAab").ToString), "#0")

            'pestaña resultados
            txt63res1.Text = Format(CDbl(Lin("F63str").ToString), "#0")
            ' The first results row shows the F63str through F8000str columns, and its total field
            ' shows LWAst. The second row does the same with the "ab" columns and LWAab.
            txt125res1.Text = Format(CDbl(Lin("F125str").ToString), "#0")
            txt250res1.Text = Format(CDbl(Lin("F250str").ToString), "#0")
            txt500res1.Text = Format(CDbl(Lin("F500str").ToString), "#0")
            txt1000res1.Text = Format(CDbl(Lin("F1000str").ToString), "#0")
            txt2000res1.Text = Format(CDbl(Lin("F2000str").ToString), "#0")
            txt4000res1.Text = Format(CDbl(Lin("F4000str").ToString), "#0")
            txt8000res1.Text = Format(CDbl(Lin("F8000str").ToString), "#0")
            txtDbares1.Text = Format(CDbl(Lin("LWAst").ToString), "#0")

            txt63res2.Text = Format(CDbl(Lin("F63ab").ToString), "#0")
            txt125res2.Text = Format(CDbl(Lin("F125ab").ToString), "#0")
            txt250res2.Text = Format(CDbl(Lin("F250ab").ToString), "#0")
            txt500res2.Text = Format(CDbl(Lin("F500ab").ToString), "#0")
            txt1000res2.Text = Format(CDbl(Lin("F1000ab").ToString), "#0")
            txt2000res2.Text = Format(CDbl(Lin("F2000ab").ToString), "#0")
            txt4000res2.Text = Format(CDbl(Lin("F4000ab").ToString), "#0")
            txt8000res2.Text = Format(CDbl(Lin("F8000ab").ToString), "#0")
            txtDbares2.Text = Format(CDbl(Lin("LWAab").ToString), "#0")

            ' Minimum and maximum Vzu of the selected model are shown as whole numbers with group
            ' separators.
            txtVZUmin.Text = Format(CInt(Lin("VZUmin").ToString), "#,##0")
            txtVZUMax.Text = Format(CInt(Lin("VZUmax").ToString), "#,##0")

            ' Position 2 (EBP) hides the regulation panel and skips sacaRegulacion. Every other
            ' motor fills that panel from the row.
            If cmbMotor.SelectedIndex = 2 Then
                pnVisible.Visible = False
            Else
                pnVisible.Visible = True
                sacaRegulacion(Lin)
            End If

        Catch ex As clsError
            Throw ex

        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError

        End Try

    End Sub

    '---Aplica Filtro a la vista
    Public Sub FILTRO(ByVal Valor As String, ByVal Texto As String)

        Try
            ' An empty Valor removes every clause at once. The counter is shown only when the
            ' unfiltered view has rows.
            If Valor = "" Then
                dtReguladores.DefaultView.RowFilter = ""
                lblFiltroText.Text = ""
                lblContador.Text = ""
                If dtReguladores.DefaultView.Count > 0 Then lblContador.Text = SacaError("5203", superFrm.textosTB) & ":" & dtReguladores.DefaultView.Count
            Else
                ' Clauses and label text accumulate. For example, "MODELO ='X'" followed by "D
                ' =250" gives "MODELO ='X' AND D =250".
                lblFiltroText.Text &= Texto
                If dtReguladores.DefaultView.RowFilter <> "" Then
                    Valor = " AND " & Valor
                End If
                dtReguladores.DefaultView.RowFilter += Valor
                lblContador.Text = SacaError("5203", superFrm.textosTB) & ":" & dtReguladores.DefaultView.Count
            End If

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    '---Aplica Filtro Correspondiente a la casilla si
    Private Sub FiltroSi()

        Try

            ' An empty view has no current row to read a value from.
            If dtReguladores.DefaultView.Count < 1 Then
                Exit Sub
            End If

            Dim sFiltro As String = ""
            Dim sFiltroI As String = ""
            Dim curCell As DataGridCell = dgSeleccion.CurrentCell
            ' The column number is mapped to a field name through the first table style, which is
            ' the one actSeleccion installs.
            Dim sColumna As String = dgSeleccion.TableStyles(0).GridColumnStyles(curCell.ColumnNumber).MappingName
            ' Only the listed names produce a clause. Any other column leaves sFiltro empty, and
            ' nothing is filtered.
            Select Case sColumna
                Case "MODELO"
                    ' Text columns are quoted in the filter expression. Numeric columns such as D,
                    ' B, H and RS are not.
                    sFiltro = "MODELO ='" & dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row("MODELO") & "'"
                    sFiltroI = "MOD=" & dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row("MODELO") & " "
                Case "FORMA"
                    sFiltro = "FORMA ='" & dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row("FORMA") & "'"
                    sFiltroI = "FORMA=" & dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row("FORMA") & " "
                Case "LAMA"
                    sFiltro = "LAMA='" & dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row("LAMA") & "'"
                    sFiltroI = "LAMA=" & dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row("LAMA") & " "
                Case "CONSTRUCCION"
                    sFiltro = "CONSTRUCCION='" & dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row("CONSTRUCCION") & "'"
                    sFiltroI = "CONSTRUCCION=" & dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row("CONSTRUCCION") & " "
                Case "D"
                    sFiltro = "D =" & dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row("D")
                    sFiltroI = "D=" & dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row("D") & " "
                Case "B"
                    sFiltro = "B =" & dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row("B")
                    sFiltroI = "B=" & dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row("B") & " "
                Case "H"
                    sFiltro = "H =" & dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row("H")
                    sFiltroI = "H=" & dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row("H") & " "
                Case "AREA"
                    ' RowFilter expressions need a point as the decimal separator, and converting
                    ' a Double under a comma-decimal culture gives a comma, so the comma is
                    ' replaced here. The label keeps the original text.
                    sFiltro = "AREA =" & Replace(dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row("AREA"), ",", ".")
                    sFiltroI = "AREA=" & dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row("AREA") & " "
                Case "RS"
                    sFiltro = "RS =" & dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row("RS")
                    sFiltroI = "RS=" & dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row("RS") & " "
            End Select

            If sFiltro <> "" Then
                FILTRO(sFiltro, sFiltroI)
            End If

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    '---Aplica Filtro Correspondiente a la casilla no
    Private Sub FiltroNo()

        Try
            ' Unticking a filter clears every clause, not only the one that was added last.
            FILTRO("", "")
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    '---Inicializa el ComboBox de Diametros
    Public Sub IniCmbDiametro()
        Try
            txtDiam.Items.Clear()

            ' The first entry is "0". Calcula sends txtDiam.Text through CInt, so every entry must
            ' be an integer string.
            Dim diamVenturi As String() = {"0", "100", "125", "160", "200", "250", "315", "400"}
            txtDiam.Items.AddRange(diamVenturi)
            ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so
            ' limitesForm is not called here.
            txtDiam.SelectedIndex = 0
        Catch ex As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    '---Al cambiar el diametro seleccionado se recalculan los limites
    Private Sub txt_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtDiam.SelectionChangeCommitted
        ' SelectionChangeCommitted fires only when the user changes the selection, which is when
        ' the limits must be recalculated.
        limitesForm()
    End Sub
    '---Carga el tipo de motor 
    Public Sub IniCmbMotores()
        Try
            cmbMotor.Items.Clear()
            ' Binding the list and setting SelectedIndex may raise SelectedIndexChanged, which
            ' runs cmbMotor_Changed and so updates the image and limits.
            cmbMotor.DataSource = motorEB.listaMotores
            cmbMotor.DisplayMember = "mv_Motor"
            cmbMotor.ValueMember = "mv_Id"
            cmbMotor.SelectedIndex = 0

        Catch ex As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region

    Private Sub cmbMotor_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles cmbMotor.SelectedIndexChanged
        ' EBImg is indexed by the combo position, so it needs at least one image for each motor in
        ' the list.
        picEB.Image = EBImg.Images(cmbMotor.SelectedIndex)
        limitesForm()
    End Sub

End Class
