' Option Compare Text makes the = and <> string comparisons here case-insensitive. The form's
' toolbar, option lists and calculation all work through one chain. The combos are filled with
' coded options, and picking an evacuation option rebuilds the pump options. Calcula copies every
' selection and typed value into a new calculation service and binds the resulting models to
' dgModels. The toolbar then acts on the grid's current row: it can show a detail sheet, send the
' row to a BIM export, or save it as a project line. That save locks the line, runs a dialog and
' always unlocks the line afterwards.
Option Compare Text

Partial Public Class frmCULTRASL
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Fills cmbCNXELEC with the codes S1 to S8, passing S4 as the third argument. The item texts
    ''' are empty. Any exception is swallowed, so a failure leaves the combo as it was and is not
    ''' reported.
    ''' </summary>
    Public Sub InicmbCNXELEC()
        Try
            Dim lstitem As New List(Of belvovia.controles.comun.cmbItems)

            lstitem.Add(New belvovia.controles.comun.cmbItems("S1", ""))
            lstitem.Add(New belvovia.controles.comun.cmbItems("S2", ""))
            lstitem.Add(New belvovia.controles.comun.cmbItems("S3", ""))
            lstitem.Add(New belvovia.controles.comun.cmbItems("S4", ""))
            lstitem.Add(New belvovia.controles.comun.cmbItems("S5", ""))
            lstitem.Add(New belvovia.controles.comun.cmbItems("S6", ""))
            lstitem.Add(New belvovia.controles.comun.cmbItems("S7", ""))
            lstitem.Add(New belvovia.controles.comun.cmbItems("S8", ""))

            IniCombo(cmbCNXELEC, lstitem, "S4")
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Same pattern as InicmbCNXELEC, with the two codes 0 and 1, and 0 passed to IniCombo.
    ''' </summary>
    Public Sub InicmbControl()
        Try
            Dim lstitem As New List(Of belvovia.controles.comun.cmbItems)

            lstitem.Add(New belvovia.controles.comun.cmbItems("0", ""))
            lstitem.Add(New belvovia.controles.comun.cmbItems("1", ""))


            IniCombo(cmbCONTROL, lstitem, "0")
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Fills cmbEVACUACION with K1 to K8, passing K3. A change of selection here triggers
    ''' cmbEVACUACION_Changed, which rebuilds the pump combo.
    ''' </summary>
    Public Sub InicmbEVACUACION()
        Try
            Dim lstitem As New List(Of belvovia.controles.comun.cmbItems)

            lstitem.Add(New belvovia.controles.comun.cmbItems("K1", ""))
            lstitem.Add(New belvovia.controles.comun.cmbItems("K2", ""))
            lstitem.Add(New belvovia.controles.comun.cmbItems("K3", ""))
            lstitem.Add(New belvovia.controles.comun.cmbItems("K4", ""))
            lstitem.Add(New belvovia.controles.comun.cmbItems("K5", ""))
            lstitem.Add(New belvovia.controles.comun.cmbItems("K6", ""))
            lstitem.Add(New belvovia.controles.comun.cmbItems("K7", ""))
            lstitem.Add(New belvovia.controles.comun.cmbItems("K8", ""))

            IniCombo(cmbEVACUACION, lstitem, "K3")
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Every change of the evacuation selection rebuilds cmbBOMBA with the default value "1".
    ''' </summary>
    Private Sub cmbEVACUACION_Changed(sender As Object, e As EventArgs) Handles cmbEVACUACION.SelectedValueChanged
        InicmbBOMBA()
    End Sub
    ''' <summary>
    ''' The pump options depend on the evacuation code. For example, K1 gives only "1", K3 gives
    ''' only "0", and K5 gives both. The two exclusion lists share no code, so the list is never
    ''' empty for K1 to K8.
    ''' </summary>
    Public Sub InicmbBOMBA(Optional valor As String = "1")
        Dim st = valor
        Try
            Dim lstitem As New List(Of belvovia.controles.comun.cmbItems)
            ' String.Contains is a substring test on the comma-joined text, not a match against
            ' separate items.
            If Not "K1,K2".Contains(cmbEVACUACION.SelectedValue) Then lstitem.Add(New belvovia.controles.comun.cmbItems("0", ""))
            If Not "K3,K4,K7,K8".Contains(cmbEVACUACION.SelectedValue) Then lstitem.Add(New belvovia.controles.comun.cmbItems("1", ""))
            ' The check looks at each item's Text, not its ID. If no upper-cased Text contains st,
            ' the first item's ID becomes the value passed to IniCombo.
            If lstitem.Where(Function(it) it.Text.ToUpper.Contains(st)).Count.Equals(0) Then st = lstitem.First.ID
            IniCombo(cmbBOMBA, lstitem, st)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Every picture is first set to its "x" image, outside the Try. If a combo value is missing
    ''' and ToString throws, the fallback images stay in place.
    ''' </summary>
    Private Sub SacaPic()
        picJ.Image = DirectCast(rm.GetObject("Jx"), System.Drawing.Bitmap)
        picP.Image = DirectCast(rm.GetObject("Px"), System.Drawing.Bitmap)
        picD.Image = DirectCast(rm.GetObject("Dx"), System.Drawing.Bitmap)
        picE.Image = DirectCast(rm.GetObject("Ex"), System.Drawing.Bitmap)
        Try
            ' And does not short-circuit, so both sides are always evaluated. For example, a
            ' mounting value containing "V" with use "R" loads P, while J keeps its "x" image.
            If (cmbMONTAJE.SelectedValue.ToString.Contains("V") And cmbUso.SelectedValue <> "R") Then picJ.Image = DirectCast(rm.GetObject("J"), System.Drawing.Bitmap)
            If (cmbMONTAJE.SelectedValue.ToString.Contains("V") And cmbUso.SelectedValue <> "C") Then picP.Image = DirectCast(rm.GetObject("P"), System.Drawing.Bitmap)
            If (cmbMONTAJE.SelectedValue.ToString.Contains("H") And cmbUso.SelectedValue <> "R") Then picD.Image = DirectCast(rm.GetObject("D"), System.Drawing.Bitmap)
            If (cmbMONTAJE.SelectedValue.ToString.Contains("H") And cmbUso.SelectedValue <> "C") Then picE.Image = DirectCast(rm.GetObject("E"), System.Drawing.Bitmap)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Matching is done on the upper-cased argument. "Linear" shows tsBIM and hides four other
    ''' items. "Trimble" only shows tsBIM and leaves the other items as they are. An empty or
    ''' unknown value hides tsBIM.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional TipoBIM As String = "")
        Select Case TipoBIM.ToUpper
            Case "Linear".ToUpper
                tsBIM.Visible = True
                tsConfor.Visible = False
                tsProyecto.Visible = False
                tsAlmacen.Visible = False
                tsDocumentos.Visible = False
                Exit Select

            Case "Trimble".ToUpper
                tsBIM.Visible = True
                Exit Select

            Case Else
                tsBIM.Visible = False
                Exit Select
        End Select
    End Sub
    ''' <summary>
    ''' Dispatches toolbar clicks by item name. A clsError is shown as it arrives. Any other
    ''' exception is wrapped in objError, tagged "DISA". This covers exceptions rethrown by
    ''' ReseteaCh and GrabarLinea.
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    ' The row-count guard keeps the cast of CurrentRow.DataBoundItem from running
                    ' on an empty grid.
                    If dgModels.Rows.Count > 0 Then
                        shootCULTRASL(DirectCast(dgModels.CurrentRow.DataBoundItem, SelroLix.CULTRASL.CULTRASLDTO))
                    End If
                Case "tsCalculo"
                    Calcula()
                Case "tsReset"
                    ReseteaCh()
                Case "tsProyecto"
                    If dgModels.Rows.Count > 0 Then
                        GrabarLinea(DirectCast(dgModels.CurrentRow.DataBoundItem, SelroLix.CULTRASL.CULTRASLDTO))
                    End If
                Case "tsFicha"
                    If dgModels.Rows.Count > 0 Then
                        InformaCULTRASL()
                    End If
                Case "tsAlmacen"
                    If Almacen.Count > 0 Then
                        miAlmacen()
                    End If
                Case "tsDocumentos"
                    ' Each click opens another non-modal documents window.
                    Dim lFichas As New frmDocumentos("CSL")
                    lFichas.Show()
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the grid and the result message, then rebuilds every combo and the default values.
    ''' The last step hands the start panel's Tag to the button bar.
    ''' </summary>
    Private Sub ReseteaCh()
        Try
            dgModels.DataSource = Nothing
            dgModels.Refresh()

            msjTotal.Text = ""
            btnCurva.Checked = False

            IniCmbGama()
            InicmbNW()
            IniCmbAltura()
            InicmbInstalacion()
            IniCmbBocasPosicion()
            InicmbCARCASACOLOR()
            InicmbMONTAJE()
            IniCmbDifZu()
            IniCmbDifZuColor()
            IniCmbDifAb()
            IniCmbDifAbColor()
            InicmbMARCO()
            InicmbCNXHIDRAREG()
            InicmbCNXELEC()
            InicmbControl()
            ' Rebuilding the evacuation combo can change its selection, which in turn rebuilds the
            ' pump combo through cmbEVACUACION_Changed.
            InicmbEVACUACION()
            IniCmbCalculo()
            IniCmbVrVar()

            iniValues()

            lstVpr.SelectedIndex = 0

            Botonera.BontonClick(spnInicio.Tag)

        Catch ex As belvovia.datos.Excepcion.clsError
            ' Errors are rethrown rather than shown, so the calling menu handler displays them.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Reads the grid's current row and opens a detail sheet for it. The only caller checks that
    ''' the grid has rows first.
    ''' </summary>
    Private Sub InformaCULTRASL()
        Try
            Dim TEXneto As SelroLix.CULTRASL.CULTRASLDTO = DirectCast(dgModels.CurrentRow.DataBoundItem, SelroLix.CULTRASL.CULTRASLDTO)

            Dim iFicha As Control = New frmFichaCULTRASL(TEXneto, "CULTRASL")
            iFicha.Show()

            iFicha.BringToFront()
            iFicha.Focus()

        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub
    ''' <summary>
    ''' The row is converted before the Try, so an error in ObjToRow reaches the caller without
    ''' being wrapped in objError.
    ''' </summary>
    Private Sub GrabarLinea(ByVal l As SelroLix.CULTRASL.CULTRASLDTO)

        Dim estalinea As DataRow = ObjToRow(l)

        Try
            'CHECKPROYECTO  
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim fAviso As Form = New belvovia.controles.frmAvisoNw(MyBase.SacaError("202", controles.superFrm.textosTB), "", 0, 1)
                fAviso.ShowDialog()
                fAviso.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If

            ' When the line lock cannot be taken, message 930 is shown and nothing is saved.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                'Proyecto
                Dim sArticulo As String = l.CODIGO
                Dim sDescrip As String = l.TEXTO
                ' The stored price is offered only when an existing project line is being edited
                ' (linProyecto is not 0); otherwise the price starts at 0.
                Dim dPrecio As Double = IIf(linProyecto <> 0, precio, 0)
                Const sSistema As String = "CULTRASL"

                Using pdtlin As New frmProyectoLinea(Pos1, Pos2, sArticulo, sDescrip, Observa, Unidades, dPrecio, False, sSistema, estalinea)
                pdtlin.ShowDialog()
                If pdtlin.estado Then

                    ' When editing an existing line, answering Yes releases it and sets
                    ' linProyecto to 0. FichaLin then receives 0 instead of the old line number.
                    If linProyecto <> 0 Then
                        Dim fAviso As Form = New belvovia.controles.frmAvisoNw(MyBase.SacaError("5211", controles.superFrm.textosTB) & "?", "", 3, 1)
                        fAviso.ShowDialog()
                        If fAviso.DialogResult = DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        fAviso.Dispose()
                    End If

                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, pdtlin.txtPos1.Text, pdtlin.txtPos2.Text, pdtlin.txtArticulo.Text, pdtlin.txtDescripcion.Text, pdtlin.txtUnidades.Text, pdtlin.txtPrecio.Text, sSistema, pdtlin.txtObservaciones.Text, "", varios.filaXML(estalinea), "", pdtlin.comercialXML)

                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado) ' <- reactiva botonera
                End If
                End Using
                Finally
                ' The Finally releases whatever line number linProyecto holds at this point. It
                ' runs whether the dialog was accepted, cancelled or failed.
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                MyBase.msgError(MyBase.SacaError("930", controles.superFrm.textosTB))
            End If
        Catch ex As belvovia.datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Opens and focuses a new frmComfort window. Errors are shown with the "Configurador" tag.
    ''' </summary>
    Private Sub reLanza(ByVal estalinea As DataRow)
        Try
            Dim iImpresion As Control = New frmComfort()
            iImpresion.Show()

            iImpresion.Focus()

        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Each run builds a fresh service, so no setting from an earlier calculation carries over.
    ''' </summary>
    Private Sub Calcula()
        Try
            dgModels.DataSource = Nothing
            dgModels.Refresh()
            msjTotal.Text = MyBase.SacaError("5205", controles.superFrm.textosTB)
            ' The form is repainted so the "calculating" message (5205) shows before the service
            ' call blocks.
            Me.Refresh()
            Me.fichaRevisada()

            _iModel = New SelroLix.CULTRASL.CULTRASLService()

            _iModel.Idioma = _idioma
            _iModel.GAMA = cmbGAMA.SelectedValue
            _iModel.NW = cmbNW.SelectedValue
            _iModel.INSTALACION = cmbInstalacion.SelectedValue
            _iModel.ALTURA = cmbALTURA.Text
            _iModel.Altidud = txtAltitud.Text
            _iModel.Uso = cmbUso.SelectedValue
            _iModel.CalculoPor = cmbCalculo.SelectedValue

            Dim valorescalc As New SelroLix.CULTRASL.CULTRASLValuesCalc
            ' fill receives the raw text of every input. parse then interprets those values
            ' according to use, calculation mode and outlet size, before they are copied to the
            ' service.
            valorescalc.fill(txtVr.Text, txtTEW_F.Text, txtTSW_F.Text, txtTR_F.Text, txtHR_F.Text, txtCW_F.Text,
                             txtTEW_C.Text, txtTSW_C.Text, txtTR_C.Text, txtHR_C.Text, txtCW_C.Text,
                             txtVpr.Text, txtTPR_F.Text, txtHRP_F.Text, txtTPR_C.Text, txtHRP_C.Text)

            valorescalc.parse(cmbUso.SelectedValue, cmbCalculo.SelectedValue, cmbBOCADIM.SelectedValue)

            ' The _F inputs feed the _K properties and the _C inputs feed the _H properties.
            _iModel.Tw1_K = valorescalc.Tewf
            _iModel.Tw2_K = valorescalc.Tswf
            _iModel.Tr_K = valorescalc.Trf
            _iModel.Hr_K = valorescalc.Hrf
            _iModel.Vw_K = valorescalc.Cwf
            _iModel.Tw1_H = valorescalc.Tewc
            _iModel.Tw2_H = valorescalc.Tswc
            _iModel.Tr_H = valorescalc.Trc
            _iModel.Hr_H = valorescalc.Hrc
            _iModel.Vw_H = valorescalc.Cwc

            ' For example, with txtVr = 100, "vmh" sets Vzu to 100. "vls" sets Vzu to 360. "volt"
            ' sets Vzu to 0 and Voltios to the rounded value, so 7.26 becomes 7.3. Any other
            ' selection leaves both at the service's own values.
            Select Case cmbVrVar.SelectedValue
                Case "vmh"
                    _iModel.Voltios = 0
                    _iModel.Vzu = txtVr.Text
                Case "vls"
                    _iModel.Voltios = 0
                    _iModel.Vzu = CDbl(txtVr.Text * 3.6)
                Case "volt"
                    _iModel.Vzu = 0
                    _iModel.Voltios = Math.Round(CDbl(txtVr.Text), 1)
            End Select

            'vPRS

            _iModel.Systemkurve = btnCurva.Checked

            ' IIf evaluates both branches. Both CDbl and CInt of txtVpr therefore run whatever the
            ' list index is, and non-numeric text throws in either case. Index 1 sends the value
            ' as VPls; index 0 sends it as VP, rounded by CInt so 12.6 becomes 13.
            _iModel.VPls = IIf(lstVpr.SelectedIndex = 1, CDbl(txtVpr.Text), 0)
            _iModel.VP = IIf(lstVpr.SelectedIndex = 0, CInt(txtVpr.Text), 0)

            _iModel.TP_K = valorescalc.Tprf
            _iModel.HRP_K = valorescalc.Hrpf
            _iModel.TP_H = valorescalc.Tprc
            _iModel.HRP_H = valorescalc.HrpC

            _iModel.CARCASACOLOR = cmbCARCASACOLOR.SelectedValue

            _iModel.MONTAJE = cmbMONTAJE.SelectedValue
            _iModel.SUJECION = cmbSUJECION.SelectedValue
            _iModel.DIFZU = cmbDIFZU.SelectedValue
            _iModel.DIFZUCOLOR = cmbDIFZUCOLOR.SelectedValue
            _iModel.DIFAB = cmbDIFAB.SelectedValue
            _iModel.DIFABCOLOR = cmbDIFABCOLOR.SelectedValue
            _iModel.MARCO = cmbMARCO.SelectedValue
            _iModel.BOCAPOS = cmbBOCAPOS.SelectedValue
            _iModel.BOCADIM = cmbBOCADIM.SelectedValue
            _iModel.CNXHIDRAPOS = cmbCNXHIDRAPOS.SelectedValue
            _iModel.CNXHIDRAREG = cmbCNXHIDRAREG.SelectedValue
            _iModel.CNXELEC = cmbCNXELEC.SelectedValue
            _iModel.CONTROL = cmbCONTROL.SelectedValue

            _iModel.EVACUACION = cmbEVACUACION.SelectedValue
            _iModel.BOMBA = cmbBOMBA.SelectedValue


            _iModel.llenaModelos()
            _CULTRASLs = New List(Of SelroLix.CULTRASL.CULTRASLDTO)
            _CULTRASLs = _iModel.GetCULTRASLList

            ' With no models, the exception carrying message 5204 is caught below and shown under
            ' the "CULTRASL" tag. The grid stays empty because it was cleared at the start.
            msjTotal.Text = MyBase.SacaError("5203", controles.superFrm.textosTB) & ":" & _CULTRASLs.Count
            If _CULTRASLs.Count <= 0 Then
                Throw New Exception(MyBase.SacaError("5204", controles.superFrm.textosTB))
            End If

            actDatos(Of SelroLix.CULTRASL.CULTRASLDTO)(dgModels, _CULTRASLs)


        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "CULTRASL"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


End Class
