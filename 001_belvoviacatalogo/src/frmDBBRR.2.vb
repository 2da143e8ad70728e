' Drives an input form for the DBBRR model. On load it sets the BIM toolbar mode, creates the
' model in iModel, applies language texts, lays out the panels and calls resetForm, which zeroes
' the inputs and refills the combos. The drive-mode combo is the main switch: checkVar and
' checkPic use its code to choose which input groups and pictures appear. Menu clicks act on the
' row selected in dgModels, read through dtModels' default view. Option Compare Text makes the
' string comparisons and Select Case matches here case-insensitive.
Option Compare Text

#Region " Imports "

Imports belvovia.datos.Enumerados
Imports GalvaVia
Imports belvovia.controles.comun

#End Region


Partial Class frmDBBRR
    Inherits controles.frmBaseA

#Region " Fields "

#End Region

#Region " Methods "

    ''' <summary>
    ''' The steps run in order. iModel must exist before IniCmbnw reads its NWs inside resetForm.
    ''' Language texts load before the layout. resetForm runs before lanzame, so saved input in
    ''' datosIni overwrites the defaults, and datosIni is deleted afterwards so it is applied once.
    ''' A clsError goes straight to msgError; any other exception is wrapped in objError tagged
    ''' "DBBRR".
    ''' </summary>
    Private Sub frmDBBRR_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            tsMenuBIMCheck(If(withBIMLinear, "Linear", If(withBIMTrimble, "Trimble", "")))
            Me.Name = "frmDBBRR"
            chargeTxtList()
            iModel = New GalvaVia.REJILLAS.DBBRR
            iModel.Idioma = _idioma
            Cuadros = iModel.cuadroFN("DBBRR")

            ' Starting minimum width for the right panel; siFoco changes it when spnImg is shown
            ' or hidden.
            spcGrande.Panel2MinSize = 240

            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)
            CargarIdiomas()
            picDBBRR.Image = CType(rm.GetObject("DBBRR"), Bitmap)
            'Texto Informacion / ayuda
            Navegar(String.Format("{0}HELP\{1}.mht", rutaGaleria, "DBBRR"))
            iniciaCapas(spcGrande.Panel1)

            Botonera.VB_Load()
            Tabulame(kTabControles)

            resetForm()
            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If

        Catch err As datos.Excepcion.clsError
            msgError(err)
        Catch ex As Exception
            objError.MsgAnexo = "DBBRR"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' The same language table feeds control captions (revisaIdioma) and tooltips (revisaTT). The
    ''' window title is copied from miTitulo only after miTitulo has been translated.
    ''' </summary>
    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = Me.miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Places every panel with a non-empty Tag at (4,22) so they overlap in one spot. spnImg is
    ''' sized 729x550 and the others 729x290.
    ''' </summary>
    Private Sub iniciaCapas(pnl As Control)
        For Each obj As Control In pnl.Controls
            If TypeOf obj Is Panel AndAlso CType(obj, Panel).Tag <> "" Then
                CType(obj, Panel).Location = New Point(4, 22)
                If CType(obj, Panel).Name = "spnImg" Then
                    CType(obj, Panel).Size = New Size(729, 550)

                Else
                    CType(obj, Panel).Size = New Size(729, 290)
                End If

            End If
        Next

    End Sub

    ''' <summary>
    ''' Going to the image panel clears Panel2MinSize first, so the splitter can move to 572 without
    ''' conflicting with the old minimum. Going back, the splitter moves to 314 first and the
    ''' minimum is then pinned to the remaining width; for example, a width of 1000 gives 686.
    ''' Swapping either order could set a SplitterDistance outside the allowed range.
    ''' </summary>
    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = spcGrande.Width - spcGrande.SplitterDistance
        End If
    End Sub

    ''' <summary>
    ''' One handler draws a 2-pixel dark gray frame for six controls. Width and Height are read
    ''' late-bound from sender, and the 1-pixel inset keeps the pen stroke inside the control.
    ''' </summary>
    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spnImg.Paint, spnInicio.Paint, picDBBRR.Paint, picImg1.Paint, picImg2.Paint, picHelp.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using

    End Sub

    ''' <summary>
    ''' Pressing Enter in an input control runs the calculation directly.
    ''' </summary>
    Public Overrides Sub control_Enter(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then Calcula()
    End Sub

    ''' <summary>
    ''' Every input except txtVk starts at zero, formatted to that field's precision; txtVk starts
    ''' at 3, shown as "3.0". The r controls get matching zeros, and rX's "#0.0#" pattern allows up
    ''' to two decimals. The decimal separator follows the current culture.
    ''' </summary>
    Public Sub iniValues()
        Try

            txtVk.Text = 3.ToString("#0.0")
            txtVZU.Text = 0.ToString("#0")
            txtLWA.Text = 0.ToString("#0")
            txtAPT.Text = 0.ToString("#0")
            txtX.Text = 0.ToString("#0.0")
            txtVMAX.Text = 0.ToString("#0.00")
            txtATH.Text = 0.ToString("#0.0")
            txtYH.Text = 0.ToString("#0.0")
            txtI.Text = 0.ToString("#0.0")
            txtTV.Text = 0.ToString("#0.00")

            rVzu.Text = 0.ToString("#0")
            rLwa.Text = 0.ToString("#0")
            rApt.Text = 0.ToString("#0")
            rX.Text = 0.ToString("#0.0#")
            rVmax.Text = 0.ToString("#0.00")
            rATH.Text = 0.ToString("#0.0")
            rYH.Text = 0.ToString("#0.0")
            rI.Text = 0.ToString("#0.0")
            rTv.Text = 0.ToString("#0.00")

        Catch ex As Exception
            objError.MsgAnexo = "DBBRR"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a single "DBBRR" entry with no preselected value.
    ''' </summary>
    Public Sub IniCmbTipo()
        Try
            Dim lista As New List(Of cmbItems)
            lista.Add(New cmbItems("DBBRR", ""))
            controles.frmBaseA.IniCombo(cmbTipo, lista, "")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The entries come from iModel.NWs, so iModel must be set before this runs.
    ''' </summary>
    Public Sub IniCmbnw()
        Try
            Dim lista As List(Of String)
            lista = iModel.NWs
            controles.frmBaseA.IniCombo(cmbNW, lista, "")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Four drive-mode codes with "B" preselected. A change in selection reaches checkVar and
    ''' checkPic through SelectedValueChanged.
    ''' </summary>
    Public Sub InicmbModImpulsion()
        Try
            Dim item As New List(Of cmbItems)
            item.Add(New cmbItems("E", ""))
            item.Add(New cmbItems("B", ""))
            item.Add(New cmbItems("V", ""))
            item.Add(New cmbItems("K", ""))
            controles.frmBaseA.IniCombo(cmbModImpulsion, item, "B")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmbModImpulsion_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbModImpulsion.SelectedValueChanged
        Try
            checkVar()
            checkPic()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Defaults to "SN"; choosing "SS" shows pnSSK through controlSSK.
    ''' </summary>
    Public Sub IniCmbSSK()
        Try
            Dim item As New List(Of cmbItems)
            item.Add(New cmbItems("SN", ""))
            item.Add(New cmbItems("SS", ""))
            controles.frmBaseA.IniCombo(cmbSSK, item, "SN")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbSSK_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbSSK.SelectedValueChanged
        controlSSK()
    End Sub

    ''' <summary>
    ''' Defaults to "100", the same value controlSSK forces when "SS" is chosen.
    ''' </summary>
    Public Sub IniCmbCompuerta()
        Try
            Dim item As New List(Of cmbItems)
            item.Add(New cmbItems("25", ""))
            item.Add(New cmbItems("50", ""))
            item.Add(New cmbItems("100", ""))
            controles.frmBaseA.IniCombo(cmbCompuerta, item, "100")
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' All three optional groups are hidden first, then "E"/"B" shows the Vmax group and "V"/"K"
    ''' shows the Ath and Yh groups. An unknown code leaves all three hidden. Each hidden input is
    ''' reset to zero, while each visible one goes back through txt_TextChanged. For example,
    ''' switching from B to V sets txtVMAX to "0.00" and rechecks txtATH and txtYH.
    ''' </summary>
    Public Sub checkVar()
        Dim VmaxC() As String = {"lblVmax", "lblVmax_U", "txtVmax", "rVmax"}
        Dim AthC() As String = {"lblAth", "lblAth_U", "txtAth", "rAth"}
        Dim YhC() As String = {"lblYh", "lblYh_U", "txtYh", "rYh"}
        saCam(VmaxC, False)
        saCam(AthC, False)
        saCam(YhC, False)

        Select Case cmbModImpulsion.SelectedValue
            Case "E", "B"
                saCam(VmaxC, True)
            Case "V", "K"
                saCam(AthC, True)
                saCam(YhC, True)

        End Select
        If Not txtVMAX.Visible Then txtVMAX.Text = 0.ToString("#0.00") Else txt_TextChanged(txtVMAX, EventArgs.Empty)
        If Not txtATH.Visible Then txtATH.Text = 0.ToString("#0.0") Else txt_TextChanged(txtATH, EventArgs.Empty)
        If Not txtYH.Visible Then txtYH.Text = 0.ToString("#0.0") Else txt_TextChanged(txtYH, EventArgs.Empty)
        checkPic()
    End Sub

    ''' <summary>
    ''' Both images are cleared first, so a mode with fewer pictures keeps no image from the
    ''' previous mode. Only "V" fills picImg2. picHelp is replaced rather than cleared, so an
    ''' unmatched code leaves the previous help picture.
    ''' </summary>
    Public Sub checkPic()
        picImg1.Image = Nothing
        picImg2.Image = Nothing
        Select Case cmbModImpulsion.SelectedValue
            Case "E"
                picHelp.Image = CType(rm.GetObject("E"), Bitmap)
                picImg1.Image = CType(rm.GetObject("J"), Bitmap)
            Case "B"
                picHelp.Image = CType(rm.GetObject("B"), Bitmap)
                picImg1.Image = CType(rm.GetObject("F"), Bitmap)
            Case "V"
                picHelp.Image = CType(rm.GetObject("V"), Bitmap)
                picImg1.Image = CType(rm.GetObject("D"), Bitmap)
                picImg2.Image = CType(rm.GetObject("F"), Bitmap)
            Case "K"
                picHelp.Image = CType(rm.GetObject("K"), Bitmap)
                picImg1.Image = CType(rm.GetObject("D"), Bitmap)
        End Select
    End Sub


    ''' <summary>
    ''' Choosing "SS" shows pnSSK and forces the compuerta to "100". Choosing "SN" hides the panel
    ''' but keeps the last compuerta value.
    ''' </summary>
    Public Sub controlSSK()
        If cmbSSK.SelectedValue = "SS" Then
            pnSSK.Visible = True
            cmbCompuerta.SelectedValue = "100"
        Else
            pnSSK.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' "Linear" shows tsBIM and hides tsConfor, tsProyecto, tsAlmacen and tsDocumentos. "Trimble"
    ''' shows tsBIM and leaves the other items as they are. Any other value hides tsBIM and the
    ''' label. Both BIM modes show the same message "992" in lblBIMPlenum.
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
    ''' Dispatch depends on the clicked item's Name. Row actions run only when dtModels has rows.
    ''' The row is fetched through DefaultView at the grid's current index, so it matches the sorted
    ''' or filtered order the user sees rather than the table's raw order.
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Dim itemName As String = e.ClickedItem.Name
            Select Case itemName
                Case "tsBIM"
                    If dtModels.Rows.Count > 0 Then
                        shootDBBRR(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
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
                    If dtModels.Rows.Count > 0 Then GrabarLinea(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)

                Case "tsFicha"
                    If dtModels.Rows.Count > 0 Then InformaDBBRR(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                Case "tsAlmacen"
                    If almacenDBBRR.getAlmacen.Rows.Count > 0 Then miAlmacen()
                Case "tsDocumentos"
                    Dim ifrm As New frmDocumentos("DBBRR")
                    ifrm.Show()
                Case "tsSalir"
                    Me.Close()
            End Select

        Catch err As datos.Excepcion.clsError
            msgError(err)
        Catch ex As Exception
            objError.MsgAnexo = "DBBRR"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    ''' <summary>
    ''' Collects the mCaja controls in pnCalculo whose names start with "txt", plus txtVk when it is
    ''' visible. The limits window opens under this form's MDI parent.
    ''' </summary>
    Public Sub showlimits()
        Dim txtLista As New List(Of controles.mCaja)
        For Each obj As Control In pnCalculo.Controls
            If TypeOf obj Is controles.mCaja AndAlso obj.Name.StartsWith("txt") Then txtLista.Add(obj)
        Next
        If txtVk.Visible Then txtLista.Add(txtVk)
        Dim ifrm As New frmLimitesRejilla(txtLista, "DBBRR", "Z")
        ifrm.MdiParent = Me.ParentForm
        ifrm.Show()

    End Sub

    ''' <summary>
    ''' Clears the results and the miNW, miL and miS counters before refilling inputs and combos.
    ''' Refilling the combos can raise their SelectedValueChanged handlers, which then run checkVar
    ''' and controlSSK on the new defaults. The start panel is then selected through its Tag, and
    ''' the grid data and limits are refreshed last.
    ''' </summary>
    Public Sub resetForm()
        dtModels.Clear()
        dgModels.Refresh()
        msjTotal.Text = ""
        msjFiltro.Text = ""
        FILTRO("", "")
        miNW = 0
        miL = 0
        miS = 0

        iniValues()
        IniCmbTipo()
        IniCmbnw()
        InicmbModImpulsion()
        IniCmbSSK()
        IniCmbCompuerta()

        Botonera.BontonClick(spnInicio.Tag)

        actDatos(dgModels, Nothing)
        limitesForm()
    End Sub

    ''' <summary>
    ''' The sheet window opens only if codeRefresh returns True for the row and _nwCode; otherwise
    ''' the method exits without showing anything.
    ''' </summary>
    Private Sub InformaDBBRR(ByVal l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub
            Dim ifrm As New frmFichaRejillaOctAK(l, "DBBRR")
            ifrm.Show()
            ifrm.BringToFront()
            ifrm.Focus()
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
