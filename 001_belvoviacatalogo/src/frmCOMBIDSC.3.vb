' Computes COMBIDSC model selections from the form's inputs, saves a chosen model as a line of the
' active project, and exports its BIM data. Calcula copies the combo and text box values into a
' ZenlaToC.Combi.clsCOMBIDSC calculator, replaces dtModels with its results and binds them to
' dgModels through actDatos. GrabarLinea and shootCOMBIDSC work on a DataRow from that table and
' call codeRefresh first. Both read the shared state linProyecto, frmContainer.ProActID and the
' one-shot values miRa and miNwCode. Option Compare Text makes string comparisons here
' case-insensitive, so AIRE values "Z" and "z" are treated the same.
Option Compare Text
Imports SelroLix
Imports belvovia.controles
Imports belvovia.catalogo.clsProyecto
Imports belvovia.catalogo.clsLineas
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Combis

Partial Public Class frmCOMBIDSC
    Inherits belvovia.controles.frmBaseA


    Private Sub GrabarLinea(Lin As DataRow)
        ' True only while this method holds the line lock, so the catch blocks release the lock
        ' only when it was taken and not already released.
        Dim bloqueada As Boolean = False
        Try
            ' An id that fails okProyecto is reset to 0, which leads to the warning and project
            ' dialog; if the id is still 0 after that dialog the method stops.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim miAviso As Form
                miAviso = New controles.frmAvisoNw(SacaError("202", superFrm.textosTB), "", 0, 1, Nothing)
                miAviso.ShowDialog()
                miAviso.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            ' The grid is bound to the sorted DefaultView, so the current grid index is looked up
            ' in the view rather than in the table's Rows.
            Dim mirow As DataRow = dtModels.DefaultView(Me.dgModels.CurrentRow.Index).Row
            If Not codeRefresh(mirow, _nwCode) Then Exit Sub
            If Not modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Me.msgError(SacaError("930", superFrm.textosTB))
                Exit Sub
            End If
            bloqueada = True
            Dim miCode As String = Lin("CODIGO") & " | " & Lin("SK_CODIGO")
            Dim miText As String = Lin("TEXTO") & vbCrLf & vbCrLf & Lin("SK_TEXTO")
            ' An existing line (linProyecto non-zero) starts from the form's stored price; a new
            ' line starts at 0.
            Dim precio As Double = IIf(linProyecto <> 0, Me.precio, 0)

            Dim frmlin As New frmProyectoLinea(Pos1, Pos2, miCode, miText, Observa, Unidades, precio, False, "COMBIDSC", Lin)
            frmlin.ShowDialog()
            If frmlin.estado Then
                ' For an existing line the user is asked with message 5211; on Yes the lock is
                ' released and linProyecto becomes 0, so the values below are saved under line id
                ' 0 instead of the edited line.
                If linProyecto <> 0 Then
                    Dim msg = SacaError("5211", superFrm.textosTB) + "?"
                    Dim tAv As Form = New controles.frmAvisoNw(msg, "", 3, 1, Nothing)
                    tAv.ShowDialog()
                    If tAv.DialogResult = DialogResult.Yes Then
                        modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                        bloqueada = False
                        linProyecto = 0
                    End If
                    tAv.Dispose()
                End If
                modLineas.FichaLin(linProyecto, frmContainer.ProActID, frmlin.txtPos1.Text, frmlin.txtPos2.Text, frmlin.txtArticulo.Text, _
                                   frmlin.txtDescripcion.Text, frmlin.txtUnidades.Text, frmlin.txtPrecio.Text, "COMBIDSC", _
                                   frmlin.txtObservaciones.Text, "", filaXML(Lin), "", frmlin.comercialXML)
                modLineas.setLinea(linProyecto)
                cosas.revisaLP(Me, llamado)
            End If
            frmlin.Dispose()
            bloqueada = False
            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
        Catch objexc As datos.Excepcion.clsError
            ' A clsError is rethrown unchanged after unlocking; any other exception is wrapped in
            ' objError before being thrown.
            If bloqueada Then modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
            Throw objexc
        Catch ex As Exception
            If bloqueada Then modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Opens a new frmComfort; errors are shown to the user, not rethrown.
    ''' </summary>
    Private Sub reLanza()
        Try
            Dim frmComfort As Control = New belvovia.catalogo.frmComfort()
            frmComfort.Show()
            frmComfort.Focus()
        Catch exError As datos.Excepcion.clsError
            msgError(exError)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub Calcula()
        Try
            ' Old results and the filter are cleared, and message 5205 is shown with a Refresh so
            ' it is visible while the models are computed.
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", superFrm.textosTB)
            msjFiltro.Text = ""
            FILTRO("", "")
            Me.Refresh()
            fichaRevisada()
            iModel = New ZenlaToC.Combi.clsCOMBIDSC()
            iModel.Idioma = _idioma
            iModel.TIPO = cmbTipo.SelectedValue
            iModel.Aire = cmbAire.SelectedValue
            iModel.PosicionLamas = cmbLamasPos.SelectedValue
            ' miRa is used once and reset to 0, so the next calculation gets 0 slots unless miRa
            ' is set again.
            iModel.Ranuras = miRa
            miRa = 0
            iModel.Temperatura = cmbTemperatura.SelectedValue
            iModel.Largo = txtL.Text
            iModel.VZU = txtVZU.Text
            iModel.VAB = txtVAB.Text
            iModel.LWA = txtLWAZU.Text
            iModel.APTzu = txtAPTZU.Text
            iModel.APTab = txtAPTAB.Text
            iModel.X = txtX.Text
            iModel.Y = txtY.Text
            iModel.Vmax = txtVMAX.Text
            iModel.Atk = txtATK.Text
            iModel.Xkr = txtXKR.Text
            iModel.Ath = txtATH.Text
            iModel.I = txtI.Text
            iModel.Tv = txtTV.Text
            iModel.SAKBoca = cmbBocaPosicion.SelectedValue
            ' A pending miNwCode overrides codigoOn() for this run only and is then cleared.
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            miNwCode = ""
            ' misModelos must run before getModelos; the returned table replaces dtModels.
            iModel.misModelos()
            dtModels = iModel.getModelos
            ' A volume warning is shown but the results are still listed.
            If iModel.VolumenMal Then Me.msgError(SacaError("5261", superFrm.textosTB))

            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", superFrm.textosTB), dtModels.DefaultView.Count)
            ' An empty result throws message 5204, which the catch below shows, so actDatos is
            ' skipped.
            If dtModels.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", superFrm.textosTB))
            actDatos(dgModels, dtModels)
        Catch ObjExc As datos.Excepcion.clsError
            msgError(ObjExc)
        Catch ex As Exception
            objError.MsgAnexo = "COMBIDSC"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub shootCOMBIDSC(l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub
            ' AIRE "Z" selects the zu columns and "intake"; any other value selects the ab columns
            ' and "outtake". For example, AIRE = "Z" gives AirFlow from VZU and PressureLoss from
            ' APTzu.
            Dim bimData As New COMBIDSCDataPointDTO With
                {.Type = l("CODIGO"),
                 .L = l("L"),
                 .AirThrow = If(l("AIRE") = "Z", "intake", "outtake"),
                 .AirFlow = If(l("AIRE") = "Z", l("VZU"), l("VAB")),
                 .PressureLoss = If(l("AIRE") = "Z", l("APTzu"), l("APTab")),
                 .SoundLevel = If(l("AIRE") = "Z", l("LWAzu"), l("LWAab")),
                 .Slot = l("RANURAS"),
                 .SlotPosition = l("SAKBOCA"),
                 .Blade = l("LAMAS"),
                 .Temperature = l("TEMPERATURA"),
                 .Accesory = l("SK_CODIGO")}
            Dim COMBIDSC = New COMBIDSCBimService() With {.withBIMTrimble = superFrm.withBIMTrimble, .idioma = superFrm.idioma, .dPoint = bimData}
            ' Or evaluates both checks; the export goes ahead only if the service reports both GEO
            ' lines and limits.
            If Not COMBIDSC.HasGEOLines() Or Not COMBIDSC.HasLimits() Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If
            Try
                ' The export is saved to rutaTemp and then sent by OutBIM; on failure the message
                ' depends on whether the exception text contains "BIM".
                Dim export = COMBIDSC.CreateExport(COMBIDSC.dPoint.Type)
                ServicioGlobal.saveBIMtest(COMBIDSC.dPoint.Type, export, rutaTemp)
                ServicioGlobal.OutBIM(export, superFrm.withBIMLinear)
            Catch exbim As Exception
                If exbim.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If
                Exit Sub
            End Try
        Catch ObjExc As datos.Excepcion.clsError
            msgError(ObjExc)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Protected Sub actDatos(dgw As belvovia.controles.miDGW, tabla As DataTable)
        Try
            ' The view is sorted by the misFiltros entries joined with commas, only when the table
            ' has rows.
            If Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then
                tabla.DefaultView.Sort = String.Join(",", misFiltros)
            End If
            Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch exa As Exception
            ' Errors are shown in a message box and not rethrown.
            MsgBox(exa.Message)
        End Try
    End Sub
End Class
