' Option Compare Text makes string comparisons such as "MAS" and "MAK" below case-insensitive.
' This part of the form builds a silencer model query from the form's inputs, runs it and binds
' the matching models to the dgModels grid. It also opens a limits window, resets the inputs,
' opens a data sheet for a row, saves a row as a project line and exports BIM data for a row. The
' methods share iModel, dtModels, misFiltros, linProyecto, the timer t and the tsPB progress bar.
' Grid rows exist only after Calcula fills dtModels, and actDatos binds that table sorted by
' misFiltros.
Option Compare Text

Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Silenciadores
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs
Imports PelnoNia.calculo
Imports PelnoNia.Silenciadores
Imports belvovia.controles
Imports belvovia.datos.Excepcion

Partial Public Class frmMAKS
    Inherits frmBaseA

#Region "Variables"
#Region "Objetos"


#End Region

#Region "Propiedades"

#End Region

#End Region

#Region "Controles"

#End Region

#Region "Metodos"

    ''' <summary>
    ''' misCeldas goes to NUMCELDAS unchanged, so the default 0 is what a plain retry call passes.
    ''' </summary>
    Private Sub Calcula(Optional ByVal misCeldas As Integer = 0)
        Try

            ' Results, counters and the filter are cleared first, and Refresh repaints the form so
            ' the emptied grid shows during a long calculation.
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", textosTB)
            msjFiltro.Text = ""
            FILTRO("", "")
            Refresh()


            fichaRevisada()

            ' spnInicio is disabled for the duration of the run, and the Finally block turns it
            ' back on even when an exception escapes.
            revisarControl(Me.spnInicio, False, "")

            iModel = New PelnoNia.Silenciadores.ClsMAKS With
            {
                .Idioma = _idioma
            }
            iModel.Modelo = cmbTipo.SelectedValue
            ' CType from text to Integer throws on non-numeric text, and that ends in the generic
            ' Catch with the "Silenciadores" annex.
            iModel.Atenuaciones = New PelnoNia.Silenciadores.DTOs.LwaDTO With
            {
                .F63 = CType(txt63AT.Text, Integer),
                .F125 = CType(txt125AT.Text, Integer),
                .F250 = CType(txt250AT.Text, Integer),
                .F500 = CType(txt500AT.Text, Integer),
                .F1000 = CType(txt1000AT.Text, Integer),
                .F2000 = CType(txt2000AT.Text, Integer),
                .F4000 = CType(txt4000AT.Text, Integer),
                .F8000 = CType(txt8000AT.Text, Integer)
            }

            iModel.Material = cmbMaterial.SelectedValue
            ' Perfil is set only for the "MAS" type, so other types keep whatever the new ClsMAKS
            ' holds by default.
            If cmbTipo.SelectedValue = "MAS" Then
                iModel.Perfil = cmbPerfil.SelectedValue
            End If

            ' No selection gives 0, a zero value gives 1, otherwise the selected index is used;
            ' e.g. index 2 with txtB "600" gives 2, and txtB "0" gives 1. IIf evaluates every
            ' argument, so CDbl(txtB.Text) runs and can throw even when nothing is selected.
            iModel.BaseX = IIf(lstB.SelectedIndex < 0, 0, IIf(CDbl(txtB.Text) = 0, 1, lstB.SelectedIndex))
            iModel.AlturaX = IIf(lstH.SelectedIndex < 0, 0, IIf(CDbl(txtH.Text) = 0, 1, lstH.SelectedIndex))
            iModel.LongX = IIf(lstL.SelectedIndex < 0, 0, IIf(CDbl(cmbL.Text) = 0, 1, lstL.SelectedIndex))
            ' Zero or negative values fall back to the box's limiteMaximo, so an empty search
            ' means "up to the maximum". For length the fallback is the ID of the last cmbL item.
            iModel.Base = IIf(CDbl(txtB.Text) > 0, txtB.Text, txtB.limiteMaximo)
            iModel.Altura = IIf(CDbl(txtH.Text) > 0, txtH.Text, txtH.limiteMaximo)
            iModel.Longitud = IIf(CDbl(cmbL.Text) > 0, cmbL.Text, cmbL.Items(cmbL.Items.Count - 1).ID)
            iModel.VC = IIf(CDbl(txtVc.Text) > 0, txtVc.Text, txtVc.limiteMaximo)
            iModel.VS = IIf(CDbl(txtVs.Text) > 0, txtVs.Text, txtVs.limiteMaximo)
            iModel.VZU = IIf(CDbl(txtVzu.Text) > 0, txtVzu.Text, txtVzu.limiteMaximo)
            iModel.APT = IIf(CDbl(txtApt.Text) > 0, txtApt.Text, txtApt.limiteMaximo)
            iModel.LWA = IIf(CDbl(txtLwa.Text) > 0, txtLwa.Text, txtLwa.limiteMaximo)

            iModel.NUMCELDAS = misCeldas
            iModel.Potencia = txtPOI.Text

            ' The initial spectrum is set when any band is not 0. With all eight bands at 0 it is
            ' left unset.
            If CDbl(txt63i.Text) <> 0 OrElse CDbl(txt125i.Text) <> 0 OrElse CDbl(txt250i.Text) <> 0 OrElse CDbl(txt500i.Text) <> 0 OrElse CDbl(txt1000i.Text) <> 0 OrElse CDbl(txt2000i.Text) <> 0 OrElse CDbl(txt4000i.Text) <> 0 OrElse CDbl(txt8000i.Text) <> 0 Then
                ' The initial spectrum copies the eight band boxes, with each text converted to
                ' Integer.
                iModel.Inicial = New PelnoNia.Silenciadores.DTOs.LwaDTO With
                {
                    .F63 = CType(txt63i.Text, Integer),
                    .F125 = CType(txt125i.Text, Integer),
                    .F250 = CType(txt250i.Text, Integer),
                    .F500 = CType(txt500i.Text, Integer),
                    .F1000 = CType(txt1000i.Text, Integer),
                    .F2000 = CType(txt2000i.Text, Integer),
                    .F4000 = CType(txt4000i.Text, Integer),
                    .F8000 = CType(txt8000i.Text, Integer)
                }
            End If

            iModel.Calculo = cmbCalculo.SelectedValue

            ' Iniciame runs before Total is read, because Total sets the progress bar range.
            ' llenaModelos gets the form itself while the timer and stop button are live and
            ' miTecla has been reset to False.
            iModel.Iniciame()

            tsPB.Value = 0
            tsPB.Maximum = iModel.Total
            miTecla = False
            t.Enabled = True
            tsPB.Visible = True
            tsStop.Visible = True

            iModel.llenaModelos(Me)

            t.Enabled = False
            tsPB.Visible = False
            tsStop.Visible = False

            ' dtModels is replaced by the model's result table instead of being refilled in place.
            dtModels = iModel.getModelos

            ' The count comes from DefaultView, so it reflects any row filter on the view rather
            ' than the raw row count.
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", textosTB), dtModels.DefaultView.Count)

            If dtModels.Rows.Count = 0 Then
                ' When nothing matches and the model reports an alternative power, the user is
                ' offered a retry with that value. Yes writes it to txtPOI and calls Calcula again
                ' recursively with misCeldas back at 0.
                If iModel.oPotencia1 <> 0 Then
                    Dim frm As New frmAvisoNw(SacaError("5207", textosTB) + " dB(A) = " & iModel.oPotencia1 & "  ?", "", 1, 1, Nothing)
                    frm.ShowDialog()
                    If frm.DialogResult = DialogResult.Yes Then
                        txtPOI.Text = iModel.oPotencia1
                        Calcula()
                    End If
                    frm.Dispose()
                Else
                    ' With no alternative power, this exception is caught by the generic Catch
                    ' below and shown as an error.
                    Throw New Exception(SacaError("5204", textosTB))
                End If
            Else
                actDatos(dgModels, dtModels)
            End If

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Silenciadores"
            objError.Excepcion = ex
            msgError(objError)
        Finally
            revisarControl(Me.spnInicio, True, "")
            Me.t.Enabled = False
            Me.tsPB.Visible = False
            Me.tsStop.Visible = False
        End Try
    End Sub

    Public Sub showlimits()
        ' The length box takes its minimum from the second cmbL item and its maximum from the
        ' last, so cmbL needs at least two items here.
        Dim txtL As New mCaja With {.Name = "txtL", .limiteMinimo = cmbL.Items(1).ID, .limiteMaximo = cmbL.Items(cmbL.Items.Count - 1).ID}
        Dim txtK As New mCaja With {.Name = "txtK"}
        Dim txtKa As New mCaja With {.Name = "txtKa"}
        Dim txtS As New mCaja With {.Name = "txtS"}
        Dim txtM As New List(Of mCaja)
        ' Every mCaja in pnVars whose name starts with "txt" is collected. txtB and txtH are added
        ' as well, plus four new unnamed-value boxes, before the non-modal limits window opens for
        ' the current type.
        For Each l As Control In Me.pnVars.Controls
            If TypeOf l Is mCaja AndAlso l.Name.StartsWith("txt") Then
                txtM.Add(l)
            End If
        Next

        txtM.Add(txtB)
        txtM.Add(txtH)
        txtM.Add(txtL)
        txtM.Add(txtK)
        txtM.Add(txtKa)
        txtM.Add(txtS)

        Dim frm As Control = New frmLimitesSDnew(txtM, cmbTipo.SelectedValue)
        frm.Show()
        frm.BringToFront()
        frm.Focus()
    End Sub

#Region "botones"

    Public Sub resetForm()

        miTecla = False
        clearAT()
        clearRI()
        dtModels.Clear()
        dgModels.Refresh()
        msjTotal.Text = ""
        msjFiltro.Text = ""
        FILTRO("", "")

        ' Indexes go back to 0 before the combos are reloaded. The numeric boxes are set to zero
        ' so a later Calcula falls back to each box's limiteMaximo.
        lstB.SelectedIndex = 0
        lstH.SelectedIndex = 0
        lstL.SelectedIndex = 0

        IniCmbTipo()
        IniCmbL()
        IniCmbMaterial()
        IniCmbMarco()
        IniCmbCalculo()

        txtB.Text = Format(0, "#,##0")
        txtH.Text = Format(0, "#,##0")
        txtVzu.Text = Format(0, "#,##0")
        txtApt.Text = Format(0, "##0")
        txtVc.Text = Format(0, "#0.0")
        txtVs.Text = Format(0, "#0.0")
        txtLwa.Text = Format(0, "##0")

        ' Clicking the button whose tag is spnInicio's Tag re-runs the toolbar state, and binding
        ' Nothing empties the grid.
        Botonera.BontonClick(Me.spnInicio.Tag)

        actDatos(dgModels, Nothing)
        limitesForm()
    End Sub

    Private Sub InformaSD(l As DataRow)
        Try
            ' Opens the data sheet for the row in "SD" mode as a non-modal window.
            Dim frmI As Control = New frmFichaSDnew(l, "SD")
            frmI.Show()
            frmI.BringToFront()
            frmI.Focus()
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try
            ' An invalid active project is treated as none. The user is then warned and asked to
            ' open one, and the save stops if still none is active.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then
                frmContainer.ProActID = 0
            End If

            If frmContainer.ProActID = 0 Then
                Dim msjAviso As New frmAvisoNw(SacaError("202", textosTB), "", 0, 1, Nothing)
                msjAviso.ShowDialog()
                msjAviso.Dispose()
                'abrir proyecto con dialogo
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If

            ' The line must be locked before editing; if locking fails only message 930 is shown.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Dim fr As frmProyectoLinea = Nothing
                Try
                Dim Codigo As String = Lin.Item("CODIGO")
                Dim Texto As String = Lin.Item("TEXTO")

                ' A price is passed only when an existing line is being edited (linProyecto
                ' nonzero); a new line starts at 0.
                Dim preciof As Double = IIf(linProyecto <> 0, CDbl(precio), 0)
                ' "MAK" rows pass Nothing instead of the row and later send an empty commercial
                ' XML; other types pass the row and fr.comercialXML.
                fr = New frmProyectoLinea(Pos1, Pos2, Codigo, Texto, Observa, Unidades, preciof, False, Lin.Item("TIPO"), If(Lin.Item("TIPO") = "MAK", Nothing, Lin))
                fr.ShowDialog()

                If fr.estado Then
                    ' When editing an existing line, Yes unlocks it and zeroes linProyecto, so
                    ' FichaLin receives 0 instead of the old line id.
                    If linProyecto <> 0 Then
                        Dim msgAviso1 As Form
                        msgAviso1 = New frmAvisoNw(SacaError("5211", textosTB) & "?", "", 3, 1, Nothing)
                        msgAviso1.ShowDialog()
                        If msgAviso1.DialogResult = Windows.Forms.DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        msgAviso1.Dispose()
                    End If

                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, fr.txtPos1.Text, fr.txtPos2.Text, fr.txtArticulo.Text, fr.txtDescripcion.Text, fr.txtUnidades.Text, fr.txtPrecio.Text, Lin("TIPO").ToString.Trim, fr.txtObservaciones.Text, "", varios.filaXML(Lin), "", IIf(Lin.Item("TIPO") = "MAK", "", fr.comercialXML))

                    modLineas.setLinea(linProyecto) ' refrescar
                    cosas.revisaLP(Me, Me.llamado)
                End If
                Finally
                ' The Finally block always disposes the dialog and unlocks, using linProyecto as
                ' it stands after any reset.
                If fr IsNot Nothing Then fr.Dispose()
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", textosTB))
            End If

        Catch ex As clsError
            ' Errors are rethrown to the caller here instead of shown, and other exceptions are
            ' wrapped in objError.
            Throw ex

        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub

    Private Sub shootMAKS(ByVal l As DataRow)
        Try
            ' Each row column maps onto the BIM data point; AirThrow is fixed to "intake".
            Dim dataPointDto As New MAKSDataPointDTO With
            {
                .Type = l.Item("CODIGO"),
                .Kind = l.Item("TIPO"),
                .B = l.Item("BASE"),
                .H = l.Item("ALTURA"),
                .L = l.Item("LONGITUD"),
                .K = l.Item("TAMCELDA"),
                .Ka = l.Item("NUMCELDAS"),
                .S = l.Item("ESPACIO"),
                .Material = l.Item("MATERIAL"),
                .Profile = If(l.Item("PERFIL"), ""),
                .AirThrow = "intake",
                .AirFlow = l.Item("VZU"),
                .PressureLoss = l.Item("APT"),
                .SoundLevel = l.Item("LWA")
                }
            Dim BIMService As New MAKSBimService With {.withBIMTrimble = belvovia.controles.superFrm.withBIMTrimble, .idioma = belvovia.controles.superFrm.idioma, .dPoint = dataPointDto}

            ' Or does not short-circuit, so both checks run; export needs geometry lines and
            ' limits.
            If Not BIMService.HasGEOLines() Or Not BIMService.HasLimits() Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If

            Dim filename As String

            ' The export file is created, saved as a test copy under rutaTemp and then sent out.
            ' The inner Catch picks its message by whether the exception text contains "BIM".
            Try
                filename = BIMService.CreateExport(BIMService.dPoint.Type)
                ServicioGlobal.saveBIMtest(BIMService.dPoint.Type, filename, rutaTemp)
                ServicioGlobal.OutBIM(filename, belvovia.controles.superFrm.withBIMLinear)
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
#End Region


    Protected Sub actDatos(dgw As miDGW, tabla As DataTable)
        Try

            ' The sort is applied only to a non-empty table, built by joining misFiltros with
            ' commas, e.g. two entries give "A,B".
            If Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then
                tabla.DefaultView.Sort = String.Join(",", misFiltros)
            End If

            ' nuevo format
            Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

End Class
