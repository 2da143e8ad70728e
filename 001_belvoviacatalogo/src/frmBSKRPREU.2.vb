' Drives the BSKRPREU calculator form, which inherits from frmBaseA. On load it builds the model
' object, loads language strings, lays out the stacked panels, and shows the model image and help
' page. It then applies any preselected model and pending input data. Combo initializers fill
' option lists from fixed items or from iModel, and changing the execution type rebuilds the
' length list. Errors go to msgError: clsError is shown as-is, and other exceptions are wrapped in
' objError with a tag.
Option Compare Text

Partial Public Class frmBSKRPREU
    Inherits belvovia.controles.frmBaseA

    Private Sub frmBSKRPREU_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Name = "frmBK"
            ' Passes "Linear" when withBIMLinear is set, otherwise "Trimble" when withBIMTrimble
            ' is set, otherwise an empty string, so Linear wins if both flags are set.
            tsMenuBIMCheck(If(withBIMLinear, "Linear", If(withBIMTrimble, "Trimble", "")))

            ' iModel must exist before IniCmbLongitudes or IniCmbNW run, since both read lists
            ' from it.
            iModel = New Calculators.SoldeVo.Compuertas.clsBSKRPREU
            iModel.Idioma = idioma

            ' 287 is the same distance siFoco restores when the image panel is hidden.
            spcGrande.SplitterDistance = 287

            idiomaForm = New belvovia.datos.Aplicacion.Grupos.clsIdiomas(idioma, Me.Name)
            CargarIdiomas()

            iniciaCapas(spcGrande.Panel1)

            Botonera.VB_Load()

            Me.Tabulame(kOrdenTabControles)
            ReseteaCh()
            ' The resource key is the selected model with hyphens turned into underscores plus
            ' "_x", so a value "A-B" looks up "A_B_x".
            picBK.Image = CType(rm.GetObject(cmbModelo.SelectedValue.Replace("-", "_") & "_x"), Bitmap)

            ' The path is rutaGaleria followed by "HELP\", the model value and ".mht".
            Navegar(String.Format("{0}HELP\{1}.mht", rutaGaleria, cmbModelo.SelectedValue))

            ' miModelo is applied once and then cleared, so a later load does not reselect it.
            If miModelo <> "" Then
                cmbModelo.Focus()
                cmbModelo.SelectedValue = miModelo
                miModelo = ""
            End If
            ' Pending input is passed to lanzame and then deleted, so it is used only once.
            If Not datosIni Is Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch exG As datos.Excepcion.clsError
            msgError(exG)
        Catch ex As Exception
            objError.MsgAnexo = "BK"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = "BSKRPREU"
            miTitulo.Text = miTitulo.Text.Replace("[T]", "BSKRPREU")
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Only direct children of pnl are checked, and only panels with a non-empty Tag are moved.
    ''' spnImg gets the taller 775x570 size, and the rest get 775x258.
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each ctrl As Control In pnl.Controls
            If TypeOf ctrl Is Panel Then
                If CType(ctrl, Panel).Tag <> "" Then
                    CType(ctrl, Panel).Location = New Point(4, 22)
                    If CType(ctrl, Panel).Name = "spnImg" Then
                        CType(ctrl, Panel).Size = New Size(775, 570)
                    Else
                        CType(ctrl, Panel).Size = New Size(775, 258)
                    End If
                End If
            End If
        Next
    End Sub
    Private Sub siFoco(sender As Object, e As System.EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            ' The minimum size is dropped before the splitter moves to 570, so the old minimum
            ' does not block the larger distance.
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 570
            Return
        End If
        spcGrande.SplitterDistance = 287
        ' The right panel's minimum becomes the remaining width, so a 1000-wide container gives
        ' 713.
        spcGrande.Panel2MinSize = spcGrande.Width - spcGrande.SplitterDistance
    End Sub
    Private Sub frm_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint, picBK.Paint, spnResultado.Paint, spnImg.Paint
        Using lapiz As New Pen(Color.DarkGray, 2)
            ' The border is 2 px and inset by one pixel, and its size is read late-bound from
            ' whichever control raised Paint.
            e.Graphics.DrawRectangle(lapiz, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub
    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub
    Public Sub clear_txtFiltro()
        Try
            'Metemos los valores por defecto.
            txtVzu.Text = String.Format("{0:#,##0}", 0)
            txtVstirn.Text = String.Format("{0:#0.#}", 0)
            txtApt.Text = String.Format("{0:#0}", 0)
            txtLwaST.Text = String.Format("{0:#0}", 0)
        Catch exG As datos.Excepcion.clsError
            msgError(exG)
        Catch ex As Exception
            objError.MsgAnexo = "BK"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub InicmbModels()
        Try
            Dim _itms As New List(Of belvovia.controles.comun.cmbItems)
            _itms.Add(New belvovia.controles.comun.cmbItems("BSKRPREU", ""))
            IniCombo(cmbModelo, _itms, "BSKRPREU")
        Catch ex As Exception
            objError.MsgAnexo = "BSKRPREU"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub InicmbEjecuta()
        Try
            Dim _itms As New List(Of belvovia.controles.comun.cmbItems)
            _itms.Add(New belvovia.controles.comun.cmbItems("F", IdiomaObj("E01", idiomaForm.getListadoDT)))
            _itms.Add(New belvovia.controles.comun.cmbItems("S", IdiomaObj("E02", idiomaForm.getListadoDT)))
            ' "S" is the initial selection, which raises cmbEjecuta's change handler.
            IniCombo(cmbEjecuta, _itms, "S")
        Catch ex As Exception
            objError.MsgAnexo = "BSKRPREU"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub cmbEjeccuta_Changed(sender As Object, e As EventArgs) Handles cmbEjecuta.SelectedValueChanged
        ' Both checks are evaluated, and the key joins model and execution with a hyphen, giving
        ' "BSKRPREU-S".
        If Not IsNothing(sender.SelectedValue) And Not IsNothing(cmbModelo.SelectedValue) Then
            IniCmbLongitudes(String.Format("{0}-{1}", cmbModelo.SelectedValue, cmbEjecuta.SelectedValue))
        End If
    End Sub
    Public Sub IniCmbActuador()
        Try
            Dim _itms As New List(Of belvovia.controles.comun.cmbItems)
            _itms.Add(New belvovia.controles.comun.cmbItems("M", IdiomaObj("A01", idiomaForm.getListadoDT)))
            _itms.Add(New belvovia.controles.comun.cmbItems("A", IdiomaObj("A02", idiomaForm.getListadoDT)))
            IniCombo(cmbActua, _itms, "")
        Catch ex As Exception
            objError.MsgAnexo = "BSKRPREU"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbCalculo()
        Try
            Dim _itms As New List(Of belvovia.controles.comun.cmbItems)
            ' Order matters because revisaCalculo treats index 0 as Vzu and any other index as
            ' Vstirn.
            _itms.Add(New belvovia.controles.comun.cmbItems("Vzu", "m³/h"))
            _itms.Add(New belvovia.controles.comun.cmbItems("Vstirn", "m/s"))
            IniCombo(cmbCalculo, _itms, "")
        Catch ex As Exception
            objError.MsgAnexo = "BSKRPREU"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub cmbCalculo_Changed(sender As Object, e As EventArgs) Handles cmbCalculo.SelectedValueChanged
        If Not IsNothing(sender.SelectedValue) Then
            revisaCalculo()
        End If
    End Sub
    Public Sub revisaCalculo()
        ' Both inputs are hidden and zeroed before one is shown, so a value typed in one mode
        ' never carries into the other.
        txtVzu.Visible = False
        txtVstirn.Visible = False

        txtVzu.Text = 0
        txtVstirn.Text = 0

        If cmbCalculo.SelectedIndex = 0 Then
            lblCaudal.Text = "Vzu"
            txtVzu.Visible = True
        Else
            lblCaudal.Text = "Vstirn"
            txtVstirn.Visible = True
        End If
    End Sub
    Public Sub IniCmbLongitudes(modelo As String)
        Try
            cmbL.Items.Clear()
            ' The list is replaced for the given model key, and selecting index 0 throws on an
            ' empty list, which is caught below.
            cmbL.Items.AddRange(iModel.Longitudes(modelo))
            cmbL.SelectedIndex = 0
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbNW()
        Try
            cmbNW.Items.Clear()
            cmbNW.Items.AddRange(iModel.Diametros)
            ' The text is set to "0" without selecting any list item.
            cmbNW.Text = "0"
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
End Class
