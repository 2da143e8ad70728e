' Sets up and drives a calculation form. On load it creates the CULTRASLService model, applies
' translated texts, places the layer panels, sets the tab order, resets state, and shows the image
' and help page before replaying any startup data. The helpers here fill the use, flow-unit and
' calculation combos, whose selection changes call the dependent update routines. The splitter
' layout follows the visibility of spnImg, and Enter in a control runs Calcula.
Option Compare Text
Option Explicit On
Imports belvovia.controles
Imports belvovia.controles.comun
Imports SelroLix.Enumeraciones
Imports SelroLix.CULTRASL
Partial Public Class frmCULTRASL
    Inherits belvovia.controles.frmBaseA

    Private Sub frmCULTRASL_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' Linear is checked first, so when both flags are set only "Linear" is passed; with
            ' neither an empty string is passed.
            tsMenuBIMCheck(If(withBIMLinear, "Linear", If(withBIMTrimble, "Trimble", "")))

            ' Name is set before clsIdiomas is built from Me.Name, so translations are looked up
            ' under "frmCULTRASL" rather than the designer name.
            Me.Name = "frmCULTRASL"
            ' This is a shared Control property, so it turns the check off for every control in
            ' the process, not only this form.
            CheckForIllegalCrossThreadCalls = False

            _iModel = New CULTRASLService()
            _iModel.Idioma = _idioma

            Me.spcGrande.Panel2MinSize = 240

            ' idiomaForm must exist before CargarIdiomas and before any combo builder that calls
            ' getListadoDT.
            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)
            CargarIdiomas()

            iniciaCapas(spcGrande.Panel1)

            Botonera.VB_Load()

            Tabulame()

            ReseteaCh()

            Me.picCULTRASL.Image = CType(rm.GetObject("CULTRASL"), System.Drawing.Bitmap)

            Me.Navegar(rutaGaleria + "HELP\CULTRASL.mht")

            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                ' Startup data is applied once: after being passed to lanzame it is deleted.
                datosIni.Delete()
            End If
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "CULTRASL"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)

            ' The caption is copied after translation, so the window title follows the chosen
            ' language.
            Me.Text = Me.miTitulo.Text

        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Only direct children of pnl are examined, and only panels with a non-empty Tag count as
    ''' layers. All of them sit at (4,22); spnImg is 980x552 and the rest are 980x350.
    ''' </summary>
    Private Sub iniciaCapas(pnl As Control)
        For Each ctrl As Control In pnl.Controls
            If TypeOf ctrl Is Panel Then
                If (CType(ctrl, Panel).Tag <> "") Then
                    CType(ctrl, Panel).Location = New Point(4, 22)
                    If CType(ctrl, Panel).Name = "spnImg" Then
                        CType(ctrl, Panel).Size = New Size(980, 552)
                    Else
                        CType(ctrl, Panel).Size = New Size(980, 350)
                    End If
                End If
            End If
        Next
    End Sub

    Private Sub siFoco(ByVal sender As Object, ByVal e As System.EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            ' The minimum is dropped to 0 before moving the splitter down to 572, so the old
            ' 240-pixel minimum does not constrain the smaller Panel2.
            Me.spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            ' The distance is moved first and the minimum raised afterwards to the height of Panel2, so
            ' Panel2 keeps all the space below the splitter and the splitter cannot be dragged
            ' lower.
            spcGrande.SplitterDistance = 375
            Me.spcGrande.Panel2MinSize = Me.spcGrande.Panel2.Height

        End If

    End Sub

    ''' <summary>
    ''' One handler frames three controls: a 2-pixel stroke centred on a rectangle inset by 1 stays
    ''' inside the control's bounds. Width and Height are read late-bound from sender.
    ''' </summary>
    Private Sub frm_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles spnResultado.Paint, spnInicio.Paint, picCULTRASL.Paint
        Using lapiz As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(lapiz, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using

    End Sub

    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Keys other than Enter are ignored.
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub

    ''' <summary>
    ''' Each control's TabIndex is its position in kOrdenTabControles plus one, and empty entries
    ''' leave a gap. For ("txtA","","txtB"), txtA gets 1 and txtB gets 3. Names that fail lookup are
    ''' skipped so the rest are still set.
    ''' </summary>
    Sub Tabulame()
        Dim elControl As String = ""
        For i As Integer = 0 To kOrdenTabControles.Length - 1
            elControl = kOrdenTabControles(i)
            Try
                If elControl <> "" Then
                    FormCtrlByName(elControl).TabIndex = i + 1
                End If
            Catch ex As Exception

            End Try
        Next
    End Sub

    Sub iniValues()
        Try
            Dim datosDefault As CULTRASLValuesCalc = New CULTRASLValuesCalc()

            ' fill receives the current texts before any are overwritten, so it sees the old Vr,
            ' not 10.
            datosDefault.fill(txtVr.Text, txtTEW_F.Text, txtTSW_F.Text, txtTR_F.Text, txtHR_F.Text, txtCW_F.Text, txtTEW_C.Text, txtTSW_C.Text, txtTR_C.Text, txtHR_C.Text, txtCW_C.Text, txtVpr.Text, txtTPR_F.Text, txtHRP_F.Text, txtTPR_C.Text, txtHRP_C.Text)

            ' Defaults come from the selected use. Altitude and Vr are then reset to 0 and 10.0
            ' whatever the use. "#0.0" turns 7.04 into "7.0", and "#0" turns 55.6 into "56".
            datosDefault.initialize(cmbUso.SelectedValue)

            txtAltitud.Text = Format(0, "#0")
            txtVr.Text = 10.ToString("#0.0")
            txtTEW_F.Text = datosDefault.Tewf.ToString("#0.0")
            txtTSW_F.Text = datosDefault.Tswf.ToString("#0.0")
            txtTR_F.Text = datosDefault.Trf.ToString("#0.0")
            txtHR_F.Text = datosDefault.Hrf.ToString("#0")
            txtCW_F.Text = datosDefault.Cwf.ToString("#0")
            txtTEW_C.Text = datosDefault.Tewc.ToString("#0.0")
            txtTSW_C.Text = datosDefault.Tswc.ToString("#0.0")
            txtTR_C.Text = datosDefault.Trc.ToString("#0.0")
            txtHR_C.Text = datosDefault.Hrc.ToString("#0")
            txtCW_C.Text = datosDefault.Cwc.ToString("#0")
            txtVpr.Text = datosDefault.Vpr.ToString("#0.0")
            txtTPR_F.Text = datosDefault.Tprf.ToString("#0.0")
            txtTPR_C.Text = datosDefault.Tprc.ToString("#0.0")
            txtHRP_F.Text = datosDefault.Hrf.ToString("#0")
            txtHRP_C.Text = datosDefault.Hrc.ToString("#0")

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "CULTRASL"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Sub IniCmbUso()
        Try
            Dim cmbItems As List(Of cmbItems) = New List(Of cmbItems)

            ' An installation of R3 yields R, C, AC and AV, R1 yields only C, and L4 yields only
            ' AA. Any other value leaves the list empty.
            If cmbInstalacion.SelectedValue.Equals("R3") Then cmbItems.Add(New cmbItems("R", IdiomaObj("U01", idiomaForm.getListadoDT)))

            If "R1,R3".Contains(cmbInstalacion.SelectedValue) Then cmbItems.Add(New cmbItems("C", IdiomaObj("U02", idiomaForm.getListadoDT)))

            If cmbInstalacion.SelectedValue.Equals("R3") Then cmbItems.Add(New cmbItems("AC", IdiomaObj("U03", idiomaForm.getListadoDT)))

            If cmbInstalacion.SelectedValue.Equals("R3") Then cmbItems.Add(New cmbItems("AV", IdiomaObj("U04", idiomaForm.getListadoDT)))

            If cmbInstalacion.SelectedValue.Equals("L4") Then cmbItems.Add(New cmbItems("AA", IdiomaObj("U05", idiomaForm.getListadoDT)))

            ' Exceptions are swallowed here, so a failure leaves cmbUso as it was.
            IniCombo(cmbUso, cmbItems, "")

        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmbUso_Changed(sender As Object, e As EventArgs) Handles cmbUso.SelectedValueChanged
        ' A use change runs the picture, heating/cooling and primary-air updates in this order.
        SacaPic()
        Calor_Frio()
        aireprimario()
    End Sub
    Sub IniCmbVrVar()
        Try
            Dim cmbItems As List(Of cmbItems) = New List(Of cmbItems)

            cmbItems.Add(New cmbItems("vmh", "m³/h"))
            cmbItems.Add(New cmbItems("vls", "l/s"))
            cmbItems.Add(New cmbItems("volt", "V"))

            ' The offered units are m³/h, l/s and V, with "volt" preselected.
            IniCombo(Me.cmbVrVar, cmbItems, "volt")

        Catch ex As Exception
            objError.MsgAnexo = "CULTRASL"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Sub IniCmbCalculo()
        Try
            Dim cmbItems As List(Of cmbItems) = New List(Of cmbItems)

            cmbItems.Add(New cmbItems("flow", IdiomaObj("CA01", idiomaForm.getListadoDT)))
            cmbItems.Add(New cmbItems("temp", IdiomaObj("CA02", idiomaForm.getListadoDT)))

            ' Temperature is the preselected calculation mode.
            controles.frmBaseA.IniCombo(Me.cmbCalculo, cmbItems, "temp")

        Catch ex As Exception
            objError.MsgAnexo = "CULTRASL"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub cmbCalculo_Changed(sender As Object, e As EventArgs) Handles cmbCalculo.SelectedValueChanged
        Call flowTemp()
    End Sub
End Class
