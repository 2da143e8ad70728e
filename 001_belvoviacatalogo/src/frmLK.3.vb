' Drives the LK input form. It takes the numeric limits for each input box from iModel, and it
' opens the LK storage window, either reusing an existing one or creating a new one. It builds
' cumulative row filters for the model grid from clicked cells, loads a DataRow sent from the
' project form into the combos and boxes before recalculating, and disables empty input boxes
' whose dependency boxes are all filled or disabled. With Option Compare Text, every `=` and `<>`
' string comparison below ignores case.
Option Compare Text



Imports GalvaVia.Tools
Imports GalvaVia

Imports GalvaVia.REJILLAS
Imports GalvaVia.REJILLAS.CuadroFN.DTOs

Imports belvovia.datos.clases
Imports belvovia.datos.Excepcion

Imports belvovia.controles

Imports System.Collections.Concurrent

Imports BELVOVIA.Calculators.Extensions
Imports belvovia.Calculators.Model

Imports System.Data.DataTableExtensions
Imports System.Data.SqlTypes
Imports Jet.OleDb

Partial Public Class frmLK
    Inherits frmBaseA



#Region "V4059"
#End Region

#Region "basic"
    ''' <summary>
    ''' Copies each box's range from a two-element limit pair on iModel, where index 0 is the
    ''' minimum and index 1 the maximum.
    ''' </summary>
    Private Sub limitesForm()
        Try
            txtVZU.limiteMinimo = iModel.VZULim(0) : txtVZU.limiteMaximo = iModel.VZULim(1)

            txtLWA.limiteMinimo = iModel.LwaLim(0) : txtLWA.limiteMaximo = iModel.LwaLim(1)
            txtAPT.limiteMinimo = iModel.AptLim(0) : txtAPT.limiteMaximo = iModel.AptLim(1)
            txtX.limiteMinimo = iModel.XLim(0) : txtX.limiteMaximo = iModel.XLim(1)
            txtY.limiteMinimo = iModel.YLim(0) : txtY.limiteMaximo = iModel.YLim(1)

            txtVMAX.limiteMinimo = iModel.VmaxLim(0) : txtVMAX.limiteMaximo = iModel.VmaxLim(1)
            txtATK.limiteMinimo = iModel.AtkLim(0) : txtATK.limiteMaximo = iModel.AtkLim(1)
            txtXKR.limiteMinimo = iModel.XkrLim(0) : txtXKR.limiteMaximo = iModel.XkrLim(1)
            txtATH.limiteMinimo = iModel.AthLim(0) : txtATH.limiteMaximo = iModel.AthLim(1)
            txtYH.limiteMinimo = iModel.YhLim(0) : txtYH.limiteMaximo = iModel.YhLim(1)

            txtI.limiteMinimo = iModel.ILim(0) : txtI.limiteMaximo = iModel.ILim(1)
            txtTV.limiteMinimo = iModel.TvLim(0) : txtTV.limiteMaximo = iModel.TvLim(1)

        Catch ex As clsError
            ' A clsError passes through unchanged; any other exception is wrapped in the shared
            ' objError so callers only ever receive clsError.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub


    ''' <summary>
    ''' When Proyecto is 0 it looks for an existing MDI child storage window for product "LK",
    ''' brings it forward and returns. Only if none exists does it open a new non-modal MDI child in
    ''' mode 0. Any other Proyecto value opens a separate modal window in mode 9.
    ''' </summary>
    Public Sub miAlmacen()                    '19_04_2018
        If Proyecto = 0 Then
            For Each f As Form In MdiParent.MdiChildren
                If TypeOf f Is frmAlmacenRejillas Then
                    Dim Rejillas As frmAlmacenRejillas = f
                    If Rejillas.miProducto = "LK" Then
                        Rejillas.Show()
                        Rejillas.Focus()
                        Rejillas.WindowState = FormWindowState.Normal
                        Exit Sub
                    End If
                End If
            Next

            Dim dtLK As DataTable = almacenLK.getAlmacen
            Dim nwAlm As New frmAlmacenRejillas(dtLK, "LK", 0)
            nwAlm.MdiParent = ParentForm
            nwAlm.Show()
            nwAlm.Focus()
        Else
            Dim dtLK As DataTable = almacenLK.getAlmacen
            Dim nwAlm As New frmAlmacenRejillas(dtLK, "LK", 9)
            ' ShowDialog blocks until the window closes, so Dispose releases it right after use.
            nwAlm.ShowDialog()
            nwAlm.Focus()
            nwAlm.Dispose()
        End If
    End Sub
#End Region


#Region "Controles"


#Region "filtro"
    ''' <summary>
    ''' With an empty Valor it clears both the filter and its description. Otherwise it appends the
    ''' condition with " And ", so filters accumulate. For example, "TIPO='A'" plus "LAMAS=44" gives
    ''' "TIPO='A' And LAMAS=44". The total label is refreshed in both cases.
    ''' </summary>
    Public Sub FILTRO(Optional ByVal Valor As String = "", Optional ByVal Texto As String = "")
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                If dtModels.DefaultView.RowFilter <> "" Then
                    Valor = " And " & Valor
                End If
                dtModels.DefaultView.RowFilter += Valor
                msjFiltro.Text += Texto
            End If
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", textosTB), dtModels.DefaultView.Count.ToString)

        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    Private Sub FiltroSi()
        Try
            ' An empty view has no row to take a value from.
            If dtModels.DefaultView.Count < 1 Then Exit Sub
            Dim Valor As String = "", Texto As String = ""

            With dgModels.CurrentCell
                Dim CampoTxt As String = dgModels.Columns(.ColumnIndex).Name
                Dim Campo As String = dgModels.Columns(.ColumnIndex).HeaderText

                ' Only columns listed in misFiltros are accepted, and only if the filter holds no
                ' condition on that column yet, either at its start or after " And ".
                If Array.Exists(misFiltros, Function(x) x = CampoTxt) AndAlso Not (dtModels.DefaultView.RowFilter.StartsWith(CampoTxt & "=") OrElse dtModels.DefaultView.RowFilter.Contains(" And " & CampoTxt & "=")) Then
                    If .ValueType.Name = "String" Then
                        ' Text values are quoted and their apostrophes doubled, so O'Neil becomes
                        ' 'O''Neil' inside the filter expression.
                        Valor = String.Format("{0}='{1}'", CampoTxt, Convert.ToString(.Value).Replace("'", "''"))
                    Else
                        ' Invariant culture keeps the decimal point a dot, so a value of 2,5 in a
                        ' comma locale becomes 2.5 in the expression.
                        Valor = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", CampoTxt, .Value)
                    End If

                    ' The description shown to the user uses the header text, while the filter
                    ' itself uses the column name.
                    Texto = String.Format("{0}={1} ", Campo, .Value)
                End If
            End With

            If Valor <> "" Then FILTRO(Valor, Texto)

        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' It acts only when the calling form is named frmProyecto. Rows that have an xTipo column also
    ''' set the combos, the stored H/L/AK values and the row's own CODIGO. Other rows only fill the
    ''' boxes and take their code from codigoOn. Calcula runs last, on the loaded values.
    ''' </summary>
    Public Sub lanzame(ByVal l As DataRow)
        Try
            If llamado.Name = "frmProyecto" Then
                If l.Table.Columns.Contains("xTipo") Then
                    miH = l("H").ToString
                    miL = l("L").ToString

                    _AK = l("AK_CODIGO").ToString
                    _AKTexto = l("AK_TEXTO").ToString

                    cmbTipo.SelectedValue = l("xTipo")
                    cmbLamas.SelectedValue = l("xLamas")
                    cmbAire.SelectedValue = l("AIRE")

                    cmbTecho.SelectedValue = l("TECHO")

                    cmbTemperatura.SelectedValue = l("TEMPERATURA")

                    ' LAMAS "44" maps to "L044", "84" to "L084", and any other value to "L000".
                    cmbVena.SelectedValue = If(l("LAMAS") = "44", "L044", If(l("LAMAS") = "84", "L084", "L000"))
                End If

                ' Only enabled boxes are overwritten. An empty or non-numeric cell makes the
                ' conversion throw, and msgError reports it.
                If txtVZU.Enabled Then txtVZU.Text = Format(CType(l("VZU").ToString, Integer), "#,##0")
                If txtLWA.Enabled Then txtLWA.Text = Format(CType(l("LWA").ToString, Integer), "#0")
                If txtAPT.Enabled Then txtAPT.Text = Format(CType(l("APT").ToString, Integer), "#0")
                If txtX.Enabled Then txtX.Text = Format(CType(l("X").ToString, Double), "#0.00")
                If txtY.Enabled Then txtY.Text = Format(CType(l("Y").ToString, Double), "#0.00")
                If txtVMAX.Enabled Then txtVMAX.Text = Format(CType(l("VMAX").ToString, Double), "#0.00")
                If txtATK.Enabled Then txtATK.Text = Format(CType(l("ATOK").ToString, Double), "#0.0")
                If txtXKR.Enabled Then txtXKR.Text = Format(CType(l("XKR").ToString, Double), "#0.0")
                If txtATH.Enabled Then txtATH.Text = Format(CType(l("ATOH").ToString, Double), "#0.0")
                If txtYH.Enabled Then txtYH.Text = Format(CType(l("YH").ToString, Double), "#0.0")
                If txtI.Enabled Then txtI.Text = Format(CType(l("I").ToString, Double), "#0.0")
                If txtTV.Enabled Then txtTV.Text = Format(CType(l("TV").ToString, Double), "#0.00")                '20/01/2019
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

    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtVZU.TextChanged, txtTV.TextChanged, txtI.TextChanged, txtXKR.TextChanged, txtATK.TextChanged, txtVMAX.TextChanged, txtY.TextChanged, txtX.TextChanged, txtLWA.TextChanged, txtAPT.TextChanged
        ' Only numeric or empty text triggers this. Everything is unlocked first, so a box freed by a
        ' cleared or changed input becomes editable again before the locks are recomputed.
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            Call unlockAll(allTxt)
            Call lockCajas()
        End If
    End Sub

    ''' <summary>
    ''' For each Cuadros entry, the box "txt"+CUADRO depends on the comma-separated box suffixes in
    ''' FUNCION. For example, with CUADRO "VZU" and FUNCION "X,Y", if txtX=2, txtY is disabled and
    ''' txtVZU=0, then txtVZU is disabled. The recursive call rescans all entries, because the newly
    ''' disabled box may now complete another entry's list. Each recursion disables one more box, so
    ''' it ends.
    ''' </summary>
    Public Sub lockCajas()
        Try
            For Each item As ObjCuadroFn In Cuadros
                Dim lstTemp As List(Of String) = New List(Of String)(item.FUNCION.Split(CChar(",")))
                Dim cajaTxt As mCaja = CType(Me.FormCtrlByName("txt" & item.CUADRO), mCaja)

                If cajaTxt.valorNumerico = 0 And cajaTxt.Enabled Then
                    Dim bloquea As Boolean = True
                    For Each txtVar As String In lstTemp
                        Dim txtTemp As mCaja = CType(Me.FormCtrlByName("txt" & txtVar), mCaja)

                        ' Every listed box is checked; a single empty, enabled dependency keeps
                        ' the target editable.
                        bloquea = bloquea And (txtTemp.valorNumerico <> 0 Or Not txtTemp.Enabled)

                    Next

                    If bloquea Then
                        cajaTxt.Enabled = False
                        Call lockCajas()
                    End If

                End If
            Next

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Only direct children of pnCalculo that are mCaja and whose names start with "txt" are taken.
    ''' They are appended to allTxt without clearing it first.
    ''' </summary>
    Public Sub chargeTxtList()
        For Each c As Control In pnCalculo.Controls
            If TypeOf c Is mCaja Then
                If c.Name.StartsWith("txt") Then allTxt.Add(c)
            End If
        Next
    End Sub

    Public Sub unlockAll(ByVal cajas As List(Of mCaja))
        For Each txt As mCaja In cajas
            txt.Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' It returns True at the first disabled box; an empty list gives False.
    ''' </summary>
    Public Function isLockAny(ByVal cajas As List(Of mCaja)) As Boolean
        For Each txt As mCaja In cajas
            If Not txt.Enabled Then Return True
        Next

        Return False
    End Function

    Public Function codigoOn() As String
        Dim miNwCodigo As String
        Try
            ' Tipo "A" and lamas "B" give "A-B-0000-000-SM-ER0". If building the string throws,
            ' the result is Nothing.
            miNwCodigo = $"{cmbTipo.SelectedValue}-{cmbLamas.SelectedValue}-{"0000"}-{"000"}-{"SM"}-{"ER0"}"
        Catch ex As Exception
            miNwCodigo = Nothing
        End Try

        Return miNwCodigo
    End Function


    ''' <summary>
    ''' Shows frmLKcode modally for the row and disposes it afterwards. It returns True only when
    ''' the dialog ends with estado set; otherwise, or on any exception, it returns False.
    ''' </summary>
    Public Function codeRefresh(ByRef l As DataRow, Optional ByVal nwcode As Boolean = True) As Boolean
        Try

            Using miNwCode As New frmLKcode(l)
                miNwCode.ShowDialog()
                If Not miNwCode.estado Then Throw New Exception
            End Using

        Catch
            Return False
        End Try

        Return True

    End Function
#End Region
End Class
