' Drives a catalogue selection form: it seeds the input fields and option lists, shows only the
' inputs that fit the chosen air type, and dispatches toolbar commands on the model grid's current
' row. Changing cmbAire reruns checkVar and checkPic, and changing cmbNW reruns limitesForm.
' resetForm rebuilds the whole input state in a fixed order and ends with limitesForm. Grid
' actions reach the underlying row through dtModels.DefaultView, indexed by dgModels.CurrentRow.
' Option Compare Text makes text comparisons in this file, such as the air-type cases, ignore
' case.
Option Compare Text

Imports BELVOVIA.controles
Imports BELVOVIA.controles.comun
Imports BELVOVIA.Datos
Imports BELVOVIA.Datos.Excepcion

Partial Public Class frmCOMBIPIL
    Inherits frmBaseA

    ''' <summary>
    ''' Writes zero into every input box and its matching r result field, using the same decimal
    ''' pattern per quantity (for example "0", "0.0" or "0.00"), then unlocks the allTxt inputs. A
    ''' clsError is shown as it is; any other exception is wrapped in objError, tagged "COMBIPIL".
    ''' </summary>
    Public Sub iniValues()
        Try


            txtVzu.Text = 0.ToString("#0")
            txtVab.Text = 0.ToString("#0")
            txtLwazu.Text = 0.ToString("#0")
            txtLwaab.Text = 0.ToString("#0")
            txtAptzu.Text = 0.ToString("#0")
            txtAptab.Text = 0.ToString("#0")
            txtX.Text = 0.ToString("#0.0")
            txtVmax.Text = 0.ToString("#0.00")
            txtAtk.Text = 0.ToString("#0.0")
            txtXkr.Text = 0.ToString("#0.0")
            txtI.Text = 0.ToString("#0.0")
            txtTv.Text = 0.ToString("#0.00")

            rVzu.Text = 0.ToString("#0")
            rVab.Text = 0.ToString("#0")
            rLwazu.Text = 0.ToString("#0")
            rLwaab.Text = 0.ToString("#0")
            rAptzu.Text = 0.ToString("#0")
            rAptab.Text = 0.ToString("#0")
            ' Unlike txtX, this pattern allows a second optional decimal: 0 still shows as "0.0",
            ' while 1.25 would show as "1.25" instead of being rounded to one decimal.
            rX.Text = 0.ToString("#0.0#")
            rVmax.Text = 0.ToString("#0.00")
            rAtk.Text = 0.ToString("#0.0")
            rXkr.Text = 0.ToString("#0.0")
            rI.Text = 0.ToString("#0.0")
            rTv.Text = 0.ToString("#0.00")

            unlockAll(allTxt)
        Catch dt As clsError
            msgError(dt)
        Catch ex As Exception
            objError.MsgAnexo = "COMBIPIL"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Nominal sizes offered are 0, 400, 500, 600 and 625, each with empty display text, and "0" is
    ''' selected by default.
    ''' </summary>
    Public Sub IniCmbSizes()
        Try
            Dim items As List(Of cmbItems) = New List(Of cmbItems)
            items.Add(New cmbItems("0", ""))
            items.Add(New cmbItems("400", ""))
            items.Add(New cmbItems("500", ""))
            items.Add(New cmbItems("600", ""))
            items.Add(New cmbItems("625", ""))
            IniCombo(cmbNW, items, "0")
        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Any size change recomputes the form limits.
    ''' </summary>
    Private Sub cmbNW_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbNW.SelectedValueChanged
        limitesForm()
    End Sub
    ''' <summary>
    ''' Supply (Z) and return (A) are always offered, with captions taken from the form's language
    ''' table; the combined option C exists only when withBIM is false.
    ''' </summary>
    Public Sub IniCmbAire()
        Try
            Dim items As List(Of cmbItems) = New List(Of cmbItems)

            items.Add(New cmbItems("Z", IdiomaObj("btnImpulsion", idiomaForm.getListadoDT)))
            items.Add(New cmbItems("A", IdiomaObj("btnRetorno", idiomaForm.getListadoDT)))
            If Not withBIM Then
                items.Add(New cmbItems("C", IdiomaObj("btnCombi", idiomaForm.getListadoDT)))
            End If

            ' The default follows the same rule: C without BIM, Z with BIM, so the default is
            ' always one of the added items.
            IniCombo(cmbAire, items, If(Not withBIM, "C", "Z"))
        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Visibility of inputs and the images must both follow the air type, so each change updates
    ''' both.
    ''' </summary>
    Private Sub cmbAire_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbAire.SelectedValueChanged
        checkVar()
        checkPic()
    End Sub

    Public Sub checkVar()
        Dim LabVzu() As String = {"lblVzu", "lblVzu_U", "txtVzu"}
        Dim LabVab() As String = {"lblVab", "lblVab_U", "txtVab"}
        Dim LabLwazu() As String = {"lblLwazu", "lblLwazu_U", "txtLwazu"}
        Dim LabLwaab() As String = {"lblLwaab", "lblLwaab_U", "txtLwaab"}
        Dim LabAptzu() As String = {"lblAptzu", "lblAptzu_U", "txtAptzu"}
        Dim LabAptab() As String = {"lblAptab", "lblAptab_U", "txtAptab"}
        Dim LabX() As String = {"lblX", "lblX_U", "txtX"}
        Dim LabVmax() As String = {"lblVmax", "lblVmax_U", "txtVmax"}
        Dim LabAtK() As String = {"lblAtK", "lblAtK_U", "txtAtK"}
        Dim LabXkr() As String = {"lblXkr", "lblXkr_U", "txtXkr"}
        Dim LabI() As String = {"lblI", "txtI"}
        Dim LabTv() As String = {"lblTv", "txtTv"}

        'inicializamos
        saCam(LabVzu, False)
        saCam(LabVab, False)
        saCam(LabLwazu, False)
        saCam(LabLwaab, False)
        saCam(LabAptzu, False)
        saCam(LabAptab, False)
        saCam(LabX, False)
        saCam(LabVmax, False)
        saCam(LabAtK, False)
        saCam(LabXkr, False)
        saCam(LabI, False)
        saCam(LabTv, False)

        Select Case cmbAire.SelectedValue
            Case "A"
                saCam(LabVab, True)
                saCam(LabLwaab, True)
                saCam(LabAptab, True)
            Case "Z"
                saCam(LabVzu, True)
                saCam(LabLwazu, True)
                saCam(LabAptzu, True)
                saCam(LabX, True)
                saCam(LabVmax, True)
                saCam(LabAtK, True)
                saCam(LabXkr, True)
                saCam(LabI, True)
                saCam(LabTv, True)
                lblLWAzu.Text = "Lwa (zu)"
            Case Else
                saCam(LabVzu, True)
                saCam(LabVab, True)
                saCam(LabLwazu, True)
                saCam(LabAptzu, True)
                saCam(LabAptab, True)
                saCam(LabX, True)
                saCam(LabVmax, True)
                saCam(LabAtK, True)
                saCam(LabXkr, True)
                saCam(LabI, True)
                saCam(LabTv, True)
                lblLWAzu.Text = "LwaG"
        End Select

        ' Hidden inputs are forced back to zero in their display format, so values typed for a
        ' previously chosen air type don't stay in fields that are no longer shown.
        If Not txtVzu.Visible Then txtVzu.Text = Format(0, "#0")
        If Not txtVab.Visible Then txtVab.Text = Format(0, "#0")
        If Not txtAptzu.Visible Then txtAptzu.Text = Format(0, "#0")
        If Not txtAptab.Visible Then txtAptab.Text = Format(0, "#0")
        If Not txtLwazu.Visible Then txtLwazu.Text = Format(0, "#0")
        If Not txtLwaab.Visible Then txtLwaab.Text = Format(0, "#0")
        If Not txtX.Visible Then txtX.Text = Format(0, "#0.0")
        If Not txtVmax.Visible Then txtVmax.Text = Format(0, "#0.00")
        If Not txtAtK.Visible Then txtAtK.Text = Format(0, "#0.0")
        If Not txtXkr.Visible Then txtXkr.Text = Format(0, "#0.0")
        If Not txtI.Visible Then txtI.Text = Format(0, "#0.0")
        If Not txtTv.Visible Then txtTv.Text = Format(0, "#0.00")

        'lanzo el limite
        If Not txtVzu.Visible Then txtVzu.Text = Format(0, "#0") Else txt_TextChanged(txtVzu, EventArgs.Empty)
        If Not txtVab.Visible Then txtVab.Text = Format(0, "#0") Else txt_TextChanged(txtVab, EventArgs.Empty)
        If Not txtAptzu.Visible Then txtAptzu.Text = Format(0, "#0") Else txt_TextChanged(txtAptzu, EventArgs.Empty)
        If Not txtAptab.Visible Then txtAptab.Text = Format(0, "#0") Else txt_TextChanged(txtAptab, EventArgs.Empty)
        If Not txtLwazu.Visible Then txtLwazu.Text = Format(0, "#0") Else txt_TextChanged(txtLwazu, EventArgs.Empty)
        If Not txtLwaab.Visible Then txtLwaab.Text = Format(0, "#0") Else txt_TextChanged(txtLwaab, EventArgs.Empty)
        If Not txtX.Visible Then txtX.Text = 0.ToString("#0.0") Else txt_TextChanged(txtX, EventArgs.Empty)
        If Not txtVmax.Visible Then txtVmax.Text = 0.ToString("#0.00") Else txt_TextChanged(txtVmax, EventArgs.Empty)
        If Not txtAtK.Visible Then txtAtK.Text = 0.ToString("#0.0") Else txt_TextChanged(txtAtK, EventArgs.Empty)
        If Not txtXkr.Visible Then txtXkr.Text = 0.ToString("#0.0") Else txt_TextChanged(txtXkr, EventArgs.Empty)
        If Not txtI.Visible Then txtI.Text = 0.ToString("#0.0") Else txt_TextChanged(txtI, EventArgs.Empty)
        If Not txtTv.Visible Then txtTv.Text = 0.ToString("#0.00") Else txt_TextChanged(txtTv, EventArgs.Empty)

    End Sub

    Public Sub checkPic()
        Select Case cmbAire.SelectedValue
            Case "A"
                picR.Image = CType(rm.GetObject("R"), Bitmap)
                picIR.Image = CType(rm.GetObject("IRx"), Bitmap)
                picI.Image = CType(rm.GetObject("Ix"), Bitmap)
            Case "Z"
                picI.Image = CType(rm.GetObject("I"), Bitmap)
                picIR.Image = CType(rm.GetObject("IRx"), Bitmap)
                picR.Image = CType(rm.GetObject("Rx"), Bitmap)
            Case Else
                picIR.Image = CType(rm.GetObject("IR"), Bitmap)
                picI.Image = CType(rm.GetObject("Ix"), Bitmap)
                picR.Image = CType(rm.GetObject("Rx"), Bitmap)

        End Select
    End Sub

    ''' <summary>
    ''' Two plate options, "9010" and "xxxx", with "9010" selected by default.
    ''' </summary>
    Public Sub IniCmbPlaca()
        Try
            Dim items As List(Of cmbItems) = New List(Of cmbItems)

            items.Add(New cmbItems("9010", ""))
            items.Add(New cmbItems("xxxx", ""))
            IniCombo(cmbPlaca, items, "9010")
        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Damper options DK0 and DK2; DK0 is the default.
    ''' </summary>
    Public Sub IniCmbCompuerta()
        Try
            Dim items As List(Of cmbItems) = New List(Of cmbItems)

            items.Add(New cmbItems("DK0", ""))
            items.Add(New cmbItems("DK2", ""))
            IniCombo(cmbCompuerta, items, "DK0")
        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Gasket options GD0 and GD1; GD0 is the default.
    ''' </summary>
    Public Sub IniCmbJunta()
        Try
            Dim items As List(Of cmbItems) = New List(Of cmbItems)

            items.Add(New cmbItems("GD0", ""))
            items.Add(New cmbItems("GD1", ""))
            IniCombo(cmbJunta, items, "GD0")
        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Both sides of each case are upper-cased, so "linear" or "TRIMBLE" match as well. Linear
    ''' shows the BIM button and message 992 and hides the comfort, project, store and documents
    ''' buttons. Trimble shows only the BIM button and message. Any other value, including the empty
    ''' default, hides just the BIM button and label and leaves the other buttons as they are.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")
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

    ''' <summary>
    ''' Commands are matched by the clicked item's Name. Errors from any handler, including those
    ''' rethrown by GrabarLinea, end up in the catches below; non-clsError exceptions are tagged
    ''' "DISA".
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    If dtModels.Rows.Count > 0 Then
                        ' The grid row index goes through DefaultView rather than Rows, so the
                        ' DataRow taken is the one shown at that position under the view's current
                        ' sort and filter.
                        shootCOMBIPIL(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                    End If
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
                Case "tsProyecto"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then
                        GrabarLinea(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                    End If
                Case "tsFicha"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then
                        Informa(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                    End If
                Case "tsAlmacen"
                    ' The store window opens only when almacenCOMBI holds at least one row.
                    If almacenCOMBI.getAlmacen.Rows.Count > 0 Then
                        miAlmacen()
                    End If
                Case "tsDocumentos"
                    Dim frm = New frmDocumentos("COMBIPIL")
                    frm.Show()
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch dt As clsError
            msgError(dt)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Collects only direct children of pnCalculo that are mCaja boxes named "txt…", so the r
    ''' result fields are left out, and passes them to the limits window.
    ''' </summary>
    Public Sub showlimits()
        Dim list As List(Of mCaja) = New List(Of mCaja)
        For Each obj As Control In pnCalculo.Controls
            If TypeOf obj Is mCaja AndAlso obj.Name.StartsWith("txt") Then
                list.Add(obj)
            End If
        Next
        Dim frm As Form = New frmLimitesCombi(list, "COMBIPIL")
        ' The limits window gets this form's ParentForm as its MdiParent.
        frm.MdiParent = Me.ParentForm
        frm.Show()
    End Sub
    Private Sub lanzaPL(estalinea As DataRow, Optional disposicion As String = "")
    End Sub
    ''' <summary>
    ''' Clears messages and the filter, restores the default images, zeroes the inputs and rebuilds
    ''' every option list before refreshing the grid through actDatos. limitesForm runs last, so it
    ''' sees the rebuilt defaults.
    ''' </summary>
    Public Sub resetForm()

        msjTotal.Text = ""
        msjFiltro.Text = ""
        FILTRO("", "")
        picIR.Image = CType(rm.GetObject("IR"), Bitmap)
        picCOMBIPIL.Image = CType(rm.GetObject("COMBIPIL"), Bitmap)
        iniValues()
        lstNW.SelectedItem = "="
        IniCmbSizes()
        IniCmbAire()
        IniCmbPlaca()
        IniCmbCompuerta()
        IniCmbJunta()
        Botonera.BontonClick(spnInicio.Tag)

        actDatos(dgModels, Nothing)
        limitesForm()
    End Sub

#Region "Fichas"
    ''' <summary>
    ''' Opens the full data sheet for the given model row; failures are reported with the
    ''' "Configurador" tag.
    ''' </summary>
    Private Sub Informa(ByVal l As DataRow)
        Try
            Dim frm As Control = New frmFichaCombiCompleta(l, "COMBIPIL")
            frm.Show()
            frm.BringToFront()
            frm.Focus()
        Catch dt As clsError
            msgError(dt)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub
#End Region


#Region "proyecto y conformes"
    ''' <summary>
    ''' Saves a model row as a line of the active project. If okProyecto rejects the active ID, the
    ''' ID is reset to 0; with no project the user is warned and offered the project dialog, and the
    ''' save stops if still none is chosen. The line is edited only while lockLinea holds it.
    ''' Exceptions are rethrown to the caller instead of being shown here.
    ''' </summary>
    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try

            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0

            If frmContainer.ProActID = 0 Then
                Dim frm As frmAvisoNw = New frmAvisoNw(SacaError("202", textosTB), "", 0, 1, Nothing)
                frm.ShowDialog()
                frm.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If

            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                ' Article text joins the two codes, e.g. CODIGO "A1" and SK_CODIGO "B2" give "A1 |
                ' B2". The description puts the two texts apart with a blank line.
                Dim txt1 As String = Lin("CODIGO") & " | " & Lin("SK_CODIGO")
                Dim txt2 As String = Lin("TEXTO") & vbCrLf & vbCrLf & Lin("SK_TEXTO")
                ' The stored precio is offered only when an existing line (non-zero linProyecto)
                ' is being edited; a new line starts at price 0.
                Dim preci As Double = IIf(linProyecto <> 0, precio, 0)

                Using frm As frmProyectoLinea = New frmProyectoLinea(Pos1, Pos2, txt1, txt2, Observa, Unidades, preci, False, "COMBIPIL", Lin)
                frm.ShowDialog()
                If frm.estado Then
                    If Not linProyecto = 0 Then
                        Dim frmA As Form = New frmAvisoNw(SacaError("5211", textosTB) & "?", "", 3, 1, Nothing)
                        frmA.ShowDialog()

                        If frmA.DialogResult = DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        frmA.Dispose()
                    End If


                    ' Saves the dialog's fields together with the row serialized by filaXML and
                    ' the dialog's comercialXML, then records the resulting line with setLinea and
                    ' lets revisaLP refresh the caller.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, frm.txtPos1.Text, frm.txtPos2.Text, frm.txtArticulo.Text, frm.txtDescripcion.Text, frm.txtUnidades.Text, frm.txtPrecio.Text, "COMBIPIL",
                         frm.txtObservaciones.Text, "", filaXML(Lin), "", frm.comercialXML)
                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If

                End Using
                Finally
                ' Runs whether the dialog was accepted, cancelled or failed, unlocking whatever
                ' line number linProyecto holds at that moment.
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                ' When the lock cannot be taken, message 930 is shown and nothing is saved.
                msgError(SacaError("930", textosTB))
            End If
        Catch dt As clsError
            Throw dt
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Opens the comfort form; errors are shown with the "Configurador" tag, not rethrown.
    ''' </summary>
    Private Sub reLanza()
        Try
            Dim frm As Control = New frmComfort
            frm.Show()
            frm.Focus()
        Catch dt As clsError
            msgError(dt)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub
#End Region

End Class
