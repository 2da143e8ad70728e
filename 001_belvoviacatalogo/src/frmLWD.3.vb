Option Compare Text

Imports ZenlaTo.Difusores
Imports belvovia.controles

''' <summary>
''' The LWD form's input checks and limits, store, filter, reopening, box locking and code, as the
''' other linear diffuser forms have them.
''' </summary>
Partial Public Class frmLWD
    Inherits frmBaseA

    ''' <summary>
    ''' Checks the inputs against the limits. The first field out of range gets the focus and its
    ''' limits are added to the message; a field left at 0 counts as not entered.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            limitesForm()
            For Each caja As mCaja In allTxt
                If caja.Text <> 0 AndAlso Not caja.LimitesMira(0, 0, False) Then
                    caja.Focus()
                    Throw New Exception(String.Format("{0} {1} {2}{3}", SacaError("5201", superFrm.textosTB), caja.Name.Substring(3), vbCrLf & vbCrLf, caja.limiteText))
                End If
            Next
            ' At least one field must be nonzero, and at least one box must be derived.
            If allTxt.TrueForAll(Function(c) c.valorNumerico = 0) Then txtVZU.Focus() : Throw New Exception(SacaError("5210", superFrm.textosTB))
            If Not isLockAny(allTxt) Then Throw New Exception(SacaError("5210", superFrm.textosTB))
        Catch exA As datos.Excepcion.clsError
            Throw exA
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Each limit pair from the model holds the minimum at index 0 and the maximum at index 1.
    ''' </summary>
    Private Sub limitesForm()
        Try
            txtVZU.limiteMinimo = IModel.VZULim(0)
            txtVZU.limiteMaximo = IModel.VZULim(1)
            txtLWA.limiteMinimo = IModel.LwaLim(0)
            txtLWA.limiteMaximo = IModel.LwaLim(1)
            txtAPT.limiteMinimo = IModel.AptLim(0)
            txtAPT.limiteMaximo = IModel.AptLim(1)
            txtX.limiteMinimo = IModel.XLim(0)
            txtX.limiteMaximo = IModel.XLim(1)
            txtVMAX.limiteMinimo = IModel.VmaxLim(0)
            txtVMAX.limiteMaximo = IModel.VmaxLim(1)
            txtATK.limiteMinimo = IModel.AtkLim(0)
            txtATK.limiteMaximo = IModel.AtkLim(1)
            txtXKR.limiteMinimo = IModel.XkrLim(0)
            txtXKR.limiteMaximo = IModel.XkrLim(1)
            txtI.limiteMinimo = IModel.ILim(0)
            txtI.limiteMaximo = IModel.ILim(1)
            txtTV.limiteMinimo = IModel.TvLim(0)
            txtTV.limiteMaximo = IModel.TvLim(1)
        Catch exA As datos.Excepcion.clsError
            Throw exA
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Public Sub miAlmacen()
        ' Outside a project one LWD store window is kept and brought forward; inside a project the
        ' store opens modally.
        If Proyecto = 0 Then
            For Each forma As Form In Me.MdiParent.MdiChildren
                If TypeOf forma Is frmAlmDif AndAlso CType(forma, frmAlmDif).miProducto = "LWD" Then
                    With CType(forma, frmAlmDif)
                        .Show()
                        .Focus()
                        .WindowState = FormWindowState.Normal
                    End With
                    Exit Sub
                End If
            Next
            With New frmAlmDif(almacenLWD.getAlmacen, "LWD", tipoForm.Normal)
                .MdiParent = Me.ParentForm
                .Show()
                .Focus()
            End With
        Else
            With New frmAlmDif(almacenLWD.getAlmacen, "LWD", tipoForm.Proyecto)
                .ShowDialog()
                .Focus()
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' An empty Valor clears both the filter and its label. Any other value is added to the current
    ''' filter with AND, and its text is added to the label.
    ''' </summary>
    Public Sub FILTRO(Optional ByVal Valor As String = "", Optional ByVal Texto As String = "")
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                If dtModels.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                dtModels.DefaultView.RowFilter &= Valor
                msjFiltro.Text &= Texto
            End If
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", superFrm.textosTB), dtModels.DefaultView.Count)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Filters the list by the value in the current cell. Only columns named in misFiltros can be
    ''' used, and a column already in the filter is not added again.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            Dim i As New ColumnaFiltro
            If dtModels.DefaultView.Count < 1 Then Return
            Dim Valor As String = ""
            Dim ValorText As String = ""
            Dim df As DataGridViewCell = dgModels.CurrentCell
            i.nombre = df.DataGridView.Columns(df.ColumnIndex).Name
            Dim arrText As String = df.DataGridView.Columns(df.ColumnIndex).HeaderText
            If Array.Exists(misFiltros, AddressOf i.esColumna) Then
                If Not (" " & dtModels.DefaultView.RowFilter).Contains(" " & i.nombre & "=") Then
                    If df.ValueType.Name = "String" Then Valor = String.Format("{0}='{1}'", i.nombre, Convert.ToString(df.Value).Replace("'", "''")) Else Valor = String.Format(Globalization.CultureInfo.InvariantCulture, "{0}={1}", i.nombre, df.Value)
                    ValorText = String.Format("{0}={1} ", arrText, df.Value)
                End If
            End If
            If Valor <> "" Then FILTRO(Valor, ValorText)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    Sub lanzame(ByVal l As DataRow)
        Try
            ' Only a row coming from the project form is loaded.
            If llamado.Name = "frmProyecto" Then
                cmbEjecucion.SelectedValue = l.Item("xEjecucion")
                cmbPlaca.SelectedValue = l.Item("xPlaca")
                cmbCompuerta.SelectedValue = l.Item("COMPUERTA")
                cmbTecho.SelectedValue = l.Item("TECHO")
                cmbVena.SelectedValue = l.Item("LAMAS")
                cmbBocaPosicion.SelectedValue = l.Item("SAK")
                miH = CInt(l.Item("H"))
                miL = CInt(l.Item("L"))
                ' Each value fires txt_TextChanged, which relocks the derived boxes.
                If txtVZU.Enabled Then txtVZU.Text = Format(CInt(l.Item("VZU").ToString), "#,##0")
                If txtLWA.Enabled Then txtLWA.Text = Format(CInt(l.Item("LWA").ToString), "#0")
                If txtAPT.Enabled Then txtAPT.Text = Format(CInt(l.Item("APT").ToString), "#0")
                If txtX.Enabled Then txtX.Text = Format(CDbl(l.Item("X").ToString), "#0.00")
                If txtVMAX.Enabled Then txtVMAX.Text = Format(CDbl(l.Item("VMAX").ToString), "#0.00")
                If txtATK.Enabled Then txtATK.Text = Format(CDbl(l.Item("ATOK").ToString), "#0.0")
                If txtXKR.Enabled Then txtXKR.Text = Format(CDbl(l.Item("XKR").ToString), "#0.0")
                If txtI.Enabled Then txtI.Text = Format(CDbl(l.Item("I").ToString), "#0.0")
                If txtTV.Enabled Then txtTV.Text = Format(CDbl(l.Item("TV").ToString), "#0.00")
                If l.Table.Columns.Contains("xTipo") Then
                    miNwCode = l.Item("CODIGO")
                Else
                    miNwCode = codigoOn()
                End If
                _nwCode = False
                Me.BringToFront()
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtVZU.TextChanged,
        txtTV.TextChanged,
        txtI.TextChanged,
        txtXKR.TextChanged,
        txtATK.TextChanged,
        txtVMAX.TextChanged,
        txtX.TextChanged,
        txtLWA.TextChanged,
        txtAPT.TextChanged
        ' A numeric edit unlocks every box and then relocks whatever the new values determine.
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            unlockAll(allTxt)
            lockCajas()
        End If
    End Sub

    ''' <summary>
    ''' Each CuadrosNew entry names a box (cuadro) and the comma-separated boxes it is computed
    ''' from (funcion). An empty, enabled box is locked once every source box is non-zero or itself
    ''' locked; after each lock the scan restarts.
    ''' </summary>
    Sub lockCajas()
        Try
            For Each f As ZenlaTo.DifusoresComun.CuadroFN.DTOs.CuadroFnDto In CuadrosNew
                Dim fn As New List(Of String)(f.funcion.Split(","))
                With CType(FormCtrlByName("txt" & f.cuadro), mCaja)
                    If .valorNumerico = 0 And .Enabled Then
                        Dim activarCajas As Boolean = True
                        For Each elemento As String In fn
                            With CType(FormCtrlByName("txt" & elemento), mCaja)
                                activarCajas = activarCajas And (.valorNumerico <> 0 Or Not .Enabled)
                            End With
                        Next
                        If activarCajas Then
                            .Enabled = False
                            Me.lockCajas()
                        End If
                    End If
                End With
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each call appends to allTxt, so it runs once, at load.
    ''' </summary>
    Sub chargeTxtList()
        For Each ctr As Control In pnCalculo.Controls
            If TypeOf ctr Is mCaja AndAlso ctr.Name.StartsWith("txt") Then allTxt.Add(CType(ctr, mCaja))
        Next
    End Sub

    Sub unlockAll(ByVal cajas As List(Of mCaja))
        For Each c As mCaja In cajas
            c.Enabled = True
        Next
    End Sub

    Function isLockAny(ByVal cajas As List(Of mCaja)) As Boolean
        For Each c As mCaja In cajas
            If Not c.Enabled Then Return True
        Next
        Return False
    End Function

    Function codigoOn() As String
        Try
            ' Eleven parts joined by "-", in the order of the calculator's CreaCodigo; length and
            ' height start at 0 and each model row puts in its own.
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}",
                                 "LWD",
                                 cmbEjecucion.SelectedValue,
                                 cmbPlaca.SelectedValue,
                                 "0000",
                                 "000",
                                 "0",
                                 "SB",
                                 "9010",
                                 "9010",
                                 "9010",
                                 "SM")
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean
        Try
            Using f = New frmLWDcode(l)
                f.ShowDialog()
                If Not f.estado Then Throw New System.Exception()
            End Using
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
End Class
