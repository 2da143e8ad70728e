' Code for a form that works on catalogue model rows. It applies input limits to the numeric boxes
' and opens a stock window. It narrows the model grid to the values of clicked cells and loads a
' chosen row into the combos and boxes before calling Calcula. It also disables boxes whose value
' the other boxes already determine, following the function lists in Cuadros. lanzame fills the
' boxes, and each text change runs unlockAll and then lockCajas, so which boxes are enabled always
' follows their current values. Option Compare Text makes the = and Select Case string tests below
' case-insensitive.
Option Compare Text

Imports BELVOVIA.Calculators.Extensions
Imports GalvaVia.REJILLAS
Imports belvovia.datos.excepcion
Imports belvovia.datos.negocio
Imports belvovia.datos.dataset
Imports belvovia.controles
Imports belvovia.datos.extension
Imports BelvoviaEF.Sede
Imports belvovia.config
Imports GalvaVia.REJILLAS.FirstEls
Imports GalvaVia.REJILLAS.CuadroFN.DTOs
Imports SC = BELVOVIA.Calculators.Enums


Partial Public Class frmAL
    Inherits belvovia.controles.frmBaseA


#Region "Limites"
    ''' <summary>
    ''' Each box takes its minimum from index 0 and its maximum from index 1 of the matching array
    ''' on iModel.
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

        Catch ex As clsError
            ' An error already of type clsError passes through as it is, so it is not wrapped a
            ' second time.
            Throw ex
        Catch ex As Exception
            ' Any other exception is stored in objError, and that object is thrown, so callers
            ' receive only clsError.
            Me.objError.Excepcion = ex
            Throw Me.objError
        End Try
    End Sub
#End Region

#Region "Formularios"

    ''' <summary>
    ''' Proyecto 0 reuses an open "AL" stock child of the MDI parent, or else opens a new one; this
    ''' needs MdiParent to be set. Any other value opens the window modally with 9 as its third
    ''' argument.
    ''' </summary>
    Public Sub miAlmacen()
        If Proyecto = 0 Then
            Dim td As Form() = MdiParent.MdiChildren
            For Each frm As Form In td
                If TypeOf frm Is frmAlmacenRejillas Then
                    If CType(frm, frmAlmacenRejillas).miProducto = "AL" Then
                        Dim al As frmAlmacenRejillas
                        al = frm
                        al.Show()
                        al.Focus()
                        ' Restores the window if it was minimised, so the reused window can be
                        ' seen.
                        al.WindowState = FormWindowState.Normal
                        Exit Sub
                    End If
                End If
            Next
            Dim xdt As DataTable = almacenAL.getAlmacen
            Dim frmAL As New frmAlmacenRejillas(xdt, "AL", 0)
            frmAL.MdiParent = ParentForm
            frmAL.Show()
            frmAL.Focus()
        Else
            Dim xdt As DataTable = almacenAL.getAlmacen
            Dim frmAL As New frmAlmacenRejillas(xdt, "AL", 9)
            frmAL.ShowDialog()
            frmAL.Focus()
            ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
            frmAL.Dispose()
        End If

    End Sub
#End Region


#Region "Filtros a DGW"
    ''' <summary>
    ''' An empty Valor clears both the caption and the filter. Otherwise the clause is ANDed onto
    ''' the existing filter: "H=300" plus "L=500" gives "H=300 And L=500".
    ''' </summary>
    Public Sub FILTRO(Optional ByVal Valor As String = "", Optional ByVal Texto As String = "")
        Try

            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                msjFiltro.Text &= Texto

                If Not dtModels.DefaultView.RowFilter = "" Then Valor = " And " & Valor
                dtModels.DefaultView.RowFilter &= Valor
            End If
            ' The total label shows the text from Sacaerror("5203", textosTB) followed by the
            ' number of rows still visible.
            msjTotal.Text = String.Format("{0}{1}", Sacaerror("5203", textosTB), dtModels.DefaultView.Count)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only columns listed in misFiltros can filter, and a column that already has a clause in the
    ''' RowFilter is skipped.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            ' An empty view has no cell to filter on.
            If dtModels.DefaultView.Count < 1 Then Exit Sub
            Dim miValor As String = ""
            Dim miTexto As String = ""
            Dim dgvc As DataGridViewCell = dgModels.CurrentCell
            ' The column name builds the filter expression, and the header text builds the
            ' caption.
            Dim nombreCol = dgvc.DataGridView.Columns(dgvc.ColumnIndex).Name
            Dim nombreColHeader As String = dgvc.DataGridView.Columns(dgvc.ColumnIndex).HeaderText
            ' Putting " And " in front lets the first clause match too: "H=300" becomes " And
            ' H=300", which contains " And H=". The lambda compares without case, but Contains
            ' compares with case.
            If Array.Exists(Me.misFiltros, Function(x) x = nombreCol) AndAlso Not (" And " & dtModels.DefaultView.RowFilter).Contains(" And " & nombreCol & "=") Then
                If dgvc.ValueType.Name = "String" Then
                    ' Quotes are doubled for the filter syntax, so O'B becomes 'O''B'.
                    miValor = String.Format("{0}='{1}'", nombreCol, Convert.ToString(dgvc.Value).Replace("'", "''"))
                Else
                    ' The invariant culture writes 2.5 with a point, which RowFilter needs.
                    miValor = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", nombreCol, dgvc.Value)
                End If

                miTexto = String.Format("{0}={1} ", nombreColHeader, dgvc.Value)
            End If
            ' No clause is built when the column is not allowed or is already filtered.
            If Not miValor = "" Then FILTRO(miValor, miTexto)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
#End Region

#Region "Lanza Ficha"
    ''' <summary>
    ''' The method acts only when llamado is named "frmProyecto". Any exception, such as CDbl on an
    ''' empty cell, is shown through msgError, and the rest of the load is skipped.
    ''' </summary>
    Public Sub lanzame(ByVal l As DataRow)
        Try
            If llamado.Name = "frmProyecto" Then
                ' Rows with an xTipo column carry the combo values directly, along with their own
                ' CODIGO.
                If l.Table.Columns.Contains("xTipo") Then
                    miH = l("H").ToString
                    miL = l("L").ToString
                    _AK = l("AK_CODIGO").ToString()
                    _AKTexto = l("AK_TEXTO").ToString()
                    cmbTipo.SelectedValue = l("xTipo")
                    cmbLamas.SelectedValue = l("xLamas")
                    cmbAire.SelectedValue = l("AIRE")
                    cmbCompuerta.SelectedValue = l("COMPUERTA")
                    cmbTecho.SelectedValue = l("TECHO")
                    cmbTemperatura.SelectedValue = l("TEMPERATURA")
                    cmbProyeccion.SelectedValue = l("MONTAJE")
                    cmbVena.SelectedValue = l("xVena")
                Else
                    miH = l("H").ToString
                    miL = l("L").ToString
                    ' TIPO values other than "AL 8" and "AL 15" leave cmbLamas unchanged.
                    Select Case l("TIPO").ToString
                        Case "AL 8"
                            cmbLamas.SelectedValue = "08"
                        Case "AL 15"
                            cmbLamas.SelectedValue = "15"
                    End Select
                    cmbAire.SelectedValue = l("AIRE")
                    cmbCompuerta.SelectedValue = l("COMPUERTA")
                    cmbTecho.SelectedValue = l("TECHO")
                    cmbTemperatura.SelectedValue = l("TEMPERATURA")
                    cmbProyeccion.SelectedValue = l("MONTAJE")
                    ' An empty LAMAS maps to L000, 44 to L044 and 84 to L084. Any other value
                    ' keeps the current cmbVena.
                    Select Case l("LAMAS").ToString
                        Case ""
                            cmbVena.SelectedValue = "L000"
                        Case "44"
                            cmbVena.SelectedValue = "L044"
                        Case "84"
                            cmbVena.SelectedValue = "L084"
                    End Select
                End If


                ' Format rounds to the mask, so 3.456 with "#0.00" becomes "3.46". Disabled boxes
                ' keep their text, but txtVk is checked for Visible instead.
                If txtVk.Visible Then txtVk.Text = Format(CDbl(l("vk").ToString), "#0.0")
                If txtVZU.Enabled Then txtVZU.Text = Format(CInt(l("VZU").ToString), "#,##0")
                If txtLWA.Enabled Then txtLWA.Text = Format(CInt(l("LWA").ToString), "#0")
                If txtAPT.Enabled Then txtAPT.Text = Format(CInt(l("APT").ToString), "#0")
                If txtX.Enabled Then txtX.Text = Format(CDbl(l("X").ToString), "#0.00")
                If txtY.Enabled Then txtY.Text = Format(CDbl(l("Y").ToString), "#0.00")
                If txtVMAX.Enabled Then txtVMAX.Text = Format(CDbl(l("VMAX").ToString), "#0.00")
                If txtATK.Enabled Then txtATK.Text = Format(CDbl(l("ATOK").ToString), "#0.0")
                If txtXKR.Enabled Then txtXKR.Text = Format(CDbl(l("XKR").ToString), "#0.0")
                If txtATH.Enabled Then txtATH.Text = Format(CDbl(l("ATOH").ToString), "#0.0")
                If txtYH.Enabled Then txtYH.Text = Format(CDbl(l("YH").ToString), "#0.0")
                If txtI.Enabled Then txtI.Text = Format(CDbl(l("I").ToString), "#0.0")
                If txtTV.Enabled Then txtTV.Text = Format(CDbl(l("TV").ToString), "#0.00")

                If l.Table.Columns.Contains("xTipo") Then
                    miNwCode = l("CODIGO")
                Else
                    ' Rows without xTipo get a code built from the combos as they now stand.
                    miNwCode = codigoOn()
                End If

                _nwCode = False
                Me.BringToFront()
                ' Calcula runs only after every box and combo is filled.
                Calcula()

            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Every box is unlocked and then locked again, so an edit can bring back a box that an earlier
    ''' value had determined. Non-numeric text other than an empty box changes nothing.
    ''' </summary>
    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtVZU.TextChanged, txtTV.TextChanged, txtI.TextChanged, txtXKR.TextChanged, txtATK.TextChanged, txtVMAX.TextChanged, txtY.TextChanged, txtX.TextChanged, txtLWA.TextChanged, txtAPT.TextChanged, txtYH.TextChanged, txtATH.TextChanged
        ' txtVk is not in the Handles list, so editing it does not redo the locking.
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            unlockAll(allTxt)
            lockCajas()
        End If
    End Sub

    ''' <summary>
    ''' A box named "txt" plus CUADRO is disabled when it is enabled, it holds 0, and every box
    ''' named in FUNCION holds a non-zero value or is already disabled. For example, with FUNCION
    ''' "Y,TV", Y=2, TV disabled and X=0, txtX is disabled.
    ''' </summary>
    Public Sub lockCajas()
        Try
            For Each cuadro As ObjCuadroFn In Cuadros
                Dim miFuncs As New List(Of String)(cuadro.FUNCION.Split(","c))
                Dim miCajaP = CType(FormCtrlByName("txt" & cuadro.CUADRO), mCaja)

                If miCajaP.valorNumerico = 0.0 And miCajaP.Enabled Then
                    Dim lockP As Boolean = True
                    For Each fu In miFuncs
                        Dim miCaja = CType(FormCtrlByName("txt" & fu), mCaja)
                        lockP = lockP And (Not miCaja.valorNumerico = 0.0 Or Not miCaja.Enabled)
                    Next
                    If lockP Then
                        miCajaP.Enabled = False
                        ' A newly disabled box can meet another entry's condition, so the scan
                        ' starts again. Each pass disables one more box, so the recursion ends.
                        lockCajas()
                    End If
                End If
            Next
        Catch ex As Exception
            ' An exception, such as a missing box, is shown and stops the rest of the scan.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only direct children of pnCalculo are taken, and each call appends again.
    ''' </summary>
    Public Sub chargeTxtList()
        For Each txt As Control In pnCalculo.Controls
            If TypeOf txt Is mCaja AndAlso txt.Name.StartsWith("txt") Then allTxt.Add(txt)
        Next
    End Sub

    Public Sub unlockAll(ByVal cajas As List(Of mCaja))
        For Each caja As mCaja In cajas
            caja.Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' Returns True at the first disabled box. An empty list gives False.
    ''' </summary>
    Public Function isLockAny(ByVal cajas As List(Of mCaja)) As Boolean
        For Each caja As mCaja In cajas
            If Not caja.Enabled Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Only the type, lamas and vena parts come from the combos. Tipo "T", lamas "15" and vena
    ''' "L044" give "T-15-00000-000-N-L044-AL-ELOX-VM-ER0".
    ''' </summary>
    Public Function codigoOn() As String
        Try
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}", cmbTipo.SelectedValue, cmbLamas.SelectedValue, "00000", "000", "N", cmbVena.SelectedValue, "AL", "ELOX", "VM", "ER0")
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

#Region "Codigos"
    ''' <summary>
    ''' Returns False when the dialog closes with estado False or fails. The thrown exception only
    ''' jumps to the Catch, and Using disposes the dialog in every case.
    ''' </summary>
    Public Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean
        Try
            Using frmNew As New frmALcode(l)
                frmNew.ShowDialog()
                If Not frmNew.estado Then Throw New Exception
            End Using
        Catch
            Return False
        End Try
        Return True
    End Function
#End Region


End Class
