' Drives a WinForms calculator screen for the BKPEN gate model, built on a shared base form. On
' load it creates the clsBKPEN model, loads translated texts, lays out the tagged panels, shows
' the model image and help page, and applies any preset model or start-up data. Combo boxes choose
' the flow input (Vzu or Vstirn) and the base and height values. The list and combo handlers
' re-run limitesForm on each change. Option Compare Text makes the string comparisons here
' case-insensitive.
Option Compare Text

Imports BELVOVIA.Calculators.SoldeVo

Partial Public Class frmBKPEN
    Inherits belvovia.controles.frmBaseA

#Region "Variables"

#End Region

#Region "Formulario"
    Private Sub frmBKPEN_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The name is set before clsIdiomas is built at the language step, because that class
            ' receives Me.Name, so translations are looked up under "frmBK".
            Me.Name = "frmBK"
            ' withBIMLinear wins over withBIMTrimble; if neither is set, the empty string hides
            ' tsBIM.
            tsMenuBIMCheck(If(withBIMLinear, "Linear", If(withBIMTrimble, "Trimble", "")))
            iModel = New Compuertas.clsBKPEN
            iModel.Idioma = idioma
            ' 287 is the same collapsed splitter position that siFoco restores when the image
            ' panel is hidden.
            Me.spcGrande.SplitterDistance = 287

            Me.idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(idioma, Me.Name)

            CargarIdiomas()
            iniciaCapas(spcGrande.Panel1)
            Me.Botonera.VB_Load()
            Tabulame(kOrdenTabControles)
            ReseteaCh()
            ' The resource key is the selected model with hyphens turned into underscores plus
            ' "_x", so a value "A-B" would load "A_B_x".
            Me.picBK.Image = CType(rm.GetObject(cmbModelo.SelectedValue.Replace("-", "_") & "_x"), System.Drawing.Bitmap)
            ' Builds the help path rutaGaleria & "HELP\" & model & ".mht".
            Navegar(String.Format("{0}HELP\{1}.mht", rutaGaleria, cmbModelo.SelectedValue))

            ' The preset model is applied once and then cleared, so a later load does not select
            ' it again.
            If miModelo <> "" Then
                Me.cmbModelo.Focus()
                Me.cmbModelo.SelectedValue = miModelo
                miModelo = ""
            End If
            ' Start-up data is passed to lanzame and then deleted, so it is processed a single
            ' time.
            If Me.datosIni IsNot Nothing Then
                lanzame(Me.datosIni)
                Me.datosIni.Delete()
            End If
        Catch ex As datos.Excepcion.clsError
            ' clsError is shown as it is; any other exception is wrapped in objError and tagged
            ' "BK".
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "BK"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, Me.idiomaForm.getListadoDT)
            revisaTT(Me, Me.idiomaForm.getListadoDT)
            Me.Text = "BKP-EN"
            Me.miTitulo.Text = Me.miTitulo.Text.Replace("[T]", "BKP-EN")
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Only panels with a non-empty Tag are moved to (4,22). spnImg gets a height of 570 and the
    ''' rest get 258.
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each objeto As Control In pnl.Controls
            If TypeOf objeto Is Panel Then
                If objeto.Tag <> "" Then
                    DirectCast(objeto, Panel).Location = New Drawing.Point(4, 22)

                    If DirectCast(objeto, Panel).Name = "spnImg" Then
                        DirectCast(objeto, Panel).Size = New Drawing.Size(775, 570)
                    Else
                        DirectCast(objeto, Panel).Size = New Drawing.Size(775, 258)
                    End If
                End If
            End If
        Next
    End Sub

    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            ' Panel2MinSize is cleared before the splitter moves to 570, so the larger distance is
            ' not refused. When the panel is hidden, the distance is restored first and the
            ' minimum is then set to the remaining width.
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 570
        Else
            spcGrande.SplitterDistance = 287
            spcGrande.Panel2MinSize = spcGrande.Width - spcGrande.SplitterDistance
        End If
    End Sub

    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint, picBK.Paint, spnResultado.Paint, spnImg.Paint
        Using pen As New Drawing.Pen(Drawing.Color.DarkGray, 2)
            ' Draws a 2-pixel dark gray frame inset by 1 pixel on each of the four controls that
            ' share this handler.
            e.Graphics.DrawRectangle(pen, New Drawing.Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

#End Region

#Region "Metodos"

    ''' <summary>
    ''' Pressing Enter in any hooked control runs Calcula.
    ''' </summary>
    Public Overrides Sub control_Enter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub

#Region "ComboBox"
    Sub clear_txtFiltro()
        Try
            ' Each format of zero renders as "0", so all four boxes show "0".
            Me.txtVzu.Text = String.Format("{0:#,##0}", 0)
            Me.txtVstirn.Text = String.Format("{0:#0.#}", 0)
            Me.txtApt.Text = String.Format("{0:#0}", 0)
            Me.txtLwaST.Text = String.Format("{0:#0}", 0)
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "BK"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Sub InicmbModels()
        Try
            Dim misItems As List(Of controles.comun.cmbItems) = New List(Of controles.comun.cmbItems)()

            ' The list has a single entry, so cmbModelo always holds "BKPEN".
            misItems.Add(New controles.comun.cmbItems("BKPEN", ""))
            IniCombo(Me.cmbModelo, misItems, "BKPEN")
        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Sub IniCmbCalculo()
        Try
            Dim misItems As List(Of controles.comun.cmbItems) = New List(Of controles.comun.cmbItems)()

            ' Item order matters: revisaCalculo treats index 0 as Vzu in m³/h and any other index
            ' as Vstirn in m/s.
            misItems.Add(New controles.comun.cmbItems("Vzu", "m³/h"))
            misItems.Add(New controles.comun.cmbItems("Vstirn", "m/s"))
            IniCombo(Me.cmbCalculo, misItems, "")
        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub cmbCalculo_Changed(sender As Object, e As EventArgs) Handles cmbCalculo.SelectedValueChanged
        ' A null selection, for example while the combo is being filled, is ignored.
        If Not IsNothing(DirectCast(sender, ComboBox).SelectedValue) Then
            revisaCalculo()
        End If
    End Sub

    Sub revisaCalculo()
        ' Both boxes are hidden and zeroed first, so only the chosen one is visible and the hidden
        ' one keeps no old value. An index of -1 falls to Vstirn.
        Me.txtVzu.Visible = False
        Me.txtVstirn.Visible = False
        Me.txtVzu.Text = 0
        Me.txtVstirn.Text = 0

        Select Case Me.cmbCalculo.SelectedIndex
            Case 0
                lblCaudal.Text = "Vzu"
                Me.txtVzu.Visible = True
            Case Else
                lblCaudal.Text = "Vstirn"
                Me.txtVstirn.Visible = True
        End Select
    End Sub

    Sub IniCmbBases()
        Try
            Me.cmbB.Items.Clear()
            Me.cmbB.Items.AddRange(iModel.bases)
            ' Starts the base selection at the text "0" after loading iModel.bases.
            Me.cmbB.Text = "0"
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Sub IniCmbAlturas()
        Try
            Me.cmbH.Items.Clear()
            Me.cmbH.Items.AddRange(iModel.alturas)
            Me.cmbH.Text = "0"
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#End Region

#Region "Listas"
    Private Sub lst_Click(sender As Object, e As EventArgs) Handles lstH.Click, lstB.Click

        ' A click moves to the next item and wraps to 0 after the last one, so with 3 items index
        ' 2 goes to 0. Changing SelectedIndex also fires the SelectedIndexChanged handler below.
        If sender.SelectedIndex + 1 = sender.Items.Count Then
            sender.SelectedIndex = 0
        Else
            sender.SelectedIndex += 1
        End If
        limitesForm(cmbModelo.SelectedValue)

    End Sub

    Private Sub lstB_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstB.SelectedIndexChanged, lstH.SelectedIndexChanged, cmbB.SelectedIndexChanged, cmbH.SelectedIndexChanged
        limitesForm(cmbModelo.SelectedValue)
    End Sub

#End Region

#Region "ToolStripMenuItem"

    Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")

        ' Matching uses ToUpper, so any casing works. Linear hides four menu items, while Trimble
        ' hides only tsSD and leaves the others as they were.
        Select Case TipoBIM.ToUpper
            Case "Linear".ToUpper
                tsBIM.Visible = True
                tsSD.Visible = False
                tsProyecto.Visible = False
                tsAlmacen.Visible = False
                tsDocumentos.Visible = False
            Case "Trimble".ToUpper
                tsSD.Visible = False
                tsBIM.Visible = True
            Case Else
                tsBIM.Visible = False
        End Select
    End Sub

#End Region
#End Region

End Class
