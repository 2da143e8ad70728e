' Runs the toolbar commands and the calculation of the DSC form. Calcula validates the inputs
' through fichaRevisada, copies every field and combo into a new clsDSC, runs misModelos and binds
' the result table through actDatos, keeping the previous row filter when rFiltro can apply it
' again. Commands that act on a model take the dtModels row behind the grid's current row through
' DefaultView, so sorting and filtering are respected. GrabarLinea writes that row to the active
' project while holding a line lock, which is released in a Finally block.
Option Compare Text

Imports ZenlaTo
Imports belvovia.controles
Imports belvovia.datos.Excepcion

Partial Public Class frmDSC
    Inherits belvovia.controles.frmBaseA


    ''' <summary>
    ''' The resource key is "lama" plus the blade value, so "B" gives "lamaB"; ResourceManager
    ''' returns Nothing for an unknown key, which clears the picture.
    ''' </summary>
    Public Sub checkPic()
        ' The blade picture follows the blade position; extract air has none.
        picVena.Image = CType(rm.GetObject("lama" & CStr(cmbLamasPos.SelectedValue)), System.Drawing.Bitmap)
    End Sub
    Public Sub controlAire(ByVal aire As String)
        ' Estilo applies the same rule to the header of the VZU grid column.
        lblVzu.Text = If(aire = "Z", "Vzu", "Vab")
    End Sub
    ''' <summary>
    ''' An empty L becomes 0. The limits are recomputed only for numeric text, because limitesForm
    ''' converts L with CInt to get the VZU range from VZULimDsc.
    ''' </summary>
    Private Sub txtL_Leave(sender As Object, e As EventArgs) Handles txtL.Leave
        If String.IsNullOrEmpty(txtL.Text) Then txtL.Text = 0
        If IsNumeric(txtL.Text) Then limitesForm()
    End Sub
#Region "FORM EVENTS"
    ''' <summary>
    ''' Commands are chosen by item name. tsBIM, tsProyecto and tsFicha do nothing unless the table
    ''' has rows and the grid has a current row. Exceptions rethrown by GrabarLinea and other calls
    ''' end up here, where they are shown with the "DISA" annex.
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then shootDSC(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)

                Case "tsInfo"           '------------Tool Truco
                    showlimits()

                Case "tsCalculo"        '------------Tool calculo
                    Calcula()

                Case "tsReset"
                    resetForm()

                Case "tsFiltroSi"
                    FiltroSi()

                Case "tsFiltroNo"
                    FILTRO("", "")

                Case "tsConfor"
                    reLanza()

                Case "tsProyecto"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then GrabarLinea(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)

                Case "tsFicha"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then InformaDSC(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)

                Case "tsAlmacen"
                    If almacenDSC.getAlmacen.Rows.Count > 0 Then miAlmacen()

                Case "tsDocumentos"
                    Dim f As New frmDocumentos("DSC") : f.Show()

                Case "tsSalir"
                    Me.Close()
            End Select

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Only mCaja controls placed directly in pnCalculo with names starting with "txt" are passed,
    ''' together with the air value, to the limits window, which opens as an MDI child of this
    ''' form's parent.
    ''' </summary>
    Sub showlimits()
        Dim misCajas As New List(Of mCaja)
        For Each i As Control In pnCalculo.Controls
            If TypeOf i Is mCaja AndAlso i.Name.StartsWith("txt") Then misCajas.Add(i)
        Next


        Dim ff As New frmLimitesNew(misCajas, "DSC", cmbAire.SelectedValue)
        ff.MdiParent = Me.ParentForm
        ff.Show()
    End Sub

    ''' <summary>
    ''' limitesForm runs last, after iniValues has set L back to 1000, so the VZU range is computed
    ''' for the default length. actDatos with Nothing unbinds the grid.
    ''' </summary>
    Sub resetForm()
        dtModels.Clear()
        dgModels.Refresh()
        msjTotal.Text = ""
        msjFiltro.Text = "" : FILTRO("", "")
        picDSC.Image = CType(rm.GetObject("DSC"), System.Drawing.Bitmap)

        iniValues()
        IniCmbAire()
        IniCmbCompuerta()

        Botonera.BontonClick(spnInicio.Tag)             'DEVUELVE LOS VALORES DEL BOTONERA
        actDatos(dgModels, Nothing)      'LIMPIA EL DATAGRIT
        limitesForm()

    End Sub


#End Region


    ''' <summary>
    ''' The sheet opens only when codeRefresh succeeds for the row; otherwise the method returns
    ''' without a message.
    ''' </summary>
    Private Sub InformaDSC(ByVal l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            Dim f0500 As Control = New frmFichaDifusorCompleta(l, "DSC")
            f0500.Show()
            f0500.BringToFront()
            f0500.Focus()
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Requires an active project. If okProyecto rejects the current ID, it is set to 0, a notice
    ''' is shown and the project dialog opens; if the ID is still 0 the method stops. Errors are
    ''' rethrown, not shown, so menu_ItemClicked displays them.
    ''' </summary>
    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Dim codigo As String
        Dim texto As String
        Dim a As Double
        Try
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim F1 As New frmAvisoNw(SacaError("202", superFrm.textosTB), _
                                         "", 0, 1)
                F1.ShowDialog() : F1.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If

            Dim r As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            If Not codeRefresh(r, _nwCode) Then Exit Sub

            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                codigo = Lin.Item("CODIGO") : texto = Lin.Item("TEXTO")

                ' A price is passed only when a project line is already set (linProyecto is not
                ' 0); otherwise 0 is passed.
                a = CType(IIf(linProyecto <> 0, precio, 0), Double)

                Using f0200 As New frmProyectoLinea(Pos1, Pos2, codigo, texto, Observa, Unidades, a, False, "DSC", Lin)
                f0200.ShowDialog()

                If f0200.estado Then
                    If linProyecto <> 0 Then
                        Dim fAviso2 As Form = New frmAvisoNw(SacaError("5211", superFrm.textosTB) + "?", "", 3, 1)
                        fAviso2.ShowDialog()
                        ' On Yes the lock is released and linProyecto becomes 0 before FichaLin,
                        ' so the line is written with ID 0.
                        If fAviso2.DialogResult() = DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        fAviso2.Dispose()
                    End If
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, f0200.txtPos1.Text, f0200.txtPos2.Text, f0200.txtArticulo.Text, f0200.txtDescripcion.Text, f0200.txtUnidades.Text, f0200.txtPrecio.Text, "DSC", f0200.txtObservaciones.Text, "", filaXML(Lin), "", f0200.comercialXML)

                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If

                End Using
                Finally
                ' This runs even if the dialog or the write throws, and it uses the current
                ' linProyecto, which the Yes branch may have set to 0.
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", superFrm.textosTB))
            End If

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub reLanza()
        Try
            Dim f0125 As Control = New frmComfort
            f0125.Show()
            f0125.Focus()

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' The progress text is painted by Refresh before the work starts. fichaRevisada throws on the
    ''' first invalid field, which ends the run before any model is built.
    ''' </summary>
    Private Sub Calcula()
        Try
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", superFrm.textosTB) : Me.Refresh()
            fichaRevisada()

            '-------CREAR----
            iModel = New Difusores.clsDSC
            iModel.Idioma = _idioma
            iModel.TIPO = "DSC"
            ' CInt uses banker's rounding, so "1000.5" becomes 1000; VZU is also converted with
            ' CInt, while the other fields keep decimals through CDbl.
            iModel.Largo = CInt(txtL.Text)
            iModel.Aire = CStr(cmbAire.SelectedValue)
            iModel.Lama = CStr(cmbLamasPos.SelectedValue)
            iModel.Ranura = miRa : miRa = Nothing
            iModel.Compuerta = CStr(cmbCompuerta.SelectedValue)
            iModel.Temperatura = CStr(cmbTemperatura.SelectedValue)
            iModel.VZU = CInt(txtVZU.Text)
            iModel.LWA = CDbl(txtLWA.Text)
            iModel.APT = CDbl(txtAPT.Text)
            iModel.X = CDbl(txtX.Text)
            iModel.Y = CDbl(txtY.Text)
            iModel.Vmax = CDbl(txtVMAX.Text)
            iModel.Atok = CDbl(txtATK.Text)
            iModel.Xkr = CDbl(txtXKR.Text)
            iModel.Atoh = CDbl(txtATH.Text)
            iModel.I = CDbl(txtI.Text)
            iModel.Tv = CDbl(txtTV.Text)
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode) : miNwCode = ""

            iModel.misModelos()

            ' The filter is read before dtModels is replaced, because the new table's view starts
            ' unfiltered; if rFiltro cannot apply it, the filter and its message are cleared.
            Dim misFiltro As String = dtModels.DefaultView.RowFilter

            dtModels = iModel.getModelos

            If Not rFiltro(misFiltro, dtModels) Then msjFiltro.Text = "" : FILTRO("", "")

            ' The total counts filtered rows, but the empty check below uses all rows, so a filter
            ' that hides every row still binds the table. If no models come back, the grid stays
            ' bound to the table that was cleared at the start.
            msjTotal.Text = SacaError("5203", superFrm.textosTB) & ":" & dtModels.DefaultView.Count
            If dtModels.Rows.Count <= 0 Then
                Throw New Exception(SacaError("5204", superFrm.textosTB))
            Else
                actDatos(dgModels, dtModels)
            End If

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DSC"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' The sort is set only for a table with rows, using the misFiltros entries joined with commas.
    ''' Estilo rebuilds the columns before binding, and Nothing unbinds the grid. Errors appear in a
    ''' plain message box.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As miDGW, ByVal tabla As DataTable)
        Try

            If Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then
                tabla.DefaultView.Sort = String.Join(",", misFiltros)
            End If

            Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
