' Fills the option combo boxes of a unit configurator form and keeps them consistent as the user
' changes choices. The combos cascade. The height choice limits the connection positions, and the
' position limits the diameters. The connection type limits the valves, and the valve limits the
' actuators. Dimension changes recompute the value shown in txtVW_C through iModel.Vw_cLim and
' swap a drawing taken from resources. A toolstrip menu sends the user to calculation, reset,
' saving and the detail sheet. Option Compare Text makes the string comparisons on combo values
' here case-insensitive.
Option Compare Text

Imports SelroLix
Imports SelroLix.DTOs
Imports belvovia.datos.Excepcion
Imports belvovia.catalogo.belvoviaIA
Imports belvovia.controles
Imports belvovia.controles.busqueda
Imports belvovia.datos.Aplicacion.DetLanzamiento
Imports belvovia.datos.Proyecto
Imports belvovia.datos.Proyecto.Propiedades

Partial Public Class frmCNV
    Inherits frmBaseA

#Region "INICIALIZACIÓN combos"
    ''' <summary>
    ''' Loads txtH with the heights from iModel.alturas and preselects the first one. If the list is
    ''' empty, relacion(0) throws, and the error is reported under the "CNV" tag.
    ''' </summary>
    Public Sub IniCmbAlto()
        Try
            Dim relacion As List(Of String)
            relacion = iModel.alturas
            IniCombo(txtH, relacion, relacion(0))
        Catch ex As Exception
            objError.MsgAnexo = "CNV"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region

#Region "EVENTOS COMBOS DIMENSIONAMIENTO"

    ''' <summary>
    ''' A base change recomputes the displayed value and reloads the picture, because the picture
    ''' key uses the base. Unlike the height and length handlers, it does not call limitesForm.
    ''' </summary>
    Private Sub txtB_Changed(sender As Object, e As EventArgs) Handles txtB.SelectedIndexChanged
        txtVW_C.Text = Vws().ToString("#0")
        SacaPic()
    End Sub
    ''' <summary>
    ''' A height change also rebuilds the connection position list, because height "90" allows only
    ''' P0 and P9.
    ''' </summary>
    Private Sub txtH_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtH.SelectedIndexChanged
        limitesForm()
        txtVW_C.Text = Vws().ToString("#0")
        SacaPic()
        IniCmbBocasPosicion()
    End Sub
    ''' <summary>
    ''' A length change does not refresh the picture, because SacaPic builds its key only from base
    ''' and height.
    ''' </summary>
    Private Sub txtL_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtL.SelectedIndexChanged
        limitesForm()
        txtVW_C.Text = Vws().ToString("#0")

    End Sub
    ''' <summary>
    ''' Moves the selection forward one step and wraps to the first entry after the last. For
    ''' example, with 3 items, index 2 goes to 0. The handler then recomputes limits, the value and
    ''' the picture.
    ''' </summary>
    Private Sub lstH_Click(sender As Object, e As EventArgs)
        If sender.SelectedIndex + 1 = sender.Items.Count Then : sender.selectedindex = 0 : Else : sender.selectedindex = sender.selectedindex + 1 : End If
        limitesForm()
        txtVW_C.Text = Vws().ToString("#0")
        SacaPic()
    End Sub
    ''' <summary>
    ''' Same wrap-around step as lstH_Click, for the length modifier list. The picture is not
    ''' refreshed here.
    ''' </summary>
    Private Sub lstL_Click(sender As Object, e As EventArgs) Handles lstL.Click
        If sender.SelectedIndex + 1 = sender.Items.Count Then : sender.selectedindex = 0 : Else : sender.selectedindex = sender.selectedindex + 1 : End If
        limitesForm()
        txtVW_C.Text = Vws().ToString("#0")
    End Sub
    ''' <summary>
    ''' Reads base, height and length from the combo texts, and any non-numeric text counts as 0. It
    ''' passes them to iModel.Vw_cLim with two empty strings and the lstL modifier, and returns
    ''' element 2 of the result. Any exception returns 0, so the caller shows "0" rather than an
    ''' error.
    ''' </summary>
    Public Function Vws() As Integer
        Try
            Dim Vw As Integer
            ' For example, if txtB is empty or shows non-numeric text, AnB becomes 0 instead of
            ' CInt throwing.
            Dim AnB As Integer = If(IsNumeric(txtB.Text), CInt(txtB.Text), 0)
            Dim AnH As Integer = If(IsNumeric(txtH.Text), CInt(txtH.Text), 0)
            Dim AnL As Integer = If(IsNumeric(txtL.Text), CInt(txtL.Text), 0)
            Vw = iModel.Vw_cLim(AnB, AnH, AnL, "", "", CStr(lstL.SelectedItem))(2)
            Return Vw
        Catch ex As Exception
        Return 0
        End Try
    End Function
    ''' <summary>
    ''' Builds a resource key from the selected base and height values, for example
    ''' "CNV_&lt;base&gt;_190" for height 190, and shows that bitmap. Exceptions are swallowed, so a
    ''' failed load leaves the form usable.
    ''' </summary>
    Private Sub SacaPic()
        Try
            Dim k As String = String.Format("CNV_{0}_{1}", txtB.SelectedValue, txtH.SelectedValue)
            picDibu.Image = CType(rm.GetObject(k), Bitmap)
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "CALCULO C"
    ''' <summary>
    ''' Offers two calculation modes, "flow" and "temp", labelled through IdiomaObj in the form's
    ''' language. The empty initial selection means no mode is preselected by this call.
    ''' </summary>
    Public Sub IniCmbCalculo()
        Try
            Dim lista As New List(Of controles.comun.cmbItems)
            lista.Add(New controles.comun.cmbItems("flow", IdiomaObj("CA01", idiomaForm.getListadoDT)))
            lista.Add(New controles.comun.cmbItems("temp", IdiomaObj("CA02", idiomaForm.getListadoDT)))
            IniCombo(cmbCalculo, lista, "")
        Catch ex As Exception
            objError.MsgAnexo = "CNV"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub cmbCalculo_Changed(sender As Object, e As EventArgs) Handles cmbCalculo.SelectedValueChanged
        'revisando si el caudal calculado o la temperatura
        flowTemp()
    End Sub

    ''' <summary>
    ''' Disables both inputs first so that exactly one ends up enabled. Only "flow" enables txtVW_C;
    ''' any other value, including no selection, enables txtTSW_C.
    ''' </summary>
    Private Sub flowTemp()
        'revisando si el caudal calculado o la temperatura
        txtTSW_C.Enabled = False : txtVW_C.Enabled = False
        If cmbCalculo.SelectedValue = "flow" Then : txtVW_C.Enabled = True
        Else : txtTSW_C.Enabled = True
        End If
    End Sub
#End Region


#Region "REMATES EXTREMOS, rejillas conexione"
    ''' <summary>
    ''' End finish options, with E2 as the default.
    ''' </summary>
    Public Sub IniCmbRemates()
        Try
            Dim lista As New List(Of controles.comun.cmbItems)
            lista.Add(New controles.comun.cmbItems("E0", ""))
            lista.Add(New controles.comun.cmbItems("ER", ""))
            lista.Add(New controles.comun.cmbItems("EL", ""))
            lista.Add(New controles.comun.cmbItems("E2", ""))
            IniCombo(cmbRemate, lista, "E2")
        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Support grid options, with G0 as the default.
    ''' </summary>
    Public Sub InicmbRejSop()
        Try
            Dim lista As New List(Of controles.comun.cmbItems)
            lista.Add(New controles.comun.cmbItems("G0", ""))
            lista.Add(New controles.comun.cmbItems("G1", ""))
            lista.Add(New controles.comun.cmbItems("G5", ""))
            lista.Add(New controles.comun.cmbItems("G8", ""))
            lista.Add(New controles.comun.cmbItems("G9", ""))
            IniCombo(cmbRejSop, lista, "G0")
        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Grid options on the L and R sides plus "00", which is the default.
    ''' </summary>
    Public Sub InicmbRej()
        Try
            Dim lista As New List(Of controles.comun.cmbItems)
            lista.Add(New controles.comun.cmbItems("00", ""))
            lista.Add(New controles.comun.cmbItems("L0", ""))
            lista.Add(New controles.comun.cmbItems("L1", ""))
            lista.Add(New controles.comun.cmbItems("L5", ""))
            lista.Add(New controles.comun.cmbItems("L8", ""))
            lista.Add(New controles.comun.cmbItems("L9", ""))
            lista.Add(New controles.comun.cmbItems("R0", ""))
            lista.Add(New controles.comun.cmbItems("R1", ""))
            lista.Add(New controles.comun.cmbItems("R5", ""))
            lista.Add(New controles.comun.cmbItems("R8", ""))
            lista.Add(New controles.comun.cmbItems("R9", ""))
            IniCombo(cmbRej, lista, "00")
        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#End Region

#Region "Aislamiento"
    ''' <summary>
    ''' Insulation options, with "1" preselected.
    ''' </summary>
    Public Sub IniCmbAislamiento()
        Try
            Dim lista As New List(Of controles.comun.cmbItems)
            lista.Add(New controles.comun.cmbItems("0", ""))
            lista.Add(New controles.comun.cmbItems("1", ""))
            lista.Add(New controles.comun.cmbItems("R", ""))
            lista.Add(New controles.comun.cmbItems("T", ""))
            IniCombo(cmbAisla, lista, "1")
        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region

#Region "BOCAS CONEXION WATER"
    ''' <summary>
    ''' P0 and P9 are always offered. P1 to P4 are added only when the height is not "90". The list
    ''' is rebuilt on every height change, so a previous P1 to P4 choice falls back to the default
    ''' P0.
    ''' </summary>
    Public Sub IniCmbBocasPosicion()
        Try
            Dim lista As New List(Of controles.comun.cmbItems)
            lista.Add(New controles.comun.cmbItems("P0", ""))
            If txtH.SelectedValue <> "90" Then
                lista.Add(New controles.comun.cmbItems("P1", ""))
                lista.Add(New controles.comun.cmbItems("P2", ""))
                lista.Add(New controles.comun.cmbItems("P3", ""))
                lista.Add(New controles.comun.cmbItems("P4", ""))
            End If
            lista.Add(New controles.comun.cmbItems("P9", ""))
            IniCombo(cmbBocas, lista, "P0")
        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Connection diameters depend on both the position and the height. P0 offers only "0". Any
    ''' other position offers the height's sizes plus "9". For example, height 150 gives 1, 4 and 9,
    ''' while height 90, or a height not listed, gives only 9. No entry is preselected.
    ''' </summary>
    Public Sub IniCmbBocasDim()
        Try
            Dim lista As New List(Of controles.comun.cmbItems)
            If cmbBocas.SelectedValue = "P0" Then
                lista.Add(New controles.comun.cmbItems("0", ""))
            Else
                Select Case txtH.SelectedValue
                    Case "90"
                    Case "106" : lista.Add(New controles.comun.cmbItems("1", ""))
                    Case "150" : lista.Add(New controles.comun.cmbItems("1", "")) : lista.Add(New controles.comun.cmbItems("4", ""))
                    Case "190" : lista.Add(New controles.comun.cmbItems("1", "")) : lista.Add(New controles.comun.cmbItems("2", "")) : lista.Add(New controles.comun.cmbItems("3", "")) : lista.Add(New controles.comun.cmbItems("4", "")) : lista.Add(New controles.comun.cmbItems("5", "")) : lista.Add(New controles.comun.cmbItems("6", ""))
                End Select
                lista.Add(New controles.comun.cmbItems("9", ""))
            End If
            IniCombo(cmbBocasDia, lista, "")
        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Water connection positions W1 to W4, with W1 as the default.
    ''' </summary>
    Public Sub IniCmbPosCnxW()
        Try
            Dim lista As New List(Of controles.comun.cmbItems)
            lista.Add(New controles.comun.cmbItems("W1", ""))
            lista.Add(New controles.comun.cmbItems("W2", ""))
            lista.Add(New controles.comun.cmbItems("W3", ""))
            lista.Add(New controles.comun.cmbItems("W4", ""))
            IniCombo(cmbPosCnxW, lista, "W1")

        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Water connection types, with L0A as the default. Changing this combo drives the valve list
    ''' through the handler below.
    ''' </summary>
    Public Sub IniCmbCnxW()
        Try
            Dim lista As New List(Of controles.comun.cmbItems)
            lista.Add(New controles.comun.cmbItems("M0D", ""))
            lista.Add(New controles.comun.cmbItems("L0A", ""))
            lista.Add(New controles.comun.cmbItems("L80", ""))
            lista.Add(New controles.comun.cmbItems("REG", ""))
            IniCombo(cmbCnxW, lista, "L0A")

        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the valve list whenever the connection type changes, so the valve choices always
    ''' match the current type.
    ''' </summary>
    Private Sub cmbcmbCnxW_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbCnxW.SelectedValueChanged
        IniCmbValW()
    End Sub
#End Region

#Region "CONEXION WATER"
    ''' <summary>
    ''' Type "REG" removes the "00" valve and defaults to R1. Every other type keeps "00" and
    ''' defaults to it. This keeps the preselected value inside the list.
    ''' </summary>
    Public Sub IniCmbValW()
        Try
            Dim lista As New List(Of controles.comun.cmbItems)
            If cmbCnxW.SelectedValue <> "REG" Then : lista.Add(New controles.comun.cmbItems("00", "")) : End If
            lista.Add(New controles.comun.cmbItems("R1", ""))
            lista.Add(New controles.comun.cmbItems("R2", ""))
            lista.Add(New controles.comun.cmbItems("R3", ""))
            lista.Add(New controles.comun.cmbItems("S1", ""))
            lista.Add(New controles.comun.cmbItems("S2", ""))
            IniCombo(cmbValW, lista, If(cmbCnxW.SelectedValue <> "REG", "00", "R1"))
        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the actuator list whenever the valve changes. This completes the chain from
    ''' connection type to valve to actuator.
    ''' </summary>
    Private Sub cmbValvulaW_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbValW.SelectedValueChanged
        IniCmbActW()
    End Sub

    ''' <summary>
    ''' Valve "00" offers only actuator "0". Any other valve offers actuators 1 to 6, with "1" as
    ''' the default. The default follows the same test, so it always exists in the list.
    ''' </summary>
    Public Sub IniCmbActW()
        Try
            Dim lista As New List(Of controles.comun.cmbItems)
            If cmbValW.SelectedValue = "00" Then : lista.Add(New controles.comun.cmbItems("0", "")) : End If
            If cmbValW.SelectedValue <> "00" Then : lista.Add(New controles.comun.cmbItems("1", "")) : End If
            If cmbValW.SelectedValue <> "00" Then : lista.Add(New controles.comun.cmbItems("2", "")) : End If
            If cmbValW.SelectedValue <> "00" Then : lista.Add(New controles.comun.cmbItems("3", "")) : End If
            If cmbValW.SelectedValue <> "00" Then : lista.Add(New controles.comun.cmbItems("4", "")) : End If
            If cmbValW.SelectedValue <> "00" Then : lista.Add(New controles.comun.cmbItems("5", "")) : End If
            If cmbValW.SelectedValue <> "00" Then : lista.Add(New controles.comun.cmbItems("6", "")) : End If
            IniCombo(cmbActW, lista, If(cmbValW.SelectedValue = "00", "0", "1"))
        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the electrical connection combo with "0" and "1", defaulting to "0".
    ''' </summary>
    Public Sub InicmbControl()
        Try
            Dim lista As New List(Of controles.comun.cmbItems)
            lista.Add(New controles.comun.cmbItems("0", ""))
            lista.Add(New controles.comun.cmbItems("1", ""))
            IniCombo(cmbCnxElectrica, lista, "0")

        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region

#Region "PATAS"
    ''' <summary>
    ''' Leg options, with "07" preselected.
    ''' </summary>
    Public Sub IniCmbPatas()
        Try
            Dim lista As New List(Of controles.comun.cmbItems)
            lista.Add(New controles.comun.cmbItems("00", ""))
            lista.Add(New controles.comun.cmbItems("07", ""))
            lista.Add(New controles.comun.cmbItems("13", ""))
            IniCombo(cmbPatas, lista, "07")
        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region

#Region "TAPA"
    ''' <summary>
    ''' Cover options, with M1 preselected.
    ''' </summary>
    Public Sub IniCmbTapa()
        Try
            Dim lista As New List(Of controles.comun.cmbItems)
            lista.Add(New controles.comun.cmbItems("M0", ""))
            lista.Add(New controles.comun.cmbItems("M1", ""))
            lista.Add(New controles.comun.cmbItems("M2", ""))
            IniCombo(cmbTapa, lista, "M1")
        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Skips rebuilding the diameter list while the position combo has no selected value, because
    ''' IniCmbBocasDim tests that value.
    ''' </summary>
    Private Sub cmbBocas_Changed(sender As Object, e As EventArgs) Handles cmbBocas.SelectedIndexChanged
        If Not IsNothing(CType(sender, ComboBox).SelectedValue) Then
            IniCmbBocasDim()
        End If
    End Sub
#End Region

#Region "menu CNV"

    ''' <summary>
    ''' Compares upper-cased names, so the match is case-insensitive. "Linear" shows BIM and hides
    ''' four other menu items. "Trimble" only shows BIM and leaves the other items as they were.
    ''' Anything else, including the empty default, hides BIM.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional TipoBIM As String = "")
        Dim a As String = TipoBIM.ToUpper
        If a = "Linear".ToUpper Then
            tsBIM.Visible = True
            tsConfor.Visible = False
            tsProyecto.Visible = False
            tsAlmacen.Visible = False
            tsDocumentos.Visible = False
        ElseIf a = "Trimble".ToUpper Then
            tsBIM.Visible = True
        Else

            tsBIM.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Dispatches on the clicked item's Name, so renaming a menu item breaks its action. The
    ''' actions that use the grid first check that _GridCnvList has entries. A clsError is shown as
    ''' is, and any other exception is wrapped under the "DISA" tag.
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    If _GridCnvList.Count > 0 Then shootCNV(dgModels.CurrentRow.DataBoundItem)
                Case "tsCalculo"
                    Calcula()
                Case "tsReset"
                    ReseteaCh()
                Case "tsConfor"
                    reLanza()
                Case "tsProyecto"
                    If _GridCnvList.Count > 0 Then GrabarLinea(dgModels.CurrentRow.DataBoundItem)
                Case "tsFicha"
                    If _GridCnvList.Count > 0 Then InformaCNV()
                Case "tsAlmacen"
                    If Almacen.Count > 0 Then miAlmacen()
                ' Opens a new documents window for "CNV" on each click.
                Case "tsDocumentos" : Dim df As New frmDocumentos("CNV") : df.Show()
                Case "tsSalir" : Me.Close()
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
    ''' Returns the form to its initial state. It clears the store, rebuilds every combo, empties
    ''' the grid and the sheet, resets values and clicks the start button. The order matters: height
    ''' is set before the connection positions that read it, and connection type is set before the
    ''' valves. Errors are rethrown as clsError so that menu_ItemClicked reports them.
    ''' </summary>
    Private Sub ReseteaCh()
        Try
            btnCarcasa.Enabled = False
            Almacen.Clear()
            dgModels.Refresh()
            msjTotal.Text = ""
            IniCmbModelos()
            IniCmbBase()
            IniCmbAlto()
            IniCmbLargo()
            ' Sets the length modifier to "=" after IniCmbLargo has run, so the value is set on
            ' the rebuilt list.
            lstL.SelectedItem = "="
            InicmbRejSop()
            InicmbRej()
            IniCmbBocasPosicion()
            IniCmbPosCnxW()
            IniCmbCnxW()
            IniCmbValW()
            InicmbControl()
            IniCmbRemates()
            IniCmbAislamiento()
            IniCmbPatas()
            IniCmbTapa()
            IniCmbCalculo()
            ' Binds an empty list to the grid and loads a new CnvDTO into the sheet, which clears
            ' the results shown by an earlier calculation.
            actDatos(dgModels, New List(Of CnvDTO))
            CARGAFICHA(New CnvDTO)
            iniValues()
            ' Passes spnInicio's Tag to Botonera.BontonClick, as if its button had been pressed,
            ' after all the resets above.
            Botonera.BontonClick(spnInicio.Tag)
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Opens a detail sheet for the grid's current row, then shows it, brings it to the front and
    ''' focuses it. Errors are shown under the "Configurador" tag instead of propagating.
    ''' </summary>
    Private Sub InformaCNV()
        Try
            Dim ff As Control = New frmFichaCNV(dgModels.CurrentRow.DataBoundItem, "CNV")
            ff.Show() : ff.BringToFront() : ff.Focus()
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region

End Class
