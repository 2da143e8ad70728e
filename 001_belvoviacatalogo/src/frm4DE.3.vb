' Handles the toolbar of the 4DE model form. It shows or hides the BIM menu items, and it runs
' each menu command: calculating models, resetting, filtering, opening the data sheet, writing a
' project line and exporting BIM data. Calcula builds a cls4DE from the combos and text boxes,
' replaces dtModels with its result, reapplies the previous filter and binds the grid through
' actDatos. Commands on the selected model read the row from dtModels.DefaultView at the grid's
' current index. miNW and miNwCode are used by the next Calcula and then cleared, and linProyecto
' names the project line that GrabarLinea locks and unlocks.
Option Compare Text

Imports belvovia.controles
Imports belvovia.datos.Excepcion

Partial Public Class frm4DE
    Inherits frmBaseA

#Region " Tipo BIM "
    ''' <summary>
    ''' The argument must not be Nothing, because ToUpper is called on it; the default empty string
    ''' falls to Case Else, which hides only the BIM item and label. Neither the second case nor
    ''' Case Else makes the project, store, documents or comfort items visible again.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional TipoBIM As String = "")

        Select Case TipoBIM.ToUpper
            Case "Linear".ToUpper
                tsBIM.Visible = True
                tsConfor.Visible = False
                tsProyecto.Visible = False
                tsAlmacen.Visible = False
                tsDocumentos.Visible = False
                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", textosTB)
            Case "Trimble".ToUpper
                tsBIM.Visible = True
                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", textosTB)
            Case Else
                tsBIM.Visible = False
                lblBIMPlenum.Visible = False
        End Select

    End Sub

#End Region
    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
#Disable Warning BC42016
            ' Under Option Compare Text the match on item names ignores case. clsError is shown as
            ' it is; any other exception is wrapped in the shared objError with annex "DISA".
            Select Case e.ClickedItem.Name
                Case "tsBIM" '4DE
                    ' The grid is bound to the table's DefaultView, which actDatos sorts, so the
                    ' grid index is a position in the view and not in dtModels.Rows.
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then shoot4DE(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case "tsInfo"
                    showlimits()
                Case "tsCalculo"
                    Calcula()
                Case "tsReset"
                    resetForm()
                Case "tsFiltroSi"
                    FiltroSi()
                Case "tsFiltroNo"
                    FILTRO("", "")
                Case "tsConfor"
                    reLanza()
                Case "tsProyecto" '4DE
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then GrabarLinea(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case "tsFicha" '4DE
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then Informa4DE(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case "tsAlmacen" '4DE
                    ' The store window opens only when almacen4DE already holds rows; otherwise
                    ' the click does nothing.
                    If almacen4DE.getAlmacen.Rows.Count > 0 Then miAlmacen()
                Case "tsDocumentos" '4DE
                    Dim frmD As New frmDocumentos("4DE")
                    frmD.Show()

                Case "tsSalir"
                    Me.Close()

            End Select
#Enable Warning BC42016
        Catch ex As clsError
            MsgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            MsgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Only direct children of pnCalculo are collected, and StartsWith is a method call that Option
    ''' Compare Text does not affect, so the "txt" prefix match is case-sensitive.
    ''' </summary>
    Public Sub showlimits()
        Dim ctrls = New List(Of mCaja)
        For Each ctrl As Control In pnCalculo.Controls
            If TypeOf ctrl Is mCaja AndAlso ctrl.Name.StartsWith("txt") Then ctrls.Add(ctrl)
        Next
        ' The limits form is modeless and becomes an MDI child of this form's parent.
        Dim frmLim As frmLimitesNew = New frmLimitesNew(ctrls, "4DE", "Z") With {.MdiParent = Me.ParentForm}
        frmLim.Show()
    End Sub

    ''' <summary>
    ''' The table is cleared and the filter removed before the combos are rebuilt, and actDatos with
    ''' Nothing then unbinds the grid without sorting.
    ''' </summary>
    Public Sub resetForm()
        dtModels.Clear()
        dgModels.Refresh()
        msjTotal.Text = ""
        msjFiltro.Text = ""
        FILTRO("", "")
        miNW = 0
        iniValues()
        IniCmbTipo()
        IniCmbAire()
        IniCmbLamasVena()
        IniCmbCorredera()
        pic4DE.Image = CType(rm.GetObject("4DE"), Bitmap)
        Botonera.BontonClick(spnInicio.Tag)
        actDatos(dgModels, Nothing)
        limitesForm()
    End Sub
#Region "Modelos"
    Private Sub Informa4DE(ByVal l As DataRow)
        Try
            ' When codeRefresh returns False the data sheet is not opened.
            If (Not codeRefresh(l, _nwCode)) Then Exit Sub
            Dim frmFicha As Control = New frmFichaDifusorCompleta(l, "4DE")
            frmFicha.Show()
            frmFicha.BringToFront()
            frmFicha.Focus()
        Catch ex As clsError
            MsgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            MsgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' The project must be valid first: an invalid ProActID is set to zero, the user is told and
    ''' the project dialog opens, and the method stops if no project was chosen.
    ''' </summary>
    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try
            'Revision de ProActID, si no lo hay o es incorrecto, hay que crear proyecto
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then
                frmContainer.ProActID = 0
            End If
            If frmContainer.ProActID = 0 Then
                Dim frmA As New frmAvisoNw(SacaError("202", textosTB))
                frmA.ShowDialog()
                frmA.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If

            ' This re-reads the grid's current row for the code check, while the line data comes
            ' from Lin; from the menu both are the same row.
            Dim l As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            'Bloqueo la linea proyecto, si procede
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                Dim sCodigo As String = Lin("CODIGO")
                Dim sTexto As String = Lin("TEXTO")
                ' An existing line (linProyecto not zero) keeps the stored precio; a new line
                ' starts with price 0.
                Dim sPrecio As Double = IIf(linProyecto <> 0, precio, 0)

                Using frmLinea As New frmProyectoLinea(Pos1, Pos2, sCodigo, sTexto, Observa, Unidades, sPrecio, False, "4DE", Lin)
                frmLinea.ShowDialog()

                ' Nothing is written unless the line dialog sets estado.
                If frmLinea.estado Then
                    'Valido la posicion original
                    If linProyecto <> 0 Then
                        'Podemos pedir la reposicion de la linea existente
                        Using fAviso As New frmAvisoNw(SacaError("5211", textosTB) & "?", "", frmAvisoNw.TipoAviso.Preguntar, 1, Nothing)
                            fAviso.ShowDialog()
                            ' Answering yes unlocks the existing line and sets linProyecto to
                            ' zero, the value the code treats as no existing line.
                            If fAviso.DialogResult = DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                                linProyecto = 0
                            End If
                        End Using
                    End If
                    ' Positions, code, text, units, price and remarks come from the dialog's
                    ' boxes; the type is trimmed, and the whole model row goes in as XML.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, frmLinea.txtPos1.Text, frmLinea.txtPos2.Text, frmLinea.txtArticulo.Text, frmLinea.txtDescripcion.Text, frmLinea.txtUnidades.Text, frmLinea.txtPrecio.Text, Lin("TIPO").ToString.Trim, frmLinea.txtObservaciones.Text, "", varios.filaXML(Lin), "", frmLinea.comercialXML)
                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If
                End Using
                Finally
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                MsgError(SacaError("930", textosTB))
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
            ' Each click opens a new comfort form, modeless.
            Dim frmConf As Control = New frmComfort
            frmConf.Show()
            frmConf.Focus()
        Catch ex As clsError
            MsgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            MsgError(objError)
        End Try
    End Sub
    Private Sub Calcula()
        Try
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", textosTB)
            ' Refresh paints the "calculating" message before the calculation blocks the UI
            ' thread.
            Me.Refresh()
            fichaRevisada()
            iModel = New ZenlaTo.Difusores.cls4DE
            iModel.Idioma = _idioma
            iModel.TIPO = "4DE"
            ' miNW and miNwCode are used once: each is cleared as soon as the model has read it.
            iModel.NW = miNW
            miNW = 0
            iModel.Aire = cmbAire.SelectedValue
            ' Air type "A" sends an empty jet value; the comparison ignores case.
            iModel.Lama = If(cmbAire.SelectedValue = "A", "", cmbVena.SelectedValue)
            ' The damper is reduced to two values: 50 becomes 0, and 100 or 150 becomes 100.
            iModel.Compuerta = If(cmbCompuerta.SelectedValue < 100, 0, 100)
            iModel.OPC = IIf(cmbCorredera.SelectedValue = "SN", "SAK", "SSK")

            iModel.VZU = txtVZU.Text
            iModel.LWA = txtLWA.Text
            iModel.APT = txtAPT.Text
            iModel.X = txtX.Text
            iModel.Y = txtY.Text
            iModel.Vmax = txtVMAX.Text
            iModel.Atoh = txtATH.Text
            iModel.Atok = txtATK.Text
            iModel.Xkr = txtXKR.Text
            iModel.Yh = txtYH.Text
            iModel.I = txtI.Text
            iModel.Tv = txtTV.Text

            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn, miNwCode)
            miNwCode = ""

            iModel.misModelos()

            ' The filter is saved before dtModels is replaced, because the new table's view starts
            ' with no filter; if rFiltro cannot reapply it, the filter and its message are
            ' cleared.
            Dim dvFiltro As String = dtModels.DefaultView.RowFilter
            dtModels = iModel.getModelos
            If Not rFiltro(dvFiltro, dtModels) Then
                msjFiltro.Text = ""
                FILTRO("", "")
            End If

            ' The count is that of the view, so it counts only the rows left after the filter.
            msjTotal.Text = SacaError("5203", textosTB) & ":" & dtModels.DefaultView.Count

            ' An empty result goes to the generic handler with annex "4DE"; the grid is not
            ' rebound, so it still shows the table cleared at the start.
            If dtModels.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", textosTB))

            actDatos(dgModels, dtModels)

        Catch ex As clsError
            MsgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "4DE"
            objError.Excepcion = ex
            MsgError(objError)
        End Try
    End Sub

    Private Sub shoot4DE(ByVal l As DataRow)
        Try
            If (Not codeRefresh(l, True)) Then Exit Sub
            Dim DP As New BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs._4DEDataPointDTO With
            {
                .Type = l("CODIGO"),
                .NW = l("NW"),
                .AirThrow = If(l("AIRE") = "Z", "intake", "outtake"),
                .OpenDamper = l("DS"),
                .AirJet = l("xVenaAire"),
                .SSK = l("xCompuerta"),
                .AirFlow = l("VZU"),
                .PressureLoss = l("APT"),
                .SoundLevel = l("LWA"),
                .Accesory = l("SK_CODIGO")
            }
            Dim bimService As BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores._4DEBimService = New BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores._4DEBimService With
            {
                .withBIMTrimble = superFrm.withBIMTrimble,
                .idioma = superFrm.idioma,
                .dPoint = DP
            }

            ' Or evaluates both checks; export needs geometry lines and limits both present.
            If bimService.HasGEOLines() = False Or bimService.HasLimits() = False Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If

            ' Export failures are handled here and do not reach the outer handlers.
            ' String.Contains is case-sensitive, so only messages holding "BIM" in capitals give
            ' the BIM message; all others give message msgNETPipe.
            Try
                Dim csv As String = bimService.CreateExport(bimService.dPoint.Type)
                ServicioGlobal.saveBIMtest(bimService.dPoint.Type, csv, rutaTemp)
                ServicioGlobal.OutBIM(csv, superFrm.withBIMLinear)
#Disable Warning CA1031 ' Modify 'OutBIM' to catch a more specific allowed exception type, or rethrow the exception.
            Catch ex As Exception
#Enable Warning CA1031 ' Modify 'OutBIM' to catch a more specific allowed exception type, or rethrow the exception.
                If (ex.Message.Contains("BIM")) Then
                    MsgBox(SacaError("msgBIMProblems", textosTB))
                Else
                    MsgBox(SacaError("msgNETPipe", textosTB))
                End If
            End Try

        Catch ex As clsError
            MsgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            MsgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' The view is sorted by misFiltros joined with commas, for example {"A","B"} gives "A,B". A
    ''' table of Nothing or with no rows is bound without sorting, and errors end in a plain message
    ''' box.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As miDGW, ByVal tabla As DataTable)
        Try
            If Not IsNothing(tabla) Then
                If tabla.Rows.Count > 0 Then tabla.DefaultView.Sort = String.Join(",", misFiltros)
            End If
            Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region
End Class
