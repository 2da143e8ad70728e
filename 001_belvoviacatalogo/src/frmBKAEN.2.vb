' Sets up and drives the calculator form for the clsBKAEN model. The Load handler creates the
' model, loads language texts, lays out panels, prepares buttons and tab order, then shows the
' model picture and help page and can replay stored input once. The combo initializers fill the
' model, calculation-mode and dimension lists. Dimension selection changes and list clicks all
' lead to limitesForm. Option Compare Text makes string comparisons here ignore case.
Option Compare Text

Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.controles.comun
Imports belvovia.datos.Excepcion
Imports belvovia.controles
Imports BELVOVIA.Calculators.SoldeVo.Compuertas

Partial Public Class frmBKAEN
    Inherits frmBaseA

    ''' <summary>
    ''' Order matters: idiomaForm must exist before CargarIdiomas reads it, and the combos must hold
    ''' a value before their SelectedValue is used for the image and help names.
    ''' </summary>
    Private Sub frmBKAENs_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Name = "frmBK"
            ' Linear takes precedence over Trimble. With neither set, the empty string falls to
            ' the Case Else branch and hides the BIM menu.
            tsMenuBIMCheck(If(superFrm.withBIMLinear, "Linear", If(superFrm.withBIMTrimble, "Trimble", "")))

            iModel = New BELVOVIA.Calculators.SoldeVo.Compuertas.clsBKAEN()
            iModel.Idioma = superFrm.idioma
            spcGrande.SplitterDistance = 287
            idiomaForm = New clsIdiomas(superFrm.idioma, Name)
            CargarIdiomas()
            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()
            Tabulame(kOrdenTabControles)
            ReseteaCh()
            ' The resource key is the selected model with hyphens turned into underscores plus
            ' "_x". For example, "BKAEN" becomes "BKAEN_x".
            picBK.Image = DirectCast(rm.GetObject(cmbModelo.SelectedValue.Replace("-", "_") & "_x"), Bitmap)
            Navegar($"{superFrm.rutaGaleria}HELP\{cmbModelo.SelectedValue}.mht")
            ' miModelo is applied once and then cleared, so a later load starts from the default
            ' model.
            If miModelo <> "" Then
                cmbModelo.Focus()
                cmbModelo.SelectedValue = miModelo
                miModelo = ""
            End If
            ' Stored input is replayed through lanzame and then deleted, so it is consumed by this
            ' one load.
            If Not datosIni Is Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "BK" : objError.Excepcion = ex : msgError(objError)
        End Try
    End Sub
    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = "BKA-EN"
            Me.miTitulo.Text = Me.miTitulo.Text.Replace("[T]", "BKA-EN")
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico" : objError.Excepcion = ex : msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Only direct children of pnl are checked, and only panels with a non-empty Tag are moved.
    ''' Nested panels keep their designer layout.
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each cont As Control In pnl.Controls
            If TypeOf cont Is Panel AndAlso CType(cont, Panel).Tag <> "" Then
                CType(cont, Panel).Location = New Point(4, 22)
                ' The image panel gets a height of 570, which matches the splitter distance siFoco
                ' uses when that panel is shown.
                If CType(cont, Panel).Name = "spnImg" Then
                    CType(cont, Panel).Size = New Size(775, 570)
                Else
                    CType(cont, Panel).Size = New Size(775, 258)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Panel2MinSize is cleared before the splitter moves to 570 so the new distance is not limited
    ''' by the old minimum. When the panel is hidden, the splitter returns to 287 and the minimum is
    ''' pinned to the remaining width.
    ''' </summary>
    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible = True Then
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 570
        Else
            spcGrande.SplitterDistance = 287
            spcGrande.Panel2MinSize = spcGrande.Width - spcGrande.SplitterDistance
        End If
    End Sub
    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles spnInicio.Paint, picBK.Paint, spnResultado.Paint, spnImg.Paint
        ' The 2-pixel pen is drawn at a 1-pixel inset, so the border stays inside the control.
        ' Sender is late-bound, so any handled control with Width and Height works.
        Using p As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(p,
                                 New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If (e.KeyCode = Keys.Enter) Then Calcula()
    End Sub
    Public Sub clear_txtFiltro()
        Try
            ' Each format renders zero as "0", and the grouping and decimal patterns only matter
            ' for non-zero values.
            txtVzu.Text = String.Format("{0:#,##0}", 0)
            txtVstirn.Text = String.Format("{0:#0.#}", 0)
            txtApt.Text = String.Format("{0:#0}", 0)
            txtLwaST.Text = String.Format("{0:#0}", 0)
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "BK" : objError.Excepcion = ex : msgError(objError)
        End Try
    End Sub
    Public Sub InicmbModels()
        Try
            Dim ml As New List(Of cmbItems)
            ml.Add(New cmbItems("BKAEN", ""))
            IniCombo(cmbModelo, ml, "BKAEN")
        Catch ex As Exception
            objError.MsgAnexo = "CNVA" : objError.Excepcion = ex : msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbCalculo()
        Try
            Dim ml As New List(Of cmbItems)
            ml.Add(New cmbItems("Vzu", "m³/h"))
            ml.Add(New cmbItems("Vstirn", "m/s"))
            IniCombo(cmbCalculo, ml, "")
        Catch ex As Exception
            objError.MsgAnexo = "CNVA" : objError.Excepcion = ex : msgError(objError)
        End Try
    End Sub
    Private Sub cmbModelo_Changed(sender As Object, e As EventArgs) Handles cmbModelo.SelectedValueChanged
        ' This handler only returns early and has no other effect.
        If IsNothing(CType(sender, ComboBox).SelectedValue) Then Return
    End Sub
    Private Sub cmbCalculo_Changed(sender As Object, e As EventArgs) Handles cmbCalculo.SelectedValueChanged
        If IsNothing(CType(sender, ComboBox).SelectedValue) Then Return
        revisaCalculo()
    End Sub
    Public Sub revisaCalculo()
        ' Both inputs are hidden and zeroed first, so switching modes never carries a value over.
        ' Index 0 shows Vzu, and any other index shows Vstirn.
        txtVzu.Visible = False : txtVstirn.Visible = False : txtVzu.Text = 0 : txtVstirn.Text = 0
        If cmbCalculo.SelectedIndex = 0 Then
            lblCaudal.Text = "Vzu" : txtVzu.Visible = True
        Else
            lblCaudal.Text = "Vstirn" : txtVstirn.Visible = True
        End If
    End Sub
    Public Sub IniCmbLongitudes()
        Try
            cmbL.Items.Clear()
            cmbL.Items.AddRange(iModel.Longitudes)
            ' Lengths preselect the first entry, while bases and heights below set the text to "0"
            ' instead.
            cmbL.SelectedIndex = 0
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas" : objError.Excepcion = ex : msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbBases()
        Try
            cmbB.Items.Clear()
            cmbB.Items.AddRange(iModel.Bases)
            cmbB.Text = "0"
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas" : objError.Excepcion = ex : msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbAlturas()
        Try
            cmbH.Items.Clear()
            cmbH.Items.AddRange(iModel.Alturas)
            cmbH.Text = "0"
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas" : objError.Excepcion = ex : msgError(objError)
        End Try
    End Sub
    Private Sub lst_Click(sender As Object, e As EventArgs) Handles lstB.Click, lstH.Click
        ' The list selection cycles forward and wraps around. For example, with 3 items at index
        ' 2, the next index is 0. Changing SelectedIndex also fires the handler below, which calls
        ' limitesForm again.
        If sender.SelectedIndex + 1 = sender.Items.Count Then
            sender.SelectedIndex = 0
        Else
            sender.SelectedIndex += 1
        End If
        limitesForm()
    End Sub
    Private Sub lstB_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbB.SelectedIndexChanged, lstB.SelectedIndexChanged, cmbH.SelectedIndexChanged, lstH.SelectedIndexChanged
        limitesForm()
    End Sub
    Public Sub tsMenuBIMCheck(Optional TipoBIM As String = "")
        ' Both sides are upper-cased, so "linear" and "LINEAR" match alike. Linear hides four more
        ' menu items, while Trimble hides only tsSD.
        Select Case TipoBIM.ToUpper
            Case "Linear".ToUpper
                tsBIM.Visible = True : tsSD.Visible = False : tsProyecto.Visible = False : tsAlmacen.Visible = False : tsDocumentos.Visible = False
            Case "Trimble".ToUpper
                tsSD.Visible = False : tsBIM.Visible = True
            Case Else
                tsBIM.Visible = False
        End Select
    End Sub

End Class
