' Gathers the form's combo, list and text inputs into a new Silenciadores.ClsRSNM object, runs its
' calculation and shows the resulting models in dgModels. When nothing matches, it offers to retry
' with a suggested power. Other handlers open companion windows for a chosen row: the warehouse
' list, a data sheet, a duplicated configurator, and the dialog that writes the row as a line of
' the active project. resetForm puts every input, combo and the grid back to their start state.
' These routines share the form-level dtModels, iModel, Origen, linProyecto and the shared
' objError used for error reporting.
Option Compare Text

Imports PelnoNia
Imports belvovia.datos.Excepcion
Imports belvovia.PIM.API.Models
Imports PelnoNia.generales
Imports PelnoNia.calculo
Imports belvovia.catalogo.vars
Imports belvovia.catalogo.cosas
Imports belvovia.controles

Partial Public Class frmRSNM
    Inherits belvovia.controles.frmBaseA


    ''' <summary>
    ''' With Proyecto at 0, an open frmAlmSD MDI child whose miProducto is "RS" is reused and
    ''' brought back, and a new non-modal child is created only when none matches. Any other
    ''' Proyecto opens a modal window with mode 9 instead.
    ''' </summary>
    Public Sub miAlmacen()
        If Proyecto = 0 Then
            For Each Forma As Form In Me.MdiParent.MdiChildren
                If TypeOf Forma Is frmAlmSD Then
                    If DirectCast(Forma, frmAlmSD).miProducto = "RS" Then
                        With DirectCast(Forma, frmAlmSD)
                            .Show()
                            .Focus()
                            ' Setting Normal restores a child that had been minimised.
                            .WindowState = FormWindowState.Normal
                        End With
                        ' Leaves at the first match, so no second "RS" window is built.
                        Exit Sub
                    End If
                End If
            Next
            Dim dt = almacenSD.getAlmacen
            Dim mialmacen As Form = New frmAlmSD(dt, "RS", 0)
            With mialmacen
                ' Using ParentForm makes the new window a sibling of this one inside the same MDI
                ' container.
                .MdiParent = Me.ParentForm

                .Show()
                .Focus()
            End With

        Else
            Dim dt = almacenSD.getAlmacen
            Dim mialmacen As Form = New frmAlmSD(dt, "RS", 9)
            ' ShowDialog blocks until the user closes the window, so Dispose runs only once it is
            ' finished.
            mialmacen.ShowDialog()

            mialmacen.Focus()
            mialmacen.Dispose()

        End If

    End Sub
    ''' <summary>
    ''' Asks through frmAvisoNw which configurator should receive a copy of the row made by
    ''' filaDupli. Yes opens another frmRSNM and No opens frmMWSK, both non-modal and given the
    ''' trimmed CODIGO. Any other result opens nothing.
    ''' </summary>
    Private Sub reLanza(ByVal fil As DataRow)
        Try
            Dim sCod As String = fil("CODIGO").ToString.Trim
            ' Button captions come from text keys 6002 and 6001 of superFrm.textosTB.
            Dim miTexto As String() = {SacaError("6002", superFrm.textosTB), SacaError("6001", superFrm.textosTB)}
            With New frmAvisoNw(SacaError("6000", superFrm.textosTB), "SD", 11, 1, miTexto)
                .ShowDialog()
                If .DialogResult = DialogResult.Yes Then
                    With New frmRSNM(filaDupli(fil), Me, 0, 0, 0, 0, "", "", "", sCod)
                        .MdiParent = Me.ParentForm

                        .Show()
                        .Focus()
                    End With


                ElseIf .DialogResult = DialogResult.No Then
                    With New frmMWSK(filaDupli(fil), Me, 0, 0, 0, 0, "", "", "", sCod)
                        .MdiParent = Me.ParentForm

                        .Show()
                        .Focus()
                    End With



                End If
                .Dispose()
            End With

        Catch excp As clsError
            ' A clsError is shown as it is, while any other exception is wrapped in objError
            ' tagged "Configurador".
            msgError(excp)
        Catch ex As Exception

            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub
    ''' <summary>
    ''' Clears the old results, builds iModel from the inputs, then calls Iniciame, llenaModelos and
    ''' getModelos in that order and binds the rows to dgModels.
    ''' </summary>
    Private Sub Calcula(ByVal Optional misCeldas As Integer = 0)

        Try
            ' Results and filter are emptied, and the form is repainted before the calculation, so
            ' the user sees the cleared state and message 5205 while it runs.
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", superFrm.textosTB)
            msjFiltro.Text = ""
            Me.FILTRO("", "")
            Me.Refresh()
            Me.fichaRevisada()

            iModel = New Silenciadores.ClsRSNM With {.Idioma = _idioma}
            With iModel

                .Tipo = cmbTipo.SelectedValue
                .Modelo = cmbEjecucion.SelectedValue
                .Atenuaciones = New Silenciadores.DTOs.LwaDTO With {.F63 = txt63AT.Text, .F125 = txt125AT.Text, .F250 = txt250AT.Text, .F500 = txt500AT.Text, .F1000 = txt1000AT.Text, .F2000 = txt2000AT.Text, .F4000 = txt4000AT.Text, .F8000 = txt8000AT.Text}
                .Material = cmbMaterial.SelectedValue
                .Barniz = cmbBarniz.SelectedValue
                .Conexion = cmbConexion.SelectedValue
                ' Origen becomes "Programm" only if txtDBAI is positive and no origin is set yet,
                ' so an existing origin is never overwritten.
                If txtDBAI.Text > 0 And Origen = "" Then Origen = "Programm"
                .Origen = Origen
                ' A missing selection (-1) gives 0, a combo value of 0 forces 1, and otherwise the
                ' list index is used. For example, index 2 with cmbNW "0" gives 1, and index 2
                ' with cmbNW "100" gives 2.
                .DiametroX = IIf(lstNW.SelectedIndex < 0, 0, IIf(cmbNW.Text = 0, 1, lstNW.SelectedIndex))
                .LongitudX = IIf(lstL.SelectedIndex < 0, 0, IIf(cmbL.Text = 0, 1, lstL.SelectedIndex))
                .ParedX = IIf(lstEspesor.SelectedIndex < 0, 0, IIf(cmbEspesor.Text = 0, 1, lstEspesor.SelectedIndex))

                ' A zero or negative entry is replaced by the ID of the combo's last item, so "0"
                ' means the largest offered size.
                .Diametro = IIf(CDbl(cmbNW.Text) > 0, cmbNW.Text, cmbNW.Items(cmbNW.Items.Count - 1).ID)
                .Longitud = IIf(CDbl(cmbL.Text) > 0, cmbL.Text, cmbL.Items(cmbL.Items.Count - 1).ID)
                .Pared = IIf(CDbl(cmbEspesor.Text) > 0, cmbEspesor.Text, cmbEspesor.Items(cmbEspesor.Items.Count - 1).ID)


                ' The same fallback applies here: a non-positive speed, pressure or level is sent
                ' as that box's limiteMaximo.
                .VC = IIf(CDbl(txtVc.Text) > 0, txtVc.Text, txtVc.limiteMaximo)
                .VS = IIf(CDbl(txtVs.Text) > 0, txtVs.Text, txtVs.limiteMaximo)
                .VZU = IIf(CDbl(txtVzu.Text) > 0, txtVzu.Text, txtVzu.limiteMaximo)
                .APT = IIf(CDbl(txtApt.Text) > 0, txtApt.Text, txtApt.limiteMaximo)
                .LWA = IIf(CDbl(txtLwa.Text) > 0, txtLwa.Text, txtLwa.limiteMaximo)
                .Potencia = txtPOI.Text
                ' Inicial is assigned only when at least one of the eight band values is non-zero.
                ' With all zeros, the new object keeps its own default.
                If CDbl(txt63i.Text) <> 0 OrElse CDbl(txt125i.Text) <> 0 OrElse CDbl(txt250i.Text) <> 0 OrElse CDbl(txt500i.Text) <> 0 OrElse CDbl(txt1000i.Text) <> 0 OrElse CDbl(txt2000i.Text) <> 0 OrElse CDbl(txt4000i.Text) <> 0 OrElse CDbl(txt8000i.Text) <> 0 Then .Inicial = New Silenciadores.DTOs.LwaDTO With {.F63 = txt63i.Text, .F125 = txt125i.Text, .F250 = txt250i.Text, .F500 = txt500i.Text, .F1000 = txt1000i.Text, .F2000 = txt2000i.Text, .F4000 = txt4000i.Text, .F8000 = txt8000i.Text}
                .Calculo = cmbCalculo.SelectedValue
                .Iniciame()

                .llenaModelos()
                dtModels = .getModelos
                ' The count is read from DefaultView, so it reflects the view's row filter rather
                ' than the raw row total.
                msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", superFrm.textosTB), dtModels.DefaultView.Count)
                If dtModels.Rows.Count = 0 Then
                    ' On an empty result, a non-zero oPotencia1 is offered to the user. Yes copies
                    ' it into txtPOI and calls Calcula again, which clears and recomputes with
                    ' that power.
                    If .oPotencia1 <> 0 Then
                        With New frmAvisoNw(SacaError("5207", superFrm.textosTB) & " dB(A) = " & .oPotencia1 & "  ?", "", 1, 1, Nothing)
                            .ShowDialog()
                            If .DialogResult = DialogResult.Yes Then
                                txtPOI.Text = iModel.oPotencia1
                                Calcula()
                            End If
                            .Dispose()
                        End With
                    Else
                        ' Thrown inside the Try, so message 5204 reaches the user through objError
                        ' tagged "Silenciadores".
                        Throw New Exception(SacaError("5204", superFrm.textosTB))
                    End If
                Else
                    actDatos(dgModels, dtModels)
                End If

            End With

        Catch excp As clsError
            msgError(excp)
        Catch ex As Exception
            objError.MsgAnexo = "Silenciadores"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Collects the mCaja boxes in pnVars whose names start with "txt", adds four extra boxes and
    ''' hands them to frmLimitesSDnew non-modally. txtL and txtNW are ranged from item 1 to the last
    ''' item of their combos, while txtP and txtK carry no limits.
    ''' </summary>
    Public Overloads Sub showlimits()
        ' Items(1) needs at least two entries in cmbL and cmbNW, or this line throws.
        Dim coLimit As New mCaja() With {.Name = "txtL", .limiteMinimo = cmbL.Items(1).ID, .limiteMaximo = cmbL.Items(cmbL.Items.Count - 1).ID}
        Dim coLimitn As New mCaja() With {.Name = "txtNW", .limiteMinimo = cmbNW.Items(1).ID, .limiteMaximo = cmbNW.Items(cmbNW.Items.Count - 1).ID}
        Dim cfLimitp As New mCaja() With {.Name = "txtP"}
        Dim cfLimitk As New mCaja() With {.Name = "txtK"}

        Dim campos As New List(Of mCaja)
        For Each ctl As Control In pnVars.Controls
            If TypeOf ctl Is mCaja AndAlso ctl.Name.StartsWith("txt") Then
                campos.Add(DirectCast(ctl, mCaja))
            End If
        Next
        campos.Add(coLimit)
        campos.Add(coLimitn)
        campos.Add(cfLimitk)
        campos.Add(cfLimitp)

        With New frmLimitesSDnew(campos, cmbTipo.SelectedValue)
            .Show()
            .BringToFront()
            .Focus()
        End With
    End Sub
    Public Sub resetForm()
        clearAT()
        clearRI()
        dtModels.Clear()
        dgModels.Refresh()
        msjTotal.Text = ""
        msjFiltro.Text = ""
        Me.FILTRO("", "")
        ' List selections go back to the first entry before the combos are rebuilt below.
        lstNW.SelectedIndex = 0
        lstL.SelectedIndex = 0
        lstEspesor.SelectedIndex = 0
        IniCmbTipo()
        IniCmbEjecucion("N")
        IniCmbEspesor()
        IniCmbMaterial()
        IniCmbPintura()
        IniCmbConexion()
        IniCmbCalculo()
        txtVzu.Text = Format(0, "#,##0")
        txtApt.Text = Format(0, "##0")
        txtVc.Text = Format(0, "#0.0")
        txtVs.Text = Format(0, "#0.0")
        txtLwa.Text = Format(0, "##0")
        Botonera.BontonClick(spnInicio.Tag)
        ' Passing Nothing unbinds the grid before limitesForm runs.
        actDatos(dgModels, Nothing)
        limitesForm()

    End Sub
    Private Sub InformaSD(ByVal fil As DataRow)
        Try
            ' The sheet is shown non-modally and is not disposed here.
            Dim mifrmFicha As Control = New frmFichaSDnew(fil, "SD")
            mifrmFicha.Show()
            mifrmFicha.BringToFront()

            mifrmFicha.Focus()

        Catch excp As clsError
            msgError(excp)
        Catch ex As Exception

            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try
            ' A project ID that okProyecto rejects is dropped to 0, so the flow below treats it as
            ' no project.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then
                frmContainer.ProActID = 0
            End If
            ' With no project, message 202 is shown and abreProDia lets the user choose one. If
            ' the ID is still 0 afterwards, nothing is saved.
            If frmContainer.ProActID = 0 Then
                With New frmAvisoNw(SacaError("202", superFrm.textosTB), "", 0, 1, Nothing)
                    .ShowDialog()
                    .Dispose()
                End With
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Return
            End If
            ' Work continues only if the line lock is obtained, otherwise message 930 is shown.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                Dim CArticulo As String = Lin("CODIGO")
                Dim DArticulo As String = Lin("TEXTO")
                ' The stored precio is used only when linProyecto is non-zero. Otherwise the
                ' dialog starts at a price of 0.
                Dim PrecioVenta As Double = IIf(linProyecto, CDbl(precio), 0)
                With New frmProyectoLinea(Pos1, Pos2, CArticulo, DArticulo, Observa, Unidades, PrecioVenta, False, Lin("TIPO"), If(Lin("TIPO") = "MWK", Nothing, Lin))
                    .ShowDialog()
                    If .estado Then
                        If linProyecto Then
                            ' When an existing line is being edited, confirming 5211 releases its
                            ' lock and sets linProyecto to 0 before FichaLin is called.
                            Dim av As Form = New frmAvisoNw(SacaError("5211", superFrm.textosTB) & "?", "", 3, 1, Nothing)
                            av.ShowDialog()
                            If av.DialogResult = DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                                linProyecto = 0
                            End If
                            av.Dispose()
                        End If

                        modLineas.FichaLin(linProyecto, frmContainer.ProActID, .txtPos1.Text, .txtPos2.Text,
                                           .txtArticulo.Text, .txtDescripcion.Text,
                                           .txtUnidades.Text, .txtPrecio.Text, Lin("TIPO").ToString.Trim,
                                           .txtObservaciones.Text, "", filaXML(Lin), "",
                                           IIf(Lin("TIPO") = "MWK", "", .comercialXML))

                        modLineas.setLinea(linProyecto)

                        cosas.revisaLP(Me)

                    End If
                    .Dispose()
                End With
                Finally
                ' Finally releases the lock on every path, including exceptions, using whatever
                ' linProyecto holds by then.
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", superFrm.textosTB)) 'Linea en uso por otro usuario")
            End If
        Catch excp As clsError
            ' Unlike the other handlers, errors here are rethrown to the caller rather than shown,
            ' with other exceptions wrapped in objError.
            Throw excp
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub

End Class
