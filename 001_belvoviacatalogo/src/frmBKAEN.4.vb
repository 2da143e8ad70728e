' Presents a catalogue of models in a grid and shows the selected row's results and sound-band
' values in readout boxes. Estilo builds the grid columns. Moving the current cell feeds the
' matching DefaultView row to CARGAFICHA. FiltroSi turns the current cell into a RowFilter clause
' that FILTRO adds to dtModels.DefaultView. Before a calculation, fichaRevisada calls limitesForm
' to load the input limits from iModel and then checks the input boxes. Option Compare Text makes
' every string comparison here case-insensitive, including the column-name, form-name and product
' checks.
Option Compare Text

Imports belvovia.controles
Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports BELVOVIA.Calculators.SoldeVo.Compuertas
Imports belvovia.datos.Maquinas.clases


Partial Public Class frmBKAEN
    Inherits frmBaseA

    '-------> Declaraciones


    Public Sub Estilo(ByRef df As belvovia.controles.miDGW)      ' Define usuario y los encabezados de las columnas
        ' Columns are cleared first, so calling Estilo again rebuilds the grid instead of adding
        ' duplicate columns.
        With df
            .Columns.Clear()
            .colorBelvovia = True
            .miStilo(False, True, misFiltros, False)
        End With

        ' Each miCol receives the grid itself, and these constructions set the column layout in
        ' this order: model, dimensions, area, weight, then the result columns.
        Dim colModelo As New miCol(df, "MODELO", "", 40, True, alin.izq, "", True, True, Nothing, "", False)
        Dim colB As New miCol(df, "B", "B", 35, True, alin.izq, "", True, True, Nothing, "", False)
        Dim colH As New miCol(df, "H", "H", 35, True, alin.izq, "", True, True, Nothing, "", False)
        Dim colL As New miCol(df, "L", "L", 40, True, alin.izq, "", True, False, Nothing, "", False)

        Dim colArea As New miCol(df, "AREA", "S", 40, False, alin.der, "[m²]", True, False, Nothing, "", False)

        Dim colPeso As New miCol(df, "PESO", "Kg", 40, False, alin.der, "[Kg]", True, False, Nothing, "", False)

        Dim colVzu As New miCol(df, "VZU", "Vzu", 45, False, alin.der, "[m³/h]", True, False, Nothing, "", False)
        Dim colVs As New miCol(df, "VS", "Vstirn", 45, False, alin.der, "[m/s]", True, False, Nothing, "", False)
        Dim colAp As New miCol(df, "AP", "Δpts", 45, False, alin.der, "[Pa]", True, False, Nothing, "", False)
        Dim colLwaStr As New miCol(df, "LWAstr", "Lwa[st]", 45, False, alin.der, "[dB(A)]", True, False, Nothing, "", False)
        Dim colLwaAb As New miCol(df, "LWAab", "Lwa[ab]", 45, False, alin.der, "[dB(A)]", True, False, Nothing, "", False)


        pnLWAab.Visible = True
        df.reCol(pnGrid.Width - 15)
    End Sub

    Private Sub Gd_move(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles dgSeleccion.CurrentCellChanged
        Try
            ' With no rows there is nothing to show, so the readout boxes keep their previous
            ' values.
            If dtModels.Rows.Count <= 0 Then
                Exit Sub
            End If
            ' The grid index is resolved through DefaultView rather than dtModels.Rows, because
            ' the grid follows the filtered and sorted view. Any exception here, such as
            ' CurrentRow being Nothing, is swallowed.
            Dim dRow As DataRow = dtModels.DefaultView(Me.dgSeleccion.CurrentRow.Index).Row
            CARGAFICHA(dRow)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) _
        Handles dgSeleccion.CellMouseDoubleClick
        ' Double-clicking offers to store a model only when withBIMLinear is False.
        If withBIMLinear = False Then
            ' Header and row-header clicks report index -1 and are ignored.
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Dim aviso As New frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)
                aviso.ShowDialog()
                If aviso.DialogResult = Windows.Forms.DialogResult.Yes Then
                    ' The row is taken from CurrentRow mapped through DefaultView, as in Gd_move,
                    ' and is stored only if the user answers Yes.
                    almacenBK.CargaUno(dtModels.DefaultView(Me.dgSeleccion.CurrentRow.Index).Row)
                End If
                aviso.Dispose()
            End If
        End If
    End Sub


    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try
            ' Each value is converted with ToString before String.Format, and a numeric format
            ' specifier has no effect on a string argument, so every box shows the stored text as
            ' is.
            txtVZU_r.Text = String.Format("{0:#,##0}", Lin("VZU").ToString)
            txtVstirn_r.Text = String.Format("{0:0#.#0}", Lin("VS").ToString)
            txtAPT_r.Text = String.Format("{0:#0}", Lin("AP").ToString)
            txtLWAst_r.Text = String.Format("{0:#0}", Lin("LWAstr").ToString)
            ' Eight octave bands, 63 to 8000, are shown for the st side; the ab side below repeats
            ' the same eight bands.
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

            ' The Botonera click runs only after every box is filled, so it never sees a
            ' half-loaded sheet.
            Botonera.BontonClick(spnResultado.Tag)
        Catch ex1 As clsError
            Throw ex1
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub


    Public Sub FILTRO(ByVal Valor As String, ByVal Texto As String)
        Try
            ' An empty Valor clears both the caption and the whole filter, so filters can only be
            ' reset together, never one clause at a time.
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                msjFiltro.Text &= Texto
                ' Clauses accumulate with AND; for example, a RowFilter of B=500 plus Valor H=300
                ' becomes B=500 AND H=300.
                If dtModels.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                dtModels.DefaultView.RowFilter &= Valor
            End If
            ' The total reflects the rows left in the view after the filter change.
            msjTotal.Text = SacaError("5203", textosTB) & ":" & dtModels.DefaultView.Count

        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    Private Sub FiltroSi()
        Try
            Dim Value As String = ""
            Dim Caption As String = ""
            If dtModels.DefaultView.Count < 1 Then Exit Sub
            Dim midgCeldaActiva As DataGridViewCell = Me.dgSeleccion.CurrentCell
            Dim Nombre_Columna As String = midgCeldaActiva.DataGridView.Columns(midgCeldaActiva.ColumnIndex).Name
            Dim Caption_Columna As String = midgCeldaActiva.DataGridView.Columns(midgCeldaActiva.ColumnIndex).HeaderText
            ' Only columns listed in misFiltros can be filtered, and a column that already has a
            ' clause in the current RowFilter is not added again.
            If Array.Exists(misFiltros, Function(x) x = Nombre_Columna) AndAlso Not (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & Nombre_Columna & "=") Then
                If midgCeldaActiva.ValueType.Name = "String" Then
                    ' String values are quoted and any single quote is doubled, so O'K becomes
                    ' 'O''K' in the filter expression.
                    Value = String.Format("{0}='{1}'", Nombre_Columna, Convert.ToString(midgCeldaActiva.Value).Replace("'", "''"))
                Else
                    ' Invariant culture keeps the decimal point, so 2.5 stays 2.5 and is not
                    ' written as 2,5, which the filter parser would misread.
                    Value = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", Nombre_Columna, midgCeldaActiva.Value)

                End If
                Caption = String.Format("{0}={1} ", Caption_Columna, midgCeldaActiva.Value)
            End If
            ' Value stays empty when the column is not filterable or is already filtered, and in
            ' that case the filter is left untouched.
            If Value = "" Then Exit Sub
            FILTRO(Value, Caption)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    Private Sub Navegar(ByVal file As String)
        Try
            ' A path that does not exist navigates to an empty string instead of failing.
            visorHtml.Navigate(If(System.IO.File.Exists(file), file, ""))
        Catch ex1 As clsError
            msgError(ex1)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''''''''''''''''''''''''''''''''' Comprobar REGISTROS DEL FORMULARIO '''''''''''''''''''''''''''''
    Private Sub fichaRevisada()
        Try
            ' Limits are loaded first, so LimitesMira checks against the currently selected model
            ' and dimensions.
            limitesForm()
            'definimos a 0 los campos Vzu, Vstirn, Apt, Lwa
            If txtVzu.Text = "" Then txtVzu.Text = 0
            If txtVstirn.Text = "" Then txtVstirn.Text = 0
            If txtApt.Text = "" Then txtApt.Text = 0
            If txtLwaST.Text = "" Then txtLwaST.Text = 0

            ' Comparing the text with 0 converts it to a number; text that is not numeric raises
            ' an exception, which ends up wrapped in objError.
            If txtVzu.Text <> 0 Then
                If txtVzu.LimitesMira(0, 0, False) = False Then
                    txtVzu.Focus()
                    Throw New Exception(String.Format("{0} Vzu +{1}{2}", SacaError("5201", textosTB), vbNewLine & vbNewLine, txtVzu.limiteText))
                End If
            End If

            If txtVstirn.Text <> 0 Then
                If txtVstirn.LimitesMira(0, 0, False) = False Then
                    txtVstirn.Focus()
                    Throw New Exception(String.Format("{0} Vs +{1}{2}", SacaError("5201", textosTB), vbNewLine & vbNewLine, txtVstirn.limiteText))
                End If
            End If

            If txtApt.Text <> 0 Then
                If txtApt.LimitesMira(0, 0, False) = False Then
                    txtApt.Focus()
                    Throw New Exception(String.Format("{0} Apt {1}{2}", SacaError("5201", textosTB), vbNewLine & vbNewLine, txtApt.limiteText))
                End If
            End If

            If txtLwaST.Text <> 0 Then
                If txtLwaST.LimitesMira(0, 0, False) = False Then
                    txtLwaST.Focus()
                    Throw New Exception(String.Format("{0} Lwa (ST) {1}{2}", SacaError("5201", textosTB), vbNewLine & vbNewLine, txtLwaST.limiteText))
                End If
            End If

            ' At least one of the four inputs must be non-zero; for example, all four left blank
            ' leads to message 5210 with focus on Vzu.
            If txtVzu.Text = 0 And txtVstirn.Text = 0 And txtApt.Text = 0 And txtLwaST.Text = 0 Then
                txtVzu.Focus()
                Throw New Exception(SacaError("5210", textosTB))
            End If


        Catch ex1 As clsError
            Throw ex1
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub limitesForm()
        Try
            Dim vsMin As Double
            Dim vsMax As Double
            Dim aptMin As Integer
            Dim aptMax As Integer
            Dim lwaMin As Integer
            Dim lwaMax As Integer

            'saca los limites de VS
            vsMin = iModel.VsLim(0)
            vsMax = iModel.VsLim(1)

            'Saca los limites de APT
            aptMin = iModel.AptLim(0)
            aptMax = iModel.AptLim(1)

            'saca los limites de LWA
            lwaMin = iModel.LwaLim(0)
            lwaMax = iModel.LwaLim(1)

            'saca los limites de VZU
            Dim zu() As Integer = iModel.VzuLim(cmbB.SelectedItem, lstB.SelectedItem, cmbH.SelectedItem, lstH.SelectedItem)
            Dim vzuMin As Integer = zu(0)
            Dim vzuMax As Integer = zu(1)

            'Poner limites a las cajas
            txtVzu.limiteMinimo = vzuMin
            txtVzu.limiteMaximo = vzuMax

            txtVstirn.limiteMinimo = vsMin
            txtVstirn.limiteMaximo = vsMax

            txtApt.limiteMinimo = aptMin
            txtApt.limiteMaximo = aptMax

            txtLwaST.limiteMinimo = lwaMin
            txtLwaST.limiteMaximo = lwaMax

        Catch ex1 As clsError
            Throw ex1
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub
    Public Sub miAlmacen()
        Dim frmAlmacen As Form
        ' With Proyecto = 0 the store window is an MDI child, and an open BK store window is
        ' reused and restored instead of a second one being created.
        If Proyecto = 0 Then

            Dim childFormArray As System.Windows.Forms.Form() = Me.MdiParent.MdiChildren

            For Each frmAlmacen In childFormArray
                If TypeOf frmAlmacen Is frmAlmacenBK Then
                    If CType(frmAlmacen, frmAlmacenBK).miProducto = "BK" Then
                        With CType(frmAlmacen, frmAlmacenBK)
                            .Show()
                            .Focus()
                            .WindowState = FormWindowState.Normal
                        End With
                        Exit Sub
                    End If
                End If
            Next


            Dim objTB As DataTable
            objTB = almacenBK.getAlmacen()
            ' The new window is parented to ParentForm and opened with mode 0.
            With New frmAlmacenBK(objTB, "BK", 0)
                .MdiParent = Me.ParentForm
                .Show()
                .Focus()
            End With
        Else
            ' Outside that case the store opens as a modal dialog with mode 9 and is disposed when
            ' it closes.
            Dim objTB As DataTable
            objTB = almacenBK.getAlmacen()
            Using frmNuevo As New frmAlmacenBK(objTB, "BK", 9)
                frmNuevo.ShowDialog()
                frmNuevo.Focus()
            End Using
        End If
    End Sub

    Public Sub lanzame(ByVal l As DataRow)
        Try


            ' Fields are loaded only when the caller is frmProyecto; for any other caller, lanzame
            ' does nothing.
            If llamado.Name = "frmProyecto" Then

                Me.cmbModelo.SelectedValue = l("MODELO")
                Me.btnASG.Checked = If(l("ASG") = "ASG", True, False)
                Me.cmbB.Text = l("B")
                ' The first entry of each list is selected after the dimension text is set.
                lstB.SelectedIndex = 0
                Me.cmbH.Text = l("H")
                lstH.SelectedIndex = 0
                Me.cmbL.Text = l("L")
                Me.cmbCalculo.SelectedValue = "Vzu"
                txtVzu.Text = String.Format("{0:#,##0}", l("VZU").ToString)

                ' A row from a table with an xTipo column keeps its own CODIGO, while any other
                ' row gets the default code from codigoOn.
                If l.Table.Columns.Contains("xTipo") Then
                    miNwCode = l("CODIGO")
                Else
                    miNwCode = codigoOn()

                End If

                ' Calcula runs only after every input has been set from the row.
                Calcula()

            End If

        Catch ex1 As clsError
            msgError(ex1)
        Catch ex As Exception
            msgError(ex.Message)
        End Try

    End Sub
    Public Function codigoOn() As String
        Try
            ' Builds the default code from twelve fixed segments joined by hyphens, giving
            ' BKAEN-0000-000-000-SV-0-0-72-HAN-Z00-R0-00.
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}", {"BKAEN", "0000", "000", "000", "SV", "0", "0", "72", "HAN", "Z00", "R0", "00"})
        Catch ex As Exception

            Return Nothing
        End Try
    End Function

    Public Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean
        Try
            ' The row is passed ByRef to the code dialog, and the result depends only on the
            ' dialog's estado.
            Using ventana As New frmBKAENcode(l)
                ventana.ShowDialog()
                ' An estado of False, or any exception while the dialog is shown, makes the
                ' function return False; otherwise it returns True.
                If (ventana.estado = False) Then Throw New Exception

            End Using

        Catch ex1 As Exception
            Return False
        End Try
        Return True
    End Function
End Class
