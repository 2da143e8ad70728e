' Option Compare Text makes every string "=", "<>" and Select Case test below case-insensitive.
' The partial form fills its option combos and dispatches toolbar clicks. Some lists depend on
' other combos: cmbBocasDia reads cmbBocas and cmbH, cmbBomba reads cmbH, and cmbCnxW → cmbValW →
' cmbActW form a chain refilled through SelectedValueChanged handlers. ReseteaCh re-runs the
' initializers to restore the form's starting state. GrabarLinea locks a project line, edits it in
' a dialog, saves it and always unlocks in a Finally. Failures are wrapped in the shared objError
' and either shown with msgError or rethrown to the menu handler.
Option Compare Text

Imports belvovia.controles
Imports belvovia.controles.comun
Imports belvovia.datos
Imports belvovia.datos.Excepcion


Imports SelroLix
Imports SelroLix.CNVA.DTOs
Imports belvovia.catalogo.cosas

Partial Public Class frmCNVA
    Inherits frmBaseA
    Implements IFrmProducts, IFrmCNVA


    Public Sub IniCmbBocasPosicion()
        Try
            Dim lstCmb As New List(Of cmbItems)
            lstCmb.Add(New cmbItems("P0"))
            lstCmb.Add(New cmbItems("P1"))
            lstCmb.Add(New cmbItems("P2"))
            lstCmb.Add(New cmbItems("P3"))
            lstCmb.Add(New cmbItems("P4"))
            lstCmb.Add(New cmbItems("P9"))

            IniCombo(cmbBocas, lstCmb, "P0")

        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Builds cmbBocasDia from cmbBocas and cmbH. "P0" gives only "0". Any other position gives the
    ''' cmbH-specific values plus a trailing "9". For example, P2 with cmbH "150" gives 1, 4, 9. A
    ''' cmbH outside 106/150/190 gives just "9".
    ''' </summary>
    Public Sub IniCmbBocasDim()
        Try
            Dim lstCmb As New List(Of cmbItems)
            If cmbBocas.SelectedValue = "P0" Then
                lstCmb.Add(New cmbItems("0"))
            Else
                Select Case cmbH.SelectedValue
                    Case "106"
                        lstCmb.Add(New cmbItems("1"))
                    Case "150"
                        lstCmb.Add(New cmbItems("1"))
                        lstCmb.Add(New cmbItems("4"))
                    Case "190"
                        lstCmb.Add(New cmbItems("1"))
                        lstCmb.Add(New cmbItems("2"))
                        lstCmb.Add(New cmbItems("3"))
                        lstCmb.Add(New cmbItems("4"))
                        lstCmb.Add(New cmbItems("5"))
                        lstCmb.Add(New cmbItems("6"))
                End Select
                lstCmb.Add(New cmbItems("9"))
            End If
            ' Unlike the other initializers, no third argument is passed here.
            IniCombo(cmbBocasDia, lstCmb)
        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub
    Public Sub IniCmbPosCnxW()
        Try
            Dim lstCmb As New List(Of cmbItems)
            lstCmb.Add(New cmbItems("W1"))
            lstCmb.Add(New cmbItems("W2"))
            lstCmb.Add(New cmbItems("W3"))
            lstCmb.Add(New cmbItems("W4"))

            IniCombo(cmbPosCnxW, lstCmb, "W1")

        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbCnxW()
        Try
            Dim lstCmb As New List(Of cmbItems)
            lstCmb.Add(New cmbItems("000"))
            lstCmb.Add(New cmbItems("M0D"))
            lstCmb.Add(New cmbItems("L0A"))
            lstCmb.Add(New cmbItems("L70"))
            lstCmb.Add(New cmbItems("REG"))

            IniCombo(cmbCnxW, lstCmb, "000")

        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Keeps the valve list in step with the connection type each time cmbCnxW changes.
    ''' </summary>
    Private Sub cmbcmbCnxW_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbCnxW.SelectedValueChanged
        IniCmbValW()
    End Sub
    Public Sub IniCmbValW()
        Try
            Dim lstCmb As New List(Of cmbItems)


            ' "00" is offered only for connection types other than REG. For "000" the list is 00,
            ' R1, R2, R3, S1, S2; for "REG" it starts at R1.
            If cmbCnxW.SelectedValue <> "REG" Then
                lstCmb.Add(New cmbItems("00"))
            End If

            lstCmb.Add(New cmbItems("R1"))
            lstCmb.Add(New cmbItems("R2"))
            lstCmb.Add(New cmbItems("R3"))
            lstCmb.Add(New cmbItems("S1"))
            lstCmb.Add(New cmbItems("S2"))


            ' The chosen value is always the first item of the list just built: "00" when it
            ' exists, otherwise "R1".
            IniCombo(cmbValW, lstCmb, If(cmbCnxW.SelectedValue <> "REG", "00", "R1"))

        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Continues the cascade: when cmbValW's selected value changes, cmbActW is rebuilt from it.
    ''' </summary>
    Private Sub cmbValvulaW_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbValW.SelectedValueChanged
        IniCmbActW()
    End Sub
    Public Sub IniCmbActW()
        Try
            Dim lstCmb As New List(Of cmbItems)

            ' Valve "00" allows only actuator "0". Any other valve allows 1 to 6 and never 0.
            If cmbValW.SelectedValue = "00" Then
                lstCmb.Add(New cmbItems("0"))
            End If

            If cmbValW.SelectedValue <> "00" Then lstCmb.Add(New cmbItems("1"))
            If cmbValW.SelectedValue <> "00" Then lstCmb.Add(New cmbItems("2"))
            If cmbValW.SelectedValue <> "00" Then lstCmb.Add(New cmbItems("3"))
            If cmbValW.SelectedValue <> "00" Then lstCmb.Add(New cmbItems("4"))
            If cmbValW.SelectedValue <> "00" Then lstCmb.Add(New cmbItems("5"))
            If cmbValW.SelectedValue <> "00" Then lstCmb.Add(New cmbItems("6"))


            ' As in IniCmbValW, the value given matches the first item of the list built above.
            IniCombo(cmbActW, lstCmb, If(cmbValW.SelectedValue = "00", "0", "1"))

        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub InicmbControl()
        Try
            Dim lstCmb As New List(Of cmbItems)

            lstCmb.Add(New cmbItems("1"))
            lstCmb.Add(New cmbItems("2"))

            IniCombo(cmbControl, lstCmb, "1")

        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Pump option "0" is always present. Options "3" and "4" are added for every cmbH value except
    ''' "106". For example, cmbH "190" gives 0, 3, 4, while "106" gives only 0.
    ''' </summary>
    Public Sub IniCmbBomba()
        Try
            Dim lstCmb As New List(Of cmbItems)

            lstCmb.Add(New cmbItems("0"))

            If cmbH.SelectedValue <> "106" Then lstCmb.Add(New cmbItems("3"))
            If cmbH.SelectedValue <> "106" Then lstCmb.Add(New cmbItems("4"))

            IniCombo(cmbBomba, lstCmb, "0")

        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbPatas()
        Try
            Dim lstCmb As New List(Of cmbItems)

            lstCmb.Add(New cmbItems("00"))
            lstCmb.Add(New cmbItems("07"))
            lstCmb.Add(New cmbItems("13"))

            IniCombo(cmbPatas, lstCmb, "07")

        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbTapa()
        Try
            Dim lstCmb As New List(Of cmbItems)

            lstCmb.Add(New cmbItems("M0"))
            lstCmb.Add(New cmbItems("M1"))
            lstCmb.Add(New cmbItems("M2"))

            IniCombo(cmbTapa, lstCmb, "M1")

        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Both sides are upper-cased, so "linear" or "LINEAR" matches too. "Linear" shows BIM and
    ''' hides the Confor, Proyecto, Almacen and Documentos items. "Trimble" only shows BIM and
    ''' leaves the other items as they were. Any other value, including the empty default, hides BIM
    ''' only.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional TipoBIM As String = "")
        Select Case TipoBIM.ToUpper
            Case "Linear".ToUpper
                tsBIM.Visible = True
                tsConfor.Visible = False
                tsProyecto.Visible = False
                tsAlmacen.Visible = False
                tsDocumentos.Visible = False
            Case "Trimble".ToUpper
                tsBIM.Visible = True
            Case Else
                tsBIM.Visible = False
        End Select
    End Sub
    ''' <summary>
    ''' Routes each toolbar item by its Name. Items that use dgModels.CurrentRow first require at
    ''' least one grid row. clsError is shown as it is; any other exception is wrapped in objError
    ''' with annex "DISA". ReseteaCh and GrabarLinea rethrow their errors, so those errors are
    ''' reported here.
    ''' </summary>
    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Dim bt As String = e.ClickedItem.Name
            Select Case bt
                Case "tsBIM"
                    ' The bound row item is passed to shootCNVA as the product to export.
                    If dgModels.Rows.Count > 0 Then shootCNVA(dgModels.CurrentRow.DataBoundItem)
                Case "tsCalculo"
                    Calcula()
                Case "tsReset"
                    ReseteaCh()
                Case "tsConfor"
                    reLanza()
                Case "tsProyecto"
                    If dgModels.Rows.Count > 0 Then
                        GrabarLinea(dgModels.CurrentRow.DataBoundItem)
                    End If
                Case "tsFicha"
                    If dgModels.Rows.Count > 0 Then InformaCNVA()
                Case "tsAlmacen"
                    ' Does nothing when Almacen is empty.
                    If Almacen.Count > 0 Then miAlmacen()
                Case "tsDocumentos"
                    Dim frmDoc As Control 'Le pongo Control para poder usar BringToFront porque Form no viene..
                    frmDoc = New frmDocumentos("CNVA")
                    frmDoc.Show()
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the form to its starting state by emptying Almacen, clearing the total text and
    ''' length, and refilling the combos.
    ''' </summary>
    Private Sub ReseteaCh()
        Try
            btnCarcasa.Enabled = False
            Almacen.Clear()
            dgModels.Refresh()
            msjTotal.Text = ""
            IniCmbModelos()
            IniCmbVrVar()
            IniCmbUso()
            IniCmbAlturas()
            IniCmbNL()
            btnT2.Checked = True
            IniCmbCalculo()
            txtLG.Text = 0

            IniCmbVrVar()
            InicmbRejSop()
            InicmbRej()

            IniCmbBocasPosicion()
            IniCmbPosCnxW()
            IniCmbCnxW()
            ' Runs after IniCmbCnxW, so the REG test reads the freshly refilled connection combo.
            IniCmbValW()
            InicmbControl()
            IniCmbRemates()
            IniCmbAislamiento()
            IniCmbPatas()
            IniCmbTapa()


            ' These four checks are cleared by hand because no initializer above resets them.
            btnRpm25u.Checked = False '20120918
            btnRpm50u.Checked = False '20120918
            btnRpm75u.Checked = False '20120918
            btnRpm100u.Checked = False '20120918

            lstVpr.SelectedIndex = 0
            ' Binding an empty list clears the models grid, and an empty CnvaDTO blanks the detail
            ' sheet.
            actDatos(dgModels, New List(Of CnvaDTO))
            CargaFicha(New CnvaDTO)
            iniValues()
            Botonera.BontonClick(spnInicio.Tag)

        Catch ex As clsError
            ' Errors are rethrown, not shown, so menu_ItemClicked reports them once.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Each call opens a new non-modal detail form for the current grid row and brings it to the
    ''' front.
    ''' </summary>
    Private Sub InformaCNVA()
        Try
            Dim frmProducto As Control
            frmProducto = New frmFichaCNVA(dgModels.CurrentRow.DataBoundItem, "CNVA")
            frmProducto.Show()
            frmProducto.BringToFront()
            frmProducto.Focus()
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Saves the selected product as a project line.
    ''' </summary>
    Private Sub GrabarLinea(ByVal product As CnvaDTO)

        ' The conversion runs outside the Try, so an exception here reaches the caller without
        ' being wrapped in objError.
        Dim datCnva As DataRow = ObjToRow(product)

        Try
            ' An active project id that okProyecto rejects is treated as "no project". The user is
            ' then warned and offered the project dialog. The save stops if still no project is
            ' chosen.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim lista As New frmAvisoNw(SacaError("202", superFrm.textosTB))
                lista.ShowDialog()
                lista.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If

            ' The line is edited only while lockLinea holds the lock. When the lock cannot be
            ' taken, message 930 is shown and nothing is saved.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                Dim vptCodigo As String = product.CODIGO
                Dim vptTexto As String = product.TEXTO
                ' IIf evaluates both arguments, so CDbl(precio) runs even when linProyecto is 0.
                ' The price is used only when an existing line is being edited.
                Dim vdpPrecio As Double = IIf(linProyecto, CDbl(precio), 0)
                Using lista As New frmProyectoLinea(Pos1, Pos2, vptCodigo, vptTexto, Observa, Unidades, vdpPrecio, False, "CNVA", datCnva)
                lista.ShowDialog()

                ' Nothing is saved unless the dialog's estado flag is set.
                If lista.estado Then
                    ' When an existing line is being edited, the user is asked a question.
                    ' Answering Yes releases the lock and sets linProyecto to 0, so FichaLin and
                    ' setLinea then receive 0 instead of the old line number.
                    If linProyecto Then
                        Dim preg As Form
                        preg = New frmAvisoNw(SacaError("5211", superFrm.textosTB) & "?", "", frmAvisoNw.TipoAviso.Preguntar)
                        preg.ShowDialog()
                        If preg.DialogResult = DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        preg.Dispose()
                    End If
                    ' The line is stored from the dialog's edited fields. The product row is
                    ' serialized with filaXML, and the dialog's commercial XML is passed alongside
                    ' it.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, lista.txtPos1.Text, lista.txtPos2.Text, lista.txtArticulo.Text, _
                    lista.txtDescripcion.Text, lista.txtUnidades.Text, lista.txtPrecio.Text, "CNVA", lista.txtObservaciones.Text, _
                        "", varios.filaXML(datCnva), "", lista.comercialXML)
                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If
                End Using

                Finally
                    ' Unlocking is in Finally, so it also runs after a failed save. It uses the
                    ' current linProyecto, which may already be 0 after the Yes branch.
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
    ''' <summary>
    ''' Each click opens a new non-modal frmComfort instance.
    ''' </summary>
    Private Sub reLanza()
        Try
            Dim frmProducto As Control 'Le pongo Control para poder usar BringToFront porque Form no viene..
            frmProducto = New frmComfort()
            frmProducto.Show()
            frmProducto.Focus()
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


End Class
