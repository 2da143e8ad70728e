' Drives a diffuser selection screen. Calcula copies the combo boxes and text boxes into a clsIKA
' model and runs its model search. actDatos then sorts the result, rebuilds the grid columns
' through Estilo and binds the table to dgModels. Moving the grid's current cell fills the result
' labels through CARGAFICHA, and other handlers open a detail sheet, save the row as a project
' line or export BIM data. The fields miNW, miNwCode, _SK and _SKTexto are read by Calcula and
' cleared on each run, so they must be set just before it. Option Compare Text makes = and <> on
' strings in this file case-insensitive.
Option Compare Text
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Extrusions
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores
Imports belvovia.controles
Imports ZenlaTo
Imports ZenlaTo.Difusores
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs
Imports belvovia.datos

Partial Public Class frmIKA
    Inherits frmBaseA

    ''' <summary>
    ''' Gathers the direct children of pnCalculo that are mCaja boxes named with a "txt" prefix and
    ''' passes them to frmLimitesNew. That form opens as an MDI sibling under this form's parent.
    ''' Boxes nested inside other containers are not scanned.
    ''' </summary>
    Public Sub showlimits()
        Dim controles As New List(Of controles.mCaja)
        For Each c As Control In Me.pnCalculo.Controls
            If TypeOf c Is controles.mCaja AndAlso CType(c, controles.mCaja).Name.StartsWith("txt") Then
                controles.Add(CType(c, controles.mCaja))
            End If
        Next

        Dim frm As New frmLimitesNew(controles, "IKA", "Z")
        frm.MdiParent = Me.ParentForm
        frm.Show()
    End Sub
    ''' <summary>
    ''' The table and filter are cleared before the combos are rebuilt. actDatos receives Nothing,
    ''' so the grid gets its columns but no data source.
    ''' </summary>
    Public Sub resetForm()

        Me.dtModels.Clear()
        Me.dgModels.Refresh()
        Me.msjTotal.Text = ""
        Me.msjFiltro.Text = ""
        FILTRO("", "")
        ' Drops any preset NW so the next search is not narrowed by it.
        miNW = Nothing 'NW predefinido
        Me.picIKA.Image = CType(rm.GetObject("IKA"), Bitmap)
        Me.iniValues()
        Me.IniCmbTipo()
        Me.btnIKA.Checked = True
        IniCmbTemperatura()
        Me.IniCmbTecho()
        Me.Botonera.BontonClick(CType(Me.spnInicio.Tag, String))
        actDatos(Me.dgModels, Nothing)
        limitesForm()

    End Sub
    Private Sub InformaIKA(ByVal l As DataRow)

        Try
            ' The detail sheet opens only when codeRefresh accepts the row against _nwCode.
            If codeRefresh(l, _nwCode) Then
                Dim frmIns = New frmFichaDifusorCompleta(l, "IKA")
                frmIns.Show()
                frmIns.BringToFront()
                frmIns.Focus()
            End If
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    Private Sub GrabarLinea(ByVal Lin As DataRow)
        'Grabar linea proyecto
        Try
            ' A project ID that no longer passes okProyecto is treated as no project at all.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then
                frmContainer.ProActID = Nothing
            End If
            If frmContainer.ProActID = Nothing Then
                ' With no active project, warning 202 is shown and the project dialog opens. If
                ' the user still picks none, nothing is saved.
                Dim frmMsg As New frmAvisoNw(SacaError("202", textosTB), "", 0, 1, Nothing)
                frmMsg.ShowDialog()
                frmMsg.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = Nothing Then Exit Sub
            End If
            ' The grid index is mapped through DefaultView, so it stays correct after the view is
            ' sorted or filtered.
            Dim myrow = Me.dtModels.DefaultView(Me.dgModels.CurrentRow.Index).Row
            If codeRefresh(myrow, _nwCode) Then
                ' The line is locked before the dialog opens. The Finally below unlocks it on
                ' every exit, including cancel and errors from FichaLin.
                If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                    Try
                    Dim miCodigo As String = CStr(Lin("CODIGO"))
                    Dim miTexto As String = CStr(Lin("TEXTO"))
                    ' A price is carried over only when an existing line is being edited; a new
                    ' line starts at 0.
                    Dim miPrecio As Double = CDbl(IIf(linProyecto <> Nothing, precio, 0))
                    Using frmIns As New frmProyectoLinea(Pos1, Pos2, miCodigo, miTexto, Observa, Unidades, miPrecio, False,
                                                       "IKA", Lin)
                    frmIns.ShowDialog()
                    If frmIns.estado Then
                        ' When editing an existing line, message 5211 asks the user. Answering Yes
                        ' unlocks it and clears linProyecto, so FichaLin gets Nothing instead of
                        ' that line.
                        If linProyecto <> Nothing Then
                            Using frmMsg As New frmAvisoNw(SacaError("5211", textosTB) & "?", "", 3, 1, Nothing)
                                frmMsg.ShowDialog()
                                If frmMsg.DialogResult = Windows.Forms.DialogResult.Yes Then
                                    'Borrado de linea
                                    modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                                    linProyecto = Nothing
                                End If
                            End Using
                        End If

                        ' Units and price come from the dialog's text boxes. A non-numeric value
                        ' makes CDbl throw, and the error is rethrown below.
                        modLineas.FichaLin(linProyecto, frmContainer.ProActID, frmIns.txtPos1.Text, frmIns.txtPos2.Text, frmIns.txtArticulo.Text, frmIns.txtDescripcion.Text,
                                 CDbl(frmIns.txtUnidades.Text), CDbl(frmIns.txtPrecio.Text), "IKA", frmIns.txtObservaciones.Text, "",
                                 filaXML(Lin), "", frmIns.comercialXML)

                        modLineas.setLinea(linProyecto)
                        cosas.revisaLP(Me, llamado)
                    End If
                    End Using
                    Finally
                    modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                    End Try
                Else
                    ' The lock was refused, so message 930 is shown and nothing is written.
                    msgError(SacaError("930", textosTB))
                End If
            End If
        Catch ex As datos.Excepcion.clsError
            ' Unlike the other handlers, errors here are rethrown rather than shown, so the caller
            ' must handle them.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Private Sub reLanza()

        Try
            ' Opens a new, non-modal frmComfort on each call.
            Dim frmIns = New frmComfort()
            frmIns.Show()
            frmIns.Focus()
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub
    Private Sub Calcula()
        Try
            Me.dtModels.Clear()

            ' Refresh paints the loading message before the search blocks the UI thread.
            Me.msjTotal.Text = SacaError("5205", textosTB) '"Cargando modelos, un momento por favor.."
            Me.Refresh()

            Call fichaRevisada()


            iModel = New clsIKA With {.Idioma = _idioma}
            iModel.TIPO = cmbTipo.SelectedValue

            ' The preset NW is used once: it is copied to the model, then reset to 0.
            Dim nw = miNW
            iModel.NW = nw

            miNW = 0
            iModel.NWx = Nothing
            ' The Sak code follows the checked toggle: IKA gives "NO", IKAKR gives "AK" and IKADV
            ' gives "DV". If none is checked, Sak and Compuerta keep clsIKA's defaults.
            If btnIKA.Checked Then
                iModel.Sak = "NO"
                iModel.Compuerta = cmbCompuerta.SelectedValue
            ElseIf btnIKAKR.Checked Then
                iModel.Sak = "AK"
                iModel.Compuerta = cmbCompuerta.SelectedValue
            ElseIf btnIKADV.Checked Then
                iModel.Sak = "DV"
                iModel.Compuerta = cmbCompuerta.SelectedValue
            End If

            iModel.Temperatura = cmbTemperatura.SelectedValue
            iModel.Techo = cmbTecho.SelectedValue
            ' CInt and CDbl throw on empty or non-numeric boxes; the handler below shows such
            ' errors under the "IKA" annex.
            iModel.VZU = CInt(Me.txtVZU.Text)
            iModel.LWA = CDbl(Me.txtLWA.Text)
            iModel.APT = CDbl(Me.txtAPT.Text)
            iModel.X = CDbl(Me.txtX.Text)
            iModel.Vmax = CDbl(Me.txtVMAX.Text)
            iModel.Atoh = CDbl(Me.txtATH.Text)
            iModel.Yh = CDbl(Me.txtYH.Text)
            iModel.I = CDbl(Me.txtI.Text)
            iModel.Tv = CDbl(Me.txtTV.Text)
            ' A pending miNwCode wins over codigoOn() and is used only once.
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            miNwCode = ""

            iModel.SK = _SK
            _SK = ""

            iModel.SKTexto = _SKTexto
            _SKTexto = ""

            iModel.misModelos()

            ' The filter is read before dtModels is replaced, because the new table's view starts
            ' unfiltered. If rFiltro cannot reapply it, the filter is cleared.
            Dim txtFilter As String = Me.dtModels.DefaultView.RowFilter

            Me.dtModels = iModel.getModelos

            If Not rFiltro(txtFilter, Me.dtModels) Then
                Me.msjFiltro.Text = ""
                FILTRO("", "")
            End If

            ' The count shown is the filtered view's, while the empty check uses all rows. With no
            ' models, error 5204 is raised before binding, so the grid keeps the table cleared
            ' above.
            Me.msjTotal.Text = SacaError("5203", textosTB) & ":" & dtModels.DefaultView.Count
            If Me.dtModels.Rows.Count <= 0 Then
                Throw New Exception(SacaError("5204", textosTB)) '"No hay modelos para esta petición"
            End If
            Me.actDatos(Me.dgModels, Me.dtModels)

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "IKA"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    Private Sub shootIKA(ByVal l As DataRow)
        Try
            If codeRefresh(l, _nwCode) Then

                Dim i As New IKADataPointDTO
                With i
                    .Type = CStr(l("CODIGO"))
                    .NW = l("NW")
                    ' An AIRE value of "Z" maps to "intake"; any other value maps to "outtake".
                    .AirThrow = If(l("AIRE") = "Z", "intake", "outtake") 'simulo enum
                    .OpenDamper = CStr(l("DS"))
                    .SAK = l("SAK")
                    .Temperature = l("TEMPERATURA")
                    ' CInt rounds half to even, so an APT of 12.5 gives 12 and 13.5 gives 14.
                    .AirFlow = CInt(l("VZU"))
                    .PressureLoss = CInt(l("APT"))
                    .SoundLevel = CInt(l("LWA"))
                    .Accesory = l("SK_CODIGO")
                End With

                Dim Service As IKABimService = New IKABimService With {
                    .withBIMTrimble = superFrm.withBIMTrimble,
                    .idioma = superFrm.idioma,
                    .dPoint = i
                }

                ' Or evaluates both flags. The export runs only when the service reports both
                ' geometry lines and limits.
                If Not Service.HasGEOLines Or Not Service.HasLimits Then
                    MsgBox("Not available BIM data for this product")
                    Exit Sub
                End If

                Try
                    ' The export path is first saved as a test copy under rutaTemp, then sent out.
                    Dim path = Service.CreateExport(Service.dPoint.Type)
                    ServicioGlobal.saveBIMtest(Service.dPoint.Type, path, rutaTemp)
                    ServicioGlobal.OutBIM(path, superFrm.withBIMLinear)
                Catch ex As Exception
                    If ex.Message.Contains("BIM") Then
                        MsgBox("Data BIM problems for this product")
                    Else
                        MsgBox("Net PIPE Communication problems")
                    End If

                End Try


            End If

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    Protected Sub actDatos(dgw As miDGW, tabla As DataTable)
        Try
            If Not IsNothing(tabla) Then
                If tabla.Rows.Count > 0 Then
                    ' Sorting is set only on a non-empty table. misFiltros is joined into one sort
                    ' expression, for example {"VZU","LWA"} gives "VZU,LWA".
                    tabla.DefaultView.Sort = String.Join(",", misFiltros)
                End If
            End If

            ' Columns are rebuilt before DataSource is set, so binding meets the current column
            ' set.
            Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Public Sub Estilo(ByRef df As miDGW)

        ' The columns are rebuilt from scratch on each call. Five fixed columns are followed by
        ' one optional column for each input box whose visibleGrid is set.
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)

        Dim miCol1 As miCol
        miCol1 = New miCol(df, "TIPO", "Mod.", 30, True, alin.centrado, "", True, True, Nothing, "", False)

        Dim miCol2 As miCol
        miCol2 = New miCol(df, "NW", "NW/LBR", 30, True, alin.izquierda, "Nenngröße/Lochbild reduziert", True, True, Nothing, "", False)
        Dim miCol3 As miCol
        miCol3 = New miCol(df, "VZU", "Vzu", 30, False, alin.derecha, "[m³/h]", True, False, Nothing, "", False)
        Dim miCol4 As miCol
        miCol4 = New miCol(df, "APT", "Δpt", 30, False, alin.derecha, "[Pa]", True, False, Nothing, "", False)
        Dim miCol5 As miCol
        miCol5 = New miCol(df, "LWA", "Lwa", 30, False, alin.derecha, "[dB(A)]", True, False, Nothing, "", False)


        'Si hay limites en X los mostramos, sinó no, en todos los casos
        If txtX.visibleGrid Then
            Dim miCol6 As miCol
            miCol6 = New miCol(df, "X", "x+y", 30, False, alin.derecha, "[m]", True, False, Nothing, "", False)
        End If
        If txtVMAX.visibleGrid Then
            Dim miCol7 As miCol
            miCol7 = New miCol(df, "VMAX", "Vmax", 30, False, alin.derecha, "[m/s]", True, False, Nothing, "", False)
        End If
        If txtATH.visibleGrid Then
            Dim miCol8 As miCol
            miCol8 = New miCol(df, "ATOH", "Δth", 30, False, alin.derecha, "[k]", True, False, Nothing, "", False)
        End If
        If txtYH.visibleGrid Then
            Dim miCol9 As miCol
            miCol9 = New miCol(df, "YH", "Yh", 30, False, alin.derecha, "[m]", True, False, Nothing, "", False)
        End If
        If txtI.visibleGrid Then
            Dim miCol10 As miCol
            miCol10 = New miCol(df, "I", "I", 30, False, alin.derecha, "", True, False, Nothing, "", False)
        End If
        If txtTV.visibleGrid Then
            Dim miCol11 As miCol
            miCol11 = New miCol(df, "TV", "TV", 30, False, alin.derecha, "", True, False, Nothing, "", False)
        End If

        ' Column widths are recomputed for the grid panel's current width.
        df.reCol(spcGrande.Panel2.Width)

    End Sub


    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged
        Try
            ' With no rows there is no current row to map. Any exception, including one from
            ' CARGAFICHA, is swallowed, so the labels keep their previous values.
            If Me.dtModels.Rows.Count <= 0 Then
                Exit Sub
            End If
            Dim r As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            CARGAFICHA(r)
        Catch ex As Exception

        End Try
    End Sub


    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        ' Editing on double-click is offered only when withBIMLinear is off. Clicks on headers
        ' give index -1 and are ignored.
        If Not superFrm.withBIMLinear Then
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Dim frmMsg As New frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)
                frmMsg.ShowDialog()
                If frmMsg.DialogResult = Windows.Forms.DialogResult.Yes Then 'Se amplia editor
                    ' The row comes from the current row through DefaultView, not from e.RowIndex.
                    Dim fila = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
                    almacenIKA.cargaUno(fila)
                End If
                frmMsg.Dispose()
            End If
        End If
    End Sub

    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try
            ' Flow, sound and pressure are shown as whole numbers.
            Me.rVzu.Text = CInt(Lin("VZU")).ToString("#0")
            Me.rLwa.Text = CInt(Lin("LWA")).ToString("#0")
            Me.rApt.Text = CInt(Lin("APT")).ToString("#0")
            If CDbl(Lin("X")) = 0 Then
                Me.rX.Text = ""
            Else
                Me.rX.Text = CDbl(Lin("X")).ToString("#0.0")
            End If
            If CDbl(Lin("VMAX")) = 0 Then
                Me.rVmax.Text = ""
            Else
                Me.rVmax.Text = CDbl(Lin("VMAX")).ToString("#0.00")
            End If
            If CDbl(Lin("ATOH")) = 0 Then
                Me.rATH.Text = ""
            Else
                Me.rATH.Text = CDbl(Lin("ATOH")).ToString("#0.0")
            End If
            If CDbl(Lin("YH")) = 0 Then
                Me.rYH.Text = ""
            Else
                Me.rYH.Text = CDbl(Lin("YH")).ToString("#0.0")
            End If
            If CDbl(Lin("I")) = 0 Then
                Me.rI.Text = ""
            Else
                Me.rI.Text = CDbl(Lin("I")).ToString("#0.0")
            End If
            If CDbl(Lin("TV")) = 0 Then
                Me.rTv.Text = ""
            Else
                Me.rTv.Text = CDbl(Lin("TV")).ToString("#0.00")
            End If

        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
#Disable Warning IDE1006 ' Estilos de nombres: Los elementos de definición deben comenzar con mayúscula
End Class
#Enable Warning IDE1006 ' Estilos de nombres: Los elementos de definición deben comenzar con mayúscula
