' Validates the inputs of an air-handling calculation form and keeps its numeric boxes in a
' consistent locked/unlocked state. limitesForm loads each box's allowed range from iModel, and
' fichaRevisada then checks every box against its range and against pairing rules. fichaRevisada
' throws a localized error on the first failure and moves focus to the offending box. Every
' numeric edit unlocks all boxes in allTxt, and lockCajas then disables the boxes whose inputs are
' already given, so chargeTxtList must fill allTxt first. The rest of the form opens the storage
' window and narrows the model grid by appending clauses to dtModels' RowFilter.
Option Compare Text

Imports belvovia.calculators.imgAirThrow
Imports belvovia.controles
Imports eCarga.eCargaCalc
Imports belvovia.calculators.combi
Imports AutoMapper
Imports ZenlaToC
Imports ZenlaToC.comun.DTOs
Imports belvovia.calculators
Imports belvovia.datos.Excepcion
Imports ZenlaToC.comun

Partial Public Class frmCOMBIDQJ
    Inherits controles.frmBaseA

#Region "variables"
    ''' <summary>
    ''' Filled only by chargeTxtList. While empty, unlockAll changes nothing and isLockAny returns
    ''' False, so fichaRevisada would always end with error 5210.
    ''' </summary>
    Protected allTxt As New List(Of mCaja)
    Dim almacenCOMBI As New clsCOMBIalmacen(idioma)
    Dim dtModels As New DataTable
    Dim Proyecto As Integer
    ''' <summary>
    ''' Columns the user may filter on by picking a grid cell; only the NW column is listed.
    ''' </summary>
    Dim misFiltros() As String = {"NW"}

#End Region

#Region "controles"
#End Region

    ''' <summary>
    ''' Stops at the first failing check, so the order of the checks decides which box gets focus
    ''' and which message is shown.
    ''' </summary>
    Private Sub fichaRevisada()

        '---------------------------------------------------------------
        '--- parametros de entrada
        '--- datos proyecto
        'Vzu,Lwazu,Vmax,X,Tv,I,Xkr,AtkKr,Aptzu,Problema:55
        'Vab,Lwaab,Lwa,Wab,Aptab,W,Ap,Problema:54
        '------------
        '--- parametros de salida
        'dPazu,dPvzu,dPasp,dPtzu,Ggal,Gtex,Ltotal,Problema:35
        'dPaab,dPvab,dPtab,Problema:35
        '------------------------------------------------------

        'traigo limites
        Try

            ' Limits must be set before any LimitesMira call, because that call compares against
            ' limiteMinimo/limiteMaximo; the Vzu range also depends on the current cmbNW
            ' selection.
            limitesForm()

            '--- si algo da error, veo que ha ido mal y si el problema es por campos vacios
            If txtVzu.Text <> 0 AndAlso Not txtVzu.LimitesMira(0, 0, False) Then
                txtVzu.Focus()
                Throw New Exception(SacaError("5201", textosTB) & (" Vzu" & " ") & vbCrLf & vbCrLf & txtVzu.limiteText)
            End If

            If txtVab.Text <> 0 AndAlso Not txtVab.LimitesMira(0, 0, False) Then
                txtVab.Focus()
                Throw New Exception(SacaError("5201", textosTB) & (" Vab" & " ") & vbCrLf & vbCrLf & txtVab.limiteText)
            End If

            If txtLwazu.Text <> 0 AndAlso Not txtLwazu.LimitesMira(0, 0, False) Then
                txtLwazu.Focus()
                Throw New Exception(SacaError("5201", textosTB) & (" Lwa" & " ") & vbCrLf & vbCrLf & txtLwazu.limiteText)
            End If

            If txtLwaab.Text <> 0 AndAlso Not txtLwaab.LimitesMira(0, 0, False) Then
                txtLwaab.Focus()
                Throw New Exception(SacaError("5201", textosTB) & (" Lwa" & " ") & vbCrLf & vbCrLf & txtLwaab.limiteText)
            End If

            If txtAptzu.Text <> 0 AndAlso Not txtAptzu.LimitesMira(0, 0, False) Then
                txtAptzu.Focus()
                Throw New Exception(SacaError("5201", textosTB) & (" Δpt (ZU)" & " ") & vbCrLf & vbCrLf & txtAptzu.limiteText)
            End If

            If txtAptab.Text <> 0 AndAlso Not txtAptab.LimitesMira(0, 0, False) Then
                txtAptab.Focus()
                Throw New Exception(SacaError("5201", textosTB) & (" Δpt (AB)" & " ") & vbCrLf & vbCrLf & txtAptab.limiteText)
            End If

            If txtX.Text <> 0 AndAlso Not txtX.LimitesMira(0, 0, False) Then
                txtX.Focus()
                Throw New Exception(SacaError("5201", textosTB) & (" x+y" & " ") & vbCrLf & vbCrLf & txtX.limiteText)
            End If

            If txtVmax.Text <> 0 AndAlso Not txtVmax.LimitesMira(0, 0, False) Then
                txtVmax.Focus()
                Throw New Exception(SacaError("5201", textosTB) & (" Vmax" & " ") & vbCrLf & vbCrLf & txtVmax.limiteText)
            End If

            If txtAtk.Text <> 0 AndAlso Not txtAtk.LimitesMira(0, 0, False) Then
                txtAtk.Focus()
                Throw New Exception(SacaError("5201", textosTB) & (" Δtk" & " ") & vbCrLf & vbCrLf & txtAtk.limiteText)
            End If

            If txtXkr.Text <> 0 AndAlso Not txtXkr.LimitesMira(0, 0, False) Then
                txtXkr.Focus()
                Throw New Exception(SacaError("5201", textosTB) & (" Xkr" & " ") & vbCrLf & vbCrLf & txtXkr.limiteText)
            End If

            If txtI.Text <> 0 AndAlso Not txtI.LimitesMira(0, 0, False) Then
                txtI.Focus()
                Throw New Exception(SacaError("5201", textosTB) & (" I" & " ") & vbCrLf & vbCrLf & txtI.limiteText)
            End If

            If txtTv.Text <> 0 AndAlso Not txtTv.LimitesMira(0, 0, False) Then
                txtTv.Focus()
                Throw New Exception(SacaError("5201", textosTB) & (" Tv" & " ") & vbCrLf & vbCrLf & txtTv.limiteText)
            End If

            ' For air type "C", supply and extract values come in pairs: if one is nonzero while
            ' the other box is enabled but zero, the zero box is flagged. A disabled partner is
            ' accepted because lockCajas has marked it as the value to compute.
            If cmbAire.SelectedValue = "C" Then
                If ((txtVzu.valorNumerico <> 0) AndAlso (txtVab.Enabled = True)) And (txtVab.valorNumerico = 0) Then
                    txtVab.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & (" Vab <> 0 "))
                ElseIf ((txtVab.valorNumerico <> 0) AndAlso (txtVzu.Enabled = True)) And (txtVzu.valorNumerico = 0) Then
                    txtVzu.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & (" Vzu <> 0 "))
                End If

                If ((txtAptzu.valorNumerico <> 0) AndAlso (txtAptab.Enabled = True)) And (txtAptab.valorNumerico = 0) Then
                    txtAptab.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & (" Δpt (ab) <> 0 "))
                ElseIf ((txtAptab.valorNumerico <> 0) AndAlso (txtAptzu.Enabled = True)) And (txtAptzu.valorNumerico = 0) Then
                    txtAptzu.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & (" Δpt (zu) <> 0 "))
                End If

                ' If either flow is zero the ratio defaults to 1 and passes. For example, Vzu 400
                ' and Vab 1000 give 0.4, which is rejected, while 600 and 1000 give 0.6, which
                ' passes.
                Dim ratio = If(txtVzu.valorNumerico = 0 OrElse txtVab.valorNumerico = 0, 1, txtVzu.valorNumerico / txtVab.valorNumerico)
                If ratio <= 0.5 Then
                    txtVzu.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & (" Vzu ") & (" < Vab  ") & vbCrLf & vbCrLf & (" Vzu / Vab") & (" > 0.5  "))
                End If
            End If

            ' If all twelve inputs are zero, nothing was entered.
            If txtVzu.Text = 0 And txtVab.Text = 0 And txtAptzu.Text = 0 _
                And txtAptab.Text = 0 And txtLwazu.Text = 0 And txtLwaab.Text = 0 _
                And txtX.Text = 0 And txtVmax.Text = 0 And txtAtk.Text = 0 _
                And txtXkr.Text = 0 And txtI.Text = 0 And txtTv.Text = 0 Then
                txtVzu.Focus()
                Throw New Exception(SacaError("5210", textosTB))
            End If

            ' At least one box must be locked, meaning lockCajas has found an unknown to solve
            ' for; otherwise the inputs are incomplete.
            If Not isLockAny(allTxt) Then
                Throw New Exception(SacaError("5210", textosTB))
            End If

        Catch ex1 As clsError
            ' Errors already of type clsError pass through unchanged. Any other exception is
            ' wrapped into the shared objError so callers catch a single type.
            Throw ex1
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub

    Private Sub limitesForm()

        Try
            ' limVZU returns a two-element range for the chosen NW; index 0 is the minimum and
            ' index 1 the maximum, the same layout as the other iModel limit arrays.
            Dim limZu = iModel.limVZU(cmbNW.SelectedValue)
            Dim limMin = limZu(0)
            Dim limMax = limZu(1)
            txtVzu.limiteMinimo = limMin
            txtVzu.limiteMaximo = limMax

            txtVab.limiteMinimo = iModel.VABLim(0)
            txtVab.limiteMaximo = iModel.VABLim(1)

            txtLwazu.limiteMinimo = iModel.LwaLim(0)
            txtLwazu.limiteMaximo = iModel.LwaLim(1)

            ' Both sound-power boxes share the same LwaLim range.
            txtLwaab.limiteMinimo = iModel.LwaLim(0)
            txtLwaab.limiteMaximo = iModel.LwaLim(1)

            txtAptzu.limiteMinimo = iModel.AptZuLim(0)
            txtAptzu.limiteMaximo = iModel.AptZuLim(1)

            txtAptab.limiteMinimo = iModel.AptAbLim(0)
            txtAptab.limiteMaximo = iModel.AptAbLim(1)

            txtX.limiteMinimo = iModel.XLim(0)
            txtX.limiteMaximo = iModel.XLim(1)

            txtVmax.limiteMinimo = iModel.VmaxLim(0)
            txtVmax.limiteMaximo = iModel.VmaxLim(1)

            txtAtk.limiteMinimo = iModel.AtkLim(0)
            txtAtk.limiteMaximo = iModel.AtkLim(1)

            txtXkr.limiteMinimo = iModel.XkrLim(0)
            txtXkr.limiteMaximo = iModel.XkrLim(1)

            txtI.limiteMinimo = iModel.ILim(0)
            txtI.limiteMaximo = iModel.ILim(1)

            txtTv.limiteMinimo = iModel.TvLim(0)
            txtTv.limiteMaximo = iModel.TvLim(1)


        Catch ex1 As clsError
            Throw ex1
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub

    ''' <summary>
    ''' With Proyecto 0, the storage window is an MDI child, and an open one for this product is
    ''' brought back instead of creating a duplicate. This path needs the form itself to be an MDI
    ''' child. Otherwise a modal window in mode 9 is shown and disposed once it closes.
    ''' </summary>
    Public Sub miAlmacen()
        If Proyecto = 0 Then
            Dim mdi() As Form = Me.MdiParent.MdiChildren
            For Each f As Form In mdi
                If TypeOf (f) Is frmAlmCOMBI Then
                    Dim miModel As frmAlmCOMBI = CType(f, frmAlmCOMBI)
                    If miModel.miProducto = "COMBIDQJ" Then
                        miModel.Show()
                        miModel.Focus()
                        miModel.WindowState = FormWindowState.Normal
                        Exit Sub
                    End If
                End If
            Next

            Dim dt As DataTable = almacenCOMBI.getAlmacen
            Dim miModel2 As New frmAlmCOMBI(dt, "COMBIDQJ", 0)
            miModel2.MdiParent = Me.ParentForm
            miModel2.Show()
            miModel2.Focus()
        Else
            Dim dt As DataTable = almacenCOMBI.getAlmacen
            Dim miModel2 As New frmAlmCOMBI(dt, "COMBIDQJ", 9)
            miModel2.ShowDialog()
            miModel2.Focus()
            miModel2.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' An empty Valor clears both the filter and its caption. A non-empty Valor is appended with
    ''' AND, so filters accumulate; for example, RowFilter NW=160 plus Valor X='a' becomes NW=160
    ''' AND X='a'. The row-count label is refreshed in both cases.
    ''' </summary>
    Public Sub FILTRO(Optional Valor As String = "", Optional Texto As String = "")
        '----------------------------------
        ' filtrar el dtmodel
        '----------------------------------
        Try

            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                msjFiltro.Text &= Texto
                If dtModels.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                dtModels.DefaultView.RowFilter &= Valor
            End If
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", textosTB), dtModels.DefaultView.Count)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a filter clause from the current grid cell and passes it to FILTRO, so each use
    ''' narrows the rows further.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            Dim columna As New ColumnaFiltro

            ' With no visible rows there is no cell to filter on.
            If dtModels.DefaultView.Count < 1 Then Exit Sub
            Dim miWhere = ""
            Dim miTexto = ""

            With dgModels.CurrentCell
                columna.nombre = .DataGridView.Columns(.ColumnIndex).Name  ' MODEL NAME en la tabla
                Dim hTxt As String = .DataGridView.Columns(.ColumnIndex).HeaderText

                ' Only columns listed in misFiltros can be filtered, and a column that already has a
                ' clause in RowFilter is not added again.
                If Array.Exists(misFiltros, AddressOf columna.esColumna) Then
                    ' Prefixing " AND " lets the first clause match as well; for example, the
                    ' filter NW=160 becomes " AND NW=160", which contains " AND NW=".
                    If Not (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & columna.nombre & "=") Then
                        If .ValueType.Name = "String" Then
                            ' Single quotes inside the value are doubled so the RowFilter
                            ' expression stays valid.
                            miWhere = String.Format("{0}='{1}'", columna.nombre, Convert.ToString(.Value).Replace("'", "''"))
                        Else
                            ' Numbers are formatted with the invariant culture so decimals use a
                            ' point, as DataView filter expressions expect.
                            miWhere = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", columna.nombre, .Value)
                        End If
                        miTexto = String.Format("{0}={1} ", hTxt, .Value)
                    End If
                End If
            End With

            If miWhere <> "" Then
                FILTRO(miWhere, miTexto)
            End If

        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

#Region "txt-onlyNUMBER"

    ''' <summary>
    ''' On every numeric or cleared edit, all boxes are unlocked and the locks are recomputed from
    ''' scratch. A nonzero Lwazu disables Lwaab, so only one sound-power value is entered.
    ''' Non-numeric text leaves the locks as they were, except that editing Lwazu re-enables Lwaab.
    ''' </summary>
    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtLwazu.TextChanged, txtLwaab.TextChanged,
        txtAptzu.TextChanged, txtAptab.TextChanged, txtVzu.TextChanged, txtVab.TextChanged, txtVmax.TextChanged,
        txtX.TextChanged, txtI.TextChanged, txtAtk.TextChanged, txtXkr.TextChanged, txtTv.TextChanged

        If IsNumeric(sender.Text) OrElse sender.Text = "" Then

            unlockAll(allTxt)
            If IsNumeric(txtLwazu.Text) AndAlso txtLwazu.valorNumerico <> 0 Then txtLwaab.Enabled = False
            If sender.name = "txtLwazu" And sender.valorNumerico = 0 Then txtLwaab.Enabled = True
            lockCajas()
        Else
            If sender.name = "txtLwazu" Then txtLwaab.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Each cuadros entry names a box (CUADRO) and a comma list of the boxes it depends on
    ''' (FUNCION).
    ''' </summary>
    Public Sub lockCajas()

        Try

            For Each c In cuadros
                Dim listTxt As New List(Of String)(c.FUNCION.Split(","))
                Dim miCaja As mCaja = FormCtrlByName("txt" & c.CUADRO)
                ' A zero, enabled box whose dependencies are each nonzero or already disabled is
                ' disabled as the computed result. The scan then restarts, because the newly
                ' disabled box may satisfy other entries. Each restart disables one more box, so
                ' the recursion ends.
                If miCaja.valorNumerico = 0 And miCaja.Enabled = True Then
                    Dim ok As Boolean = True

                    For Each s In listTxt
                        Dim txt As mCaja = FormCtrlByName("txt" & s)
                        ' Counting disabled boxes as satisfied is what lets locks chain from one
                        ' entry to the next.
                        ok = ok And (txt.valorNumerico <> 0 Or txt.Enabled = False)
                    Next
                    If ok Then
                        miCaja.Enabled = False
                        lockCajas()
                    End If
                End If
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only direct children of pnCalculo are scanned, so mCaja boxes nested in other containers are
    ''' not collected. Calling this twice adds the boxes again.
    ''' </summary>
    Public Sub chargeTxtList()
        For Each c As Control In pnCalculo.Controls
            If TypeOf c Is mCaja AndAlso c.Name.StartsWith("txt") Then
                allTxt.Add(c)
            End If
        Next

    End Sub

    Public Sub unlockAll(cajas As List(Of mCaja))
        For Each txt In cajas
            txt.Enabled = True
        Next

    End Sub

    ''' <summary>
    ''' Returns True at the first disabled box; an empty list gives False.
    ''' </summary>
    Public Function isLockAny(cajas As List(Of mCaja)) As Boolean
        Dim fnd As Boolean = False
        For Each txt In cajas
            If txt.Enabled = False Then
                fnd = True
                Exit For
            End If
        Next
        Return fnd
    End Function

#End Region
End Class
