' Sets up and drives a diffuser selection form that collects inputs, shows matching resource
' images and fills dependent option lists. On load it sets up the BIM menu, text lists, a
' ZenlaTo.Difusores.clsDQJ model, translated texts, panel layout, buttons and tab order, then
' resets the form and loads the help page. A model code left in miModelo preselects the combos,
' and pending datosIni data is replayed once. Each list initialiser builds cmbItems and hands them
' to IniCombo, and changing the execution rebuilds the blade list and swaps the picture. Option
' Compare Text makes the = and <> string tests below case-insensitive.
Option Compare Text
Imports belvovia.controles.superFrm
Partial Public Class frmDQJ
    Inherits belvovia.controles.frmBaseA


    Private Sub frmDQJ_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            tsMenuBIMCheck(If(withBIMLinear, "Linear", If(withBIMTrimble, "Trimble", "")))
            chargeTxtList()
            iModel = New ZenlaTo.Difusores.clsDQJ
            iModel.Idioma = _idioma
            cuadros = iModel.cuadroFn("DQJ")
            spcGrande.Panel2MinSize = 240
            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)
            CargarIdiomas()
            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()
            Tabulame(kTabControles)
            resetForm()
            Navegar(String.Format("{0}HELP\{1}.mht", rutaGaleria, "DQJ"))

            ' The code is split by position, so "DQJ-Q-SR" gives type "DQJ" (0,3), execution "Q"
            ' (4,1) and blades "SR" (6,2). A code shorter than 8 characters makes Substring throw,
            ' which the generic Catch reports. Execution is set before blades because its change
            ' rebuilds the blade list. Clearing miModelo stops a second use.
            If miModelo <> "" Then
                cmbTipo.SelectedValue = miModelo.Substring(0, 3)
                cmbEjecucion.SelectedValue = miModelo.Substring(4, 1)
                cmbLamasDis.SelectedValue = miModelo.Substring(6, 2)
                miModelo = ""
                txtVZU.Focus()
            End If

            ' lanzame applies the pending data, and Delete consumes it so it is not replayed.
            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DQJ"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub CargarIdiomas()
        Try
            ' Control texts and tooltips come from the same language table. The window title is
            ' then copied from the translated miTitulo label.
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#Region "Redimensionado"

    ''' <summary>
    ''' Only direct children of the given panel are checked, with no recursion. A Panel whose Tag is
    ''' Nothing equals "" in VB and is left where it is. Tagged panels stack at (4,22): spnImg is
    ''' 729x550, and the others are 729x290.
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each ct As Control In pnl.Controls
            If TypeOf ct Is Panel Then
                With CType(ct, Panel)
                    If .Tag <> "" Then
                        .Location = New Point(4, 22)
                        If .Name = "spnImg" Then
                            .Size = New Size(729, 550)
                        Else
                            .Size = New Size(729, 290)
                        End If

                    End If
                End With
            End If
        Next
    End Sub
    ''' <summary>
    ''' SplitterDistance must leave room for Panel2MinSize. The minimum is dropped to 0 before
    ''' moving to 572, and restored only after moving back to 314.
    ''' </summary>
    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            spcGrande.SplitterDistance = 314
            ' Panel2's minimum goes back to the 240 set on load.
            spcGrande.Panel2MinSize = 240
        End If
    End Sub

#End Region

    ''' <summary>
    ''' A 2-pixel pen is centred on its path. Insetting by 1 keeps the border inside the control: a
    ''' 100x50 control gets the rectangle (1,1,98,48). Width and Height are read late-bound from
    ''' sender.
    ''' </summary>
    Private Sub frm_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint, picDQJ.Paint, spnImg.Paint, picI.Paint, picD.Paint, picF.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    Public Overrides Sub control_Enter(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then Calcula()
    End Sub
    ''' <summary>
    ''' Each input box and its r* result twin are zeroed with the same format, so "#0.0" and "#0.0#"
    ''' both show "0.0". The boxes are then unlocked through unlockAll.
    ''' </summary>
    Public Sub iniValues()
        Try
            txtVZU.Text = 0.ToString("#0")
            txtLWA.Text = 0.ToString("#0")
            txtAPT.Text = 0.ToString("#0")
            txtX.Text = 0.ToString("#0.0")
            txtY.Text = 0.ToString("#0.0")
            txtVMAX.Text = 0.ToString("#0.00")
            txtATK.Text = 0.ToString("#0.0")
            txtXKR.Text = 0.ToString("#0.0")

            txtATH.Text = 0.ToString("#0.0")
            txtYH.Text = 0.ToString("#0.0")

            txtI.Text = 0.ToString("#0.0")
            txtTV.Text = 0.ToString("#0.00")

            rVzu.Text = 0.ToString("#0")
            rLwa.Text = 0.ToString("#0")
            rApt.Text = 0.ToString("#0")
            rX.Text = 0.ToString("#0.0#")
            rY.Text = 0.ToString("#0.0#")
            rVmax.Text = 0.ToString("#0.00")
            rAtk.Text = 0.ToString("#0.0")
            rXkr.Text = 0.ToString("#0.0")

            rATH.Text = 0.ToString("#0.0")
            rYH.Text = 0.ToString("#0.0")

            rI.Text = 0.ToString("#0.0")
            rTv.Text = 0.ToString("#0.00")
            unlockAll(allTxt)
        Catch ex As Exception
            objError.MsgAnexo = "DQJ"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Only one type, "DQJ", is offered.
    ''' </summary>
    Public Sub IniCmbTipo()
        Try
            Dim listaTipo As New List(Of controles.comun.cmbItems)
            listaTipo.Add(New controles.comun.cmbItems("DQJ", ""))

            IniCombo(cmbTipo, listaTipo, "")
        Catch ex As Exception
            objError.MsgAnexo = "DQJ"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbEjecucion()
        Try
            Dim listaEjecucion As New List(Of controles.comun.cmbItems)
            listaEjecucion.Add(New controles.comun.cmbItems("Q", ""))
            listaEjecucion.Add(New controles.comun.cmbItems("R", ""))
            listaEjecucion.Add(New controles.comun.cmbItems("S", ""))
            IniCombo(cmbEjecucion, listaEjecucion, "")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbEjecucion_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbEjecucion.SelectedValueChanged
        IniCmbLamasDis()
    End Sub
    ''' <summary>
    ''' "SR" is always offered, and "SQ" only for executions Q and S.
    ''' </summary>
    Public Sub IniCmbLamasDis()
        Try
            Dim listaLamasDis As New List(Of controles.comun.cmbItems)

            listaLamasDis.Add(New controles.comun.cmbItems("SR", ""))
            ' String.Contains is ordinal and ignores Option Compare Text. With no selected
            ' execution, CStr gives "", which every string contains, so SQ is added. Execution "R"
            ' gives SR alone.
            If "Q,S".Contains(CStr(cmbEjecucion.SelectedValue)) Then
                listaLamasDis.Add(New controles.comun.cmbItems("SQ", ""))
            End If

            IniCombo(cmbLamasDis, listaLamasDis, "")
        Catch ex As Exception

        End Try
    End Sub
    Public Sub IniCmbAire()
        Try
            Dim listaAire As New List(Of controles.comun.cmbItems)
            ' Supply is "Z" and return is "A", and supply is preselected.
            listaAire.Add(New controles.comun.cmbItems("Z", IdiomaObj("btnImpulsion", idiomaForm.getListadoDT)))
            listaAire.Add(New controles.comun.cmbItems("A", IdiomaObj("btnRetorno", idiomaForm.getListadoDT)))

            IniCombo(cmbAire, listaAire, "Z")
        Catch ex As Exception

        End Try
    End Sub

    Public Sub IniCmbCompuerta()
        Try
            Dim listaCompuerta As New List(Of controles.comun.cmbItems)

            ' The value is an opening percentage: 100 for open (the default) and 0 for closed.
            listaCompuerta.Add(New controles.comun.cmbItems("100", IdiomaObj("btnAbierta", idiomaForm.getListadoDT)))
            listaCompuerta.Add(New controles.comun.cmbItems("0", IdiomaObj("btnCerrada", idiomaForm.getListadoDT)))

            IniCombo(cmbCompuerta, listaCompuerta, "100")
        Catch ex As Exception

        End Try
    End Sub

    Public Sub IniCmbLamasVena(ByVal aire As String)
        Try
            Dim listaVena As New List(Of controles.comun.cmbItems)
            ' Return air ("A", in any case) allows only blade setting C. Any other value allows A,
            ' B and V, with B preselected.
            If aire = "A" Then
                listaVena.Add(New controles.comun.cmbItems("C", ""))
            Else
                listaVena.Add(New controles.comun.cmbItems("A", ""))
                listaVena.Add(New controles.comun.cmbItems("B", ""))
                listaVena.Add(New controles.comun.cmbItems("V", ""))
            End If

            IniCombo(cmbVena, listaVena, If(aire = "A", "C", "B"))
        Catch ex As Exception

        End Try
    End Sub
    Public Sub IniCmbTecho()
        Try
            Dim listaTecho As New List(Of controles.comun.cmbItems)

            ' "SI" is left out when vena is V (or v). A missing selection compares unequal to "V",
            ' so SI is then offered. "NO" is always present.
            If cmbVena.SelectedValue <> "V" Then
                listaTecho.Add(New controles.comun.cmbItems("SI", IdiomaObj("btnTecho", idiomaForm.getListadoDT)))
            End If
            listaTecho.Add(New controles.comun.cmbItems("NO", IdiomaObj("btnVena", idiomaForm.getListadoDT)))

            IniCombo(cmbTecho, listaTecho, "")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub modelo_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbEjecucion.SelectedValueChanged, cmbLamasDis.SelectedValueChanged
        ' The three combo values name a resource, so "DQJ-Q-SR" looks up "DQJ_Q_SR". If no
        ' resource matches, the picture is cleared.
        Dim nombre As String = String.Format("{0}-{1}-{2}", cmbTipo.SelectedValue, cmbEjecucion.SelectedValue, cmbLamasDis.SelectedValue)
        Dim anterior As Image = picDQJ.Image
        picDQJ.Image = CType(rm.GetObject(nombre.Replace("-", "_")), Bitmap)
        ' The old bitmap is disposed only when a different object replaced it, so the image on
        ' show is never disposed.
        If anterior IsNot Nothing AndAlso anterior IsNot picDQJ.Image Then anterior.Dispose()
    End Sub
End Class
