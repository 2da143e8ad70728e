' Handles the input side of an IKA selection form: it checks coefficient text boxes against
' per-model limits, keeps the boxes enabled or disabled from a table of dependencies, loads a
' project row into the controls, narrows a model grid through accumulated row filters, and opens
' the stock and code windows. Text edits run through txt_TextChanged, which re-enables every box
' in allTxt and calls lockCajas to disable again those that can be derived. fichaRevisada relies
' on that state, so allTxt must first be filled by chargeTxtList. Option Compare Text makes every
' "=" string comparison below case-insensitive, including the one inside the Array.Exists lambda.
Option Compare Text

Imports System.IO
Imports belvovia.datos.Excepcion
Imports belvovia.controles

Partial Public Class frmIKA
    Inherits belvovia.controles.frmBaseA


    ''' <summary>
    ''' Form that opened this one. lanzame acts only when its Name is "frmProyecto", so it must be
    ''' set before lanzame runs; if it is Nothing, reading Name throws and the error is shown as a
    ''' message.
    ''' </summary>
    Private llamado As Form

#Region "Formulario"

#Region "Visualizador"
    ''' <summary>
    ''' When the file does not exist, the viewer is sent an empty address instead of the path.
    ''' clsError is shown as it stands; any other exception is wrapped in objError with the annex
    ''' text "Configurador".
    ''' </summary>
    Private Sub Navegar(archivo As String)
        Try
            Me.visorHtml.Navigate(If(Not File.Exists(archivo), "", archivo))
        Catch ex As clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
#End Region

#Region "Tratar coeficientes"

    ''' <summary>
    ''' Limits are loaded first so each check uses the current model's ranges. A box holding zero
    ''' counts as not given and is skipped. The first out-of-range box gets focus, and the message
    ''' names it and appends its limit text. Finally at least one value must be nonzero, and at
    ''' least one box must have been disabled by lockCajas. Any failure is rethrown to the caller as
    ''' a clsError.
    ''' </summary>
    Private Sub fichaRevisada()
        Try


            Call limitesForm()

            ' CDbl on empty or non-numeric text throws InvalidCastException, which reaches the
            ' generic catch and is rethrown wrapped in objError.
            If CDbl(Me.txtVZU.Text) <> 0 Then
                If Not Me.txtVZU.LimitesMira Then
                    Me.txtVZU.Focus()
                    Throw New Exception(String.Format("{0} Vzu {1}{2}", Me.SacaError("5201", superFrm.textosTB), vbNewLine + vbNewLine, Me.txtVZU.limiteText))
                End If
            End If

            If CDbl(Me.txtLWA.Text) <> 0 Then

                If Not Me.txtLWA.LimitesMira Then
                    Me.txtLWA.Focus()
                    Throw New Exception(String.Format("{0} Lwa {1}{2}", Me.SacaError("5201", superFrm.textosTB), vbNewLine + vbNewLine, Me.txtLWA.limiteText))
                End If
            End If

            If CDbl(Me.txtAPT.Text) <> 0 Then

                If Not Me.txtAPT.LimitesMira Then
                    Me.txtAPT.Focus()
                    Throw New Exception(String.Format("{0} Δpt (ZU) {1}{2}", Me.SacaError("5201", superFrm.textosTB), vbNewLine + vbNewLine, Me.txtAPT.limiteText))
                End If
            End If

            If CDbl(Me.txtX.Text) <> 0 Then

                If Not Me.txtX.LimitesMira Then
                    Me.txtX.Focus()
                    Throw New Exception(String.Format("{0} x {1}{2}", Me.SacaError("5201", superFrm.textosTB), vbNewLine + vbNewLine, Me.txtX.limiteText))
                End If
            End If

            If CDbl(Me.txtVMAX.Text) <> 0 Then

                If Not Me.txtVMAX.LimitesMira Then
                    Me.txtVMAX.Focus()
                    Throw New Exception(String.Format("{0} Vmax {1}{2}", Me.SacaError("5201", superFrm.textosTB), vbNewLine + vbNewLine, Me.txtVMAX.limiteText))
                End If
            End If

            If CDbl(Me.txtATH.Text) <> 0 Then

                If Not Me.txtATH.LimitesMira Then
                    Me.txtATH.Focus()
                    Throw New Exception(String.Format("{0} Δth {1}{2}", Me.SacaError("5201", superFrm.textosTB), vbNewLine + vbNewLine, Me.txtATH.limiteText))
                End If
            End If

            If CDbl(Me.txtYH.Text) <> 0 Then

                If Not Me.txtYH.LimitesMira Then
                    Me.txtYH.Focus()
                    Throw New Exception(String.Format("{0} Yh {1}{2}", Me.SacaError("5201", superFrm.textosTB), vbNewLine + vbNewLine, Me.txtYH.limiteText))
                End If

            End If

            If CDbl(Me.txtI.Text) <> 0 Then

                If Not Me.txtI.LimitesMira Then
                    Me.txtI.Focus()
                    Throw New Exception(String.Format("{0} I {1}{2}", Me.SacaError("5201", superFrm.textosTB), vbNewLine + vbNewLine, Me.txtI.limiteText))
                End If

            End If

            If CDbl(Me.txtTV.Text) <> 0 Then

                If Not Me.txtTV.LimitesMira Then
                    Me.txtTV.Focus()
                    Throw New Exception(String.Format("{0} Tv {1}{2}", Me.SacaError("5201", superFrm.textosTB), vbNewLine + vbNewLine, Me.txtTV.limiteText))
                End If
            End If

            ' And (not AndAlso) converts all nine boxes. Example: every box holds 0, so focus goes
            ' to txtVZU and error 5210 is raised.
            If CDbl(Me.txtVZU.Text) = 0 And CDbl(Me.txtAPT.Text) = 0 And CDbl(Me.txtLWA.Text) = 0 And
               CDbl(Me.txtX.Text) = 0 And CDbl(Me.txtVMAX.Text) = 0 And CDbl(Me.txtATH.Text) = 0 And CDbl(Me.txtYH.Text) = 0 And
               CDbl(Me.txtI.Text) = 0 And CDbl(Me.txtTV.Text) = 0 Then
                Me.txtVZU.Focus()
                Throw New Exception(Me.SacaError("5210", superFrm.textosTB))


            End If
            ' If every box is still enabled, no value is derived from the others, and the same
            ' 5210 message is raised. An empty allTxt also ends here, because isLockAny returns
            ' False.
            If Not isLockAny(allTxt) Then
                Throw New Exception(Me.SacaError("5210", superFrm.textosTB))

            End If

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub


    ''' <summary>
    ''' Index 0 of each iModel array is the minimum and index 1 the maximum. The first three pairs
    ''' pass through CDbl; the rest are assigned directly.
    ''' </summary>
    Private Sub limitesForm()
        Try


            Me.txtVZU.limiteMinimo = CDbl(iModel.VZULim(0))
            Me.txtVZU.limiteMaximo = CDbl(iModel.VZULim(1))

            Me.txtLWA.limiteMinimo = CDbl(iModel.LwaLim(0))
            Me.txtLWA.limiteMaximo = CDbl(iModel.LwaLim(1))

            Me.txtAPT.limiteMinimo = CDbl(iModel.AptLim(0))
            Me.txtAPT.limiteMaximo = CDbl(iModel.AptLim(1))

            Me.txtX.limiteMinimo = iModel.XLim(0)
            Me.txtX.limiteMaximo = iModel.XLim(1)

            Me.txtVMAX.limiteMinimo = iModel.VmaxLim(0)
            Me.txtVMAX.limiteMaximo = iModel.VmaxLim(1)

            Me.txtATH.limiteMinimo = iModel.AthLim(0)
            Me.txtATH.limiteMaximo = iModel.AthLim(1)

            Me.txtYH.limiteMinimo = iModel.YhLim(0)
            Me.txtYH.limiteMaximo = iModel.YhLim(1)

            Me.txtI.limiteMinimo = iModel.ILim(0)
            Me.txtI.limiteMaximo = iModel.ILim(1)

            Me.txtTV.limiteMinimo = iModel.TvLim(0)
            Me.txtTV.limiteMaximo = iModel.TvLim(1)

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub

#End Region

#Region "Almacenes"
    ''' <summary>
    ''' With Proyecto = 0, an already open MDI child frmAlmDif for product "IKA" is brought back and
    ''' focused instead of opening a second one. Otherwise a new non-modal child is created with
    ''' mode 0. In any other project state, a modal window with mode 9 opens and is disposed once it
    ''' closes.
    ''' </summary>
    Public Sub miAlmacen()

        If Proyecto = 0 Then
            For Each Subven As Form In Me.MdiParent.MdiChildren

                If TypeOf Subven Is frmAlmDif AndAlso CType(Subven, frmAlmDif).miProducto = "IKA" Then
                    With CType(Subven, frmAlmDif)
                        .Show()
                        .Focus()
                        .WindowState = FormWindowState.Normal
                    End With
                    Exit Sub
                End If
            Next
            Dim dr As DataTable = almacenIKA.getAlmacen
            Dim frm As New belvovia.catalogo.frmAlmDif(dr, "IKA", 0)
            frm.MdiParent = Me.ParentForm
            frm.Show()
            frm.Focus()
        Else
            Dim dr As DataTable = almacenIKA.getAlmacen
            Dim frm As New belvovia.catalogo.frmAlmDif(dr, "IKA", 9)
            frm.ShowDialog()
            frm.Focus()
            frm.Dispose()
        End If

    End Sub

#End Region

#Region "Filtros"
    ''' <summary>
    ''' An empty Valor clears both the filter and its message. Otherwise the clause is appended with
    ''' " AND ". Example: filter "A=1" plus Valor "B='x'" gives "A=1 AND B='x'". The total label is
    ''' refreshed in both cases, and errors such as an invalid filter expression are only shown.
    ''' </summary>
    Public Sub FILTRO(Optional ByVal Valor As String = "", Optional ByVal Texto As String = "")
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                If dtModels.DefaultView.RowFilter <> "" Then
                    Valor = " AND " & Valor
                End If
                dtModels.DefaultView.RowFilter += Valor
                msjFiltro.Text += Texto
            End If

            msjTotal.Text = String.Format("{0}:{1}", Me.SacaError("5203", superFrm.textosTB), dtModels.DefaultView.Count)
        Catch ex As Exception
            Me.msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds one filter clause from the grid's current cell. String values are quoted with
    ''' embedded single quotes doubled. Other values are formatted with the invariant culture, so
    ''' 3.5 is written as "NW=3.5" even where the local decimal separator is a comma.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            Dim miCeld As DataGridViewCell
            Dim cadenaFiltro As String = ""
            Dim msjFiltro As String = ""
            Dim nombre As String = ""

            ' With no visible rows, there is nothing to filter on.
            If dtModels.DefaultView.Count < 1 Then Exit Sub

            With Me.dgModels
                'El valor
                miCeld = .CurrentCell

                ' The value's type name decides between the quoted and unquoted forms of the
                ' clause.
                nombre = miCeld.ValueType.Name

                'El nombre de la columna para el RowFilter
                Dim dfNWtb = miCeld.DataGridView.Columns(miCeld.ColumnIndex)
                Dim nomcol As String = dfNWtb.Name
                Dim nomHead As String = dfNWtb.HeaderText

                ' Only columns listed in misFiltros can be filtered, and each only once. The check
                ' looks for the column's own clause in the current filter text.
                If Array.Exists(Of String)(misFiltros, Function(x) x = nomcol) AndAlso Not (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & nomcol & "=") Then
                    If nombre = "String" Then
                        cadenaFiltro = String.Format("{0}='{1}'", nomcol, Convert.ToString(miCeld.Value).Replace("'", "''"))
                    Else
                        cadenaFiltro = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", nomcol, miCeld.Value)
                    End If
                    ' The message uses the header text and the raw value. The trailing space
                    ' separates entries when FILTRO appends further messages.
                    msjFiltro = String.Format("{0}={1} ", nomHead, miCeld.Value)

                End If
            End With

            ' cadenaFiltro stays empty when the column is not filterable or already has a clause,
            ' and then nothing changes.
            If cadenaFiltro <> "" Then
                FILTRO(cadenaFiltro, msjFiltro)
            End If
        Catch ex As Exception
            Me.msgError(ex.Message)
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' Copies a project row into the combos, radio buttons and boxes, then recalculates. Each Text
    ''' assignment fires txt_TextChanged, which recomputes locks. A box disabled by an earlier
    ''' assignment is therefore skipped by its own Enabled check and keeps its value.
    ''' </summary>
    Public Sub lanzame(ByVal l As DataRow)

        Try
            If llamado.Name = "frmProyecto" Then
                miNW = CInt(l.Item("NW").ToString)
                _SK = l.Item("SK_CODIGO").ToString
                _SKTexto = l.Item("SK_TEXTO").ToString
                If l.Table.Columns.Contains("xTipo") Then
                    cmbTipo.SelectedValue = l.Item("xTipo")
                End If

                ' An empty SAK selects btnIKA, "AK" selects btnIKAKR and "DV" selects btnIKADV.
                ' Any other value leaves the radio buttons as they were.
                Dim akdv As String = l.Item("SAK").ToString
                If akdv = "" Then
                    btnIKA.Checked = True
                ElseIf akdv = "AK" Then
                    btnIKAKR.Checked = True
                ElseIf akdv = "DV" Then
                    btnIKADV.Checked = True
                End If

                cmbCompuerta.SelectedValue = l.Item("COMPUERTA").ToString
                cmbTemperatura.SelectedValue = l.Item("TEMPERATURA").ToString
                cmbTecho.SelectedValue = l.Item("TECHO").ToString

                If Me.txtVZU.Enabled Then
                    ' VZU gets group separators, so 12500 shows as 12,500 in a culture that uses
                    ' commas. LWA and APT are shown as whole numbers. The remaining values get two
                    ' decimals, except I, which gets one.
                    Me.txtVZU.Text = Format(CInt(l.Item("VZU").ToString), "#,##0")
                End If

                If Me.txtLWA.Enabled Then
                    Me.txtLWA.Text = Format(CInt(l.Item("LWA").ToString), "#0")
                End If

                If Me.txtAPT.Enabled Then
                    Me.txtAPT.Text = Format(CInt(l.Item("APT").ToString), "#0")
                End If

                If Me.txtX.Enabled Then
                    Me.txtX.Text = Format(CDbl(l.Item("X").ToString), "#0.00")
                End If

                If Me.txtVMAX.Enabled Then
                    Me.txtVMAX.Text = Format(CDbl(l.Item("VMAX").ToString), "#0.00")
                End If

                If Me.txtYH.Enabled Then
                    Me.txtYH.Text = Format(CDbl(l.Item("YH").ToString), "#0.00")
                End If

                If Me.txtATH.Enabled Then
                    Me.txtATH.Text = Format(CDbl(l.Item("ATOH").ToString), "#0.00")
                End If

                If Me.txtI.Enabled Then
                    Me.txtI.Text = Format(CDbl(l.Item("I").ToString), "#0.0")
                End If

                If Me.txtTV.Enabled Then
                    Me.txtTV.Text = Format(CDbl(l.Item("TV").ToString), "#0.00")
                End If

                ' A row carrying xTipo also carries its CODIGO. Otherwise a default code is built
                ' from the selected type.
                If l.Table.Columns.Contains("xTipo") Then
                    Me.miNwCode = CStr(l.Item("CODIGO"))
                Else
                    Me.miNwCode = codigoOn()
                End If

                ' Cleared after a row is loaded, before Calcula runs on the loaded values.
                _nwCode = False

                Me.BringToFront()
                Calcula()
            End If

        Catch ex As Exception
            Me.msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Any numeric edit clears every lock and recomputes the locks from scratch, so a box locked
    ''' because of a value that has since changed becomes editable again. Non-numeric text, such as
    ''' a lone minus sign while typing, leaves the current locks as they are.
    ''' </summary>
    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles _
        txtVZU.TextChanged, txtTV.TextChanged, txtI.TextChanged, txtVMAX.TextChanged, txtX.TextChanged, txtLWA.TextChanged, txtAPT.TextChanged, txtYH.TextChanged, txtATH.TextChanged
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            Me.unlockAll(allTxt)
            lockCajas()
        End If
    End Sub

#End Region


    ''' <summary>
    ''' Each cuadros entry names a box (CUADRO) and a comma-separated list of boxes it depends on
    ''' (FUNCION). A zero, enabled box whose dependencies are each nonzero or disabled gets
    ''' disabled. Example: CUADRO "TV", FUNCION "VZU,X" with VZU=500 and X=1.2 disables txtTV.
    ''' </summary>
    Public Sub lockCajas()
        Try


            For Each linea As ZenlaTo.DifusoresComun.objCuadroFn In cuadros
                Dim funcionLista As New List(Of String)(linea.FUNCION.Split(","c))
                Dim caja As mCaja = CType(Me.FormCtrlByName("txt" & linea.CUADRO), mCaja)

                ' Only boxes still enabled and holding zero are candidates, so each disabling step
                ' removes one candidate.
                If caja.valorNumerico = 0 And caja.Enabled Then
                    Dim flash As Boolean = True
                    For Each item As String In funcionLista
                        Dim miCaja As mCaja = CType(Me.FormCtrlByName("txt" & item), belvovia.controles.mCaja)
                        ' flash starts True and is ANDed across the list, so a single dependency
                        ' that is zero and enabled keeps the box editable.
                        flash = flash And (miCaja.valorNumerico <> 0 Or Not miCaja.Enabled)
                    Next

                    If flash Then
                        ' Disabling a box can complete another entry's dependencies. The scan
                        ' therefore restarts, and the depth is bounded by the number of boxes that
                        ' can be disabled.
                        caja.Enabled = Not flash
                        lockCajas()
                    End If
                End If
            Next
        Catch ex As Exception
            ' An error, such as a name in cuadros with no matching control, stops the scan and is
            ' shown in a message box.
            MsgBox(ex.Message)
        End Try

    End Sub

#Region "Convierte controles en Lista"
    ''' <summary>
    ''' Scans only the direct children of pnCalculo, so boxes inside nested containers are not
    ''' collected. Nothing clears allTxt here, so each call appends again.
    ''' </summary>
    Public Sub chargeTxtList()
        Dim Ctrl As Control
        For Each Ctrl In Me.pnCalculo.Controls
            If TypeOf Ctrl Is mCaja AndAlso Ctrl.Name.StartsWith("txt") Then
                allTxt.Add(CType(Ctrl, mCaja))

            End If
        Next
    End Sub
    ''' <summary>
    ''' TRUE= TODOS Habilitados
    ''' </summary>
    ''' <param name="cajas"></param>
    Public Sub unlockAll(ByVal cajas As List(Of mCaja))
        For Each caja As mCaja In cajas
            caja.Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' True= Alguna LOCK
    ''' </summary>
    ''' <param name="cajas"></param>
    ''' <returns></returns>
    Public Function isLockAny(ByVal cajas As List(Of mCaja)) As Boolean
        ' Returns True at the first disabled box; an empty list gives False.
        For Each caja As mCaja In cajas
            If Not caja.Enabled Then
                Return True
            End If
        Next
        Return False
    End Function
#End Region

    ''' <summary>
    ''' Only the first segment comes from cmbTipo. The other six segments are fixed, and any error
    ''' returns Nothing.
    ''' </summary>
    Public Function codigoOn() As String
        Try
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}",
                                 cmbTipo.SelectedValue,
                                 "000",
                                 "9010",
                                 "BS0",
                                 "DV0",
                                 "GD0",
                                 "E000")

        Catch ex As Exception
            codigoOn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Shows frmIKAcode modally for the row and returns True only when its estado is True after it
    ''' closes. Any exception, including one raised while showing it, returns False. The Using block
    ''' disposes the dialog on both paths.
    ''' </summary>
    Public Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean
        Try

            Using mycode As New frmIKAcode(l)
                mycode.ShowDialog()
                If Not mycode.estado Then
                    Throw New Exception
                End If

            End Using

        Catch
            codeRefresh = False
            Exit Function
        End Try
        codeRefresh = True
    End Function

End Class
