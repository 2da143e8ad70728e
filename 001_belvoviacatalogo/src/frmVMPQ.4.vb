' Shows a table of regulator rows in a grid and drives the detail panel, filtering, input checks,
' BIM export and storage window around it. actDatos binds a table to the grid after Estilo
' rebuilds its columns, and the grid's current row then feeds CARGAFICHA through
' dtReguladores.DefaultView. FiltroSi turns the clicked cell into a RowFilter clause that FILTRO
' chains onto the view. fichaRevisada clears empty inputs to zero, asks limitesForm to set each
' box's range, and then checks the boxes against those ranges. Option Compare Text makes the = and
' <> string comparisons in this file case-insensitive.
Option Compare Text

Imports BELVOVIA.Reports.Products
Imports belvovia.datos.Excepcion
Imports belvovia.controles
Imports BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Reguladores
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs

Partial Public Class frmVMPQ
    Inherits belvovia.controles.frmBaseA

#Region "Formmas de navegacion"
    ''' <summary>
    ''' Builds a data point from one grid row and exports its BIM data. It stops with a message when
    ''' the service reports no geometry lines or no limits.
    ''' </summary>
    Private Sub shootVREX(ByVal l As DataRow)

        Try
            Dim data As New VMPQDataPointDTO
            data.Type = l("CODIGO")
            data.AirThrow = "intake"
            data.Motor = l("MOTOR")
            data.DS = l("DS")
            data.Material = l("MATERIAL")
            data.B = l("B")
            data.H = l("H")
            data.AirFlow = l("VZU")
            data.PressureLoss = l("AP")
            data.SoundLevel = l("LWAst")
            ' The service takes its settings and language from superFrm, and dPoint holds the
            ' row's values for the checks and the export below.
            Dim oBim1 = New VMPQBimService() With {
                .withBIMTrimble = superFrm.withBIMTrimble,
                .idioma = superFrm.idioma,
                .dPoint = data
            }

            If oBim1.HasGEOLines() = False Or oBim1.HasLimits() = False Then
                MsgBox("Not available BIM data for this product")
                Return
            End If

            Try
                ' The export text is saved to rutaTemp under the product code before it is sent
                ' out.
                Dim dat As String = oBim1.CreateExport(oBim1.dPoint.Type)
                ServicioGlobal.saveBIMtest(oBim1.dPoint.Type, dat, rutaTemp)
                ServicioGlobal.OutBIM(dat, superFrm.withBIMLinear)
            Catch ex As Exception
                ' Export failures are sorted by message text: any message containing "BIM" counts
                ' as a data problem and anything else as a communication problem.
                If ex.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If

            End Try
        Catch ex As clsError
            ' clsError is shown as it is; any other exception is wrapped in the shared objError
            ' and tagged "Configurador" before display.
            msgError(ex)
        Catch ex As Exception

            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Binds a table, or Nothing, to a grid. The detail strip is shown only when a table is given.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As miDGW, ByVal tabla As DataTable)
        Try
            tsFicha.Visible = Not IsNothing(tabla)
            Estilo(dgw)
            If Not IsNothing(tabla) Then
                ' The view is sorted by the misFiltros column names joined with commas, for
                ' example "B,H". Empty tables are left unsorted.
                If tabla.Rows.Count > 0 Then tabla.DefaultView.Sort = String.Join(",", misFiltros)
            End If

            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the grid's columns and defines them again on every call, so a rebinding starts from
    ''' the same layout.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()

        df.colorBelvovia = True

        df.miStilo(False, True, misFiltros, False)
        Dim c2 = New miCol(df, "MODELO", "", 35, True, alinea:=alin.Left, ColorFondo:=True)
        Dim c3 = New miCol(df, "B", "B", 40, , alin.Left, ColorFondo:=True)
        Dim c4 = New miCol(df, "H", "H", 40, , alin.Left, ColorFondo:=True)
        Dim c6 = New miCol(df, "AREA", "S", 40, False, alin.Center, "[m²]")
        Dim c8 = New miCol(df, "VK", "RS", 45, False, alin.Center, "[m/s]")
        Dim c11 = New miCol(df, "VZU", "VZU", 45, False, alin.Center, "[m³/h]")
        Dim c9 = New miCol(df, "VS", "Vs", 45, False, alin.Center, "[m/s]")
        Dim c7 = New miCol(df, "AP", "Δpt", 45, False, alin.Center, "[Pa]")

        Dim c12 = New miCol(df, "LWAst", "Lwa[st]", 35, False, alin.Center, "[dB(A)]")
        Dim c13 = New miCol(df, "LWAab", "Lwa[ab]", 35, False, alin.Center, "[dB(A)]")

        df.reCol(pnGrid.Width - 15)

    End Sub

    ''' <summary>
    ''' Shows the detail panel for the row that now has focus. Errors, such as having no current
    ''' row, are ignored.
    ''' </summary>
    Private Sub Gd_move(ByVal sender As Object, ByVal e As EventArgs) Handles dgSeleccion.CurrentCellChanged
        Try
            If dtReguladores.Rows.Count > 0 Then
                ' The grid index is read through DefaultView, which carries the table's sort and
                ' filter, so it reaches the DataRow the grid shows in that position.
                Dim lin As DataRow = dtReguladores.DefaultView(dgSeleccion.CurrentRow.Index).Row
                CARGAFICHA(lin)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView1_CellMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgSeleccion.CellMouseDoubleClick
        ' Reacts only to a data cell, since header clicks give an index of -1, and only when
        ' superFrm.withBIMLinear is off. After the user confirms, the row is added to the storage
        ' list.
        If Not superFrm.withBIMLinear AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim aviso As New frmAvisoNw(SacaError("5206", superFrm.textosTB), "", 1, 1, Nothing)
            aviso.ShowDialog()
            If aviso.DialogResult = DialogResult.Yes Then
                almacenVMPQ.cargaUno(dtReguladores.DefaultView(dgSeleccion.CurrentRow.Index).Row)
            End If
            aviso.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Copies the values of one row into the result boxes, for flow, speeds, pressure, sound levels
    ''' and the St and Ab band columns from 63 to 8000.
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try
            txtVZU_r.Text = String.Format("{0:#,##0}", Lin("VZU").ToString())
            txtRS_r.Text = String.Format("{0:0#.#}", Lin("VK").ToString())
            txtVS_r.Text = String.Format("{0:0#.#0}", Lin("VS").ToString())
            txtAPT_r.Text = String.Format("{0:#0}", Lin("AP").ToString())
            rLPSt.Text = String.Format("{0:#0}", Lin("LPst").ToString())
            rLPAb.Text = String.Format("{0:#0}", Lin("LPab").ToString())
            rLWASt.Text = String.Format("{0:#0}", Lin("LWAst").ToString())
            rLWAAb.Text = String.Format("{0:#0}", Lin("LWAab").ToString())
            r63St.Text = String.Format("{0:#0}", Lin("F63str").ToString())
            r125St.Text = String.Format("{0:#0}", Lin("F125str").ToString())
            r250St.Text = String.Format("{0:#0}", Lin("F250str").ToString())
            r500St.Text = String.Format("{0:#0}", Lin("F500str").ToString())
            r1000St.Text = String.Format("{0:#0}", Lin("F1000str").ToString())
            r2000St.Text = String.Format("{0:#0}", Lin("F2000str").ToString())
            r4000St.Text = String.Format("{0:#0}", Lin("F4000str").ToString())
            r8000St.Text = String.Format("{0:#0}", Lin("F8000str").ToString())
            r63Ab.Text = String.Format("{0:#0}", Lin("F63ab").ToString())
            r125Ab.Text = String.Format("{0:#0}", Lin("F125ab").ToString())
            r250Ab.Text = String.Format("{0:#0}", Lin("F250ab").ToString())
            r500Ab.Text = String.Format("{0:#0}", Lin("F500ab").ToString())
            r1000Ab.Text = String.Format("{0:#0}", Lin("F1000ab").ToString())
            r2000Ab.Text = String.Format("{0:#0}", Lin("F2000ab").ToString())
            r4000Ab.Text = String.Format("{0:#0}", Lin("F4000ab").ToString())
            r8000Ab.Text = String.Format("{0:#0}", Lin("F8000ab").ToString())
            txtVZUmin.Text = String.Format("{0:#,##0}", Lin("VZUmin").ToString())
            txtVZUMax.Text = String.Format("{0:#,##0}", Lin("VZUmax").ToString())
            ' Clicks the button again using the key kept in spnResultado.Tag, so the result view
            ' matches the newly loaded row.
            Botonera.BontonClick(CStr(spnResultado.Tag))
        Catch ex As clsError
            ' clsError goes up unchanged, and other exceptions are thrown as objError. Gd_move
            ' swallows both.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' An empty Valor clears the filter and its caption. Any other value is added to the filter
    ''' already in place.
    ''' </summary>
    Public Sub FILTRO(ByVal Valor As String, ByVal Texto As String)
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtReguladores.DefaultView.RowFilter = ""
            Else
                ' Every clause after the first is joined with " AND ", so filters build up, for
                ' example "B=400 AND H=300".
                If dtReguladores.DefaultView.RowFilter <> "" Then
                    Valor = " AND " & Valor
                End If
                dtReguladores.DefaultView.RowFilter &= Valor
                msjFiltro.Text &= Texto
            End If
            ' The caption always shows how many rows the view holds after the change.
            msjTotal.Text = SacaError("5203", superFrm.textosTB) & ":" & CStr(dtReguladores.DefaultView.Count)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Filters on the value of the current cell, but only for a column named in misFiltros that has
    ''' no filter yet.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            Dim columna As String
            If dtReguladores.DefaultView.Count < 1 Then Exit Sub
            Dim valor As String = ""
            Dim texto As String = ""
            Dim celda As DataGridViewCell = dgSeleccion.CurrentCell
            columna = celda.DataGridView.Columns(celda.ColumnIndex).Name
            Dim cabecera As String = celda.DataGridView.Columns(celda.ColumnIndex).HeaderText
            ' Adding " AND " before the current filter lets the first clause match too. For
            ' example, "B=400" becomes " AND B=400", which contains " AND B=", so clicking B again
            ' adds nothing.
            If Array.Exists(misFiltros, Function(x) x = columna) AndAlso Not (" AND " & dtReguladores.DefaultView.RowFilter).Contains(" AND " & columna & "=") Then
                If celda.ValueType.Name = "String" Then
                    ' Single quotes are doubled so the text stays one DataView string literal.
                    valor = String.Format("{0}='{1}'", columna, Convert.ToString(celda.Value).Replace("'", "''"))
                Else
                    ' The invariant culture writes decimals with a point, for example 2.5 and not
                    ' 2,5, as the RowFilter syntax expects.
                    valor = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", columna, celda.Value)
                End If
                texto = String.Format("{0}={1} ", cabecera, celda.Value)
            End If
            If valor <> "" Then
                FILTRO(valor, texto)
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    Private Sub Navegar(ByVal file As String)
        Try
            ' A path that does not exist becomes an empty navigation instead of an error from the
            ' viewer.
            visorHtml.Navigate(If(IO.File.Exists(file), file, ""))
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the input boxes before a calculation. It throws for the first box that fails, after
    ''' moving focus to it.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            ' Empty fields become 0 so that CDbl below and in limitesForm does not fail on empty text.
            If txtVzu.Text = "" Then txtVzu.Text = "0"
            If txtRs.Text = "" Then txtRs.Text = "0"
            If txtApt.Text = "" Then txtApt.Text = "0"
            If txtLwaST.Text = "" Then txtLwaST.Text = "0"
            If txtLwaAB.Text = "" Then txtLwaAB.Text = "0"
            ' The ranges must be set before the LimitesMira checks below, and limitesForm reads
            ' txtRs, so the zero fill has to run first.
            limitesForm()

            ' Calculation mode 0 requires a flow in Vzu; any other mode requires a value in Rs.
            If cmbCalculo.SelectedIndex = 0 Then
                If CDbl(txtVzu.Text) = 0 OrElse Not txtVzu.LimitesMira(0, 0, False) Then
                    txtVzu.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Vzu +" & vbCrLf & vbCrLf & txtVzu.limiteText)
                End If
            Else
                If CDbl(txtRs.Text) = 0 OrElse Not txtRs.LimitesMira(0, 0, False) Then
                    txtRs.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Vs +" & vbCrLf & vbCrLf & txtRs.limiteText)
                End If
            End If

            ' Apt is required: zero fails at once, and any other value must lie within its range.
            If CDbl(txtApt.Text) = 0 OrElse Not txtApt.LimitesMira(0, 0, False) Then
                txtApt.Focus()
                Throw New Exception(SacaError("5201", superFrm.textosTB) & " Apt " & vbCrLf & vbCrLf & txtApt.limiteText)
            End If
            ' The sound levels are optional: zero skips the range check, and any other value must
            ' lie within 10 to 100.
            If CDbl(txtLwaST.Text) <> 0 AndAlso Not txtLwaST.LimitesMira(0, 0, False) Then
                txtLwaST.Focus()
                Throw New Exception(SacaError("5201", superFrm.textosTB) & " Lwa (ST) " & vbCrLf & vbCrLf & txtLwaST.limiteText)
            End If
            If CDbl(txtLwaAB.Text) <> 0 AndAlso Not txtLwaAB.LimitesMira(0, 0, False) Then
                txtLwaAB.Focus()
                Throw New Exception(SacaError("5201", superFrm.textosTB) & " Lwa (AB) " & vbCrLf & vbCrLf & txtLwaAB.limiteText)
            End If
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Sets the allowed range of each input box. Only the box for the active calculation mode, Vzu
    ''' or Rs, gets new limits.
    ''' </summary>
    Private Sub limitesForm()
        Try
            Dim vzuMin As Integer = 0
            Dim vzuMax As Integer = 0
            Dim rsMin As Integer = 1
            Dim rsMax As Integer = 10
            ' The Apt minimum depends on Rs. Rs = 1.5 gives 100, while Rs = 3 or Rs = 0 gives 50.
            Dim aptMin As Integer = If(CDbl(txtRs.Text) > 0 And CDbl(txtRs.Text) <= 2, 100, 50)
            Dim aptMax As Integer = 500
            Dim lwaMin As Integer = 10
            Dim lwaMax As Integer = 100

            If cmbCalculo.SelectedIndex = 0 Then
                ' When both size selectors are 0, the flow range is asked for with empty strings
                ' for the list sizes. Otherwise the selected list entries are passed.
                If cmbB.SelectedItem = 0 And cmbH.SelectedItem = 0 Then
                    Dim vzus() As Integer = iModel.sacaVZUs("VMPQ", CInt(cmbB.SelectedItem), CInt(cmbH.SelectedItem), "", "")
                    ' sacaVZUs returns the minimum at index 0 and the maximum at index 1.
                    vzuMin = vzus(0)
                    vzuMax = vzus(1)
                Else
                    Dim vzus() As Integer = iModel.sacaVZUs("VMPQ", CInt(cmbB.SelectedItem), CInt(cmbH.SelectedItem), CStr(lstB.SelectedItem), CStr(lstH.SelectedItem))
                    vzuMin = vzus(0)
                    vzuMax = vzus(1)
                End If
                txtVzu.limiteMinimo = vzuMin
                txtVzu.limiteMaximo = vzuMax
            Else
                txtRs.limiteMinimo = rsMin
                txtRs.limiteMaximo = rsMax
            End If

            txtApt.limiteMinimo = aptMin
            txtApt.limiteMaximo = aptMax
            txtLwaST.limiteMinimo = lwaMin
            txtLwaST.limiteMaximo = lwaMax
            txtLwaAB.limiteMinimo = lwaMin
            txtLwaAB.limiteMaximo = lwaMax
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Opens the storage window for this product. With Proyecto = 0 it is a non-modal MDI child,
    ''' and in any other case a modal dialog that is disposed on close.
    ''' </summary>
    Public Sub miAlmacen()
        Dim dt As DataTable
        If Proyecto = 0 Then
            ' An open storage child for the same product is brought to the front and restored
            ' instead of opening a second one.
            For Each frm As Form In Me.MdiParent.MdiChildren
                If TypeOf frm Is frmAlmacenREG AndAlso CType(frm, frmAlmacenREG).miProducto = "VMPROQ" Then
                    Dim almacen As frmAlmacenREG = CType(frm, frmAlmacenREG)
                    almacen.Show()
                    almacen.Focus()
                    almacen.WindowState = FormWindowState.Normal
                    Exit Sub
                End If
            Next
            dt = almacenVMPQ.getAlmacen
            Dim nuevo As New frmAlmacenREG(dt, "VMPROQ", 0, Nothing)
            nuevo.MdiParent = Me.ParentForm
            nuevo.Show()
            nuevo.Focus()
        Else
            dt = almacenVMPQ.getAlmacen
            Dim dialogo As New frmAlmacenREG(dt, "VMPROQ", 9, Nothing)
            dialogo.ShowDialog()
            dialogo.Focus()
            dialogo.Dispose()
        End If
    End Sub

End Class
