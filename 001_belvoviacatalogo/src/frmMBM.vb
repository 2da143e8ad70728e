' Sizes and selects MBM units. The user enters a diameter, either Vzu or RS, Δpt and optional LWA
' limits. limitesForm registers a range for each input and fichaRevisada checks the inputs against
' those ranges. Calcula passes the inputs to a fresh clsMBM model and shows the rows it returns in
' dgSeleccion. The selected row then fills the read-only ta* boxes, the result boxes and the RS
' ruler, and it can be filtered on, saved to a project line, stored in the almacen or passed to
' another form. Shared state is dtReguladores, whose DefaultView and the grid's CurrentRowIndex
' locate the selected row, together with iModel and miRegulacion. iModel must exist before
' limitesForm runs because limitesForm asks it for the Vzu limits.
Option Compare Text
Imports belvovia.datos.Excepcion
Imports belvovia.catalogo.cosas
Imports belvovia.catalogo.calculo

Public Class frmMBM

    ''' <summary>
    ''' Built in Load from the application language and this form's name. CargarIdiomas reads its
    ''' listing to translate control texts and tooltips.
    ''' </summary>
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas

    Protected calGen As New catalogo.calculo.clsGeneral
    Protected cosas As New belvovia.catalogo.cosas.clsCosas
    ''' <summary>
    ''' Holds rows the user picked by double-clicking the grid. Toolbar button 9 opens it only when
    ''' getAlmacen already has rows.
    ''' </summary>
    Protected almacenMBM As New clsVRAOLDlmacen(controles.superFrm.idioma)

    Protected modProyecto As New clsProyecto(controles.superFrm.disco)
    Protected modLineas As New clsLineas(controles.superFrm.disco)

    ''' <summary>
    ''' The calculation model. Load and each Calcula assign a new clsMBM, so no inputs carry over
    ''' between runs. limitesForm also calls sacaVZUsR on it, so it must be set before ReseteaCh.
    ''' </summary>
    Protected iModel As ZenvaLio.Reguladores.IMBM

    ''' <summary>
    ''' Calcula replaces this reference with the model's table, so a row filter set on the old
    ''' DefaultView is lost unless Calcula re-applies it. Every row action reads
    ''' DefaultView.Item(dgSeleccion.CurrentRowIndex), so the view order must match the grid order.
    ''' </summary>
    Private dtReguladores As New DataTable
    Public Llenar As New clsLista

    ''' <summary>
    ''' RS value marked on picRegla. It stays 0 after ReseteaCh, and grafico_Paint draws only from 1
    ''' upward, so no marker shows until a row is loaded or the ruler is clicked.
    ''' </summary>
    Private miRegulacion As Double

    ''' <summary>
    ''' Pos1 through Precio come from the caller's project line and prefill frmProyectoLinea in
    ''' GrabarLinea. A nonzero linProyecto means an existing line is being edited, and GrabarLinea
    ''' may set it back to 0 so the line is saved as a new one.
    ''' </summary>
    Private Pos1 As String = ""
    Private Pos2 As String = ""
    Private Observa As String = ""
    Private Proyecto As Integer = 0
    Private linProyecto As Integer = 0
    Private Unidades As Integer = 0
    Private Precio As Integer = 0
    ''' <summary>
    ''' Row handed in by the caller. Load feeds it to lanzame and then calls Delete on it.
    ''' </summary>
    Private datosIni As DataRow
    ''' <summary>
    ''' Calling form. When it is set, the SD button is disabled and revisaLP receives it after a
    ''' save. lanzame reads llamado.Name without a null check, so passing datosIni also requires
    ''' passing formu.
    ''' </summary>
    Private llamado As Form

    ''' <summary>
    ''' Chains to the parameterless constructor so InitializeComponent runs first. The values are
    ''' only stored here and take effect in Load.
    ''' </summary>
    Public Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        Me.New()
        Me.datosIni = datosIni
        llamado = formu
        Me.Proyecto = Proyecto
        Me.linProyecto = linProyecto
        Me.Unidades = Unidades
        Me.Precio = Precio
        Me.Pos1 = Pos1
        Me.Pos2 = Pos2
        Me.Observa = Observa
    End Sub
#Region "iniciación y funcionesVb"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' The model is created before ReseteaCh because ReseteaCh calls limitesForm, which queries
    ''' iModel. Errors are shown here rather than rethrown, since this is the outermost handler.
    ''' </summary>
    Private Sub frmReguladores_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            iModel = New ZenvaLio.Reguladores.clsMBM
            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(controles.superFrm.idioma, Me.Name.ToString)
            CargarIdiomas() ' se llama cada vez que se inicia el formulario elegido

            ' If the help file is missing, Navegar loads an empty address instead of throwing.
            Navegar(controles.superFrm.rutaGaleria & "HELP\" & "MBM.mht")
            picMB.Image = mbImg.Images(0)

            ' Stacks the tagged panels at one position so they overlap.
            iniciaCapas(pnTotal)
            Botonera.VB_Load(False)

            Tabulame()
            ReseteaCh()
            ' Runs after ReseteaCh so the caller's values overwrite the zeroed inputs, and lanzame
            ' can then calculate immediately.
            If Not datosIni Is Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If
            ' The SD action opens other forms from the selected row, and it is switched off when
            ' this form was opened by another one.
            If Not IsNothing(llamado) Then
                btnSd.Enabled = False
            End If

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex1 As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex1
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' miTitulo is read after revisaIdioma so that the window title takes the translated text.
    ''' </summary>
    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)

            Me.Text = miTitulo.Text

        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Only direct children of pnl that are Panels with a non-empty Tag are moved. All of them go
    ''' to (10,48); spnImg gets 744x392 and the rest get 744x72. Nested controls are not visited.
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As Control)
        Dim cont As Control
        For Each cont In pnl.Controls
            If TypeOf cont Is Panel Then
                If CType(cont, Panel).Tag <> "" Then
                    CType(cont, Panel).Location = New System.Drawing.Point(10, 48)
                    If CType(cont, Panel).Name = "spnImg" Then
                        CType(cont, Panel).Size = New System.Drawing.Size(744, 392)
                    Else
                        CType(cont, Panel).Size = New System.Drawing.Size(744, 72)
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Draws a 2-pixel dark gray frame inset by 1 pixel. sender is late bound, so Width and Height
    ''' are resolved at run time on the three handled panels.
    ''' </summary>
    Private Sub spn_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnDimension.Paint, spnRegulacion.Paint, pnGrid.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    ''' <summary>
    ''' Sets the keyboard order of the six input controls, starting with the diameter.
    ''' </summary>
    Public Sub Tabulame()
        txtDiam.TabIndex = 1
        txtVzu.TabIndex = 2
        txtRS.TabIndex = 3
        txtApt.TabIndex = 4
        txtLwaST.TabIndex = 5
        txtLwaAB.TabIndex = 6
    End Sub

    ''' <summary>
    ''' Zeroes the inputs and colours them green, which is the same colour txtFiltro_Leave uses for
    ''' a zero (unset) value; blue marks an entered value. The formats match the units: RS uses two
    ''' decimals and the LWA boxes use one.
    ''' </summary>
    Public Sub clear_txtFiltro()
        Try
            Me.txtDiam.ForeColor = Color.FromArgb(0, 159, 89)
            Me.txtVzu.ForeColor = Color.FromArgb(0, 159, 89)
            Me.txtApt.ForeColor = Color.FromArgb(0, 159, 89)
            Me.txtRS.ForeColor = Color.FromArgb(0, 159, 89)
            Me.txtLwaST.ForeColor = Color.FromArgb(0, 159, 89)
            Me.txtLwaAB.ForeColor = Color.FromArgb(0, 159, 89)

            Me.txtDiam.Text = Format(0, "#,##0")
            Me.txtVzu.Text = Format(0, "#,##0")
            Me.txtApt.Text = Format(0, "##0")
            Me.txtRS.Text = Format(0, "#0.00")
            Me.txtLwaST.Text = Format(0, "#0.0")
            Me.txtLwaAB.Text = Format(0, "#0.0")
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex1 As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex1
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Same reset for the ta* boxes that CARGAFICHA fills from the selected row. taRS is reset with
    ''' one decimal, while CARGAFICHA writes it with two.
    ''' </summary>
    Public Sub clear_taFiltro()
        Try
            Me.TaDiam.ForeColor = Color.FromArgb(0, 159, 89)
            Me.taVzu.ForeColor = Color.FromArgb(0, 159, 89)
            Me.taApt.ForeColor = Color.FromArgb(0, 159, 89)
            Me.taRS.ForeColor = Color.FromArgb(0, 159, 89)
            Me.taLwaST.ForeColor = Color.FromArgb(0, 159, 89)
            Me.taLwaAB.ForeColor = Color.FromArgb(0, 159, 89)

            Me.TaDiam.Text = Format(0, "#,##0")
            Me.taVzu.Text = Format(0, "#,##0")
            Me.taApt.Text = Format(0, "##0")
            Me.taRS.Text = Format(0, "#0.0")
            Me.taLwaST.Text = Format(0, "#0.0")
            Me.taLwaAB.Text = Format(0, "#0.0")
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex1 As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex1
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Zeroes the LWA results and the Vzu min/max boxes shown for the selected row.
    ''' </summary>
    Public Sub clear_Resultado()
        Try
            Me.txtDbares1.ForeColor = Color.FromArgb(0, 159, 89)
            Me.txtDbares2.ForeColor = Color.FromArgb(0, 159, 89)
            Me.txtDbares1.Text = Format(0, "#0")
            Me.txtDbares2.Text = Format(0, "#0")

            Me.txtVZUmin.ForeColor = Color.FromArgb(0, 159, 89)
            Me.txtVZUMax.ForeColor = Color.FromArgb(0, 159, 89)
            Me.txtVZUmin.Text = Format(0, "#0")
            Me.txtVZUMax.Text = Format(0, "#0")
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex1 As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex1
            msgError(objError)
        End Try
    End Sub
#End Region
#Region " Eventos "
    ''' <summary>
    ''' Only one of Vzu and RS is an input at a time. The other one is zeroed and disabled, which
    ''' matches fichaRevisada checking only the box whose radio button is checked.
    ''' </summary>
    Private Sub rbVzuVS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVzu.CheckedChanged, rbVS.CheckedChanged
        If rbVzu.Checked Then
            txtVzu.Enabled = True
            txtRS.Text = 0
            txtRS.Enabled = False
        Else
            txtRS.Enabled = True
            txtVzu.Text = 0
            txtVzu.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Accepts backspace (8), Enter (13) and digits 48 to 57, plus a comma (44) only while the text
    ''' has none yet. For example, typing a second comma into "12,5" is swallowed. Every other key
    ''' is marked handled and dropped. txtDiam is not wired to this filter.
    ''' </summary>
    Private Sub txtRI_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVzu.KeyPress, txtApt.KeyPress, txtLwaST.KeyPress, txtLwaAB.KeyPress, txtRS.KeyPress
        Dim i As Integer = Asc(e.KeyChar)
        Select Case i
            Case 8, 13
            Case 44
                If InStr(sender.Text, ",") Then
                    i = 0
                End If
            Case 48 To 57
            Case Else
                i = 0
        End Select
        If i = 0 Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' Pressing Enter on a control starts a calculation.
    ''' </summary>
    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then Calcula()
    End Sub

    Private Sub txtFiltro_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLwaST.Leave, txtLwaAB.Leave, txtVzu.Leave, txtApt.Leave, txtRS.Leave
        Try
            ' Non-numeric text becomes 0. The late-bound comparison with 0 then chooses green for
            ' zero and blue for any other value.
            If Not IsNumeric(sender.text.trim) Then sender.text = 0
            If sender.text = 0 Then
                sender.ForeColor = Color.FromArgb(0, 159, 89)
            Else
                sender.ForeColor = Color.FromArgb(0, 0, 254)
            End If
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex1 As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex1
            msgError(objError)
        End Try
    End Sub

    Private Sub txtFiltro_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLwaST.GotFocus, txtLwaAB.GotFocus, txtVzu.GotFocus, txtApt.GotFocus, txtRS.GotFocus
        Try
            ' Turns the text blue on entry so that an edited value is shown as entered.
            sender.ForeColor = Color.FromArgb(0, 0, 254)
            If Not IsNumeric(sender.text.trim) Then sender.text = 0
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex1 As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex1
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Dispatches on the index of the clicked button; indexes not listed do nothing. The row
    ''' actions (6 to 8) require result rows, because they index the view by the grid's current row.
    ''' Errors rethrown by the helpers end here and are shown to the user.
    ''' </summary>
    Protected Sub tbTecnico_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbTecnico.ButtonClick
        Try
            Select Case tbTecnico.Buttons.IndexOf(e.Button)
                Case 0 'Calculo
                    Calcula()
                Case 1 '  relanza
                    ReseteaCh()
                Case 3 ' Filtro si
                    FiltroSi()
                Case 4 ' Filtro no
                    FiltroNo()
                Case 6 'SD
                    ' SD passes the selected row to reLanza.
                    If Not dtReguladores.Rows.Count <= 0 Then
                        reLanza(dtReguladores.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row)
                    End If
                Case 7 ' A proyecto
                    If Not dtReguladores.Rows.Count <= 0 Then
                        GrabarLinea(dtReguladores.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row)
                    End If
                Case 8
                    If Not dtReguladores.Rows.Count <= 0 Then
                        Informa()
                    End If
                Case 9
                    ' Button 9 opens the almacen only when it already has stored rows.
                    If Not almacenMBM.getAlmacen.Rows.Count <= 0 Then
                        miAlmacen()
                    End If
                Case 10
                    Dim FRM As New frmDocumentos("MBM")
                    FRM.Show()
                Case 12
                    Me.Close()
            End Select
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex1 As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex1
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the form to its start state. It clears the results and the filter, goes back to Vzu
    ''' mode, rebuilds the diameter list (which fires limitesForm through SelectedIndexChanged),
    ''' selects the first lstDiam item, zeroes all boxes, refreshes the limits, shows the regulation
    ''' panel and focuses Vzu. Errors are rethrown to the caller.
    ''' </summary>
    Private Sub ReseteaCh()
        Try
            miRegulacion = 0
            dtReguladores.Clear()
            dgSeleccion.Refresh()
            rbVzu.Checked = True
            lblContador.Text = ""
            lblFiltroText.Text = ""

            FiltroNo()
            IniCmbDiametros()
            lstDiam.SelectedIndex = 0

            clear_txtFiltro()
            clear_taFiltro()
            clear_Resultado()

            limitesForm()
            Botonera.BontonClick(spnRegulacion.Tag)
            txtVzu.Focus()

        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex1 As Exception
            objError.Excepcion = ex1
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Opens the detail form for the selected row, tagged with "MBM".
    ''' </summary>
    Private Sub Informa()
        Try
            Dim frmReguladores As Control = New frmFichaREGnew(dtReguladores.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row, "MBM")

            frmReguladores.Show()
            frmReguladores.BringToFront()
            frmReguladores.Focus()

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex1 As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex1
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the selected row as a project line. If there is no valid active project, the user is
    ''' warned and asked to open one, and the save stops if still none is active. The line is locked
    ''' first; when the lock fails, message 930 is shown and nothing is saved.
    ''' </summary>
    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim FRM As New controles.frmAvisoNw(SacaError("202", controles.superFrm.textosTB), "", 0, 1, Nothing)
                FRM.ShowDialog()
                FRM.Dispose()
                Me.cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If

            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Dim Informacion As frmProyectoLinea = Nothing
                Try

                ' For example, MODELO "A" and D "200" give the article "A-200" and a description
                ' of "A", a new line, then "NW = 200".
                Dim Articulo As String = String.Format("{0}-{1}", Lin("MODELO").ToString.Trim, Lin("D").ToString.Trim)
                Dim Descrip As String = String.Format("{0}{1}NW = {2}", Lin("MODELO").ToString.Trim, vbNewLine, Lin("D").ToString.Trim)
                ' The caller's price is kept only when editing an existing line; a new line starts
                ' at 0.
                Dim Prec As Double = IIf(linProyecto <> 0, CDbl(Precio), 0)
                Informacion = New frmProyectoLinea(Pos1, Pos2, Articulo, Descrip, Observa, Unidades, Prec, False, "MBM", Lin)
                Informacion.ShowDialog()
                If Informacion.estado Then
                    ' When editing, the user may answer Yes to save a new line instead. The old
                    ' line is then unlocked, and linProyecto 0 makes FichaLin add rather than
                    ' update.
                    If linProyecto <> 0 Then
                        Dim frmPregunta As Form = New controles.frmAvisoNw(SacaError("5211", controles.superFrm.textosTB) & "?", "", 3, 1, Nothing)
                        frmPregunta.ShowDialog()
                        If frmPregunta.DialogResult = Windows.Forms.DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0

                        End If
                        frmPregunta.Dispose()
                    End If
                    ' Units and price are converted from the dialog's text, so non-numeric entries
                    ' throw and reach the outer handler. The full row is stored as XML with the
                    ' line.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, Informacion.txtPos1.Text, Informacion.txtPos2.Text, _
                                       Informacion.txtArticulo.Text, Informacion.txtDescripcion.Text, CType(Informacion.txtUnidades.Text, Double), _
                                       CType(Informacion.txtPrecio.Text, Double), _
                                       Lin("MODELO").ToString.Trim, _
                                       Informacion.txtObservaciones.Text, "", varios.filaXML(Lin), "", Informacion.comercialXML)

                    modLineas.setLinea(linProyecto)
                    Me.cosas.revisaLP(Me, llamado)

                End If
                Finally
                ' The unlock runs in Finally so the line is released even if the dialog or the
                ' save throws. After the Yes branch, linProyecto is 0 at this point.
                If Informacion IsNot Nothing Then Informacion.Dispose()
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", controles.superFrm.textosTB))
            End If
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex1 As Exception
            objError.Excepcion = ex1
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' The title is "MODELO-D". Yes opens frmRSNM; any other answer opens frmMWSK. Both get a
    ''' duplicate of the row and become MDI children of this form's parent.
    ''' </summary>
    Private Sub reLanza(ByVal estalinea As DataRow)
        Try
            Dim tit As String = estalinea("MODELO").ToString.Trim
            tit &= "-" & estalinea("D").ToString.Trim
            Dim botones() As String = {SacaError("6002", controles.superFrm.textosTB), SacaError("6001", controles.superFrm.textosTB)}
            Dim msg As New controles.frmAvisoNw(SacaError("6000", controles.superFrm.textosTB), "SD", 11, 1, botones)
            msg.ShowDialog()
            If msg.DialogResult = Windows.Forms.DialogResult.Yes Then
                Dim mifrm As New frmRSNM(varios.filaDupli(estalinea), Me, 0, 0, 0, 0, "", "", "", tit)
                mifrm.MdiParent = Me.ParentForm
                mifrm.Show()
                mifrm.Focus()
            Else
                Dim mifrm As New frmMWSK(varios.filaDupli(estalinea), Me, 0, 0, 0, 0, "", "", "", tit)
                mifrm.MdiParent = Me.ParentForm
                mifrm.Show()
                mifrm.Focus()
            End If
            msg.Dispose()
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex1 As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex1
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar is hidden while the calculation runs and is restored in Finally, whatever the
    ''' outcome. fichaRevisada throws on the first invalid input; the message is shown here and
    ''' nothing is calculated.
    ''' </summary>
    Private Sub Calcula()
        Try
            lblContador.Text = SacaError("5206", controles.superFrm.textosTB)
            tbTecnico.Enabled = False
            tbTecnico.Visible = False

            dtReguladores.Clear()
            fichaRevisada()

            ' A fresh model each run keeps earlier inputs and results out of this one.
            iModel = New ZenvaLio.Reguladores.clsMBM
            iModel.Idioma = controles.superFrm.idioma
            iModel.Modelo = "MBM"
            iModel.DS = "NO"
            iModel.Aire = "Z"
            iModel.VZU = CInt(txtVzu.Text)
            iModel.VK = txtRS.Text
            iModel.AP = txtApt.Text
            iModel.Diametro = CInt(txtDiam.Text)
            ' A lstDiam index of -1 (no selection) is sent as 0.
            iModel.DiametroX = IIf(lstDiam.SelectedIndex < 0, 0, lstDiam.SelectedIndex)
            ' A zero LWA limit is replaced by the value LimVar returns for index 1 of the range
            ' that limitesForm registered for that box.
            iModel.LwaST = IIf(txtLwaST.Text > 0, txtLwaST.Text, LimVar("txtLwaST", 1))
            iModel.LwaAB = IIf(txtLwaAB.Text > 0, txtLwaAB.Text, LimVar("txtLwaAB", 1))
            ' The same 1 to 12 range as the RS limits set in limitesForm.
            iModel.limitesVk = New Integer() {1, 12}

            iModel.Iniciame()

            iModel.llenaModelos()
            lblContador.Text = SacaError("5203", controles.superFrm.textosTB) & ":" & iModel.Contador

            ' The filter string is saved before the table is swapped, because the new table's view
            ' starts unfiltered. If rFiltro cannot apply it to the new rows, the filter and its
            ' label are cleared.
            Dim lascosas As String = dtReguladores.DefaultView.RowFilter

            dtReguladores = iModel.getModelos

            If Not rFiltro(lascosas, dtReguladores) Then
                Me.lblFiltroText.Text = ""
                FILTRO("", "")
            End If

            ' An empty result is raised as message 5204, so actSeleccion never runs with no
            ' current row.
            If dtReguladores.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", controles.superFrm.textosTB))
            Me.actSeleccion()

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex1 As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex1
            msgError(objError)
        Finally
            tbTecnico.Enabled = True
            tbTecnico.Visible = True
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Binds the results to the grid sorted by MODELO then D, with no new-row line, and rebuilds
    ''' the column style. The style's MappingName "REGULADORES" must match the bound table's name
    ''' for the DataGrid to use it. The current row is then loaded into the card, so the table must
    ''' not be empty.
    ''' </summary>
    Protected Sub actSeleccion()
        Try
            ' Adds the RELLENO column if missing, before AcceptChanges, so the grid's relleno call
            ' has that column to work with.
            If Not dtReguladores.Columns.Contains("RELLENO") Then dtReguladores.Columns.Add("RELLENO")
            dtReguladores.AcceptChanges()
            dgSeleccion.DataSource = dtReguladores
            dgSeleccion.DataSource.DefaultView.Sort = "MODELO,D"
            dgSeleccion.DataSource.DefaultView.AllowNew = False
            dgSeleccion.TableStyles.Clear()
            Dim tsEstiloCalculadorA1 As New DataGridTableStyle
            tsEstiloCalculadorA1.MappingName = "REGULADORES"
            dgSeleccion.Stilo(tsEstiloCalculadorA1, False, False)
            Dim col As New controles.miColColor(tsEstiloCalculadorA1, "MODELO", "", CType("40", Integer), "", "", "", 1)
            col = New controles.miColColor(tsEstiloCalculadorA1, "D", "NW.", CType("50", Integer), "D", "", "", 1)
            col = New controles.miColColor(tsEstiloCalculadorA1, "AREA", "S (m²)", CType("50", Integer), "D", "", "", 1)
            col = New controles.miColColor(tsEstiloCalculadorA1, "VZU", "Vzu.", CType("50", Integer), "D", "", "", 0)
            col = New controles.miColColor(tsEstiloCalculadorA1, "Vs", "Vs", CType("45", Integer), "D", "", "", 0)
            col = New controles.miColColor(tsEstiloCalculadorA1, "VK", "RS", CType("45", Integer), "D", "", "", 0)
            col = New controles.miColColor(tsEstiloCalculadorA1, "AP", "Δpt", CType("50", Integer), "D", "", "", 0)
            col = New controles.miColColor(tsEstiloCalculadorA1, "LWAst", "Lwa[st].", CType("50", Integer), "D", "", "", 0)
            col = New controles.miColColor(tsEstiloCalculadorA1, "LWAab", "Lwa[Ab].", CType("50", Integer), "D", "", "", 0)
            dgSeleccion.relleno(tsEstiloCalculadorA1)
            dgSeleccion.TableStyles.Add(tsEstiloCalculadorA1)

            dgSeleccion.Refresh()
            CARGAFICHA(dtReguladores.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row)
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex1 As Exception
            objError.Excepcion = ex1
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Runs on MouseDown. A single click on a cell loads that row into the card, and a header click
    ''' does nothing here. A double click asks for confirmation (message 5206) and, on Yes, stores
    ''' the current row in the almacen.
    ''' </summary>
    Private Sub Grid_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgSeleccion.MouseDown
        Try
            If dtReguladores.Rows.Count <= 0 Then Exit Sub
            Dim z As Integer = e.Clicks
            Select Case z
                Case 1
                    Dim HTI As DataGrid.HitTestInfo = dgSeleccion.HitTest(e.X, e.Y)

                    Select Case HTI.Type
                        Case DataGrid.HitTestType.Cell
                            CARGAFICHA(dtReguladores.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row)
                        Case DataGrid.HitTestType.ColumnHeader
                    End Select
                Case 2
                    Dim msg As New controles.frmAvisoNw(SacaError("5206", controles.superFrm.textosTB), "", 1, 1, Nothing)
                    msg.ShowDialog()
                    If msg.DialogResult = Windows.Forms.DialogResult.Yes Then
                        almacenMBM.cargaUno(dtReguladores.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row)
                    End If
                    msg.Dispose()
            End Select

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex1 As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex1
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the row's values into the ta* boxes, the LWA results and the Vzu min/max boxes.
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try

            clear_taFiltro()

            TaDiam.Text = Format(CInt(Lin("D").ToString), "#,##0")
            taVzu.Text = Format(CInt(Lin("VZU").ToString), "#,##0")
            taApt.Text = Format(CInt(Lin("AP").ToString), "##0")
            taRS.Text = Format(CDbl(Lin("VK").ToString), "#0.00")
            taLwaST.Text = Format(CDbl(Lin("LWAst").ToString), "#0.0")
            taLwaAB.Text = Format(CDbl(Lin("LWAab").ToString), "#0.0")

            txtDbares1.Text = Format(CDbl(Lin("LWAst").ToString), "#0.0")
            txtDbares2.Text = Format(CDbl(Lin("LWAab").ToString), "#0.0")

            txtVZUmin.Text = Format(CInt(Lin("VZUmin").ToString), "#,##0")
            txtVZUMax.Text = Format(CInt(Lin("VZUmax").ToString), "#,##0")

            ' VK is rounded through a one-decimal string and converted back to a Double. For
            ' example, 3.46 becomes 3.5, and that value places the ruler marker.
            miRegulacion = Format(CDbl(Lin("VK").ToString), "#0.0")
            ' Shows the regulation panel and repaints the ruler with the new value.
            Botonera.BontonClick(spnRegulacion.Tag)
            picRegla.Refresh()
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex1 As Exception
            objError.Excepcion = ex1
            Throw objError
        End Try

    End Sub

    ''' <summary>
    ''' An empty Valor clears both the filter and its label. Any other value is ANDed onto the
    ''' current filter; for example, "MODELO ='X'" followed by "D =200" gives "MODELO ='X' AND D
    ''' =200". The counter then shows the filtered view's count.
    ''' </summary>
    Public Sub FILTRO(ByVal Valor As String, ByVal Texto As String)
        Try

            If Valor = "" Then
                dtReguladores.DefaultView.RowFilter = ""
                lblFiltroText.Text = ""
            Else
                lblFiltroText.Text &= Texto
                If dtReguladores.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                dtReguladores.DefaultView.RowFilter &= Valor
            End If
            lblContador.Text = SacaError("5203", controles.superFrm.textosTB) & ":" & dtReguladores.DefaultView.Count
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex1 As Exception
            objError.Excepcion = ex1
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Filters on the value in the current cell, using the mapping name of the first table style's
    ''' column. Only MODELO, D and AREA produce a filter; any other column leaves fil empty and
    ''' changes nothing.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            If dtReguladores.DefaultView.Count < 1 Then Exit Sub
            Dim fil As String = ""
            Dim tex As String = ""
            Dim miLupa As DataGridCell = dgSeleccion.CurrentCell
            Dim columna As String = dgSeleccion.TableStyles(0).GridColumnStyles(miLupa.ColumnNumber).MappingName
            Select Case columna
                Case "MODELO"
                    fil = "MODELO ='" & dtReguladores.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row.Item("MODELO") & "'"
                    tex = "MOD=" & dtReguladores.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row.Item("MODELO") & " "
                Case "D"
                    fil = "D =" & dtReguladores.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row.Item("D")
                    tex = "D=" & dtReguladores.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row.Item("D") & " "
                Case "AREA"
                    ' DataView filter expressions take a dot as the decimal separator, so an AREA
                    ' value such as 0,05 becomes 0.05 in the filter while the label keeps the
                    ' comma.
                    fil = "AREA =" & Replace(dtReguladores.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row.Item("AREA"), ",", ".")
                    tex = "AREA=" & dtReguladores.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row.Item("AREA") & " "
            End Select
            If fil <> "" Then FILTRO(fil, tex)
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex1 As Exception
            objError.Excepcion = ex1
            Throw objError
        End Try
    End Sub

    Private Sub FiltroNo()
        Try
            FILTRO("", "")
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex1 As Exception
            objError.Excepcion = ex1
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Builds a one-row schema with eight band columns (F63 to F8000) plus DBA, and returns a new
    ''' row filled with the given values. The row is never added to its table's Rows.
    ''' </summary>
    Public Function milinea(ByVal f63 As Double, ByVal f125 As Double, ByVal f250 As Double, ByVal f500 As Double, ByVal f1000 As Double, ByVal f2000 As Double, ByVal f4000 As Double, ByVal f8000 As Double, ByVal dba As Double) As DataRow
        Try
            Dim Table As New DataTable()
            Table.TableName = "Reguladores"
            Dim Lista As DataColumnCollection
            Lista = Table.Columns
            Lista.Add("F63", GetType(Double))
            Lista.Add("F125", GetType(Double))
            Lista.Add("F250", GetType(Double))
            Lista.Add("F500", GetType(Double))
            Lista.Add("F1000", GetType(Double))
            Lista.Add("F2000", GetType(Double))
            Lista.Add("F4000", GetType(Double))
            Lista.Add("F8000", GetType(Double))
            Lista.Add("DBA", GetType(Double))
            Table.AcceptChanges()

            Dim Lineas2 As DataRow
            Lineas2 = Table.NewRow
            Lineas2("F63") = f63
            Lineas2("F125") = f125
            Lineas2("F250") = f250
            Lineas2("F500") = f500
            Lineas2("F1000") = f1000
            Lineas2("F2000") = f2000
            Lineas2("F4000") = f4000
            Lineas2("F8000") = f8000
            Lineas2("DBA") = dba
            Return Lineas2
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex1 As Exception
            objError.Excepcion = ex1
            Throw objError
        End Try
    End Function

    ''' <summary>
    ''' The first item, "0", stands for no diameter. limitesForm then asks the model for limits
    ''' without a lstDiam value. Setting SelectedIndex fires txt_SelectedIndexChanged, which runs
    ''' limitesForm.
    ''' </summary>
    Public Sub IniCmbDiametros()
        Try

            Me.txtDiam.Items.Clear()

            Dim varios() As String = New String() {"0", "100", "125", "160", "200", "250", "315", "400"}
            Me.txtDiam.Items.AddRange(varios)
            Me.txtDiam.SelectedIndex = 0

        Catch ex1 As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex1
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' The Vzu limits depend on the diameter, so they are reloaded on every change.
    ''' </summary>
    Private Sub txt_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiam.SelectedIndexChanged
        limitesForm()
    End Sub

    ''' <summary>
    ''' Each click moves to the next item and wraps from the last back to the first; with three
    ''' items, index 2 goes to 0. The limits are then reloaded for the new item.
    ''' </summary>
    Private Sub lst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDiam.Click
        If sender.SelectedIndex + 1 = sender.Items.Count Then
            sender.SelectedIndex = 0
        Else
            sender.SelectedIndex += 1
        End If
        limitesForm()
    End Sub

    ''' <summary>
    ''' Maps RS to x = 120 + (RS - 1) * 25, so RS 1 is drawn at x 120 and RS 12 at x 395. The red
    ''' line spans y 30 to 50, and the RS and taVzu values are written above it.
    ''' </summary>
    Private Sub grafico_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picRegla.Paint
        If miRegulacion >= 1 Then
            Dim Graphics As Graphics
            Graphics = e.Graphics
            Dim posReg As Double = 120 + (miRegulacion - 1) * 25
            Using lapiz As New Pen(Color.Red, 5), fRegla As New Font("Verdana", 10, FontStyle.Bold), bRojo As New SolidBrush(Color.Red)
                Graphics.DrawLine(lapiz, New PointF(posReg, 30), New PointF(posReg, 50))
                Graphics.DrawString(miRegulacion, fRegla, bRojo, New PointF(40, 2))
                Graphics.DrawString(taVzu.Text, fRegla, bRojo, New PointF(65, 38))
            End Using
        End If
    End Sub

    Private Sub picRegla_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picRegla.MouseDown
        ' Inverse of the paint mapping, rounded to one decimal and clamped to 1 to 12. For
        ' example, a click at x = 170 gives (170 - 120) / 25 + 1 = 3.0.
        miRegulacion = System.Math.Round((e.X - 120) / 25 + 1, 1)
        If miRegulacion < 1 Then
            miRegulacion = 1
        ElseIf miRegulacion > 12 Then
            miRegulacion = 12
        End If
        picRegla.Refresh()
        ' RS is written before rbVS is checked. The CheckedChanged handler then zeroes and
        ' disables txtVzu but leaves txtRS as it is, so the calculation runs in RS mode with the
        ' clicked value.
        txtVzu.Text = 0
        txtRS.Text = miRegulacion
        rbVS.Checked = True
        Calcula()
    End Sub

    Private Sub Navegar(ByVal file As String)
        Try
            ' If the file does not exist, an empty address is loaded instead.
            visorHtml.Navigate(If(IO.File.Exists(file), file, ""))
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex1 As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex1
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the limits first so the Vzu range matches the current diameter, and turns any blank
    ''' box into 0. The diameter and LWA values are checked only when nonzero. Vzu or RS is required
    ''' according to the checked radio button, and Δpt is always required. The first failure moves
    ''' focus to that box and throws message 5201 with the field name and its allowed range.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            limitesForm()

            If txtVzu.Text = "" Then txtVzu.Text = 0
            If txtRS.Text = "" Then txtRS.Text = 0
            If txtDiam.Text = "" Then txtDiam.Text = 0
            If txtApt.Text = "" Then txtApt.Text = 0
            If txtLwaST.Text = "" Then txtLwaST.Text = 0
            If txtLwaAB.Text = "" Then txtLwaAB.Text = 0

            If txtDiam.Text <> 0 Then
                If Not LimitesMira("txtDiam", txtDiam.Text, 0, 0) Then
                    txtDiam.Focus()
                    Throw New Exception(SacaError("5201", controles.superFrm.textosTB) & " NW" & vbNewLine & vbNewLine & _
                                        LimTex("txtDiam"))
                End If
            End If

            If rbVzu.Checked Then
                If txtVzu.Text = 0 OrElse Not LimitesMira("txtVzu", txtVzu.Text, 0, 0) Then
                    txtVzu.Focus()
                    Throw New Exception(SacaError("5201", controles.superFrm.textosTB) & " Vzu Max" & vbNewLine & vbNewLine & LimTex("txtVZU"))
                End If
            End If

            If rbVS.Checked Then
                If txtRS.Text = 0 OrElse Not LimitesMira("txtRS", txtRS.Text, 0, 0) Then
                    txtRS.Focus()
                    Throw New Exception(SacaError("5201", controles.superFrm.textosTB) & " RS Max" & vbNewLine & vbNewLine & LimTex("txtRS"))
                End If
            End If

            If txtApt.Text = 0 OrElse Not LimitesMira("txtApt", txtApt.Text, 0, 0) Then
                txtApt.Focus()
                Throw New Exception(SacaError("5201", controles.superFrm.textosTB) & " Δpt" & vbNewLine & vbNewLine & LimTex("txtApt"))
            End If

            If txtLwaST.Text <> 0 Then
                If Not LimitesMira("txtLwaST", txtLwaST.Text, 0, 0) Then
                    txtLwaST.Focus()
                    Throw New Exception(SacaError("5201", controles.superFrm.textosTB) & " Lwa" & vbNewLine & vbNewLine & LimTex("txtLwaST"))
                End If
            End If
            If txtLwaAB.Text <> 0 Then
                If Not LimitesMira("txtLwaAB", txtLwaAB.Text, 0, 0) Then
                    txtLwaAB.Focus()
                    Throw New Exception(SacaError("5201", controles.superFrm.textosTB) & " Lwt" & vbNewLine & vbNewLine & LimTex("txtLwaAB"))
                End If
            End If

        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex1 As Exception
            objError.Excepcion = ex1
            Throw objError
        End Try

    End Sub

    ''' <summary>
    ''' Registers the allowed range for each input and shows it as that control's tooltip. The fixed
    ''' ranges are diameter 100 to 400, RS 1 to 12, Δpt 250 to 1000 and LWA 10 to 100; for RS the
    ''' text is "&gt;=1;&lt;=12". Only the Vzu range comes from the model.
    ''' </summary>
    Private Sub limitesForm()
        Try
            Dim egVzuMin, egvzumax As Integer
            Dim constVelM As Integer = 100
            Dim constVelMax As Integer = 400
            Dim egrsMin As Integer = 1
            Dim egrsmax As Integer = 12
            Dim egAptmin As Integer = 250
            Dim egAptMax As Integer = 1000
            Dim egLwavelmin As Integer = 10
            Dim egLwavelmax As Integer = 100

            ' When the "0" diameter item is selected, the model is asked for Vzu limits with an
            ' empty lstDiam value. Otherwise the selected lstDiam item is passed as well.
            If txtDiam.SelectedItem = 0 Then
                Dim eglVzu As Integer() = iModel.sacaVZUsR("MBM", txtDiam.SelectedItem, "")
                egVzuMin = eglVzu(0)
                egvzumax = eglVzu(1)
            Else
                Dim eglVzu As Integer() = iModel.sacaVZUsR("MBM", txtDiam.SelectedItem, lstDiam.SelectedItem)
                egVzuMin = eglVzu(0)
                egvzumax = eglVzu(1)
            End If

            LimitesAdd("txtDiam", constVelM, constVelMax, ">=" & constVelM & ";<=" & constVelMax)
            LimitesAdd("txtVzu", egVzuMin, egvzumax, ">=" & egVzuMin & ";<=" & egvzumax)
            LimitesAdd("txtRS", egrsMin, egrsmax, ">=" & egrsMin & ";<=" & egrsmax)
            LimitesAdd("txtApt", egAptmin, egAptMax, ">=" & egAptmin & ";<=" & egAptMax)
            LimitesAdd("txtLwaST", egLwavelmin, egLwavelmax, ">=" & egLwavelmin & ";<=" & egLwavelmax)
            LimitesAdd("txtLwaAB", egLwavelmin, egLwavelmax, ">=" & egLwavelmin & ";<=" & egLwavelmax)

            With ttForm
                .SetToolTip(txtDiam, LimTex("txtDiam")) : .SetToolTip(txtVzu, LimTex("txtVzu")) : .SetToolTip(txtRS, LimTex("txtRS"))
                .SetToolTip(txtApt, LimTex("txtApt")) : .SetToolTip(txtLwaST, LimTex("txtLwaST")) : .SetToolTip(txtLwaAB, LimTex("txtLwaAB"))
            End With
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex1 As Exception
            objError.Excepcion = ex1
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Without a project, an existing MBM almacen window among the MDI children is restored and
    ''' focused instead of opening a second one. Otherwise a new MDI child is created. With a
    ''' project, the almacen opens modally in mode 9 and is disposed when it closes.
    ''' </summary>
    Public Sub miAlmacen()
        Dim f As Form()
        If Proyecto = 0 Then
            f = Me.MdiParent.MdiChildren
            For Each f1 As Form In f
                If TypeOf f1 Is frmAlmacenREG AndAlso CType(f1, frmAlmacenREG).miProducto = "MBM" Then
                    Dim f2 As frmAlmacenREG = CType(f1, frmAlmacenREG)
                    f2.Show() : f2.Focus() : f2.WindowState = FormWindowState.Normal
                    Exit Sub
                End If
            Next
            Dim dt As DataTable = almacenMBM.getAlmacen
            Dim als As New frmAlmacenREG(dt, "MBM", 0, Nothing)
            als.MdiParent = Me.ParentForm
            als.Show()
            als.Focus()
        Else
            Dim dt As DataTable = almacenMBM.getAlmacen
            Dim als As New frmAlmacenREG(dt, "MBM", 9, Nothing)
            als.ShowDialog()
            als.Focus()
            als.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Acts only when the caller is named frmProyecto. It copies the row's diameter, Vzu, Δpt and
    ''' LWA values into the inputs and then calculates. RS is not copied, because ReseteaCh has
    ''' already put the form in Vzu mode.
    ''' </summary>
    Public Overloads Sub lanzame(ByVal laLinea As DataRow)
        If llamado.Name = "frmProyecto" Then
            txtDiam.SelectedItem = laLinea("D").ToString()
            txtVzu.Text = Format(CInt(laLinea("VZU").ToString), "#,##0")
            txtApt.Text = Format(CInt(laLinea("AP").ToString), "##0")
            txtLwaST.Text = Format(CDbl(laLinea("LWAst").ToString), "#0")
            txtLwaAB.Text = Format(CDbl(laLinea("LWAab").ToString), "#0")
            Calcula()
        End If
    End Sub

End Class
