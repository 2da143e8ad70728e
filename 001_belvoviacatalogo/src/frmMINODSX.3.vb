' Validates and drives a calculation form of nine numeric boxes: each box gets its allowed range
' from iModel, and a set of rules in cuadros disables a zero box once every box it depends on is
' filled or disabled. Every numeric edit re-enables all boxes and reapplies those rules, and
' fichaRevisada later rejects out-of-range values, an all-zero form, or a form where no box was
' disabled. lanzame fills the boxes and combos from a row sent by frmProyecto and then calls
' Calcula. Rows of dtModels are narrowed by clicking cells of filterable columns, with clauses
' ANDed and a running count shown. allTxt must be filled by chargeTxtList before the lock and
' validation helpers can see any box.
Option Compare Text

Imports belvovia.datos.Excepcion
Imports ZenlaToC.comun.DTOs
Imports ZenlaToC.Mino

Partial Public Class frmMINODSX
    Inherits belvovia.controles.frmBaseA

#Region "Valores del formulario"
#End Region

    ''' <summary>
    ''' Empty boxes become 0 and the limits are reloaded, then each nonzero box is range-checked in
    ''' a fixed order; the first failing box takes focus and raises error 5201 with its label and
    ''' limit text. A zero box skips the range test, so zero stands for a value not given.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            ' Must run before the CDbl calls, since CDbl of an empty string throws instead of
            ' reading as zero.
            ceroAllnull(allTxt)
            limitesForm()
            If CDbl(txtVZU.Text) <> 0 Then
                If Not txtVZU.LimitesMira(0, 0, False) Then
                    txtVZU.Focus()
                    Throw New Exception($"{SacaError("5201", textosTB)} Vzu {vbCrLf & vbCrLf}{txtVZU.limiteText}")
                End If
            End If
            If CDbl(txtLWA.Text) <> 0 Then
                If Not txtLWA.LimitesMira(0, 0, False) Then
                    txtLWA.Focus()
                    Throw New Exception($"{SacaError("5201", textosTB)} Lwa {vbCrLf & vbCrLf}{txtLWA.limiteText}")
                End If
            End If
            If CDbl(txtAPT.Text) <> 0 Then
                If Not txtAPT.LimitesMira(0, 0, False) Then
                    txtAPT.Focus()
                    Throw New Exception($"{SacaError("5201", textosTB)} Δpt (ZU) {vbCrLf & vbCrLf}{txtAPT.limiteText}")
                End If
            End If
            If CDbl(txtX.Text) <> 0 Then
                If Not txtX.LimitesMira(0, 0, False) Then
                    txtX.Focus()
                    Throw New Exception($"{SacaError("5201", textosTB)} x {vbCrLf & vbCrLf}{txtX.limiteText}")
                End If
            End If
            If CDbl(txtVMAX.Text) <> 0 Then
                If Not txtVMAX.LimitesMira(0, 0, False) Then
                    txtVMAX.Focus()
                    Throw New Exception($"{SacaError("5201", textosTB)} Vmax {vbCrLf & vbCrLf}{txtVMAX.limiteText}")
                End If
            End If
            If CDbl(txtATK.Text) <> 0 Then
                If Not txtATK.LimitesMira(0, 0, False) Then
                    txtATK.Focus()
                    Throw New Exception($"{SacaError("5201", textosTB)} Δtk {vbCrLf & vbCrLf}{txtATK.limiteText}")
                End If
            End If
            If CDbl(txtXKR.Text) <> 0 Then
                If Not txtXKR.LimitesMira(0, 0, False) Then
                    txtXKR.Focus()
                    Throw New Exception($"{SacaError("5201", textosTB)} Xkr {vbCrLf & vbCrLf}{txtXKR.limiteText}")
                End If
            End If
            If CDbl(txtI.Text) <> 0 Then
                If Not txtI.LimitesMira(0, 0, False) Then
                    txtI.Focus()
                    Throw New Exception($"{SacaError("5201", textosTB)} I {vbCrLf & vbCrLf}{txtI.limiteText}")
                End If
            End If
            If CDbl(txtTV.Text) <> 0 Then
                If Not txtTV.LimitesMira(0, 0, False) Then
                    txtTV.Focus()
                    Throw New Exception($"{SacaError("5201", textosTB)} Tv {vbCrLf & vbCrLf}{txtTV.limiteText}")
                End If
            End If
            ' All nine boxes at zero means nothing was entered, so focus goes back to the first
            ' box and error 5210 is raised.
            If CDbl(txtVZU.Text) = 0 And CDbl(txtAPT.Text) = 0 And CDbl(txtLWA.Text) = 0 And CDbl(txtX.Text) = 0 And CDbl(txtVMAX.Text) = 0 And CDbl(txtATK.Text) = 0 And CDbl(txtXKR.Text) = 0 And CDbl(txtI.Text) = 0 And CDbl(txtTV.Text) = 0 Then
                txtVZU.Focus()
                Throw New Exception(SacaError("5210", textosTB))
            End If
            ' Boxes are disabled only by lockCajas, so this fails until the lock rules have
            ' disabled at least one box.
            If Not isLockAny(allTxt) Then
                Throw New Exception(SacaError("5210", textosTB))
            End If
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Each iModel ...Lim array gives the minimum at index 0 and the maximum at index 1; limits are
    ''' read again on every check, so a different iModel takes effect on the next fichaRevisada.
    ''' </summary>
    Private Sub limitesForm()
        Try
            'Funciones
            txtVZU.limiteMinimo = iModel.VZULim(0)
            txtVZU.limiteMaximo = iModel.VZULim(1)
            txtLWA.limiteMinimo = iModel.LwaLim(0)
            txtLWA.limiteMaximo = iModel.LwaLim(1)
            txtAPT.limiteMinimo = iModel.AptLim(0)
            txtAPT.limiteMaximo = iModel.AptLim(1)
            txtX.limiteMinimo = iModel.XLim(0)
            txtX.limiteMaximo = iModel.XLim(1)
            txtVMAX.limiteMinimo = iModel.VmaxLim(0)
            txtVMAX.limiteMaximo = iModel.VmaxLim(1)
            txtATK.limiteMinimo = iModel.AtkLim(0)
            txtATK.limiteMaximo = iModel.AtkLim(1)
            txtXKR.limiteMinimo = iModel.XkrLim(0)
            txtXKR.limiteMaximo = iModel.XkrLim(1)
            txtI.limiteMinimo = iModel.ILim(0)
            txtI.limiteMaximo = iModel.ILim(1)
            txtTV.limiteMinimo = iModel.TvLim(0)
            txtTV.limiteMaximo = iModel.TvLim(1)
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
#Region "Almacén"
    ''' <summary>
    ''' With Proyecto 0 the store window is an MDI sibling, and one already open for the same
    ''' producto is shown and restored instead of opening a second; otherwise a new one opens
    ''' modally with mode 9 and is disposed once it closes.
    ''' </summary>
    Public Sub miAlmacen()
        If Proyecto = 0 Then
            For Each f As Form In Me.MdiParent.MdiChildren
                If TypeOf f Is frmAlmMino Then
                    If CType(f, frmAlmMino).miProducto = producto Then
                        Dim ff As frmAlmMino = f
                        ff.Show()
                        ff.Focus()
                        ff.WindowState = FormWindowState.Normal
                        Exit Sub
                    End If
                End If
            Next
            Dim newfrm As New frmAlmMino(almacenMINODSX.getAlmacen, producto, 0)
            newfrm.MdiParent = ParentForm
            newfrm.Show()
            newfrm.Focus()
        Else
            Dim newfrm As New frmAlmMino(almacenMINODSX.getAlmacen, producto, 9)
            newfrm.ShowDialog()
            newfrm.Focus()
            newfrm.Dispose()
        End If
    End Sub
#End Region
#Region "Filtros"

    ''' <summary>
    ''' An empty Valor clears both the row filter and the message; any other Valor is ANDed onto the
    ''' current filter, e.g. "TIPO='A'" plus "NW=3" gives "TIPO='A' AND NW=3", and Texto is appended
    ''' to the message.
    ''' </summary>
    Public Sub FILTRO(Optional Valor As String = "", Optional Texto As String = "")
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                If dtModels.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                dtModels.DefaultView.RowFilter &= Valor
                msjFiltro.Text &= Texto
            End If
            ' The count is read after the filter changes, so it shows the rows still visible.
            msjTotal.Text = $"{SacaError("5203", textosTB)}:{dtModels.DefaultView.Count}"
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Adds a filter on the current cell's column and value, only for columns listed in misFiltros
    ''' and only once per column. With no visible rows it does nothing.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            If dtModels.DefaultView.Count < 1 Then
                'No hay datos
                Exit Sub
            End If
            Dim myFil As String = ""
            Dim msj As String = ""
            Dim mCell As DataGridViewCell = dgModels.CurrentCell
            Dim cdq As String = mCell.DataGridView.Columns(mCell.ColumnIndex).Name
            Dim cdqTxt As String = mCell.DataGridView.Columns(mCell.ColumnIndex).HeaderText
            If Array.Exists(misFiltros, Function(x) x = cdq) Then
                ' Prefixing " AND " lets the first clause match too: filter "TIPO='A'" becomes "
                ' AND TIPO='A'", which contains " AND TIPO=", so a second click on TIPO adds
                ' nothing.
                If Not (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & cdq & "=") Then
                    If mCell.ValueType.Name = "String" Then
                        ' Single quotes inside the value are doubled so the filter expression
                        ' stays a valid string literal.
                        myFil = String.Format("{0}='{1}'", cdq, Convert.ToString(mCell.Value).Replace("'", "''"))
                    Else
                        ' Invariant culture writes a decimal point, e.g. 1.5 rather than 1,5, as
                        ' DataView filter expressions require.
                        myFil = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", cdq, mCell.Value)
                    End If
                    ' The message uses the column header and the value as shown, while the filter
                    ' uses the column name.
                    msj = String.Format("{0}={1} ", cdqTxt, mCell.Value)
                End If
            End If
            If myFil <> "" Then
                FILTRO(myFil, msj)
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
#End Region

    Public Sub lanzame(l As DataRow)
        Try
            ' Only a row sent back from frmProyecto is loaded. Any error while loading is shown to
            ' the user.
            If llamado.Name = "frmProyecto" Then
                cmbTipo.SelectedValue = l("TIPO")
                cmbNW.SelectedValue = l("NW")
                cmbVena.SelectedValue = l("VENA")
                ' Each Text assignment raises txt_TextChanged, which rebuilds the locks, so
                ' whether a later box is still enabled depends on the values written before it;
                ' disabled boxes keep their current text.
                If txtVZU.Enabled Then txtVZU.Text = Format(CInt(l("VZU").ToString), "#,##0")
                If txtLWA.Enabled Then txtLWA.Text = Format(CInt(l("LWA").ToString), "#0")
                If txtAPT.Enabled Then txtAPT.Text = Format(CInt(l("APT").ToString), "#0")
                If txtX.Enabled Then txtX.Text = Format(CDbl(l("X").ToString), "#0.00")
                If txtVMAX.Enabled Then txtVMAX.Text = Format(CDbl(l("VMAX").ToString), "#0.00")
                If txtATK.Enabled Then txtATK.Text = Format(CDbl(l("ATK").ToString), "#0.0")
                If txtXKR.Enabled Then txtXKR.Text = Format(CDbl(l("XKR").ToString), "#0.0")
                If txtI.Enabled Then txtI.Text = Format(CDbl(l("I").ToString), "#0.0")
                If txtTV.Enabled Then txtTV.Text = Format(CDbl(l("TV").ToString), "#0.00")
                ' Options are set and the form is brought forward before Calcula runs on the
                ' filled values.
                lanzaOpciones(l)
                BringToFront()
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>The options of the product from the project line (frmMINOPAB has its own).</summary>
    Protected Overridable Sub lanzaOpciones(l As DataRow)
        cmbColorLama.SelectedValue = l("ColorLamas")
        cmbPlaca.SelectedValue = l("Placa")
        cmbDireccion.SelectedValue = l("DireccionVena")
        cmbConexion.SelectedValue = l("Conexion")
        cmbAccesorios.SelectedValue = l("Accesorios")
        cmbFijacion.SelectedValue = l("Fijacion")
    End Sub
#Region "TextChanged"
    ''' <summary>
    ''' sender is read late-bound; only the nine value boxes are wired here.
    ''' </summary>
    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles _
        txtVZU.TextChanged, txtLWA.TextChanged, txtAPT.TextChanged, txtX.TextChanged, txtVMAX.TextChanged, txtATK.TextChanged, txtXKR.TextChanged, txtI.TextChanged, txtTV.TextChanged
        ' Non-numeric text other than an empty box leaves the locks as they are. Numeric
        ' or empty text rebuilds all locks from scratch.
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            unlockAll(allTxt)
            lockCajas()
        End If
    End Sub
#End Region
#Region "CajasLockUnLock"
    Public Sub lockCajas()
        Try
            ' For each rule, a box that is zero and enabled is disabled when every box named in
            ' its FUNCION list is nonzero or disabled.
            For Each cuadroEstado As objCuadroFn In cuadros
                ' FUNCION is a comma-separated list of box suffixes; each is prefixed with "txt"
                ' to find the control.
                Dim funciones As New List(Of String)(cuadroEstado.FUNCION.Split(","))
                Dim miCaja As controles.mCaja = FormCtrlByName("txt" + cuadroEstado.CUADRO)
                If miCaja.valorNumerico = 0 And miCaja.Enabled Then
                    Dim bloq As Boolean = True
                    For Each nmlf As String In funciones
                        Dim cj As controles.mCaja = FormCtrlByName("txt" & nmlf)
                        bloq = bloq And (cj.valorNumerico <> 0 Or cj.Enabled = False)
                    Next
                    If bloq Then
                        miCaja.Enabled = False
                        'Aver si aai mas que bloquear.
                        lockCajas()
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Entries are appended, so a second call lists each box twice.
    ''' </summary>
    Public Sub chargeTxtList()
        For Each txt As Control In pnCalculo.Controls
            If TypeOf txt Is controles.mCaja Then
                If txt.Name.StartsWith("txt") Then
                    allTxt.Add(txt)
                End If
            End If
        Next
    End Sub
    Public Sub unlockAll(cajas As List(Of controles.mCaja))
        For Each world As controles.mCaja In cajas
            world.Enabled = True
        Next
    End Sub
    ''' <summary>
    ''' Returns on the first disabled box; an empty list gives False.
    ''' </summary>
    Public Function isLockAny(cajas As List(Of controles.mCaja)) As Boolean
        For Each world As controles.mCaja In cajas
            If world.Enabled = False Then Return True
        Next
        Return False
    End Function
    Public Sub ceroAllnull(cajas As List(Of controles.mCaja))
        For Each world As controles.mCaja In cajas
            ' The number 0 is converted to the text "0", which the CDbl checks in fichaRevisada
            ' read as zero.
            If String.IsNullOrEmpty(world.Text) Then world.Text = 0
        Next
    End Sub
#End Region
End Class
