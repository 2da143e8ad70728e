' Checks, locks and loads the numeric inputs of a calculation form, filters its model grid and
' opens a storage window for the "MINODSA" product. The file also holds three storage classes that
' add product-specific columns to a shared base table. The boxes that chargeTxtList gathers into
' allTxt are the shared state. txt_TextChanged rebuilds their enabled pattern through unlockAll
' and lockCajas, and fichaRevisada later requires at least one of them to be locked. Option
' Compare Text makes every string-to-string "=" and "<>" in the file ignore case.
Option Compare Text

Imports ZenlaToC.Mino
Imports ZenlaToC.comun.DTOs
Imports belvovia.datos
Imports BELVOVIA.Calculators.SLDTO

Partial Public Class frmMINODSA
    Inherits controles.frmBaseA

    ''' <summary>
    ''' Runs before a calculation and throws on the first problem it finds. Each nonzero box must
    ''' pass its own range test; a failing box gets focus, and message 5201 names the field and adds
    ''' its limiteText. A zero box skips the range test, so zero counts as "not given" rather than
    ''' out of range.
    ''' </summary>
    Private Sub fichaRevisada()

        Try
            ' Must come first: the checks below compare box text with 0, and an empty string
            ' cannot be converted to a number, so empty boxes become "0" before any test.
            ceroAllnull(allTxt)
            ' Reloads the bounds each time, so the range tests use the values iModel holds at
            ' validation time.
            limitesForm()
            If txtVZU.Text <> 0 Then
                If Not txtVZU.LimitesMira(0, 0, False) Then
                    txtVZU.Focus() : Throw New Exception(String.Format("{0} Vzu {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbNewLine & vbNewLine, txtVZU.limiteText))
                End If
            End If
            If txtLWA.Text <> 0 Then
                If Not txtLWA.LimitesMira(0, 0, False) Then
                    txtLWA.Focus() : Throw New Exception(String.Format("{0} Lwa {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbNewLine & vbNewLine, txtLWA.limiteText))
                End If
            End If
            If txtAPT.Text <> 0 Then
                If Not txtAPT.LimitesMira(0, 0, False) Then
                    txtAPT.Focus() : Throw New Exception(String.Format("{0} Δpt (ZU) {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbNewLine & vbNewLine, txtAPT.limiteText))
                End If
            End If
            If txtX.Text <> 0 Then
                If Not txtX.LimitesMira(0, 0, False) Then
                    txtX.Focus() : Throw New Exception(String.Format("{0} x {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbNewLine & vbNewLine, txtX.limiteText))
                End If
            End If
            If txtVMAX.Text <> 0 Then
                If Not txtVMAX.LimitesMira(0, 0, False) Then
                    txtVMAX.Focus() : Throw New Exception(String.Format("{0} Vmax {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbNewLine & vbNewLine, txtVMAX.limiteText))
                End If
            End If
            If txtATK.Text <> 0 Then
                If Not txtATK.LimitesMira(0, 0, False) Then
                    txtATK.Focus() : Throw New Exception(String.Format("{0} Δtk {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbNewLine & vbNewLine, txtATK.limiteText))
                End If
            End If
            If txtXKR.Text <> 0 Then
                If Not txtXKR.LimitesMira(0, 0, False) Then
                    txtXKR.Focus() : Throw New Exception(String.Format("{0} Xkr {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbNewLine & vbNewLine, txtXKR.limiteText))
                End If
            End If
            If txtI.Text <> 0 Then
                If Not txtI.LimitesMira(0, 0, False) Then
                    txtI.Focus() : Throw New Exception(String.Format("{0} I {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbNewLine & vbNewLine, txtI.limiteText))
                End If
            End If
            If txtTV.Text <> 0 Then
                If Not txtTV.LimitesMira(0, 0, False) Then
                    txtTV.Focus() : Throw New Exception(String.Format("{0} Tv {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbNewLine & vbNewLine, txtTV.limiteText))
                End If
            End If

            ' All zero means nothing was entered: focus goes to VZU and 5210 is raised.
            If txtVZU.Text = 0 And txtAPT.Text = 0 And txtLWA.Text = 0 And txtX.Text = 0 And txtVMAX.Text = 0 And txtATK.Text = 0 And txtXKR.Text = 0 And txtI.Text = 0 And txtTV.Text = 0 Then
                txtVZU.Focus()
                Throw New Exception(SacaError("5210", controles.superFrm.textosTB))
            End If

            ' A second 5210 case: even with values entered, lockCajas must have disabled at least
            ' one box. That happens only once every box listed for some zero box is filled.
            If Not isLockAny(allTxt) Then
                Throw New Exception(SacaError("5210", controles.superFrm.textosTB))
            End If

        Catch excp As datos.Excepcion.clsError
            ' A clsError is rethrown unchanged; any other exception is stored in objError, and
            ' objError is what the caller receives.
            Throw excp
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub
    ''' <summary>
    ''' Element 0 of each iModel pair is used as the minimum and element 1 as the maximum. They are
    ''' copied onto the boxes, where LimitesMira and limiteText read them.
    ''' </summary>
    Private Sub limitesForm()
        Try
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
        Catch excp As datos.Excepcion.clsError
            Throw excp
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' With Proyecto 0, an already open storage MDI child for "MINODSA" is restored and focused
    ''' instead of opening a second one; otherwise a new non-modal child is opened with 0 as its
    ''' third argument. With any other Proyecto, a fresh window opens modally with 9 and is disposed
    ''' once closed, because ShowDialog does not dispose a form on close.
    ''' </summary>
    Public Sub miAlmacen()

        If Proyecto = 0 Then
            For Each frm As Form In Me.MdiParent.MdiChildren
                If TypeOf frm Is frmAlmMino Then
                    If CType(frm, frmAlmMino).miProducto = "MINODSA" Then
                        With CType(frm, frmAlmMino)
                            .Show()
                            .Focus()
                            .WindowState = FormWindowState.Normal
                        End With
                        Return
                    End If
                End If
            Next

            Dim dt As DataTable = almacenMINODSA.getAlmacen
            Dim frm1 = New frmAlmMino(dt, "MINODSA", 0)
            frm1.MdiParent = Me.ParentForm
            frm1.Show()
            frm1.Focus()
        Else
            Dim dt As DataTable = almacenMINODSA.getAlmacen
            Dim frm1 = New frmAlmMino(dt, "MINODSA", 9)
            frm1.ShowDialog()
            frm1.Focus()
            frm1.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Builds up the grid's RowFilter. An empty Valor clears both the filter and its description.
    ''' Otherwise the clause is joined with " AND " and Texto is appended: a filter A='x' plus B=2
    ''' becomes A='x' AND B=2. The row count label is refreshed either way, and an expression the
    ''' DataView rejects is reported through msgError instead of being thrown.
    ''' </summary>
    Public Sub FILTRO(Optional ByVal Valor As String = "", Optional Texto As String = "")
        Try
            If Valor = "" Then
                Me.msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                If dtModels.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                dtModels.DefaultView.RowFilter &= Valor
                msjFiltro.Text &= Texto
            End If

            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", controles.superFrm.textosTB), dtModels.DefaultView.Count)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Filters the grid on the current cell's column and value. It does nothing when the view has
    ''' no rows or no clause was built.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            Dim Campo As String
            If dtModels.DefaultView.Count < 1 Then Exit Sub
            Dim valor As String = ""
            Dim texto As String = ""

            With dgModels.CurrentCell
                Campo = .DataGridView.Columns(.ColumnIndex).Name
                Dim NombreCol As String = .DataGridView.Columns(.ColumnIndex).HeaderText
                ' Only columns listed in misFiltros can filter. A column is skipped if the filter
                ' text already has a clause for it. Under Option Compare Text, the name match
                ' ignores case.
                If Array.Exists(Me.misFiltros, Function(cd As String) cd = Campo) AndAlso Not (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & Campo & "=") Then
                    ' Text values are quoted with inner single quotes doubled, so ab'c becomes
                    ' 'ab''c'. Other values are written with InvariantCulture so a decimal keeps
                    ' its period, e.g. X=1.5, whatever the user's locale, as the filter syntax
                    ' expects.
                    If .ValueType.Name = "String" Then
                        valor = String.Format("{0}='{1}'", Campo, Convert.ToString(.Value).Replace("'", "''"))
                    Else
                        valor = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", Campo, .Value)
                    End If
                    ' The description shown to the user uses the column header and the unformatted
                    ' value.
                    texto = String.Format("{0}={1} ", NombreCol, .Value)
                End If
            End With
            If valor <> "" Then Me.FILTRO(valor, texto)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the form from a stored row only when the caller is a form named "frmProyecto", then
    ''' brings the form to front and recalculates. Disabled boxes keep their old values. Each Text
    ''' assignment fires txt_TextChanged, which recomputes the locks, so a box later in the list can
    ''' already be disabled by its turn and be skipped. ColorToberas, Placa, Plenum and Fijacion
    ''' match columns that ClsMinoDsaAlmacen adds.
    ''' </summary>
    Public Sub lanzame(ByVal l As DataRow)
        Try
            With Me
                If llamado.Name = "frmProyecto" Then
                    .cmbTipo.SelectedValue = l("TIPO")
                    .cmbNW.SelectedValue = l("NW")
                    .cmbVena.SelectedValue = l("VENA")
                    ' "#,##0" adds the culture's group separator, so 1200 shows as 1,200 where
                    ' that separator is a comma.
                    If .txtVZU.Enabled Then .txtVZU.Text = Format(CInt(l("VZU").ToString), "#,##0")
                    If .txtLWA.Enabled Then .txtLWA.Text = Format(CInt(l("LWA").ToString), "#0")
                    If .txtAPT.Enabled Then .txtAPT.Text = Format(CInt(l("APT").ToString), "#0")
                    If .txtX.Enabled Then .txtX.Text = Format(CDbl(l("X").ToString), "#0.00")
                    If .txtVMAX.Enabled Then .txtVMAX.Text = Format(CDbl(l("VMAX").ToString), "#0.00")
                    If .txtATK.Enabled Then .txtATK.Text = Format(CDbl(l("ATK").ToString), "#0.0")
                    If .txtXKR.Enabled Then .txtXKR.Text = Format(CDbl(l("XKR").ToString), "#0.0")
                    If .txtI.Enabled Then .txtI.Text = Format(CDbl(l("I").ToString), "#0.0")
                    If .txtTV.Enabled Then .txtTV.Text = Format(CDbl(l("TV").ToString), "#0.00")
                    .cmbColorTobera.SelectedValue = l("ColorToberas")
                    .cmbPlaca.SelectedValue = l("Placa")
                    .cmbPlenum.SelectedValue = l("Plenum")
                    .cmbConexion.SelectedValue = l("Conexion")
                    .cmbAccesorios.SelectedValue = l("Accesorios")
                    .cmbFijacion.SelectedValue = l("Fijacion")
                    .BringToFront()
                    .Calcula()
                End If
            End With
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' sender is typed Object, so .Text is resolved at run time.
    ''' </summary>
    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtTV.TextChanged, txtI.TextChanged, txtXKR.TextChanged, txtATK.TextChanged, txtVMAX.TextChanged, txtX.TextChanged, txtLWA.TextChanged, txtAPT.TextChanged, txtVZU.TextChanged
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            ' Locks are rebuilt from scratch on every numeric edit, so clearing a value can free a
            ' box that was locked earlier. Other non-numeric text leaves the current locks unchanged.
            unlockAll(allTxt)
            lockCajas()
        End If
    End Sub
    ''' <summary>
    ''' Disables each zero, enabled box whose listed boxes are all nonzero or already disabled: with
    ''' X at 0 and a FUNCION of "VZU,APT", nonzero VZU and APT disable X. After each disabling the
    ''' scan restarts through recursion, because the newly disabled box can complete another entry's
    ''' condition. Depth is bounded by the number of boxes, since a call happens only after an
    ''' enabled box is disabled. Errors go to a message box rather than to the caller.
    ''' </summary>
    Public Sub lockCajas()
        Try
            For Each cud In cuadros
                Dim fns As List(Of String) = cud.FUNCION.Split(",").ToList  'recupero las funciones que afecta según el cuadro principal
                Dim txt = DirectCast(Me.FormCtrlByName("txt" & cud.CUADRO), controles.mCaja)
                If txt.valorNumerico = 0 And txt.Enabled = True Then  'compruebo si el cuadro en cuestión está a cero
                    Dim AlgunoAEsCero = True           'preparo la conmutación de habilitación
                    For Each fnn In fns
                        Dim tx = DirectCast(Me.FormCtrlByName("txt" & fnn), controles.mCaja)
                        ' And and Or do not short-circuit, so every listed box is read even after
                        ' the result is already False.
                        AlgunoAEsCero = AlgunoAEsCero And (tx.valorNumerico <> 0 Or tx.Enabled = False)
                    Next
                    If AlgunoAEsCero Then
                        txt.Enabled = False
                        lockCajas()
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Takes only direct children of pnCalculo whose names start with "txt". A second call appends
    ''' the same boxes to allTxt again.
    ''' </summary>
    Public Sub chargeTxtList()
        For Each ctrl As Control In pnCalculo.Controls
            If TypeOf ctrl Is controles.mCaja AndAlso ctrl.Name.StartsWith("txt") Then
                allTxt.Add(CType(ctrl, controles.mCaja))
            End If
        Next
    End Sub
    Public Sub unlockAll(ByVal cajas As List(Of controles.mCaja))
        For Each caja In cajas
            caja.Enabled = True
        Next
    End Sub
    ''' <summary>
    ''' True as soon as one box is disabled; an empty list gives False.
    ''' </summary>
    Public Function isLockAny(ByVal cajas As List(Of controles.mCaja)) As Boolean
        For Each caja In cajas
            If Not caja.Enabled Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Only null or empty text is replaced; whitespace is left as it is.
    ''' </summary>
    Public Sub ceroAllnull(ByVal cajas As List(Of controles.mCaja))
        For Each caja In cajas
            If String.IsNullOrEmpty(caja.Text) Then caja.Text = "0"
        Next
    End Sub
End Class

''' <summary>
''' Passes the product code "MINODSX" to the base class and adds its extra string columns.
''' AcceptChanges then commits the table's pending changes.
''' </summary>
Public Class ClsMinoDsxAlmacen
    Inherits ClsMinoAlmacen
    Public Sub New(ByVal idioma As String)
        MyBase.New(idioma, "MINODSX")
        dtModelos.Columns.Add("ColorLamas", GetType(String))
        dtModelos.Columns.Add("Placa", GetType(String))
        dtModelos.Columns.Add("DireccionVena", GetType(String))
        dtModelos.Columns.Add("Fijacion", GetType(String))
        dtModelos.AcceptChanges()
    End Sub
End Class
''' <summary>
''' Same pattern for "MINOPAB", which adds only Placa and Marco.
''' </summary>
Public Class ClsMinoPabAlmacen
    Inherits ClsMinoAlmacen
    Public Sub New(ByVal idioma As String)
        MyBase.New(idioma, "MINOPAB")
        dtModelos.Columns.Add("Placa", GetType(String))
        dtModelos.Columns.Add("Marco", GetType(String))
        dtModelos.AcceptChanges()
    End Sub

End Class
''' <summary>
''' Same pattern for "MINODSA". These column names are the ones lanzame reads from a stored row.
''' </summary>
Public Class ClsMinoDsaAlmacen
    Inherits ClsMinoAlmacen
    Public Sub New(ByVal idioma As String)
        MyBase.New(idioma, "MINODSA")
        dtModelos.Columns.Add("ColorToberas", GetType(String))
        dtModelos.Columns.Add("Placa", GetType(String))
        dtModelos.Columns.Add("Plenum", GetType(String))
        dtModelos.Columns.Add("Fijacion", GetType(String))
        dtModelos.AcceptChanges()
    End Sub
End Class
