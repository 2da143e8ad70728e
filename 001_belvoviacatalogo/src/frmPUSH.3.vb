' Drives the selection screen for one diffuser family. Toolbar clicks are routed to calculation,
' filtering, limits display, datasheet, project-line saving and BIM export. Calcula builds a
' clsPUSH from the combo boxes and text boxes, replaces dtModels with its results and binds them
' to dgModels through actDatos and Estilo. Actions on a single model read the grid's current row
' through dtModels.DefaultView, so they follow the sorted and filtered order. miNW and miNwCode
' are used once by Calcula and then cleared, and linProyecto holds the project line that
' GrabarLinea locks for the length of its edit.
Option Compare Text

Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores
Imports belvovia.calculadoras
Imports ZenlaTo.Difusores
Imports belvovia.controles
Imports belvovia.datos.Excepcion
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices
Imports BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs

Partial Public Class frmPUSH
    Inherits frmBaseA

    ''' <summary>
    ''' Sets toolbar visibility for the BIM mode. "Linear" shows the BIM button and the label and
    ''' hides the comfort, project, warehouse and documents buttons. "Trimble" shows the BIM button
    ''' and the label and leaves the other buttons as they are. Any other value, including the
    ''' default, hides the BIM button and the label.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional TipoBIM As String = "")
        ' Both sides are upper-cased, and Option Compare Text already makes the comparison
        ' case-insensitive, so "linear" and "LINEAR" both match.
        Select Case TipoBIM.ToUpper()
            Case "Linear".ToUpper()

                tsBIM.Visible = True
                tsConfor.Visible = False
                tsProyecto.Visible = False
                tsAlmacen.Visible = False
                tsDocumentos.Visible = False

                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", superFrm.textosTB)


            Case "Trimble".ToUpper()
                tsBIM.Visible = True

                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", superFrm.textosTB)

            Case Else
                tsBIM.Visible = False
                lblBIMPlenum.Visible = False

        End Select

    End Sub

    ''' <summary>
    ''' Dispatches on the clicked item's Name. A clsError is shown as it is, and any other exception
    ''' is wrapped in objError with the annex "PUSH" before it is shown.
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    ' Needs at least one row and a current row. The grid index is resolved through
                    ' DefaultView, so the DataRow still matches what the user sees after sorting
                    ' or filtering.
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then shootPUSH(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case "tsInfo"
                    showlimits()
                Case "tsCalculo"
                    Calcula()
                Case "tsReset"
                    resetForm()
                Case "tsFiltroSi"
                    FiltroSi()
                Case "tsFiltroNo"
                    ' Uses the same empty-argument call that resetForm and Calcula make when they
                    ' clear the filter.
                    FILTRO("", "")
                Case "tsConfor"
                    reLanza()
                Case "tsProyecto"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then GrabarLinea(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case "tsFicha"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then InformaPUSH(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)

                Case "tsAlmacen"
                    ' The warehouse form opens only when almacenPUSH holds rows, so an empty
                    ' warehouse click does nothing.
                    If almacenPUSH.getAlmacen.Rows.Count > 0 Then
                        miAlmacen()
                    End If

                Case "tsDocumentos"
                    Dim frmD As New frmDocumentos("PUSH")
                    frmD.Show()


                Case "tsSalir"
                    Close()
            End Select

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "PUSH"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    ''' <summary>
    ''' Collects the mCaja controls whose names start with "txt" and sits directly in pnCalculo;
    ''' controls inside nested containers are not visited. It passes them with "Z", the same air
    ''' value Calcula assigns, to a limits form that becomes an MDI child of this form's parent.
    ''' </summary>
    Public Sub showlimits()
        Dim txts As New List(Of mCaja)

        For Each i As Control In pnCalculo.Controls
            If TypeOf i Is mCaja Then
                If i.Name.StartsWith("txt") Then
                    txts.Add(CType(i, mCaja))
                End If
            End If
        Next

        Dim frmF As New frmLimitesNew(txts, "PUSH", "Z")
        frmF.MdiParent = Me.ParentForm

        frmF.Show()


    End Sub

    ''' <summary>
    ''' Order matters: the data and messages are cleared first, then the values and the four combo
    ''' boxes are re-initialised, then the start button's action runs, and only after that are the
    ''' grid and the limits refreshed.
    ''' </summary>
    Public Sub resetForm()
        dtModels.Clear()
        dgModels.Refresh()
        msjTotal.Text = ""
        msjFiltro.Text = ""

        FILTRO("", "")

        Call iniValues()

        IniCmbTipo()
        IniCmbEjecucion()
        InicmbAngulo()
        IniCmbCompuerta()

        Call Botonera.BontonClick(spnInicio.Tag)
        ' Passing Nothing skips sorting in actDatos and leaves the rebuilt grid with no data
        ' source.
        actDatos(dgModels, Nothing)

        limitesForm()
    End Sub

    Private Sub InformaPUSH(ByVal l As DataRow)
        Try
            ' When codeRefresh returns False, no datasheet is opened.
            If codeRefresh(l, _nwCode) = False Then Exit Sub

            Dim frmF As Control = New frmFichaDifusorCompleta(l, "PUSH")

            frmF.Show()
            frmF.BringToFront()
            frmF.Focus()


        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Saves a model row as a project line. If no valid active project exists, ProActID is reset to
    ''' 0, a warning is shown and the project dialog opens; the method stops if there is still no
    ''' project afterwards.
    ''' </summary>
    Private Sub GrabarLinea(Lin As DataRow)
        Try
            If modProyecto.okProyecto(frmContainer.ProActID) = False Then frmContainer.ProActID = 0

            If frmContainer.ProActID = 0 Then
                Dim Av As New frmAvisoNw(SacaError("202", superFrm.textosTB), "", 0, 1, Nothing)
                Av.ShowDialog()
                Av.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If

            ' Refreshes using the grid's current row; the menu handler passes that same row as
            ' Lin.
            If codeRefresh(dtModels.DefaultView(dgModels.CurrentRow.Index).Row, _nwCode) = False Then Exit Sub

            ' The line stays locked while the dialog is open, and the Finally block unlocks it
            ' whether the dialog is accepted, cancelled or throws.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) = True Then
                Try

                Dim Articulo As String = Lin.Item("CODIGO")
                Dim Descripcion As String = Lin.Item("TEXTO")
                ' A stored price is carried only when an existing line is edited; a new line
                ' (linProyecto = 0) starts at price 0.
                Dim PrecioLinea As Double = CDbl(IIf(linProyecto <> 0, CDbl(precio), 0))

                Using FL As New frmProyectoLinea(Pos1, Pos2, Articulo, Descripcion, Observa, Unidades, PrecioLinea, False, "PUSH", Lin)
                FL.ShowDialog()
                If FL.estado = True Then
                    ' When an existing line is being edited and the user answers Yes, the line is
                    ' unlocked and linProyecto is set to 0, so FichaLin below receives 0 instead
                    ' of the existing line number.
                    If linProyecto <> 0 Then
                        Using Av As New frmAvisoNw(SacaError("5211", superFrm.textosTB) & "?", "", 3, 1, Nothing)
                            Av.ShowDialog()
                            If Av.DialogResult = System.Windows.Forms.DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                                linProyecto = 0
                            End If

                        End Using
                    End If

                    ' Writes the values edited in the dialog, the model row serialised by filaXML
                    ' and the dialog's commercial XML.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, FL.txtPos1.Text, FL.txtPos2.Text, FL.txtArticulo.Text, FL.txtDescripcion.Text, FL.txtUnidades.Text, FL.txtPrecio.Text, "PUSH", FL.txtObservaciones.Text, "", varios.filaXML(Lin), "", FL.comercialXML)

                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)

                End If
                End Using
                Finally
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", superFrm.textosTB))
            End If


        Catch ex As clsError
            ' Errors go up to the caller; in menu_ItemClicked they are shown through msgError.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub reLanza()
        Try


            Dim frmC As Control = New frmComfort()
            frmC.Show()
            frmC.Focus()


        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub Calcula()
        Try
            dtModels.Clear()

            ' Refresh paints the "calculating" message before the blocking model calculation
            ' starts.
            msjTotal.Text = SacaError("5205", superFrm.textosTB)
            Refresh()

            ' A new clsPUSH is built for each calculation, and fichaRevisada runs before any input
            ' is assigned to it.
            iModel = New clsPUSH
            iModel.Idioma = _idioma

            Call fichaRevisada()

            With CType(iModel, clsPUSH)
                ' Joins the two combo values with a hyphen; for example, "A" and "B" give "A-B".
                .TIPO = cmbTipo.SelectedValue & "-" & cmbEjecucion.SelectedValue
                .NW = miNW
                ' The pending NW is used once and cleared, so the next calculation does not reuse
                ' it.
                miNW = 0

                .Aire = "Z"

                .Lama = cmbSalida.SelectedValue
                .Compuerta = cmbAngulo.SelectedValue
                .DV = cmbCompuerta.SelectedValue

                .VZU = txtVZU.Text
                .LWA = txtLWA.Text
                .APT = txtAPT.Text
                .X = txtX.Text
                .Vmax = txtVMAX.Text
                .Atok = txtATK.Text
                .Atoh = txtATH.Text
                .Yh = txtYH.Text
                .I = txtI.Text
                .Tv = txtTV.Text

                ' A pending code takes priority over codigoOn() and is cleared after use.
                .NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
                miNwCode = ""

                .misModelos()
            End With
            ' The filter is saved before dtModels is replaced, because the new table comes with
            ' its own DefaultView. When rFiltro cannot reapply the filter, the filter and its
            ' message are cleared.
            Dim oldFiltro As String = dtModels.DefaultView.RowFilter
            dtModels = iModel.getModelos
            If rFiltro(oldFiltro, dtModels) = False Then
                msjFiltro.Text = ""
                Call FILTRO("", "")
            End If

            ' Shows the view count, which is the number of rows left after filtering, not the
            ' total.
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", superFrm.textosTB), dtModels.DefaultView.Count)

            ' An empty result throws, and the catch below shows it. actDatos is then skipped, so
            ' the grid keeps the previous table, which was emptied at the start.
            If dtModels.Rows.Count <= 0 Then
                Throw New Exception(SacaError("5204", superFrm.textosTB))
            End If

            actDatos(dgModels, dtModels)

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "PUSH"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the row's columns onto the BIM data point with the air throw fixed as "intake". The
    ''' export runs only if the service reports both GEO lines and limits.
    ''' </summary>
    Private Sub shootPUSH(ByVal l As DataRow)
        Try
            If codeRefresh(l, _nwCode) = False Then Exit Sub
            Dim pointDto As New PUSHDataPointDTO()
            With pointDto

                .Type = l("CODIGO")
                .NW = l("NW")
                .AirThrow = "intake"


                .AirJet = l("LAMAS")
                .AirVolumeRegulation = l("COMPUERTA")
                .AirThrowAngle = l("DV")

                .AirFlow = l("VZU")
                .PressureLoss = l("APT")
                .SoundLevel = l("LWA")

            End With


            Dim bimSrvc As New PUSHBimService With {.withBIMTrimble = superFrm.withBIMTrimble, .idioma = superFrm.idioma, .dPoint = pointDto}

            ' Or evaluates both properties, and either being False stops the export.
            If bimSrvc.HasGEOLines = False Or bimSrvc.HasLimits = False Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If

            Dim hx As String
            Try
                ' The export string is saved under rutaTemp and then sent out. An exception whose
                ' message contains "BIM" is reported as a data problem, and any other exception as
                ' a communication problem.
                hx = bimSrvc.CreateExport(bimSrvc.dPoint.Type)
                ServicioGlobal.saveBIMtest(bimSrvc.dPoint.Type, hx, rutaTemp)

                ServicioGlobal.OutBIM(hx, superFrm.withBIMLinear)
            Catch ex As Exception
                If ex.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If
            End Try

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Sorts by the misFiltros columns joined with commas, and only when the table has rows. The
    ''' columns are rebuilt before binding, and errors appear only as a message box.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As miDGW, ByVal tabla As DataTable)
        Try
            If Not IsNothing(tabla) Then
                If tabla.Rows.Count > 0 Then
                    tabla.DefaultView.Sort = String.Join(",", misFiltros)
                End If
            End If

            Estilo(dgw)
            dgw.DataSource = tabla

            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds every column. Five columns are always present, and each optional output column is
    ''' added only when its input box is flagged visibleGrid. The grid is then fitted to the width
    ''' of the right-hand panel.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(CBool(False), True, misFiltros, False)


        ' The miCol constructor receives df, and the created instance is not kept; the empty With
        ' block only creates it.
        With New miCol(df, "TIPO", "Mod.", 30, True, CType(alin.central, Integer), "", True, True, Nothing, "", False) : End With
        With New miCol(df, "NW", "NW", 20, True, CType(alin.central, Integer), "", True, True, Nothing, "", False) : End With

        With New miCol(df, "VZU", "Vzu", 30, False, CType(alin.Derecha, Integer), "[m³/h]", True, False, Nothing, "", False) : End With

        With New miCol(df, "APT", "Δpt", 30, False, CType(alin.Derecha, Integer), "[Pa]", True, False, Nothing, "", False) : End With
        With New miCol(df, "LWA", "Lwa", 30, False, CType(alin.Derecha, Integer), "[dB(A)]", True, False, Nothing, "", False) : End With

        If txtX.visibleGrid = True Then
            With New miCol(df, "X", "x", 30, False,
                           CType(alin.Derecha, Integer), "[m]", True, False, Nothing, "", False) : End With
        End If

        If txtVMAX.visibleGrid = True Then
            With New miCol(df, "VMAX", "Vmax", 30, False, CType(alin.Derecha, Integer), "[m/s]", True, False, Nothing, "", False) : End With
        End If

        If txtATK.visibleGrid = True Then
            With New miCol(df, "ATOK", "ΔtK", 30, False, CType(alin.Derecha, Integer), "[k]", True, False, Nothing, "", False) : End With
        End If
        If txtATH.visibleGrid = True Then
            With New miCol(df, "ATOH", "ΔtH", 30, False, CType(alin.Derecha, Integer), "[k]", True, False, Nothing, "", False) : End With
        End If
        If txtYH.visibleGrid = True Then
            With New miCol(df, "YH", "Yh", 30, False, CType(alin.Derecha, Integer), "[m]", True, False, Nothing, "", False) : End With
        End If

        If txtI.visibleGrid = True Then
            With New miCol(df, "I", "I", 30, False, CType(alin.Derecha, Integer), "", True, False, Nothing, "", False) : End With
        End If

        If txtTV.visibleGrid = True Then
            With New miCol(df, "TV", "TV", 30, False, CType(alin.Derecha, Integer), "", True, False, Nothing, "", False) : End With
        End If

        df.reCol(spcGrande.Panel2.Width)

    End Sub

    ''' <summary>
    ''' Loads the selected model into the detail panel on every current-cell change. Exceptions are
    ''' ignored, for example while rebinding leaves no current row.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged
        Try

            If dtModels.Rows.Count <= 0 Then Exit Sub

            Dim l As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            CARGAFICHA(l)

        Catch ex As Exception
        End Try

    End Sub

End Class
