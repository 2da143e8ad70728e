' Drives a selection form: the load handler prepares the model object, translations, panel layout
' and toolbar, and then processes any start data. Combos are filled from fixed code lists, and the
' NW and L combos are filled from iModel for the chosen execution. The calculation combo controls
' which input panels are shown and which input box is bold. Toolbar clicks are dispatched by item
' name, and most actions work on the grid row that is currently selected. Option Compare Text
' makes every string comparison in this file case-insensitive, including the TypeName check and
' the Tag test.
Option Compare Text

Imports BELVOVIA.Calculators.ImgLuft
Imports belvovia.controles
Imports belvovia.controles.comun
Imports BELVOVIA.Calculators.Extensions
Imports BELVOVIA.Reports.Products
Imports BELVOVIA.PIM.API.Client

Partial Public Class frmRSNM
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' The order of steps matters here. idiomaForm must be assigned before CargarIdiomas, which
    ''' reads its language table. The start data is handled last, after resetForm, so lanzame runs
    ''' on a form that has already been reset.
    ''' </summary>
    Private Sub frmRSNM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Turns off the WinForms check that throws when a control is accessed from a thread other
        ' than the one that created it.
        CheckForIllegalCrossThreadCalls = False

        If reducido Then pnRI.Visible = False

        ' Linear wins when both flags are set. If neither flag is set, the empty string reaches
        ' the Case Else branch and hides tsBIM.
        tsMenuBIMCheck(If(superFrm.withBIMLinear, "Linear", If(superFrm.withBIMTrimble, "Trimble", "")))

        ' IniCmbNW and IniCmbL query this object for their lists, so it has to exist before any
        ' execution is selected.
        iModel = New PelnoNia.Silenciadores.ClsRSNM() With {.Idioma = _idioma}
        spcGrande.SplitterDistance = 240
        idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)
        CargarIdiomas()
        iniciaCapas(spcGrande.Panel1)
        Botonera.VB_Load()
        Tabulame(kTabControles)
        resetForm()

        If IsNothing(Me.Parent) Then Me.MinimizeBox = False

        If Not IsNothing(llamado) Then
            ' TypeName returns the runtime class name. When the caller is a frmProyecto, the tsSD
            ' action is disabled.
            If TypeName(llamado) = "frmProyecto" Then
                tsSD.Enabled = False
            End If
        End If

        If datosIni IsNot Nothing Then
            ' After lanzame has processed datosIni, its Delete method is called.
            lanzame(datosIni)
            datosIni.Delete()
        End If

    End Sub

    ''' <summary>
    ''' Translates control texts and tooltips from the same language table and then copies the title
    ''' label into the window caption. Errors are reported and not rethrown, so the form still
    ''' loads.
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
    ''' Only direct children of pnl are positioned, and only panels with a non-empty Tag. spnImg
    ''' gets the tall size (574), while the other layer panels get 290.
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each nPanel As Control In pnl.Controls
            If TypeOf nPanel Is Panel AndAlso CType(nPanel, Panel).Tag <> "" Then
                CType(nPanel, Panel).Location = New Point(4, 22)
                If CType(nPanel, Panel).Name = "spnImg" Then
                    CType(nPanel, Panel).Size = New Size(982, 574)
                Else
                    CType(nPanel, Panel).Size = New Size(982, 290)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' When the image panel is shown, Panel2MinSize is lowered before the splitter moves to 572,
    ''' because SplitterDistance has to respect the panel minimums. When the panel is hidden, the
    ''' splitter returns to 314 and Panel2 is given all the remaining width as its minimum. For
    ''' example, a width of 1000 gives 686, which keeps the splitter in place.
    ''' </summary>
    Private Sub siFoco(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            spcGrande.SplitterDistance = 314

            spcGrande.Panel2MinSize = spcGrande.Width - spcGrande.SplitterDistance
        End If
    End Sub
    Private Sub frm_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint, picRS.Paint, spnImg.Paint, spnResultado.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            ' sender is late-bound, so each handled control draws a 2-pixel dark grey frame inset
            ' by 1 pixel, sized to its own Width and Height.
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub


    Sub IniCmbTipo()
        Try
            Dim listadoItems As New List(Of cmbItems)
            listadoItems.Add(New cmbItems("RS", ""))

            IniCombo(cmbTipo, listadoItems, "RS")
        Catch ex As Exception
            objError.MsgAnexo = "VREX"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' DataSource is cleared before the combo is rebound. If modelo is not in the list, the first
    ''' item is used, so "X" falls back to "N".
    ''' </summary>
    Sub IniCmbEjecucion(Optional modelo As String = "N")
        Try

            cmbEjecucion.DataSource = Nothing
            Dim listadoItems As New List(Of cmbItems)
            listadoItems.Add(New cmbItems("N", ""))
            listadoItems.Add(New cmbItems("M", ""))
            IniCombo(cmbEjecucion, listadoItems, If(listadoItems.Exists(Function(x) x.ID = modelo), modelo, listadoItems(0).ID))
        Catch ex As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Sub IniCmbNW(ByVal model As String, Optional nw As String = "N")
        Try
            ' If nw is not among the values returned by iModel, the first value is selected. An
            ' empty list makes listadonw(0) throw, and the error is reported through msgError.
            Dim listadonw As List(Of String) = iModel.NW(model)
            IniCombo(cmbNW, listadonw, If(listadonw.Exists(Function(x) x = nw), nw, listadonw(0)))

        Catch ex As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Sub IniCmbL(ByVal model As String, Optional L As String = "N")
        Try
            ' Same fallback as IniCmbNW: an unknown L selects the first length, and an empty list
            ' is reported as an error.
            Dim listadoL As List(Of String) = iModel.Longitudes(model)
            IniCombo(cmbL, listadoL, If(listadoL.Exists(Function(x) x = L), L, listadoL(0)))

        Catch ex As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Sub IniCmbEspesor()
        Try
            Dim listadoItems As New List(Of cmbItems)
            listadoItems.Add(New cmbItems("0", ""))
            listadoItems.Add(New cmbItems("50", ""))
            listadoItems.Add(New cmbItems("100", ""))
            listadoItems.Add(New cmbItems("150", ""))

            IniCombo(cmbEspesor, listadoItems, "0")
        Catch ex As Exception
            objError.MsgAnexo = "VREX"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Sub IniCmbMaterial()
        Try
            Dim listadoItems As New List(Of cmbItems)
            listadoItems.Add(New cmbItems("SV", ""))

            IniCombo(cmbMaterial, listadoItems, "SV")
        Catch ex As Exception
            objError.MsgAnexo = "VREX"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Sub IniCmbPintura()
        Try
            Dim listadoItems As New List(Of cmbItems)
            listadoItems.Add(New cmbItems("0000", ""))

            IniCombo(cmbBarniz, listadoItems, "0000")
        Catch ex As Exception
            objError.MsgAnexo = "VREX"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Sub IniCmbConexion()
        Try
            Dim listadoItems As New List(Of cmbItems)
            listadoItems.Add(New cmbItems("KA0", ""))
            listadoItems.Add(New cmbItems("GD1", ""))
            listadoItems.Add(New cmbItems("MF1", ""))
            listadoItems.Add(New cmbItems("FF1", ""))

            IniCombo(cmbConexion, listadoItems, "KA0")
        Catch ex As Exception
            objError.MsgAnexo = "VREX"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Cycles the list selection forward and wraps around. With 3 items, index 2 goes back to 0,
    ''' and an unselected list (-1) moves to 0. After the move, limitesForm is called.
    ''' </summary>
    Private Sub lst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstNW.Click, lstL.Click, lstEspesor.Click
        If sender.SelectedIndex + 1 = sender.Items.Count Then
            sender.SelectedIndex = 0
        Else
            sender.SelectedIndex += 1
        End If

        limitesForm()
    End Sub


    Private Sub Tipo_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipo.SelectedValueChanged
        ' All exceptions are swallowed, so a missing image or help page leaves the form unchanged
        ' without any message.
        Try
            Me.picRS.Image = rm.GetObject("RSx")
            Navegar(String.Format("{0}HELP\{1}.mht", belvovia.controles.superFrm.rutaGaleria, "RS"))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub modelo_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEjecucion.SelectedValueChanged
        Try
            ' Both dependent combos are rebuilt with their default "N" argument, so the new
            ' execution's first value is selected unless "N" is one of its values.
            IniCmbNW(cmbEjecucion.SelectedValue)
            IniCmbL(cmbEjecucion.SelectedValue)

        Catch ex As Exception
        End Try
    End Sub

    Sub IniCmbCalculo()
        Try
            Dim listadoItems As New List(Of cmbItems)

            ' IDs 1 to 4 name the quantity that cmbCalculo_Changed bolds. ID 0 takes its text from
            ' the translation key "AT" and hides the variable panels.
            listadoItems.Add(New cmbItems(1, "Vzu"))
            listadoItems.Add(New cmbItems(2, "Vs"))
            listadoItems.Add(New cmbItems(3, "Apt"))
            listadoItems.Add(New cmbItems(4, "Lwa"))

            listadoItems.Add(New cmbItems(0, IdiomaObj("AT", idiomaForm.getListadoDT)))

            ' The combo starts on ID 1.
            IniCombo(cmbCalculo, listadoItems, 1)
        Catch ex As Exception
            objError.MsgAnexo = "VREX"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub cmbCalculo_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCalculo.SelectedIndexChanged
        ' Only the value "0" passes False. revisacalculos first sets all four inputs back to
        ' regular, so the Select then leaves exactly one input bold for values 1 to 4 and none for
        ' other values.
        revisacalculos(cmbCalculo.SelectedValue <> "0")

        Select Case cmbCalculo.SelectedValue
            Case 1
                txtVzu.Font = New Drawing.Font("Tahoma", 9, FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Case 2
                txtVs.Font = New Drawing.Font("Tahoma", 9, FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Case 3
                txtApt.Font = New Drawing.Font("Tahoma", 9, FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Case 4
                txtLwa.Font = New Drawing.Font("Tahoma", 9, FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Case Else

        End Select

    End Sub

    Sub revisacalculos(ByVal estado As Boolean)
        pnVars.Visible = estado

        pnRI.Visible = estado

        txtVzu.Font = New Drawing.Font("Tahoma", 9, FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtVs.Font = New Drawing.Font("Tahoma", 9, FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtApt.Font = New Drawing.Font("Tahoma", 9, FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtLwa.Font = New Drawing.Font("Tahoma", 9, FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        ' When the panels are hidden, every field is zeroed using its own display pattern. "##0"
        ' and "#,##0" give "0", and "#0.0" gives "0.0".
        If Not estado Then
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

        ' This is reapplied after estado so that reduced mode keeps pnRI hidden even when the
        ' calculation panels are shown.
        If reducido Then pnRI.Visible = False

    End Sub

    Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")
        ' Linear mode shows BIM and hides the SD, project, warehouse and documents items. Trimble
        ' only shows BIM and leaves the other items as they are. Any other value hides BIM.
        Select Case TipoBIM.ToUpper
            Case "Linear".ToUpper
                tsBIM.Visible = True
                tsSD.Visible = False
                tsProyecto.Visible = False
                tsAlmacen.Visible = False
                tsDocumentos.Visible = False
            Case "Trimble".ToUpper
                tsBIM.Visible = True
            Case Else
                tsBIM.Visible = False
        End Select

    End Sub

#Region "TooLStrip"
    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            ' Actions are chosen by the clicked item's Name. Each row action reads the row through
            ' DefaultView, indexed by the grid's current row.
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    If dtModels.Rows.Count > 0 Then
                        shootRSNM(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                    End If
                Case "tsInfo"
                    showlimits()
                Case "tsCalculo"
                    ' cierratodo runs before the calculation is started with argument 0.
                    cierratodo()
                    Calcula(0)
                Case "tsReset"
                    resetForm()

                Case "tsFiltroSi"
                    FiltroSi()
                Case "tsFiltroNo"
                    FILTRO("", "")

                Case "tsSD"
                    ' These row actions need at least one row and a current grid row before they
                    ' read the row.
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then
                        reLanza(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                    End If
                Case "tsProyecto"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then
                        GrabarLinea(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                    End If
                Case "tsFicha"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then
                        InformaSD(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                    End If
                Case "tsAlmacen"
                    ' The warehouse view opens only when the stored warehouse table has rows.
                    If almacenSD.getAlmacen.Rows.Count > 0 Then
                        miAlmacen()
                    End If
                Case "tsDocumentos"
                    Dim frm As New frmDocumentos("RS")
                    frm.Show()

                Case "tsSalir"
                    Me.Close()
                Case Else

            End Select
        Catch exError As datos.Excepcion.clsError
            msgError(exError)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub
#End Region

End Class
