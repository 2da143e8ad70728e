' Option Compare Text makes every "=" and Select Case on strings in this file ignore case, so "IB
' 8C" also matches "ib 8c". The form's code gives each calculation box its limits from iModel,
' opens the "IB-R" stock window, and builds a row filter for the models grid from the current
' cell. It loads a chosen data row into the combos and boxes, then calls Calcula. It also keeps
' locks on the calculation boxes: any edit clears all locks, and lockCajas then disables each box
' that can be derived from the others. unlockAll(allTxt) only reaches the boxes that chargeTxtList
' has already added to allTxt.
Option Compare Text

Imports belvovia.controles

Partial Public Class frmIBR
    Inherits frmBaseA

#Region "Declaraciones"

#End Region

#Region "Limites Campos"
    ''' <summary>
    ''' Each iModel limit array holds the minimum at index 0 and the maximum at index 1, and the
    ''' values are copied to limiteMinimo and limiteMaximo of the matching box.
    ''' </summary>
    Private Sub limitesForm()
        Try
            txtVk.limiteMinimo = iModel.VkLim(0)
            txtVk.limiteMaximo = iModel.VkLim(1)
            txtVZU.limiteMinimo = iModel.VZULim(0)
            txtVZU.limiteMaximo = iModel.VZULim(1)
            txtLWA.limiteMinimo = iModel.LwaLim(0)
            txtLWA.limiteMaximo = iModel.LwaLim(1)
            txtAPT.limiteMinimo = iModel.AptLim(0)
            txtAPT.limiteMaximo = iModel.AptLim(1)
            txtX.limiteMinimo = iModel.XLim(0)
            txtX.limiteMaximo = iModel.XLim(1)
            txtY.limiteMinimo = iModel.YLim(0)
            txtY.limiteMaximo = iModel.YLim(1)
            txtVMAX.limiteMinimo = iModel.VmaxLim(0)
            txtVMAX.limiteMaximo = iModel.VmaxLim(1)
            txtATK.limiteMinimo = iModel.AtkLim(0)
            txtATK.limiteMaximo = iModel.AtkLim(1)
            txtXKR.limiteMinimo = iModel.XkrLim(0)
            txtXKR.limiteMaximo = iModel.XkrLim(1)
            txtATH.limiteMinimo = iModel.AthLim(0)
            txtATH.limiteMaximo = iModel.AthLim(1)
            txtYH.limiteMinimo = iModel.YhLim(0)
            txtYH.limiteMaximo = iModel.YhLim(1)
            txtI.limiteMinimo = iModel.ILim(0)
            txtI.limiteMaximo = iModel.ILim(1)
            txtTV.limiteMinimo = iModel.TvLim(0)
            txtTV.limiteMaximo = iModel.TvLim(1)

        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            ' Any other exception is stored in the shared objError and rethrown, so callers only
            ' ever receive clsError from this method.
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
#End Region

#Region "Almacen"
    Public Sub miAlmacen()
        Dim miDatabase As DataTable
        ' When Proyecto is 0, an open "IB-R" stock window among the MDI children is restored and
        ' focused rather than opened again. Otherwise a new non-modal MDI child is created in mode
        ' 0.
        If Proyecto = 0 Then
            Dim FRM As Form
            For Each FRM In MdiParent.MdiChildren
                If TypeOf FRM Is frmAlmacenRejillas Then
                    If CType(FRM, frmAlmacenRejillas).miProducto = "IB-R" Then
                        CType(FRM, frmAlmacenRejillas).Show()
                        CType(FRM, frmAlmacenRejillas).Focus()
                        CType(FRM, frmAlmacenRejillas).WindowState = FormWindowState.Normal
                        Exit Sub
                    End If
                End If
            Next
            miDatabase = almacenIBR.getAlmacen
            Dim FRM_A As New frmAlmacenRejillas(miDatabase, "IB-R", 0)
            FRM_A.MdiParent = ParentForm
            FRM_A.Show()
            FRM_A.Focus()
        Else
            ' Any other Proyecto value opens the window modally in mode 9, and the Using block
            ' disposes it once it closes.
            miDatabase = almacenIBR.getAlmacen
            Using FRM_A As New frmAlmacenRejillas(miDatabase, "IB-R", 9)
                FRM_A.ShowDialog()
                FRM_A.Focus()
            End Using
        End If
    End Sub
#End Region

    ''' <summary>
    ''' An empty Valor clears both the filter and its caption. Any other value is ANDed onto the
    ''' current filter: "H=500" followed by "L=300" gives "H=500 And L=300". The total label always
    ''' shows the row count after filtering.
    ''' </summary>
    Public Sub FILTRO(Optional Valor As String = "", Optional Texto As String = "")

        Try


            If Valor = "" Then
                Me.msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                Me.msjFiltro.Text &= Texto
                If dtModels.DefaultView.RowFilter <> "" Then
                    Valor = " And " & Valor
                End If

                dtModels.DefaultView.RowFilter &= Valor
            End If
            msjTotal.Text = $"{SacaError("5203", superFrm.textosTB)}:{dtModels.DefaultView.Count}"
        Catch ex As Exception
            msgError(ex.Message)
        End Try


    End Sub
    Private Sub FiltroSi()
        Try
            Dim CAMPO, strFiltro, TEXTO As String


            CAMPO = ""
            strFiltro = ""
            TEXTO = ""
            ' With no visible rows there is no current value to filter on.
            If dtModels.DefaultView.Count < 1 Then
                Exit Sub
            End If

            With dgModels.CurrentCell
                CAMPO = .DataGridView.Columns(.ColumnIndex).Name() ' CAMPO A FILTRAR
                TEXTO = .DataGridView.Columns(.ColumnIndex).HeaderText ' TEXTO DEL CAMPO A FILTRAR

                ' Only columns listed in misFiltros can be filtered, and a column that already has
                ' a condition in the filter is skipped, so the same condition is never added
                ' twice.
                If Array.Exists(misFiltros, Function(x) x = CAMPO) Then
                    If Not (dtModels.DefaultView.RowFilter.StartsWith(CAMPO & "=") OrElse dtModels.DefaultView.RowFilter.Contains(" And " & CAMPO & "=")) Then
                        ' Text values are quoted, with any single quotes doubled. Other values are
                        ' formatted with the invariant culture so that decimals use a point, as
                        ' DataView expressions require. For example, column H with value 500 gives
                        ' "H=500".
                        If .ValueType.Name = "String" Then
                            strFiltro = String.Format("{0}='{1}'", CAMPO, Convert.ToString(.Value).Replace("'", "''"))
                        Else
                            strFiltro = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", CAMPO, .Value)
                        End If
                        TEXTO = String.Format("{0}={1} ", TEXTO, .Value)
                    End If
                End If
            End With

            If strFiltro <> "" Then
                FILTRO(strFiltro, TEXTO)
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

#Region "Lanzame"
    Sub lanzame(l As DataRow)
        Try
            ' The row is only loaded when the calling form is frmProyecto. A row with an xTipo
            ' column already carries the combo codes and its own CODIGO. Any other row supplies
            ' TIPO and LAMAS, which are mapped to codes here.
            If llamado.Name = "frmProyecto" Then
                If l.Table.Columns.Contains("xTipo") Then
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
                    ' For example, TIPO "IB 8C" selects "8c". A TIPO outside this list leaves
                    ' cmbLamas unchanged.
                    Select Case l.Item("TIPO").ToString
                        Case "IB 1"
                            Me.cmbLamas.SelectedValue = "01"
                        Case "IB 2"
                            Me.cmbLamas.SelectedValue = "02"
                        Case "IB 8"
                            Me.cmbLamas.SelectedValue = "08"
                        Case "IB 8C"
                            Me.cmbLamas.SelectedValue = "8c"
                        Case "IB 10"
                            Me.cmbLamas.SelectedValue = "10"
                        Case "IB 11"
                            Me.cmbLamas.SelectedValue = "11"
                        Case "IB 15"
                            Me.cmbLamas.SelectedValue = "15"
                        Case "IB 16"
                            Me.cmbLamas.SelectedValue = "16"
                    End Select
                    Me.cmbAire.SelectedValue = l.Item("AIRE")
                    Me.cmbCompuerta.SelectedValue = l.Item("COMPUERTA")
                    Me.cmbTecho.SelectedValue = l.Item("TECHO")
                    Me.cmbTemperatura.SelectedValue = l.Item("TEMPERATURA")
                    ' An empty LAMAS selects "L000". A value other than "", "44" or "84" leaves
                    ' cmbVena unchanged.
                    Select Case l.Item("LAMAS").ToString
                        Case ""
                            Me.cmbVena.SelectedValue = "L000"
                        Case "44"
                            Me.cmbVena.SelectedValue = "L044"
                        Case "84"
                            Me.cmbVena.SelectedValue = "L084"
                    End Select
                End If
                ' txtVk is checked for Visible, while the other boxes are checked for Enabled.
                ' Disabled boxes are therefore left to the calculation rather than overwritten
                ' from the row.
                If txtVk.Visible = True Then
                    Me.txtVk.Text = Format(CDbl(l.Item("vk").ToString), "#0.0")
                End If
                If txtVZU.Enabled = True Then Me.txtVZU.Text = Format(CInt(l.Item("VZU").ToString), "#,##0")
                If Me.txtLWA.Enabled = True Then Me.txtLWA.Text = Format(CInt(l.Item("LWA").ToString), "#0")
                If Me.txtAPT.Enabled = True Then Me.txtAPT.Text = Format(CInt(l.Item("APT").ToString), "#0")
                If Me.txtX.Enabled = True Then Me.txtX.Text = Format(CDbl(l.Item("X").ToString), "#0.00")
                If Me.txtY.Enabled = True Then Me.txtY.Text = Format(CDbl(l.Item("Y").ToString), "#0.00")
                If Me.txtVMAX.Enabled = True Then Me.txtVMAX.Text = Format(CDbl(l.Item("VMAX").ToString), "#0.00")
                If Me.txtATK.Enabled = True Then Me.txtATK.Text = Format(CDbl(l.Item("ATOK").ToString), "#0.0")
                If Me.txtXKR.Enabled = True Then Me.txtXKR.Text = Format(CDbl(l.Item("XKR").ToString), "#0.0")
                If Me.txtATH.Enabled = True Then Me.txtATH.Text = Format(CDbl(l.Item("ATOH").ToString), "#0.0")
                If Me.txtYH.Enabled = True Then Me.txtYH.Text = Format(CDbl(l.Item("YH").ToString), "#0.0")
                If Me.txtI.Enabled = True Then Me.txtI.Text = Format(CDbl(l.Item("I").ToString), "#0.0")
                If Me.txtTV.Enabled = True Then Me.txtTV.Text = Format(CDbl(l.Item("TV").ToString), "#0.00")

                ' A row without xTipo has no stored code, so one is built from the combo values
                ' selected just above. That is why this step must run after them.
                If l.Table.Columns.Contains("xTipo") Then
                    Me.miNwCode = CStr(l.Item("CODIGO"))
                Else
                    Me.miNwCode = codigoOn()
                End If
                _nwCode = False
                Me.BringToFront()


                ' Any failed conversion above ends the load with a message, skipping the remaining
                ' fields and this Calcula call.
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

#End Region

#Region "reCalculo"
    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtVZU.TextChanged, txtTV.TextChanged, txtI.TextChanged, txtXKR.TextChanged, txtATK.TextChanged, txtVMAX.TextChanged, txtY.TextChanged, txtX.TextChanged, txtLWA.TextChanged, txtAPT.TextChanged, txtYH.TextChanged, txtATH.TextChanged
        ' Only the twelve boxes listed in Handles reach this handler, so editing txtVk never
        ' rebuilds the locks.
        Dim PadreReal As Object = sender
        ' Non-numeric text, such as a half-typed entry, leaves the locks as they are; numeric or
        ' empty text clears every lock and rebuilds them from the current values.
        If IsNumeric(PadreReal.Text) OrElse PadreReal.Text = "" Then
            unlockAll(allTxt)
            lockCajas()
        End If
    End Sub

#End Region

#Region "Lock/unlock cajas"

    ''' <summary>
    ''' Each Cuadros entry names a target box in CUADRO and the boxes it depends on in the comma
    ''' list FUNCION. A target that is 0 and enabled is disabled when each dependency is non-zero or
    ''' already disabled. For example, with txtX at 0, txtVZU at 500 and txtAPT disabled, an entry X
    ''' with "VZU,APT" disables txtX.
    ''' </summary>
    Public Sub lockCajas()
        Try
            For Each FUNC In Cuadros
                Dim funciones = New List(Of String)(FUNC.FUNCION.Split(","c))
                Dim caja As mCaja = CType(FormCtrlByName("txt" & FUNC.CUADRO), mCaja)
                If caja.valorNumerico = 0 And caja.Enabled Then
                    Dim okToLock = True
                    For Each c In funciones
                        With CType(FormCtrlByName("txt" & c), mCaja)
                            okToLock = okToLock And (.valorNumerico <> 0 Or .Enabled = False)
                        End With
                    Next
                    If okToLock Then
                        caja.Enabled = False
                        ' Disabling one box can satisfy another entry's condition, so the scan
                        ' starts over. Every recursive call disables one more box, so the
                        ' recursion ends once no entry qualifies.
                        lockCajas()
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only direct children of pnCalculo are collected, not boxes inside nested containers. Each
    ''' call appends to allTxt without checking whether a box is already there.
    ''' </summary>
    Public Sub chargeTxtList()
        For Each cajaTest As Control In pnCalculo.Controls
            If TypeOf cajaTest Is mCaja AndAlso cajaTest.Name.StartsWith("txt") Then allTxt.Add(CType(cajaTest, mCaja))
        Next
    End Sub

    Public Sub unlockAll(cajas As List(Of mCaja))
        For Each item In cajas
            item.Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' Returns True as soon as a disabled box is found. An empty list returns False.
    ''' </summary>
    Public Function isLockAny(cajas As List(Of mCaja)) As Boolean
        For Each item In cajas
            If item.Enabled = False Then Return True
        Next
        Return False
    End Function
#End Region

#Region "Codigo a la Carta"
    ''' <summary>
    ''' Builds eleven hyphen-joined segments: Tipo, Ejecucion and Lamas from the combos, then four
    ''' fixed segments, then Vena, then four more fixed segments. For example, combos A, B, 08 and
    ''' L044 give "A-B-08-0000-000-N-L044-SB-9010-SM-ER0". Any exception returns Nothing.
    ''' </summary>
    Function codigoOn() As String
        Try

            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}", Me.cmbTipo.SelectedValue, Me.cmbEjecucion.SelectedValue, Me.cmbLamas.SelectedValue, "0000", "000", "N", Me.cmbVena.SelectedValue, "SB", "9010", "SM", "ER0")
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Shows frmIBRcode modally for the row. The result is True only if the dialog's estado is True
    ''' once the dialog closes. Any failure while creating or showing it returns False.
    ''' </summary>
    Public Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean
        Dim miForm As frmIBRcode
        Try
            miForm = New frmIBRcode(l)

            Using miForm
                miForm.ShowDialog()
                ' Throwing here sends a False estado into the Catch block, which returns False.
                ' The Using block disposes the form as the exception leaves it.
                If Not miForm.estado Then Throw New Exception
            End Using

        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
#End Region
End Class
