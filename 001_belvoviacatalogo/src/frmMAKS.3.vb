' Runs the MAKS catalogue form's window logic, case-insensitively in every string comparison. On
' load it wires the timer, picks the BIM menu layout, builds the model and the language table,
' lays out the panels, resets the form and consumes any start-up data. The combo setup methods
' fill the selectors with fixed or model-supplied items. The calculation selector shows or hides
' the input panels through revisacalculos. Toolbar clicks are dispatched by item name to the row,
' filter, calculation and store actions.
Option Compare Text
Imports Jet.OleDb
Imports PelnoNia
Imports PelnoNia.Silenciadores
Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.controles.comun
Imports belvovia.controles

Partial Public Class frmMAKS
    Inherits frmBaseA

    Private Sub frmMAKS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Lets TimerFired, hooked up on the next line, update controls from whatever thread raises
        ' Elapsed without a cross-thread exception.
        Control.CheckForIllegalCrossThreadCalls = False
        AddHandler t.Elapsed, AddressOf TimerFired

        ' revisacalculos can make pnRI visible again, so it repeats this check at its end.
        If reducido Then pnRI.Visible = False

        ' Linear takes priority when both BIM flags are set; with neither, the empty string hides
        ' tsBIM.
        tsMenuBIMCheck(If(superFrm.withBIMLinear, "Linear", If(superFrm.withBIMTrimble, "Trimble", "")))

        ' The model must exist before any combo setup, such as IniCmbL, reads iModel.Longitudes.
        iModel = New ClsMAKS With {
           .Idioma = _idioma
        }

        spcGrande.SplitterDistance = 240

        ' idiomaForm must exist before CargarIdiomas and IniCmbCalculo read its listing.
        idiomaForm = New clsIdiomas(_idioma, Me.Name)
        CargarIdiomas()

        iniciaCapas(spcGrande.Panel1)

        Botonera.VB_Load()

        Tabulame(kTabControles)

        resetForm()

        If IsNothing(Parent) Then
            MinimizeBox = False
        End If

        ' Start-up data is applied once, then deleted so it is not replayed.
        If datosIni IsNot Nothing Then
            lanzame(datosIni)

            datosIni.Delete()
        End If
    End Sub
    ''' <summary>
    ''' Controls and tooltips are translated from the same listing. The caption is copied from
    ''' miTitulo only after translation, so the window title follows the language. Failures are
    ''' reported under "Tecnico" and do not stop loading.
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
    ''' Only direct children of pnl are visited. Panels whose Tag is unset or empty are left alone.
    ''' The tagged ones are stacked at the same spot so that each shows in turn. spnImg is 574 high,
    ''' every other tagged panel 290.
    ''' </summary>
    Private Sub iniciaCapas(pnl As Windows.Forms.Control)
        For Each Cnt As Windows.Forms.Control In pnl.Controls
            If TypeOf Cnt Is Panel AndAlso DirectCast(Cnt, Panel).Tag <> "" Then
                DirectCast(Cnt, Panel).Location = New Point(4, 22)
                If DirectCast(Cnt, Panel).Name = "spnImg" Then
                    DirectCast(Cnt, Panel).Size = New Size(982, 574)
                Else
                    DirectCast(Cnt, Panel).Size = New Size(982, 290)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Order matters in both branches. Panel2MinSize is cleared before the splitter moves to 572,
    ''' so the new distance does not clash with the old minimum. When hiding, the distance is set
    ''' first and the minimum then goes back to the designer's default of 25.
    ''' </summary>
    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible = True Then
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = 25
        End If
    End Sub
    ''' <summary>
    ''' Shared by four controls through late-bound sender. The 2-pixel pen is centred on a rectangle
    ''' inset by 1, so on a 100-wide panel the border covers x 0 to 2 and 98 to 100 and stays inside
    ''' the bounds.
    ''' </summary>
    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles spnInicio.Paint, picSD.Paint, spnImg.Paint, spnResultado.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub
    ''' <summary>
    ''' Both items have empty display text, and MAS is selected by default.
    ''' </summary>
    Public Sub IniCmbTipo()
        Try
            Dim lstItems As Generic.List(Of cmbItems) = New List(Of cmbItems)()
            lstItems.Add(New cmbItems("MAS", ""))
            lstItems.Add(New cmbItems("MAK", ""))

            IniCombo(cmbTipo, lstItems, "MAS")
        Catch ex As Exception
            objError.MsgAnexo = "VREX"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Keeps the current modelo when Longitudes contains it, otherwise takes the first entry. With
    ''' {"500","1000"}, modelo "750" selects "500". An empty list fails at lstItems(0) and is
    ''' reported under "Reguladores".
    ''' </summary>
    Public Sub IniCmbL()
        Try
            Dim lstItems As Generic.List(Of String) = iModel.Longitudes
            IniCombo(cmbL, lstItems, If(lstItems.Exists(Function(x) x = modelo), modelo, lstItems(0)))
        Catch ex As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbMaterial()
        Try
            Dim lstItems As Generic.List(Of cmbItems) = New List(Of cmbItems)()
            lstItems.Add(New cmbItems("AL", ""))

            IniCombo(cmbMaterial, lstItems, "AL")
        Catch ex As Exception
            objError.MsgAnexo = "VREX"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbMarco()
        Try
            Dim lstItems As Generic.List(Of cmbItems) = New List(Of cmbItems)()
            lstItems.Add(New cmbItems("M3", ""))
            IniCombo(cmbPerfil, lstItems, "M3")
        Catch ex As Exception
            objError.MsgAnexo = "VREX"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Each click advances the selection and wraps from the last item to the first; with three
    ''' items, index 2 goes to 0. The form limits are then re-checked.
    ''' </summary>
    Private Sub lst_Click(sender As Object, e As EventArgs) Handles lstB.Click, lstL.Click, lstH.Click
        If sender.SelectedIndex + 1 = sender.Items.Count Then
            sender.SelectedIndex = 0
        Else
            sender.SelectedIndex += 1
        End If
        limitesForm()
    End Sub
    ''' <summary>
    ''' The picture and help page are the same for both types; only the profile selector depends on
    ''' the choice and is shown for MAS.
    ''' </summary>
    Private Sub modelo_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbTipo.SelectedValueChanged
        Try
            picSD.Image = CType(rm.GetObject("MAKSx"), Bitmap)
            ' No separator is added after rutaGaleria, so that path must already end with one.
            Navegar($"{superFrm.rutaGaleria}HELP\{"MAKS"}.mht")
            If cmbTipo.SelectedValue = "MAS" Then
                lblPerfil.Visible = True
                cmbPerfil.Visible = True
            Else
                lblPerfil.Visible = False
                cmbPerfil.Visible = False
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Values 1 to 4 choose which output is computed; value 0 is the translated "AT" entry. Value 1
    ''' is the default.
    ''' </summary>
    Public Sub IniCmbCalculo()
        Try
            Dim lstItems As Generic.List(Of cmbItems) = New List(Of cmbItems)()
            lstItems.Add(New cmbItems(1, "Vzu"))
            lstItems.Add(New cmbItems(2, "Vs"))
            lstItems.Add(New cmbItems(3, "Apt"))
            lstItems.Add(New cmbItems(4, "Lwa"))
            lstItems.Add(New cmbItems(0, IdiomaObj("AT", idiomaForm.getListadoDT)))
            IniCombo(cmbCalculo, lstItems, 1)
        Catch ex As Exception
            objError.MsgAnexo = "VREX"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Value 0 hides the input panels and zeroes the outputs. Any other value shows them and bolds
    ''' the matching box. revisacalculos resets all four fonts first, so at most one is bold.
    ''' </summary>
    Private Sub cmbCalculo_Changed(sender As Object, e As EventArgs) Handles cmbCalculo.SelectedIndexChanged
        revisacalculos(Not (cmbCalculo.SelectedValue = "0"))
        Select Case cmbCalculo.SelectedValue
            Case 1
                txtVzu.Font = fuenteNegrita
            Case 2
                txtVs.Font = fuenteNegrita
            Case 3
                txtApt.Font = fuenteNegrita
            Case 4
                txtLwa.Font = fuenteNegrita
        End Select
    End Sub
    ''' <summary>
    ''' Shared read-only fonts are reused by every instance instead of being created on each change.
    ''' </summary>
    Private Shared ReadOnly fuenteNormal As New Font("Tahoma", 9, FontStyle.Regular, GraphicsUnit.Point, 0)
    Private Shared ReadOnly fuenteNegrita As New Font("Tahoma", 9, FontStyle.Bold, GraphicsUnit.Point, 0)
    Public Sub revisacalculos(estado As Boolean)
        pnVars.Visible = estado
        pnRI.Visible = estado
        txtVzu.Font = fuenteNormal
        txtVs.Font = fuenteNormal
        txtApt.Font = fuenteNormal
        txtLwa.Font = fuenteNormal
        If Not estado Then
            ' Zeros are written with the same format each box uses for real results.
            txt63i.Text = Format(0, "##0")
            txt125i.Text = Format(0, "##0")
            txt250i.Text = Format(0, "##0")
            txt500i.Text = Format(0, "##0")
            txt1000i.Text = Format(0, "##0")
            txt2000i.Text = Format(0, "##0")
            txt4000i.Text = Format(0, "##0")
            txt8000i.Text = Format(0, "##0")
            txtPOI.Text = Format(0, "##0")

            txtVzu.Text = Format(0, "#,##0")
            txtApt.Text = Format(0, "##0")
            txtVc.Text = Format(0, "#0.0")
            txtVs.Text = Format(0, "#0.0")
            txtLwa.Text = Format(0, "##0")
        End If
        If reducido Then pnRI.Visible = False
    End Sub
    ''' <summary>
    ''' Linear shows BIM and hides the project, store and documents buttons. Trimble only shows BIM
    ''' and leaves the others as they are. Any other value hides BIM.
    ''' </summary>
    Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")

        Select Case TipoBIM.ToUpper
            Case "Linear".ToUpper
                tsBIM.Visible = True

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
    ''' Row commands run only when dtModels has rows and the grid has a current row. They take the
    ''' row at the grid's current index from dtModels.DefaultView, so the grid order must match the
    ''' view's order. A clsError is shown as it is, and any other exception is reported under
    ''' "DISA".
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then
                        shootMAKS(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                    End If
                Case "tsInfo"
                    showlimits()
                Case "tsCalculo"
                    ' Open panels are closed before the calculation runs.
                    cierratodo()
                    Calcula(0)
                Case "tsReset"
                    resetForm()
                Case "tsFiltroSi"
                    FiltroSi()
                Case "tsFiltroNo"
                    FILTRO("", "")
                Case "tsProyecto"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then
                        GrabarLinea(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                    End If
                Case "tsFicha"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then
                        InformaSD(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                    End If
                Case "tsAlmacen"
                    If almacenSD.getAlmacen.Rows.Count > 0 Then
                        miAlmacen()
                    End If
                Case "tsDocumentos"
                    ' A new non-modal documents window opens on every click.
                    Dim frm As New frmDocumentos("MAK")
                    frm.Show()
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
    ''' With Proyecto 0, an open MAKS store child is restored and focused instead of duplicated;
    ''' otherwise a new MDI child opens in mode 0. This path needs MdiParent to be set. In any other
    ''' project the store opens modally in mode 9.
    ''' </summary>
    Sub miAlmacen()
        Dim miTabla As DataTable
        If Proyecto = 0 Then
            For Each kform As Form In MdiParent.MdiChildren
                If TypeOf kform Is frmAlmSD AndAlso DirectCast(kform, frmAlmSD).miProducto = "MAKS" Then
                    With DirectCast(kform, frmAlmSD)
                        .Show()
                        .Focus()
                        .WindowState = FormWindowState.Normal
                    End With
                    Exit Sub
                End If
            Next
            miTabla = almacenSD.getAlmacen
            With New frmAlmSD(miTabla, "MAKS", 0)
                .MdiParent = Me.ParentForm
                .Show()
                .Focus()
            End With
        Else
            miTabla = almacenSD.getAlmacen
            With New frmAlmSD(miTabla, "MAKS", 9)
                ' ShowDialog blocks until the store window closes. A form closed after ShowDialog
                ' is not disposed automatically, hence the explicit Dispose.
                .ShowDialog()
                .Focus()
                .Dispose()
            End With
        End If
    End Sub

End Class
