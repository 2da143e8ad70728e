' Option Compare Text makes the string = and <> tests below case-insensitive, including the "DBB"
' product check, the "frmProyecto" caller check and the "String" type check. This part of frmDBB
' copies input ranges from iModel onto the numeric boxes, opens the DBB warehouse window and
' builds cumulative row filters on the models grid from the selected cell. It also loads a project
' row into the combos and boxes, then runs Calcula. On every numeric edit, all boxes in allTxt are
' re-enabled, and lockCajas then disables each box whose listed inputs are already filled.
Option Compare Text

Imports belvovia.controles
Imports SLImgLW
Imports ZenlaTo.Difusores
Imports ZenlaTo.DifusoresComun
Imports ZenlaTo.Humedad

Partial Public Class frmDBB
    Inherits controles.frmBaseA


#Region "Variables"


#End Region

#Region "FormFunctions"
    ''' <summary>
    ''' Index 0 of each iModel limit array is the minimum and index 1 the maximum, so every array
    ''' must hold at least two items.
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

            txtY.limiteMinimo = iModel.YLim(0)
            txtY.limiteMaximo = iModel.YLim(1)

            txtVMAX.limiteMinimo = iModel.VmaxLim(0)
            txtVMAX.limiteMaximo = iModel.VmaxLim(1)

            ' The three VMAX boxes all share the single VmaxLim range.
            txtVMAXs.limiteMinimo = iModel.VmaxLim(0)
            txtVMAXs.limiteMaximo = iModel.VmaxLim(1)

            txtVMAXm.limiteMinimo = iModel.VmaxLim(0)
            txtVMAXm.limiteMaximo = iModel.VmaxLim(1)

            txtATK.limiteMinimo = iModel.AtkLim(0)
            txtATK.limiteMaximo = iModel.AtkLim(1)

            txtXKR.limiteMinimo = iModel.XkrLim(0)
            txtXKR.limiteMaximo = iModel.XkrLim(1)

            txtI.limiteMinimo = iModel.ILim(0)
            txtI.limiteMaximo = iModel.ILim(1)

            txtTV.limiteMinimo = iModel.TvLim(0)
            txtTV.limiteMaximo = iModel.TvLim(1)

        Catch ex As datos.Excepcion.clsError
            ' A clsError is passed on as it is, while any other exception is wrapped in the shared
            ' objError first.
            Throw ex
        Catch ex1 As Exception
            objError.Excepcion = ex1
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' With no project (Proyecto = 0), an existing DBB warehouse child window is restored instead
    ''' of opening a second one; otherwise a new modal window opens in project mode and is disposed
    ''' once it closes.
    ''' </summary>
    Public Sub miAlmacen()

        'imagine q proyecto llamara al alamcen y asignarar los modelos a los proyectos
        If Proyecto = 0 Then
            Dim mdi = Me.MdiParent.MdiChildren
            For Each ventana As Form In mdi
                If TypeOf ventana Is frmAlmDif AndAlso CType(ventana, frmAlmDif).miProducto = "DBB" Then
                    With CType(ventana, frmAlmDif)
                        .Show()
                        .Focus()
                        .WindowState = FormWindowState.Normal
                    End With
                    Exit Sub
                End If
            Next
            Dim dato = almacenDBB.getAlmacen
            Dim f As New frmAlmDif(dato, "DBB")
            f.MdiParent = Me.ParentForm
            f.Show()
            f.Focus()


        Else
            Dim dato = almacenDBB.getAlmacen
            Dim F As New frmAlmDif(dato, "DBB", tipoForm.Proyecto)
            F.ShowDialog()
            F.Focus()
            F.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' An empty Valor resets both the filter and its message. Any other clause is joined with AND,
    ''' so "L=600" followed by "B=300" gives "L=600 AND B=300", and Texto is appended to the visible
    ''' message.
    ''' </summary>
    Public Sub FILTRO(Optional Valor As String = "", Optional Texto As String = "")
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                msjFiltro.Text &= Texto
                If dtModels.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                dtModels.DefaultView.RowFilter &= Valor
            End If
            ' The row count always reflects the filter as it stands after the change.
            msjTotal.Text = $"{SacaError("5203", textosTB)}:{dtModels.DefaultView.Count}"
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one equality clause from the current cell, but only for columns listed in misFiltros
    ''' and only if that column has no equality clause yet.
    ''' </summary>
    Private Sub FiltroSi()
        Try

            If dtModels.DefaultView.Count < 1 Then Exit Sub
            Dim Value As String = ""
            Dim Msj As String = ""
            Dim celdaActual = dgModels.CurrentCell
            Dim nombreColumna = celdaActual.DataGridView.Columns.Item(celdaActual.ColumnIndex).Name
            Dim nombreColumnaT = celdaActual.DataGridView.Columns.Item(celdaActual.ColumnIndex).HeaderText
            If Array.Exists(misFiltros, Function(x) x = nombreColumna) Then
                ' Prefixing " AND " to both sides means a filter on a column named XL is not
                ' mistaken for one on L.
                If Not (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & nombreColumna & "=") Then
                    If celdaActual.ValueType.Name = "String" Then
                        ' String values are quoted and their apostrophes doubled, so O'Neil
                        ' becomes 'O''Neil'.
                        Value = $"{nombreColumna}='{Convert.ToString(celdaActual.Value).Replace("'", "''")}'"
                    Else
                        ' Other values use the invariant culture, so a decimal shown as 1,5 is
                        ' written as X=1.5, which the RowFilter syntax accepts.
                        Value = $"{nombreColumna}={Convert.ToString(celdaActual.Value, System.Globalization.CultureInfo.InvariantCulture)}"
                    End If
                    Msj = $"{nombreColumnaT}={celdaActual.Value} "
                End If
            End If

            If Value <> "" Then FILTRO(Value, Msj)

        Catch ex As Exception

            msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only acts when called from frmProyecto. It fills the combos and every enabled box from the
    ''' row, sets the code, clears _nwCode and recalculates. Any conversion error stops it before
    ''' Calcula.
    ''' </summary>
    Public Sub lanzame(l As DataRow)
        Try
            If llamado.Name = "frmProyecto" Then
                miL = l("L").ToString
                miH = l("B").ToString
                _AK = l("AK_CODIGO").ToString
                _AKTexto = l("AK_TEXTO").ToString

                ' Without an xTipo column cmbTipo keeps its current selection, which codigoOn then
                ' uses in the new code.
                If l.Table.Columns.Contains("xTipo") Then cmbTipo.SelectedValue = l("xTipo")
                cmbEjecucion.SelectedValue = l("xEjecucion")
                cmbAire.SelectedValue = l("xAire")
                cmbL.SelectedItem = l("L")
                cmbH.SelectedItem = l("B")
                cmbCompuerta.SelectedValue = l("COMPUERTA")
                cmbTecho.SelectedValue = l("TECHO")

                ' Disabled boxes are skipped because lockCajas has marked them as derived values;
                ' CInt and CDbl parse with the current culture.
                If txtVZU.Enabled Then txtVZU.Text = Format(CInt(l("VZU").ToString), "#,##0")
                If txtLWA.Enabled Then txtLWA.Text = Format(CInt(l("LWA").ToString), "#0")
                If txtAPT.Enabled Then txtAPT.Text = Format(CInt(l("APT").ToString), "#0")
                If txtX.Enabled Then txtX.Text = Format(CDbl(l("X").ToString), "#0.00")
                If txtY.Enabled Then txtY.Text = Format(CDbl(l("Y").ToString), "#0.00")
                If txtVMAX.Enabled Then txtVMAX.Text = Format(CDbl(l("VMAX").ToString), "#0.00")
                If txtATK.Enabled Then txtATK.Text = Format(CDbl(l("ATOK").ToString), "#0.0")
                If txtXKR.Enabled Then txtXKR.Text = Format(CDbl(l("XKR").ToString), "#0.0")
                If txtI.Enabled Then txtI.Text = Format(CDbl(l("I").ToString), "#0.0")

                If txtTV.Enabled Then txtTV.Text = Format(CDbl(l("TV").ToString), "#0.00")

                ' A row that has xTipo already carries its full CODIGO; otherwise a default code
                ' is built from the combos.
                If l.Table.Columns.Contains("xTipo") Then
                    miNwCode = l("CODIGO")
                Else
                    miNwCode = codigoOn()
                End If
                _nwCode = False
                BringToFront()

                Calcula()


            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Non-numeric text leaves the lock state untouched; numeric or empty text re-enables
    ''' everything and recomputes which boxes to lock.
    ''' </summary>
    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtVZU.TextChanged, txtTV.TextChanged, txtI.TextChanged, txtXKR.TextChanged, txtATK.TextChanged, txtVMAX.TextChanged, txtY.TextChanged, txtX.TextChanged, txtLWA.TextChanged, txtAPT.TextChanged, txtVMAXm.TextChanged, txtVMAXs.TextChanged
        'para que gestione los caminos en los q los cuadros solo tiene un cuadro de entrada
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            unlockAll(allTxt)
            lockCajas()
        End If
    End Sub

    ''' <summary>
    ''' Each objCuadroFn names a target box (CUADRO) and its inputs (FUNCION, comma-separated). For
    ''' example, target VZU with inputs X,Y is disabled when txtVZU is 0 and txtX and txtY are each
    ''' nonzero or disabled.
    ''' </summary>
    Public Sub lockCajas()
        Try
            For Each cuadroFncion As objCuadroFn In cuadros
                Dim vars = New List(Of String)(cuadroFncion.FUNCION.Split(","))
                Dim emptyCell = CType(FormCtrlByName("txt" & cuadroFncion.CUADRO), mCaja)
                If emptyCell.valorNumerico = 0 And emptyCell.Enabled Then
                    Dim AllEmptyvar = True
                    For Each var As String In vars
                        Dim carrier As mCaja = CType(FormCtrlByName("txt" & var), mCaja)
                        AllEmptyvar = AllEmptyvar And (Not carrier.valorNumerico = 0 Or Not carrier.Enabled)
                    Next var
                    If AllEmptyvar Then
                        emptyCell.Enabled = False
                        ' Disabling one box can satisfy another rule, so the scan restarts. Each
                        ' restart follows one more box being disabled, which bounds the recursion
                        ' depth by the number of boxes.
                        lockCajas()
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Only direct children of pnCalculo are scanned, and entries are appended to allTxt without
    ''' clearing it first.
    ''' </summary>
    Public Sub chargeTxtList()
        For Each ele As Control In pnCalculo.Controls
            If TypeOf ele Is mCaja Then
                If ele.Name.StartsWith("txt") Then
                    allTxt.Add(CType(ele, mCaja))
                End If
            End If
        Next
    End Sub

    Public Sub unlockAll(ByVal cajas As List(Of mCaja))
        For Each carrier As mCaja In cajas
            carrier.Enabled = True
        Next

    End Sub
    ''' <summary>
    ''' Returns False for an empty list.
    ''' </summary>
    Public Function isLockAny(ByVal cajas As List(Of mCaja)) As Boolean
        For Each carrier As mCaja In cajas
            If Not carrier.Enabled Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Builds twelve dash-separated segments: the three combo values followed by fixed defaults. On
    ''' any exception the result is Nothing.
    ''' </summary>
    Public Function codigoOn() As String

        Try
            codigoOn = String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}",
                       cmbTipo.SelectedValue,      'CAT01
                       cmbEjecucion.SelectedValue, 'CAT02
                       cmbAire.SelectedValue,      'CAT03
                       "00000",                    'CAT15
                       "000",                      'CAT16
                       "N",                        'CAT17
                       "SB",                       'CAT18
                       "9010",                     'CAT19
                       "L9005",                    'CAT20
                       "SM",                       'CAT21
                       "SN",                       'CAT22
                       "B0")                       'CAT23


        Catch ex As Exception

            codigoOn = Nothing
        End Try


    End Function

    ''' <summary>
    ''' Returns True only when the frmDBBcode dialog reports estado as true. A false estado or any
    ''' exception gives False, and the Using block disposes the dialog in either case.
    ''' </summary>
    Public Function codeRefresh(ByRef l As DataRow, Optional ByVal nwcode As Boolean = True) As Boolean
        Try
            Using dlg As New frmDBBcode(l)
                dlg.ShowDialog()
                If Not dlg.estado Then Throw New Exception
            End Using
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

#End Region




End Class
