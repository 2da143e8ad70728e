' Builds the option lists of the NBS form's combo boxes from the current type, frame, installation
' and usage selections, and keeps the temperature, flow and pressure text boxes consistent with
' those choices. A change of usage runs Calor_Frio, which enables the heating and cooling fields.
' It then runs Caudal_Dif, which zeroes and refills the outlet-temperature and flow fields for the
' chosen calculation mode before limitesForm. Last, SacaPic swaps the diagram. The toolbar handler
' sends menu items to the grid actions, and ReseteaCh restores the form's defaults. Option Compare
' Text makes the file's = and <> string comparisons case-insensitive, but not Equals or Contains.
Option Compare Text

Imports belvovia.datos


Partial Public Class frmNBS
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' T0 is always offered and is the default; T1 and T2 are added only when the type is exactly
    ''' NBS-150, because Equals stays case-sensitive.
    ''' </summary>
    Public Sub IniCmbSeparador()
        Dim lista As New List(Of controles.comun.cmbItems)
        lista.Add(New controles.comun.cmbItems("T0", ""))
        If cmbTipo.SelectedValue.Equals("NBS-150") Then
            lista.Add(New controles.comun.cmbItems("T1", ""))
        End If
        If cmbTipo.SelectedValue.Equals("NBS-150") Then
            lista.Add(New controles.comun.cmbItems("T2", ""))
        End If
        IniCombo(Me.cmbSeparador, lista, "T0")
    End Sub

    Public Sub IniCmbMezcla()
        Dim lista As New List(Of controles.comun.cmbItems)
        lista.Add(New controles.comun.cmbItems("M0", ""))
        lista.Add(New controles.comun.cmbItems("M1", ""))
        ' And/Or do not short-circuit, so both combos must have a value even when the type does
        ' not match. For example, NBS-150 with F0 gives M0, M1, M2, while NBS-100 with F0 gives
        ' only M0, M1.
        If (cmbTipo.SelectedValue.Equals("NBS-100") And Not cmbMarcoBoca.SelectedValue.ToString.Equals("F0")) Or (cmbTipo.SelectedValue.Equals("NBS-150") And cmbMarcoBoca.SelectedValue.ToString.Contains("F0")) Then
            lista.Add(New controles.comun.cmbItems("M2", ""))
        End If


        IniCombo(Me.cmbMezcla, lista, "M0")
    End Sub

    Public Sub IniCmbUso()
        Try
            Dim lista As New List(Of controles.comun.cmbItems)
            ' Installation L4 gets only the AA usage; every other installation gets R, C, AC and
            ' AV. Captions come from the form's language table.
            If Not cmbInstalacion.SelectedValue.Equals("L4") Then
                lista.Add(New controles.comun.cmbItems("R", IdiomaObj("U01", idiomaForm.getListadoDT)))
                lista.Add(New controles.comun.cmbItems("C", IdiomaObj("U02", idiomaForm.getListadoDT)))
                lista.Add(New controles.comun.cmbItems("AC", IdiomaObj("U03", idiomaForm.getListadoDT)))
                lista.Add(New controles.comun.cmbItems("AV", IdiomaObj("U04", idiomaForm.getListadoDT)))
            Else
                lista.Add(New controles.comun.cmbItems("AA", IdiomaObj("U05", idiomaForm.getListadoDT)))
            End If

            ' An empty default is passed, so the selected usage is left to IniCombo.
            IniCombo(Me.cmbUso, lista, "")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Changing usage re-runs Calor_Frio, which in turn refreshes Caudal_Dif, the limits and the
    ''' diagram.
    ''' </summary>
    Private Sub cmbUso_Changed(sender As Object, e As EventArgs) Handles cmbUso.SelectedValueChanged
        Calor_Frio()
    End Sub

    Public Sub IniCmbEntra()
        Try
            Dim lista As New List(Of controles.comun.cmbItems)
            ' Only the values VZU and PS are tested elsewhere (Entrada, Medios); the second field
            ' is the displayed caption.
            lista.Add(New controles.comun.cmbItems("VZU", "VL"))
            lista.Add(New controles.comun.cmbItems("PS", "ps"))
            IniCombo(Me.cmbEntra, lista, "")
        Catch ex As Exception
            objError.MsgAnexo = "NBS"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps exactly one of the two entry boxes editable whenever the entry mode changes.
    ''' </summary>
    Private Sub cmbEntra_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbEntra.SelectedValueChanged
        Entrada()
    End Sub

    Public Sub IniCmbCalculo()
        Try
            Dim lista As New List(Of controles.comun.cmbItems)
            lista.Add(New controles.comun.cmbItems("flow", IdiomaObj("CA01", idiomaForm.getListadoDT)))
            lista.Add(New controles.comun.cmbItems("temp", IdiomaObj("CA02", idiomaForm.getListadoDT)))
            IniCombo(Me.cmbCalculo, lista, "")
        Catch ex As Exception
            objError.MsgAnexo = "NBS"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Switching between flow and temperature calculation re-zeroes and refills the dependent
    ''' fields.
    ''' </summary>
    Private Sub cmbCalculo_Changed(sender As Object, e As EventArgs) Handles cmbCalculo.SelectedValueChanged
        Caudal_Dif()
    End Sub

    ''' <summary>
    ''' All ten fields are first disabled. Heating (_C) fields are then re-enabled unless usage is
    ''' R, and cooling (_F) fields unless usage is C. So R leaves only cooling, C only heating, and
    ''' AC, AV or AA both.
    ''' </summary>
    Public Sub Calor_Frio()
        txtTEW_F.Enabled = False
        txtTSW_F.Enabled = False
        txtTEA_F.Enabled = False
        txtHR_F.Enabled = False
        txtCW_F.Enabled = False
        txtTEW_C.Enabled = False
        txtTSW_C.Enabled = False
        txtTEA_C.Enabled = False
        txtHR_C.Enabled = False
        txtCW_C.Enabled = False
        If cmbUso.SelectedValue <> "R" Then
            txtTEW_C.Enabled = True
            txtTSW_C.Enabled = True
            txtTEA_C.Enabled = True
            txtHR_C.Enabled = True
            txtCW_C.Enabled = True
        End If
        If cmbUso.SelectedValue <> "C" Then
            txtTEW_F.Enabled = True
            txtTSW_F.Enabled = True
            txtTEA_F.Enabled = True
            txtHR_F.Enabled = True
            txtCW_F.Enabled = True
        End If
        ' Must run after the enabling above, because Caudal_Dif disables the TSW and CW boxes
        ' again and re-enables only those its calculation mode needs.
        Caudal_Dif()
        SacaPic()
    End Sub

    ''' <summary>
    ''' Every TSW and CW box is reset to zero and disabled first. In flow mode the CW boxes get the
    ''' model's average flow from VWMedio, side "R" for cooling and "C" for heating. In temperature
    ''' mode the TSW boxes get fixed outlets: 12.0 for cooling, 40.0 for heating.
    ''' </summary>
    Private Sub Caudal_Dif()
        txtTSW_F.Enabled = False
        ' With the "#0.0" format zero shows as "0.0", using the current culture's decimal
        ' separator.
        txtTSW_F.Text = 0.ToString("#0.0")
        txtTSW_C.Enabled = False
        txtTSW_C.Text = 0.ToString("#0.0")
        txtCW_F.Enabled = False
        txtCW_F.Text = 0.ToString("#0")
        txtCW_C.Enabled = False
        txtCW_C.Text = 0.ToString("#0")

        If cmbCalculo.SelectedValue = "flow" Then

            If cmbUso.SelectedValue = "R" Then
                txtCW_F.Enabled = True
                txtCW_F.Text = _iModel.VWMedio(cmbTipo.SelectedValue, cmbModelo.SelectedValue, cmbInstalacion.SelectedValue, "R", cmbVelocidad.SelectedValue)
            End If

            If cmbUso.SelectedValue = "C" Then
                txtCW_C.Enabled = True
                txtCW_C.Text = _iModel.VWMedio(cmbTipo.SelectedValue, cmbModelo.SelectedValue, cmbInstalacion.SelectedValue, "C", cmbVelocidad.SelectedValue)
            End If

            ' AC fills only the cooling flow and keeps heating flow at zero, while AV and AA fill
            ' both. All three set the heating inlet to 45.0.
            If cmbUso.SelectedValue = "AC" Then
                txtTEW_C.Text = Format(45, "#0.0")
                txtCW_F.Enabled = True
                txtCW_F.Text = _iModel.VWMedio(cmbTipo.SelectedValue, cmbModelo.SelectedValue, cmbInstalacion.SelectedValue, "R", cmbVelocidad.SelectedValue)
                txtCW_C.Enabled = False
                txtCW_C.Text = 0.ToString("#0")
            End If

            If cmbUso.SelectedValue = "AV" Then
                txtTEW_C.Text = Format(45, "#0.0")
                txtCW_F.Enabled = True
                txtCW_F.Text = _iModel.VWMedio(cmbTipo.SelectedValue, cmbModelo.SelectedValue, cmbInstalacion.SelectedValue, "R", cmbVelocidad.SelectedValue)
                txtCW_C.Enabled = True
                txtCW_C.Text = _iModel.VWMedio(cmbTipo.SelectedValue, cmbModelo.SelectedValue, cmbInstalacion.SelectedValue, "C", cmbVelocidad.SelectedValue)
            End If
            If cmbUso.SelectedValue = "AA" Then
                txtTEW_C.Text = Format(45, "#0.0")
                txtCW_F.Enabled = True
                txtCW_F.Text = _iModel.VWMedio(cmbTipo.SelectedValue, cmbModelo.SelectedValue, cmbInstalacion.SelectedValue, "R", cmbVelocidad.SelectedValue)
                txtCW_C.Enabled = True
                txtCW_C.Text = _iModel.VWMedio(cmbTipo.SelectedValue, cmbModelo.SelectedValue, cmbInstalacion.SelectedValue, "C", cmbVelocidad.SelectedValue)
            End If
        Else
            ' Worked case: temperature mode with usage AV gives TSW_F 12.0, TSW_C 40.0, both CW
            ' boxes 0 and TEW_C 45.0.
            If cmbUso.SelectedValue = "R" Then
                txtTSW_F.Enabled = True
                txtTSW_F.Text = 12.ToString("#0.0")
            End If
            If cmbUso.SelectedValue = "C" Then
                txtTSW_C.Enabled = True
                txtTSW_C.Text = 40.ToString("#0.0")
            End If
            If cmbUso.SelectedValue = "AC" Then
                txtTEW_C.Text = Format(45, "#0.0")
                txtTSW_F.Enabled = True
                txtTSW_F.Text = 12.ToString("#0.0")
                txtTSW_C.Enabled = False
                txtTSW_C.Text = 0.ToString("#0.0")
            End If
            If cmbUso.SelectedValue = "AV" Then
                txtTEW_C.Text = Format(45, "#0.0")
                txtTSW_F.Enabled = True
                txtTSW_F.Text = 12.ToString("#0.0")
                txtTSW_C.Enabled = True
                txtTSW_C.Text = 40.ToString("#0.0")
            End If
            If cmbUso.SelectedValue = "AA" Then
                txtTEW_C.Text = Format(45, "#0.0")
                txtTSW_F.Enabled = True
                txtTSW_F.Text = 12.ToString("#0.0")
                txtTSW_C.Enabled = True
                txtTSW_C.Text = 40.ToString("#0.0")
            End If
        End If
        ' Limits are applied only after every field has its final value and enabled state.
        limitesForm()
    End Sub

    ''' <summary>
    ''' Whichever input is not selected is disabled and set to 0, so only one of Vzu and Ps carries
    ''' a value.
    ''' </summary>
    Private Sub Entrada()
        If cmbEntra.SelectedValue = "VZU" Then
            txtVzu.Enabled = True
            txtPs.Enabled = False
            txtPs.Text = 0
        Else
            txtPs.Enabled = True
            txtVzu.Enabled = False
            txtVzu.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' Fills only the active entry box with the model's average Vzu or Ps for the current type,
    ''' model, installation, filters and speed, then refreshes the dependent fields. Any exception
    ''' leaves the boxes as they were.
    ''' </summary>
    Private Sub Medios()
        Try
            If cmbEntra.SelectedValue = "VZU" Then
                txtVzu.Text = _iModel.VzuMedio(cmbTipo.SelectedValue, cmbModelo.SelectedValue, cmbInstalacion.SelectedValue, cmbFiltros.SelectedValue, cmbVelocidad.SelectedValue)
            Else
                txtPs.Text = _iModel.PsMedio(cmbTipo.SelectedValue, cmbModelo.SelectedValue, cmbInstalacion.SelectedValue, cmbFiltros.SelectedValue, cmbVelocidad.SelectedValue)
            End If
            Caudal_Dif()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SacaPic()
        Try
            ' Key is the installation value plus FRIO for R, CALOR for C, or FRIOCALOR for any
            ' other usage. For example, L4 with AA gives "L4FRIOCALOR".
            Dim DirPic As String = cmbInstalacion.SelectedValue & If(cmbUso.SelectedValue = "R", "FRIO", If(cmbUso.SelectedValue = "C", "CALOR", "FRIOCALOR"))
            ' If the lookup fails or the object is not a Bitmap, the exception is discarded and
            ' the previous image stays.
            picDibu.Image = CType(rm.GetObject(DirPic), Bitmap)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Speeds 5 and 4 exist only for NBS-100; 3, 2 and 1 are always listed, with 3 as the default.
    ''' </summary>
    Public Sub IniCmbVelocidad()
        Dim lista As New List(Of controles.comun.cmbItems)

        If cmbTipo.SelectedValue.Equals("NBS-100") Then
            lista.Add(New controles.comun.cmbItems("5", ""))
            lista.Add(New controles.comun.cmbItems("4", ""))
        End If
        lista.Add(New controles.comun.cmbItems("3", ""))
        lista.Add(New controles.comun.cmbItems("2", ""))
        lista.Add(New controles.comun.cmbItems("1", ""))

        IniCombo(Me.cmbVelocidad, lista, "3")

    End Sub

#Region "Menu"
    ''' <summary>
    ''' Both sides are upper-cased, so the match ignores case. Linear shows BIM and hides the
    ''' configuration, project, store and documents items; Trimble shows BIM and leaves the rest
    ''' untouched; anything else, including the empty default, hides BIM.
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
    ''' Dispatches on the clicked item's Name. Grid actions run only when the grid has rows, and
    ''' pass the current row's bound NBSDTO. tsInfo does nothing.
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Dim Nom As String = e.ClickedItem.Name
            Select Case Nom
                Case "tsBIM"
                    If dgModelsNBS.Rows.Count > 0 Then shootNBS(CType(dgModelsNBS.CurrentRow.DataBoundItem, SelroLix.NBS.DTOs.NBSDTO))
                Case "tsCalculo"
                    Calcula()
                Case "tsReset"
                    ReseteaCh()
                Case "tsInfo"
                Case "tsConfor"
                    reLanza()
                Case "tsSD"
                    If dgModelsNBS.Rows.Count > 0 Then lanzaSD(CType(dgModelsNBS.CurrentRow.DataBoundItem, SelroLix.NBS.DTOs.NBSDTO))
                Case "tsProyecto"
                    If dgModelsNBS.Rows.Count > 0 Then GrabarLinea(CType(dgModelsNBS.CurrentRow.DataBoundItem, SelroLix.NBS.DTOs.NBSDTO))
                Case "tsFicha"
                    If dgModelsNBS.Rows.Count > 0 Then InformaNBS()
                Case "tsAlmacen"
                    ' The store view opens only when AlmacenNBS holds at least one entry.
                    If AlmacenNBS.Count > 0 Then miAlmacen()
                Case "tsDocumentos"
                    ' Each click opens a new, non-modal documents window.
                    Dim vtn As New frmDocumentos("NBS")
                    vtn.Show()
                Case "tsSalir"
                    Me.Close()
            End Select

        Catch ex As datos.Excepcion.clsError
            ' clsError errors are shown as they are; any other exception is wrapped in objError
            ' with the "NBS" tag first.
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "NBS"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub ReseteaCh()
        Try
            ' Binding an empty list clears the results grid before the selection combos are
            ' rebuilt.
            actDatos(Of SelroLix.NBS.DTOs.NBSDTO)(Me.dgModelsNBS, New List(Of SelroLix.NBS.DTOs.NBSDTO))
            msjTotal.Text = ""
            Me.IniCmbModelos()
            Me.IniCmbNL()
            Me.IniCmbBateria()
            Me.clear_txtFiltro()
            ' Vzu and Ps defaults (500 and 20) are written before the entry combo is rebuilt.
            Me.txtVzu.Text = 500.ToString("#0")
            Me.txtPs.Text = 20.ToString("#0")
            Me.btnCurva.Checked = False
            Me.IniCmbPosConexW()
            Me.IniCmbMarcoBoca()
            Me.InicmbExtraccionFiltro()
            Me.IniCmbMezcla()
            Me.IniCmbEntra()
            Me.IniCmbCalculo()
            ' Speed is reset by selecting "3" directly, so the list built for the current type is
            ' kept.
            Me.cmbVelocidad.SelectedValue = "3"
            Me.limitesForm()
            Botonera.BontonClick(spnInicio.Tag)
        Catch ex As datos.Excepcion.clsError
            'lo saco por aqui para que muestre el error
            Throw ex
        Catch ex As Exception
            ' Other exceptions go into the shared objError and are rethrown, leaving display to
            ' the caller.
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub

#End Region

End Class
