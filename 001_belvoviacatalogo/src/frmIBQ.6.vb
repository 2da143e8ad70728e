' Option Compare Text makes every = and Select Case string comparison in this class
' case-insensitive, so "IB-Q", "IB 8C" or "44" also match other casings. The form takes its input
' limits from iModel and narrows the model grid by the clicked cell. It opens the IB-Q store
' window, fills the calculation boxes from a row sent by another form and then runs Calcula. The
' calculation boxes share allTxt and Cuadros: editing any box re-enables all of them, and
' lockCajas then disables each empty box that the other boxes already determine.
Option Compare Text

Imports GalvaVia
Imports belvovia.datos.Excepcion
Imports x = Tools.ExcelNpoi
Imports UT = Tools.Utils
Imports belvovia.catalogo.CalculadoraRejillas

Partial Public Class frmIBQ
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Each *Lim array gives the minimum at index 0 and the maximum at index 1. A clsError is
    ''' rethrown unchanged, and any other exception is stored in objError, which is then thrown.
    ''' </summary>
    Private Sub limitesForm()
        Try

            Me.txtVk.limiteMinimo = Me.iModel.VkLim(0)
            Me.txtVk.limiteMaximo = Me.iModel.VkLim(1)

            Me.txtVZU.limiteMinimo = Me.iModel.VZULim(0)
            Me.txtVZU.limiteMaximo = Me.iModel.VZULim(1)
            Me.txtLWA.limiteMinimo = Me.iModel.LwaLim(0)
            Me.txtLWA.limiteMaximo = Me.iModel.LwaLim(1)
            Me.txtAPT.limiteMinimo = Me.iModel.AptLim(0)
            Me.txtAPT.limiteMaximo = Me.iModel.AptLim(1)

            Me.txtX.limiteMinimo = Me.iModel.XLim(0)
            Me.txtX.limiteMaximo = Me.iModel.XLim(1)

            Me.txtY.limiteMinimo = Me.iModel.YLim(0)
            Me.txtY.limiteMaximo = Me.iModel.YLim(1)


            Me.txtVMAX.limiteMinimo = Me.iModel.VmaxLim(0)
            Me.txtVMAX.limiteMaximo = Me.iModel.VmaxLim(1)

            Me.txtATK.limiteMinimo = Me.iModel.AtkLim(0)
            Me.txtATK.limiteMaximo = Me.iModel.AtkLim(1)

            Me.txtXKR.limiteMinimo = Me.iModel.XkrLim(0)
            Me.txtXKR.limiteMaximo = Me.iModel.XkrLim(1)

            Me.txtATH.limiteMinimo = Me.iModel.AthLim(0)
            Me.txtATH.limiteMaximo = Me.iModel.AthLim(1)

            Me.txtYH.limiteMinimo = Me.iModel.YhLim(0)
            Me.txtYH.limiteMaximo = Me.iModel.YhLim(1)

            Me.txtI.limiteMinimo = Me.iModel.ILim(0)
            Me.txtI.limiteMaximo = Me.iModel.ILim(1)

            Me.txtTV.limiteMinimo = Me.iModel.TvLim(0)
            Me.txtTV.limiteMaximo = Me.iModel.TvLim(1)

        Catch eEx As clsError
            Throw eEx
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Public Sub miAlmacen()

        ' With Proyecto 0 the store works as a single MDI child: an open IB-Q store window is
        ' reused before a new one is created. Any other value opens a new store window in mode 9
        ' as a modal dialog and disposes it once it closes.
        Select Case Me.Proyecto
            Case Is = 0
                For Each Childs As Form In MyBase.MdiParent.MdiChildren
                    If TypeOf (Childs) Is frmAlmacenRejillas Then
                        With CType(Childs, frmAlmacenRejillas)
                            If .miProducto = "IB-Q" Then
                                .Show()
                                .Focus()
                                ' Restores the reused window if it was minimised.
                                .WindowState = FormWindowState.Normal
                                Exit Sub
                            End If
                        End With
                    End If
                Next
                Dim dt As DataTable = almacenIBQ.getAlmacen
                With New frmAlmacenRejillas(dt, "IB-Q", 0)
                    .MdiParent = MyBase.ParentForm
                    .Show()
                    .Focus()
                End With

            Case Else
                Dim cmb As DataTable = almacenIBQ.getAlmacen
                With New frmAlmacenRejillas(cmb, "IB-Q", 9)
                    .ShowDialog()
                    .Focus()
                    .Dispose()
                End With
        End Select

    End Sub

    ''' <summary>
    ''' Conditions build up: each non-empty Valor is joined to the current RowFilter with " And ",
    ''' and its Texto is added to the label. For example, H=300 followed by AIRE='X' gives "H=300
    ''' And AIRE='X'". An empty Valor clears both the filter and the label. An invalid expression is
    ''' reported through msgError, and the count label is then not updated.
    ''' </summary>
    Public Sub FILTRO(Optional ByVal Valor As String = "", Optional ByVal Texto As String = "")

        Try
            If Valor = "" Then
                Me.msjFiltro.Text = ""
                Me.dtModels.DefaultView.RowFilter = ""
            Else
                Me.msjFiltro.Text += Texto
                If Me.dtModels.DefaultView.RowFilter <> "" Then
                    Valor = " And " & Valor
                End If
                Me.dtModels.DefaultView.RowFilter += Valor
            End If
            ' The count is that of the rows the filter leaves visible, shown after the caption
            ' text looked up under 5203.
            Me.msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", belvovia.controles.superFrm.textosTB), Me.dtModels.DefaultView.Count)
        Catch ex As Exception
            Me.msgError(ex.Message)
        End Try


    End Sub
    Private Sub FiltroSi()
        Try

            ' With no visible rows there is no cell to take a value from, so the method returns at
            ' once.
            If Me.dtModels.DefaultView.Count < 1 Then Exit Sub

            Dim myFiltro As String = ""
            Dim Texto As String = ""
            Dim miCell As DataGridViewCell = CType(Me.dgModels, DataGridView).CurrentCell
            Dim coluxName As String = miCell.DataGridView.Columns(miCell.ColumnIndex).Name
            Dim coluxText As String = miCell.DataGridView.Columns(miCell.ColumnIndex).HeaderText
            ' A column is filtered only if it is in misFiltros and it does not already have a
            ' condition in the filter text, so each column is filtered once.
            If Array.Exists(Me.misFiltros, Function(x) x = coluxName) AndAlso Not (Me.dtModels.DefaultView.RowFilter.StartsWith(coluxName & "=") OrElse Me.dtModels.DefaultView.RowFilter.Contains(" And " & coluxName & "=")) Then
                ' String values are quoted and their apostrophes doubled, so O'Neil becomes
                ' 'O''Neil'. Other types are formatted with the invariant culture, so 1.5 keeps
                ' its dot in a culture whose decimal separator is a comma.
                If miCell.ValueType.Name = "String" Then
                    myFiltro = String.Format("{0}='{1}'", coluxName, Convert.ToString(miCell.Value).Replace("'", "''"))
                Else
                    myFiltro = String.Format(Globalization.CultureInfo.InvariantCulture, "{0}={1}", coluxName, miCell.Value)
                End If
                ' The trailing space keeps successive label entries apart.
                Texto = String.Format("{0}={1} ", coluxText, miCell.Value)

            End If

            If myFiltro <> "" Then
                Me.FILTRO(myFiltro, Texto)
            End If

        Catch ex As Exception

            Me.msgError(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' The method acts only when the caller is frmProyecto and accepts two row layouts. A row with
    ''' an xTipo column already holds the combo values and its own CODIGO. Any other row is
    ''' translated, TIPO to a lamas code and LAMAS to a vena code, and its code is built by
    ''' codigoOn.
    ''' </summary>
    Public Sub lanzame(ByVal l As DataRow)
        Try
            If Me.llamado.Name = "frmProyecto" Then
                If l.Table.Columns.Contains("xTipo") Then 'SOLO EXISTE si la llamada viene desde la CALCULADORA...Abril 2024
                    Me.miH = l.Item("H").ToString
                    Me.miL = l.Item("L").ToString
                    Me._AK = l.Item("AK_CODIGO").ToString
                    Me._AKTexto = l.Item("AK_TEXTO").ToString
                    Me.cmbTipo.SelectedValue = l.Item("xTipo")
                    Me.cmbEjecucion.SelectedValue = l.Item("xEjecucion")
                    Me.cmbLamas.SelectedValue = l.Item("xLamas")
                    Me.cmbAire.SelectedValue = l.Item("AIRE")
                    Me.cmbCompuerta.SelectedValue = l.Item("COMPUERTA")
                    Me.cmbTecho.SelectedValue = l.Item("TECHO")
                    Me.cmbTemperatura.SelectedValue = l.Item("TEMPERATURA")
                    Me.cmbVena.SelectedValue = l.Item("xVena")
                Else
                    Me.miH = l.Item("H").ToString
                    Me.miL = l.Item("L").ToString
                    Dim xTipo As String = l.Item("TIPO").ToString
                    Select Case xTipo
                        ' For example, TIPO "IB 8C" selects lamas "8c". A TIPO not in this list
                        ' leaves cmbLamas as it was.
                        Case Is = "IB 1" : Me.cmbLamas.SelectedValue = "01"
                        Case Is = "IB 2" : Me.cmbLamas.SelectedValue = "02"
                        Case Is = "IB 8" : Me.cmbLamas.SelectedValue = "08"
                        Case Is = "IB 8C" : Me.cmbLamas.SelectedValue = "8c"
                        Case Is = "IB 10" : Me.cmbLamas.SelectedValue = "10"
                        Case Is = "IB 11" : Me.cmbLamas.SelectedValue = "11"
                        Case Is = "IB 15" : Me.cmbLamas.SelectedValue = "15"
                        Case Is = "IB 16" : Me.cmbLamas.SelectedValue = "16"
                    End Select
                    Me.cmbAire.SelectedValue = l.Item("AIRE")
                    Me.cmbCompuerta.SelectedValue = l.Item("COMPUERTA")
                    Me.cmbTecho.SelectedValue = l.Item("TECHO")
                    Me.cmbTemperatura.SelectedValue = l.Item("TEMPERATURA")
                    Dim Lamas As String = l.Item("LAMAS").ToString
                    ' An empty LAMAS gives L000, 44 gives L044 and 84 gives L084. Any other value
                    ' leaves cmbVena unchanged.
                    If Lamas = "" Then
                        Me.cmbVena.SelectedValue = "L000"
                    ElseIf Lamas = "44" Then
                        Me.cmbVena.SelectedValue = "L044"
                    ElseIf Lamas = "84" Then
                        Me.cmbVena.SelectedValue = "L084"
                    End If
                End If
                ' Each text assignment below fires txt_TextChanged, which re-runs the locking, so
                ' a box filled here can disable a later box, and that box is then skipped. CDbl
                ' and CInt throw on an empty or non-numeric cell, which ends the method through
                ' msgError before Calcula runs.
                If Me.txtVk.Visible Then Me.txtVk.Text = Format(CDbl(l.Item("vk").ToString), "#0.0")
                If Me.txtVZU.Enabled Then Me.txtVZU.Text = Format(CInt(l.Item("VZU").ToString), "#,##0")
                If Me.txtLWA.Enabled Then Me.txtLWA.Text = Format(CInt(l.Item("LWA").ToString), "#0")
                If Me.txtAPT.Enabled Then Me.txtAPT.Text = Format(CInt(l.Item("APT").ToString), "#0")
                If Me.txtX.Enabled Then Me.txtX.Text = Format(CDbl(l.Item("X").ToString), "#0.00")
                If Me.txtY.Enabled Then Me.txtY.Text = Format(CDbl(l.Item("Y").ToString), "#0.00")
                If Me.txtVMAX.Enabled Then Me.txtVMAX.Text = Format(CDbl(l.Item("VMAX").ToString), "#0.00")
                If Me.txtATK.Enabled Then Me.txtATK.Text = Format(CDbl(l.Item("ATOK").ToString), "#0.0")
                If Me.txtXKR.Enabled Then Me.txtXKR.Text = Format(CDbl(l.Item("XKR").ToString), "#0.0")
                If Me.txtATH.Enabled Then Me.txtATH.Text = Format(CDbl(l.Item("ATOH").ToString), "#0.0")
                If Me.txtYH.Enabled Then Me.txtYH.Text = Format(CDbl(l.Item("YH").ToString), "#0.0")
                If Me.txtI.Enabled Then Me.txtI.Text = Format(CDbl(l.Item("I").ToString), "#0.0")
                If Me.txtTV.Enabled Then Me.txtTV.Text = Format(CDbl(l.Item("TV").ToString), "#0.00")
                If l.Table.Columns.Contains("xTipo") Then 'SOLO EXISTE si la llamada viene desde la CALCULADORA...Abril 2024
                    Me.miNwCode = CStr(l.Item("CODIGO"))
                Else
                    ' This runs after the combos are set, so the built code reflects the values
                    ' selected from the row.
                    Me.miNwCode = codigoOn()
                End If
                Me._nwCode = False
                Me.BringToFront()
                Calcula()
            End If
        Catch ex As Exception
            Me.msgError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Only numeric or empty text triggers this, so emptying a box re-runs the locking. Unlocking
    ''' everything first makes the locks reflect the current values rather than piling up from
    ''' earlier edits.
    ''' </summary>
    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtVZU.TextChanged, txtTV.TextChanged, txtAPT.TextChanged,
                                                                       txtXKR.TextChanged, txtVMAX.TextChanged, txtATK.TextChanged,
                                                                       txtX.TextChanged, txtY.TextChanged, txtLWA.TextChanged,
                                                                       txtYH.TextChanged, txtATH.TextChanged, txtI.TextChanged
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            unlockAll(allTxt)
            lockCajas()
        End If
    End Sub

    ''' <summary>
    ''' Each Cuadros entry names a box in CUADRO and, in FUNCION, a comma-separated list of other
    ''' box names. An enabled box with value 0 is disabled once every listed box is non-zero or
    ''' already disabled. For example, with CUADRO A and FUNCION "B,C", txtA is disabled when txtB
    ''' holds 5 and txtC is disabled. After each lock the scan restarts, because the new lock may
    ''' complete another entry's condition. Each restart follows disabling a box that was enabled,
    ''' so the recursion ends.
    ''' </summary>
    Public Sub lockCajas()
        Try
            For Each x As GalvaVia.REJILLAS.CuadroFN.DTOs.ObjCuadroFn In Cuadros
                Dim m As List(Of String) = New List(Of String)(x.FUNCION.Split(","c))
                Dim txt As belvovia.controles.mCaja = CType(FormCtrlByName("txt" & x.CUADRO), belvovia.controles.mCaja)
                ' A box with a value or an already disabled box is never changed here; only
                ' unlockAll re-enables boxes.
                If txt.valorNumerico = 0 And txt.Enabled Then
                    Dim total As Boolean = True
                    For Each y In m
                        Dim txt2 As belvovia.controles.mCaja = CType(FormCtrlByName("txt" & y), belvovia.controles.mCaja)
                        total = total And (txt2.valorNumerico <> 0 Or txt2.Enabled = False)
                    Next
                    If total Then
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
    ''' Appends to allTxt each mCaja in pnCalculo whose name starts with "txt"; a second call adds
    ''' the same boxes again. unlockAll(allTxt) re-enables only the boxes held in that list.
    ''' </summary>
    Public Sub chargeTxtList()
        For Each c As Control In pnCalculo.Controls
            If TypeOf c Is belvovia.controles.mCaja AndAlso c.Name.StartsWith("txt") Then
                allTxt.Add(CType(c, belvovia.controles.mCaja))
            End If
        Next

    End Sub
    Public Sub unlockAll(ByVal cajas As List(Of belvovia.controles.mCaja))
        For Each code In cajas
            code.Enabled = True
        Next

    End Sub

    ''' <summary>
    ''' Returns True at the first disabled box, and False for an empty list.
    ''' </summary>
    Public Function isLockAny(ByVal cajas As List(Of belvovia.controles.mCaja)) As Boolean
        For Each code In cajas
            If Not code.Enabled Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' The code has eleven hyphen-joined parts. Parts 1 to 3 and part 7 come from the tipo,
    ''' ejecucion, lamas and vena combos; the other parts are fixed. A combo with no selection gives
    ''' an empty part, and an exception returns Nothing.
    ''' </summary>
    Public Function codigoOn() As String
        Try
            codigoOn = String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}", Me.cmbTipo.SelectedValue, Me.cmbEjecucion.SelectedValue, Me.cmbLamas.SelectedValue, "0000", "000", "N", Me.cmbVena.SelectedValue, "SB", "9010", "SM", "ER0")
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Shows frmIBQcode modally for the row and returns True only when the dialog's estado is true
    ''' after it closes. Otherwise the exception thrown inside the Using block still disposes the
    ''' dialog, and the method returns False.
    ''' </summary>
    Public Function codeRefresh(ByRef l As DataRow, Optional ByVal nwcode As Boolean = True) As Boolean
        Try
            Using df As New frmIBQcode(l)
                df.ShowDialog()
                If Not (df.estado) Then
                    Throw New Exception
                End If
            End Using

        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

End Class
