' Backs a regulator selection form. It checks and normalises the input fields against limits
' derived from the chosen motor and size, and it loads a selected result row into the detail
' panels. It also narrows the result grid by building DataView row filters from clicked cells.
' fichaRevisada calls limitesForm first, and limitesForm reads the motor row through miraMotores,
' so the checks use limits that were set just before them. Filter clauses pile up in
' dtReguladores.DefaultView.RowFilter and, in step, in the msjFiltro text, and FILTRO appends to
' or clears both together. Option Compare Text makes every string comparison here
' case-insensitive, including the column whitelist test, the Motor codes and the form names.
Option Compare Text
Imports System.Data.SqlClient
Imports BELVOVIA.Reports.Catalogo
Imports belvovia.catalogo.dsSelecc
Imports belvovia.catalogo.dsSeleccTableAdapters
Imports belvovia.catalogo.dsInformes
Imports belvovia.catalogo.dsInformesTableAdapters
Imports belvovia.controles
Imports belvovia.datos.Excepcion
Imports belvovia.datos.datos
Imports belvovia.datos.clas
Imports belvovia.Reports.Products
Imports belvovia.Calculators
Imports BELVOVIA.Luft.Documentation.API.Models
Imports belvovia.catalogo.dsTextos

Partial Public Class frmVRAPPSSSS
    Inherits belvovia.controles.frmBaseA

#Region "MOSTRAR FICHA"
    ''' <summary>
    ''' Fills the result and detail panels from one result row. When VZU_bis is 0 the controls in
    ''' pnMinimo are hidden and both panels take the small size; otherwise they are shown at the
    ''' large size. Each text field takes its column's text: the F63 to F8000 columns come in four
    ''' groups of eight (str, str_bis, ab, ab_bis).
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try

            ' The column text goes through CDbl, so a null or non-numeric value raises here and is
            ' wrapped into objError below.
            If CDbl(Lin("VZU_bis").ToString()) = 0 Then
                For Each ctr As Control In pnMinimo.Controls
                    ctr.Visible = False
                Next
                pnMaximo.tamano = controles.tamano.pequeno
                pnMinimo.tamano = controles.tamano.pequeno
            Else
                For Each ctr As Control In pnMinimo.Controls
                    ctr.Visible = True
                Next
                pnMinimo.tamano = controles.tamano.grandeMlayouts
                pnMaximo.tamano = controles.tamano.grandeMlayouts
            End If

            txtVZU_r.Text = String.Format("{0:#,##0}", Lin("VZU").ToString)
            txtVZUbis_r.Text = String.Format("{0:#,##0}", Lin("VZU_bis").ToString)
            txtVS_r.Text = String.Format("{0:0#.#0}", Lin("VK").ToString)
            txtVSbis_r.Text = String.Format("{0:0#.#0}", Lin("VK_bis").ToString)
            txtAPT_r.Text = String.Format("{0:#0}", Lin("AP").ToString)
            txtAPTbis_r.Text = String.Format("{0:#0}", Lin("AP").ToString)
            txtLWAst_r.Text = String.Format("{0:#0}", Lin("LWAst").ToString)
            txtLWAstbis_r.Text = String.Format("{0:#0}", Lin("LWAst_bis").ToString)
            txtLWAab_r.Text = String.Format("{0:#0}", Lin("LWAab").ToString)
            txtLWAabbis_r.Text = String.Format("{0:#0}", Lin("LWAab_bis").ToString)

            txt63st.Text = String.Format("{0:#0}", Lin("F63str").ToString)
            txt125st.Text = String.Format("{0:#0}", Lin("F125str").ToString)
            txt250st.Text = String.Format("{0:#0}", Lin("F250str").ToString)
            txt500st.Text = String.Format("{0:#0}", Lin("F500str").ToString)
            txt1000st.Text = String.Format("{0:#0}", Lin("F1000str").ToString)
            txt2000st.Text = String.Format("{0:#0}", Lin("F2000str").ToString)
            txt4000st.Text = String.Format("{0:#0}", Lin("F4000str").ToString)
            txt8000st.Text = String.Format("{0:#0}", Lin("F8000str").ToString)

            txt63st_bis.Text = String.Format("{0:#0}", Lin("F63str_bis").ToString)
            txt125st_bis.Text = String.Format("{0:#0}", Lin("F125str_bis").ToString)
            txt250st_bis.Text = String.Format("{0:#0}", Lin("F250str_bis").ToString)
            txt500st_bis.Text = String.Format("{0:#0}", Lin("F500str_bis").ToString)
            txt1000st_bis.Text = String.Format("{0:#0}", Lin("F1000str_bis").ToString)
            txt2000st_bis.Text = String.Format("{0:#0}", Lin("F2000str_bis").ToString)
            txt4000st_bis.Text = String.Format("{0:#0}", Lin("F4000str_bis").ToString)
            txt8000st_bis.Text = String.Format("{0:#0}", Lin("F8000str_bis").ToString)

            txt63ab.Text = String.Format("{0:#0}", Lin("F63ab").ToString)
            txt125ab.Text = String.Format("{0:#0}", Lin("F125ab").ToString)
            txt250ab.Text = String.Format("{0:#0}", Lin("F250ab").ToString)
            txt500ab.Text = String.Format("{0:#0}", Lin("F500ab").ToString)
            txt1000ab.Text = String.Format("{0:#0}", Lin("F1000ab").ToString)
            txt2000ab.Text = String.Format("{0:#0}", Lin("F2000ab").ToString)
            txt4000ab.Text = String.Format("{0:#0}", Lin("F4000ab").ToString)
            txt8000ab.Text = String.Format("{0:#0}", Lin("F8000ab").ToString)

            txt63ab_bis.Text = String.Format("{0:#0}", Lin("F63ab_bis").ToString)
            txt125ab_bis.Text = String.Format("{0:#0}", Lin("F125ab_bis").ToString)
            txt250ab_bis.Text = String.Format("{0:#0}", Lin("F250ab_bis").ToString)
            txt500ab_bis.Text = String.Format("{0:#0}", Lin("F500ab_bis").ToString)
            txt1000ab_bis.Text = String.Format("{0:#0}", Lin("F1000ab_bis").ToString)
            txt2000ab_bis.Text = String.Format("{0:#0}", Lin("F2000ab_bis").ToString)
            txt4000ab_bis.Text = String.Format("{0:#0}", Lin("F4000ab_bis").ToString)
            txt8000ab_bis.Text = String.Format("{0:#0}", Lin("F8000ab_bis").ToString)

            'Actulizo datos de placa


            txtVZUmin.Text = String.Format("{0:#,##0}", Lin("VZUmin").ToString)
            txtVZUMax.Text = String.Format("{0:#,##0}", Lin("VZUmax").ToString)

            ' Only motor codes "0" and "1" get regulation values; any other code hides pnEIK.
            ' sacaRegulacion also sets pnEIK visible itself.
            If Lin("Motor") = "0" Or Lin("Motor") = "1" Then
                pnEIK.Visible = True
                'Busco los valores del EIK
                sacaRegulacion(Lin)
            Else

                pnEIK.Visible = False


            End If

            'Saco el radial
            Botonera.BontonClick(spnResultado.Tag)

        Catch ex As belvovia.datos.Excepcion.clsError
            ' A clsError passes up unchanged. Any other exception is stored in the shared objError
            ' and that object is thrown, so callers only ever receive clsError.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
#End Region

#Region "filtro"
    ''' <summary>
    ''' Adds one clause to the grid's row filter, or clears the whole filter and its message when
    ''' Valor is empty. Clauses are joined with AND, so each call narrows the result further: an
    ''' existing "D=400" plus "Motor='1'" gives "D=400 AND Motor='1'". The total line is then
    ''' rebuilt from message 5203 and the view's new count. Errors are shown to the user rather than
    ''' thrown.
    ''' </summary>
    Public Sub FILTRO(ByVal Valor As String, ByVal Texto As String)
        Try

            If Valor = "" Then
                msjFiltro.Text = ""
                dtReguladores.DefaultView.RowFilter = ""
            Else


                Dim new_valor As String
                If dtReguladores.DefaultView.RowFilter <> "" Then
                    new_valor = " AND " & Valor

                Else
                    new_valor = Valor

                End If
                dtReguladores.DefaultView.RowFilter += new_valor
                msjFiltro.Text += Texto

            End If
            msjTotal.Text = SacaError("5203", superFrm.textosTB) & ":" & dtReguladores.DefaultView.Count
        Catch ex As Exception
            msgError(ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Builds a filter clause from the grid's current cell and hands it to FILTRO. Nothing happens
    ''' when the view is empty, when the column is not in misFiltros, or when that column already
    ''' has a clause. A missing current cell raises inside the Try and is shown as a message.
    ''' </summary>
    Private Sub FiltroSi()
        Try

            Dim Valor As String = ""
            Dim Texto As String = ""
            If (dtReguladores.DefaultView.Count) < 1 Then Exit Sub
            Dim lCelda As DataGridViewCell = dgSeleccion.CurrentCell
            Dim lColumna As String = lCelda.DataGridView.Columns(lCelda.ColumnIndex).Name
            Dim lCeldaText As String = lCelda.DataGridView.Columns(lCelda.ColumnIndex).HeaderText


            ' Only columns listed in misFiltros can be filtered. In the test below, prefixing the
            ' filter with " AND " lets the first clause match as well as later ones. It also keeps
            ' column D from matching ND, since " AND ND=2" does not contain " AND D=".
            If Array.Exists(Of String)(misFiltros, Function(x) x = lColumna) Then

                ' This keeps a column from being filtered twice. The test looks for the column's
                ' clause (name followed by =) in the filter text.
                If Not ((" AND " & dtReguladores.DefaultView.RowFilter).Contains(" AND " & lColumna & "=")) Then
                    ' Text values are quoted with embedded quotes doubled, so a'b becomes 'a''b'.
                    ' Other values use the invariant culture, so a decimal is written 2.5 rather
                    ' than 2,5, which is what the RowFilter expression syntax reads.
                    If lCelda.ValueType.Name = "String" Then
                        Valor = String.Format("{0}='{1}'", lColumna, Convert.ToString(lCelda.Value).Replace("'", "''"))
                    Else
                        Valor = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", lColumna, lCelda.Value)
                    End If

                    ' The message uses the column header and the raw value, so it reads as the
                    ' user sees the grid, not in filter syntax.
                    Texto = String.Format("{0}={1} ", lCeldaText, lCelda.Value)
                End If
            End If

            If Valor <> "" Then
                FILTRO(Valor, Texto)
            End If

        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
#End Region

#Region "navega"
    ''' <summary>
    ''' Shows a local file in visorHtml. When the path doesn't exist, an empty string is passed
    ''' instead of the missing path.
    ''' </summary>
    Private Sub Navegar(ByVal file As String)
        Try


            Dim miArchivo As String = If(IO.File.Exists(file), file, "")
            visorHtml.Navigate(miArchivo)
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region
#Region "Calcula"

    ''' <summary>
    ''' Normalises and checks the inputs before a calculation, focusing the offending field and
    ''' throwing on the first failure. limitesForm must run first because LimitesMira checks against
    ''' the limits it sets. The text fields are compared to numbers through implicit conversion, so
    ''' non-numeric text raises and is wrapped into objError.
    ''' </summary>
    Private Sub fichaRevisada()
        Try

            limitesForm()

            ' Blank fields become 0. A lone second flow moves into the first field, and equal
            ' values then clear the second: 0 and 600 become 600 and 600, then 600 and 0.
            If txtVzu.Text = "" Then txtVzu.Text = 0
            If txtVzuBis.Text = "" Then txtVzuBis.Text = 0
            If txtVzu.Text = 0 And txtVzuBis.Text <> 0 Then txtVzu.Text = txtVzuBis.Text
            If txtVzu.Text = txtVzuBis.Text Then txtVzuBis.Text = 0
            ' Flows pass through Integer for the swap, so a fractional flow comes back rounded. After
            ' this block the first field always holds the larger value, e.g. 500 and 800 become
            ' 800 and 500.
            If CDbl(txtVzu.Text) < CDbl(txtVzuBis.Text) Then
                Dim z1 As Integer = txtVzu.Text
                Dim z2 As Integer = txtVzuBis.Text
                txtVzu.Text = z2
                txtVzuBis.Text = z1
            End If
            If txtVs.Text = "" Then txtVs.Text = 0
            If txtVsBis.Text = "" Then txtVsBis.Text = 0
            If txtVs.Text = 0 And txtVsBis.Text <> 0 Then txtVs.Text = txtVsBis.Text
            If txtVs.Text = txtVsBis.Text Then txtVsBis.Text = 0
            ' The velocities are ordered the same way, but through Double, so a value such as 2.5
            ' keeps its fraction.
            If CDbl(txtVs.Text) < CDbl(txtVsBis.Text) Then
                Dim z1 As Double = txtVs.Text
                Dim z2 As Double = txtVsBis.Text
                txtVs.Text = z2
                txtVsBis.Text = z1
            End If


            If txtApt.Text = "" Then txtApt.Text = 0
            If txtLwaST.Text = "" Then txtLwaST.Text = 0
            If txtLwaAB.Text = "" Then txtLwaAB.Text = 0

            ' Index 0 checks by flow and any other index checks by velocity. The first value is
            ' required and must be within limits; the second is checked only when it is non-zero.
            If cmbCalculo.SelectedIndex = 0 Then
                If txtVzu.Text = 0 OrElse Not txtVzu.LimitesMira(0, 0, False) Then
                    txtVzu.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Vzu +" & vbCrLf & vbCrLf & txtVzu.limiteText)
                End If


                If txtVzuBis.Text <> 0 Then
                    If Not txtVzuBis.LimitesMira(0, 0, False) Then
                        txtVzuBis.Focus()
                        Throw New Exception(SacaError("5201", superFrm.textosTB) & " Vzu -" & vbCrLf & vbCrLf & txtVzuBis.limiteText)
                    End If
                End If

            Else
                If txtVs.Text = 0 OrElse Not txtVs.LimitesMira(0, 0, False) Then
                    txtVs.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Vs +" & vbCrLf & vbCrLf & txtVs.limiteText)
                End If

                If txtVsBis.Text <> 0 Then

                    If Not txtVsBis.LimitesMira(0, 0, False) Then
                        txtVsBis.Focus()
                        Throw New Exception(SacaError("5201", superFrm.textosTB) & " Vs -" & vbCrLf & vbCrLf & txtVsBis.limiteText)
                    End If
                End If
            End If

            ' Apt is required in every mode. The two Lwa fields may stay 0 and are checked only
            ' when they are given.
            If txtApt.Text = 0 OrElse Not txtApt.LimitesMira(0, 0, False) Then
                txtApt.Focus()
                Throw New Exception(SacaError("5201", superFrm.textosTB) & " Apt " & vbCrLf & vbCrLf & txtApt.limiteText)
            End If

            If txtLwaST.Text <> 0 Then
                If Not txtLwaST.LimitesMira(0, 0, False) Then
                    txtLwaST.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Lwa (ST) " & vbCrLf & vbCrLf & txtLwaST.limiteText)
                End If
            End If
            If txtLwaAB.Text <> 0 Then
                If Not txtLwaAB.LimitesMira(0, 0, False) Then
                    txtLwaAB.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Lwa (AB) " & vbCrLf & vbCrLf & txtLwaAB.limiteText)
                End If
            End If

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

#End Region
#Region "Limites"
    ''' <summary>
    ''' Sets the allowed ranges on the input fields. Velocity limits come from the selected motor's
    ''' row, while Apt and Lwa use fixed ranges of 50–1000 and 10–100. The flow range comes from
    ''' iModel.SacaVzusPPS, which takes the velocity range and the size selection and returns the
    ''' minimum at index 0 and the maximum at index 1. Both fields of each pair share one range.
    ''' </summary>
    Private Sub limitesForm()
        Try


            Dim conGrupo As DataRow = miraMotores()
            Dim lMinVel As Integer = conGrupo("mv_MinVel")
            Dim lMaxVel As Integer = conGrupo("mv_MaxVel")
            Dim lMinApt As Integer = 50
            Dim lMaxApt As Integer = 1000

            Dim minLwa As Integer = 10
            Dim maxLwa As Integer = 100
            Dim minVzu As Integer
            Dim maxVzu As Integer


            ' When cmbNW's selected item equals 0, an empty string is passed in place of lstNW's
            ' selection.
            If cmbNW.SelectedItem = 0 Then
                Dim lComponentes As Integer() = iModel.SacaVzusPPS(lMinVel, lMaxVel, cmbNW.SelectedItem, "")
                minVzu = lComponentes(0)
                maxVzu = lComponentes(1)
            Else
                Dim lComponentes As Integer() = iModel.SacaVzusPPS(lMinVel, lMaxVel, cmbNW.SelectedItem, lstNW.SelectedItem)
                minVzu = lComponentes(0)
                maxVzu = lComponentes(1)
            End If


            txtVzu.limiteMinimo = minVzu
            txtVzu.limiteMaximo = maxVzu

            txtVzuBis.limiteMinimo = minVzu
            txtVzuBis.limiteMaximo = maxVzu

            txtVs.limiteMinimo = lMinVel
            txtVs.limiteMaximo = lMaxVel

            txtVsBis.limiteMinimo = lMinVel
            txtVsBis.limiteMaximo = lMaxVel

            txtApt.limiteMinimo = lMinApt
            txtApt.limiteMaximo = lMaxApt

            txtLwaST.limiteMinimo = minLwa
            txtLwaST.limiteMaximo = maxLwa

            txtLwaAB.limiteMinimo = minLwa
            txtLwaAB.limiteMaximo = maxLwa

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
#End Region

#Region "Almacen"
    ''' <summary>
    ''' Opens the store form for this product. In catalogue mode one MDI child per product is kept:
    ''' an open one is brought forward and the method returns, and otherwise a new one is created as
    ''' a child of ParentForm. In project mode the form opens modally and is disposed once closed.
    ''' Both paths pass the second-velocity and second-flow texts, keyed by field name.
    ''' </summary>
    Public Sub miAlmacen()
        If Proyecto = AreaProducto.catalogo Then
            For Each misform As Form In Me.MdiParent.MdiChildren
                If TypeOf (misform) Is frmAlmacenREG Then
                    If CType(misform, frmAlmacenREG).miProducto = "VRAPPS" Then
                        With CType(misform, frmAlmacenREG)

                            .Show()
                            .Focus()
                            .WindowState = FormWindowState.Normal
                        End With

                        Exit Sub
                    End If
                End If
            Next

            Dim lAlm As Data.DataTable
            lAlm = almacenVRAPPS.getAlmacen
            Dim miAlm As New frmAlmacenREG(lAlm, "VRAPPS", AreaProducto.catalogo, New Dictionary(Of String, String) From {{"txtVsBis", txtVsBis.Text}, {"txtVzuBis", txtVzuBis.Text}})


            miAlm.MdiParent = Me.ParentForm
            miAlm.Show()
            miAlm.Focus()
            Exit Sub

        End If
        Dim lAlma As Data.DataTable
        lAlma = almacenVRAPPS.getAlmacen
        Dim miAlmacen1 As New frmAlmacenREG(lAlma, "VRAPPS", AreaProducto.proyecto, New Dictionary(Of String, String) From {{"txtVsBis", txtVsBis.Text}, {"txtVzuBis", txtVzuBis.Text}})
        miAlmacen1.ShowDialog()
        miAlmacen1.Focus()
        miAlmacen1.Dispose()

    End Sub
#End Region

    ''' <summary>
    ''' Returns the "VRA-PPS" motor row for the mv_id of the item chosen in cmbMotor; with nothing
    ''' selected the lookup raises and is wrapped into objError. limitesForm reads its velocity
    ''' limits from this row.
    ''' </summary>
    Public Function miraMotores() As DataRow
        Try
            miraMotores = iMotor.buscaMotor("VRA-PPS", cmbMotor.SelectedItem.item("mv_id"))
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Function


    ''' <summary>
    ''' Fills the inputs from a project row and runs Calcula, but only when the calling form is
    ''' named frmProyecto. MOTOR "P" maps to index 2 and any other code is used as the index itself;
    ''' AIRE "Z" maps to 0 and anything else to 1. The calculation is always set to run by flow.
    ''' </summary>
    Public Sub lanzame(ByVal l As DataRow)
        Try


            If llamado.Name = "frmProyecto" Then
                cmbNW.Text = CStr(l("D").ToString)
                lstNW.SelectedIndex = 0
                cmbMotor.SelectedIndex = If(l("MOTOR").ToString = "P", 2, l("MOTOR").ToString) '0, 1, 2
                cmbFlujo.SelectedIndex = If(l("AIRE").ToString = "Z", 0, 1)

                ' A row without a VZU_bis column is treated as single-flow, so the mode is 0 and
                ' the second flow is 0.
                cmbCaudal.SelectedIndex = If(Not l.Table.Columns.Contains("VZU_bis") OrElse l("VZU_bis").ToString = "0", 0, 1)
                cmbCalculo.SelectedIndex = 0
                txtVzu.Text = String.Format("{0:#,##0}", l("VZU").ToString)
                txtVzuBis.Text = If(l.Table.Columns.Contains("VZU_bis") AndAlso l("VZU_bis").ToString <> "0", String.Format("{0:#,##0}", l("VZU_bis").ToString), 0)

                txtApt.Text = String.Format("{0:#0}", l("AP").ToString)
                Calcula()
            End If


        Catch ex As Exception
            msgError(ex.Message)
        End Try

    End Sub

#Region "Regulacion"

    ''' <summary>
    ''' Shows the regulation values for a row. The colours are reset to blue on white first, so a
    ''' red mark from an earlier row doesn't stay. The TP fields turn red when rTPmax is below 20
    ''' for motor "0" or below 30 for motor "1", so 25 marks a motor "1" row but not a motor "0"
    ''' row.
    ''' </summary>
    Public Sub sacaRegulacion(ByVal lin As DataRow)


        txtTPmin.BackColor = Color.FromArgb(255, 255, 255)
        txtTPmax.BackColor = Color.FromArgb(255, 255, 255)


        txtTPmin.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPmax.ForeColor = Color.FromArgb(0, 0, 254)
        pnEIK.Visible = True
        ' CInt rounds to the nearest whole number with halves going to even, so 1234.5 shows as
        ' 1234.
        txtCN12.Text = CInt(lin("rVZUnom"))
        txtCNmin.Text = String.Format("{0:#,##0}", lin("rVZUmin").ToString)
        txtCNmax.Text = String.Format("{0:#,##0}", lin("rVZUmax").ToString)

        txtTPmin.Text = String.Format("{0:#,##0}", lin("rTPmin").ToString)
        txtTPmax.Text = String.Format("{0:#,##0}", lin("rTPmax").ToString)


        If (lin("Motor") = "0" AndAlso lin("rTPmax") < 20) Or (lin("Motor") = "1" AndAlso lin("rTPmax") < 30) Then
            txtTPmin.BackColor = Color.FromArgb(255, 0, 51)
            txtTPmax.BackColor = Color.FromArgb(255, 0, 51)
            txtTPmin.ForeColor = Color.FromArgb(255, 255, 255)
            txtTPmax.ForeColor = Color.FromArgb(255, 255, 255)
        End If

    End Sub
#End Region

    ''' <summary>
    ''' A double-click on a data cell asks for confirmation with message 5206 and, on Yes, sends the
    ''' row to the store through cargaUno. Header cells have index -1 and are ignored. The current
    ''' grid row's index is used as a position in the filtered DefaultView, which gives the shown
    ''' row as long as the grid lists the view in that order.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgSeleccion.CellMouseDoubleClick
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        Dim miAviso As New belvovia.controles.frmAvisoNw(SacaError("5206", superFrm.textosTB), "", 1, 1, Nothing)
        miAviso.ShowDialog()
        If miAviso.DialogResult = Windows.Forms.DialogResult.Yes Then

            almacenVRAPPS.cargaUno(dtReguladores.DefaultView(dgSeleccion.CurrentRow.Index).Row)

        End If
        miAviso.Dispose()

    End Sub

End Class
