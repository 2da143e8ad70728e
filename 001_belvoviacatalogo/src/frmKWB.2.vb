' Drives a selection form. Loading sets up translated texts, the image and help page, the panel
' layout and tab order, then resets every input. Numeric text boxes filter keystrokes, clean their
' contents and change colour when they gain or lose focus. Toolbar buttons are dispatched by index
' to calculating, resetting, filtering, showing a data sheet or saving the chosen row to a
' project. Calcula copies the inputs into `modelos`, runs `misModelos`, replaces the shared
' `dtDifusores` table and tries to reapply the previous row filter, which FILTRO builds up by
' joining conditions with AND. Option Compare Text makes string comparisons such as `Tag <> ""`
' and `Valor = ""` ignore case.
Option Compare Text

Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.controles
Imports System.Data

Partial Public Class frmKWB
    Inherits frmBase


    ''' <summary>
    ''' The order of steps matters. `idiomaForm` must exist before CargarIdiomas reads its list, and
    ''' panels are laid out before the button bar loads. ReseteaCh runs after both, and `datosIni`
    ''' is handled last so `lanzame` works on a fully prepared form. After `datosIni` has been
    ''' passed on it is deleted.
    ''' </summary>
    Private Sub frmDifusor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            llenaCua()

            idiomaForm = New clsIdiomas(belvovia.controles.superFrm.idioma, Me.Name)
            CargarIdiomas()
            'imagenes
            picKWB.Image = KWBImg.Images("KWB.GIF")
            Navegar(belvovia.controles.superFrm.rutaGaleria + "HELP\" + "KWB.mht")


            iniciaCapas(Me.pnTotal)
            Botonera.VB_Load(False)
            Tabulame()
            ReseteaCh()

            If Not datosIni Is Nothing Then
                Call lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch eee As belvovia.datos.Excepcion.clsError
            msgError(eee)
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub CargarIdiomas()
        Try

            'carga idiomas
            Call revisaIdioma(Me, idiomaForm.getListadoDT)
            'ayuda
            Call revisaTT(Me, idiomaForm.getListadoDT)

            ' The caption is read only after the language pass, so the window title shows the
            ' translated text of `miTitulo`.
            Me.Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' este procedimiento permite adecuar los datos de uns panel, a t he recibido todo un panel de controles, y hay que ver de uno en uno
    ''' </summary>
    ''' <param name="pnl">el panel utilizado</param>
    ''' <remarks></remarks>
    Private Sub iniciaCapas(ByVal pnl As Control)
        ' Only direct children of `pnl` are visited, so panels nested deeper keep their designer
        ' position and size.
        For Each tt As Control In pnl.Controls
            If TypeOf tt Is Panel Then
                ' A Tag of Nothing compares equal to the empty string, so untagged panels are left
                ' as they are. Tagged panels are stacked at (10, 40); `spnImg` gets 744x392 and
                ' every other tagged panel gets 744x90.
                If CType(tt, Panel).Tag <> "" Then
                    CType(tt, Panel).Location() = New Point(10, 40)
                    If CType(tt, Panel).Name = "spnImg" Then
                        CType(tt, Panel).Size() = New Size(744, 392)
                    Else
                        CType(tt, Panel).Size() = New Size(744, 90)
                    End If
                End If
            End If
        Next
    End Sub

    Private Sub pnDimension_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnDimension.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            ' The rectangle starts at (1,1) and is 2 pixels smaller than the control, so the
            ' 2-pixel pen stays inside the client area. `sender` is late-bound and must expose
            ' Width and Height.
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    Private Sub pnArriba_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
        Handles spnImg.Paint, pnImagen.Paint, pnGrid.Paint, dgSeleccion.Paint
        ' One handler gives four controls the same inset dark-grey border.
        Using borde As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    ''' <summary>
    ''' `pnImagen` is also handled by frm_Paint, so it gets both the border and this orange line at
    ''' y = 150, running from x = 25 to x = 200.
    ''' </summary>
    Private Sub frmLINEA_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnImagen.Paint
        Using lapiz As New Pen(Color.Orange, 2)
            e.Graphics.DrawLine(lapiz, New Point(25, 150), New Point(200, 150))
        End Using
    End Sub

    Sub Tabulame()
        ' The indices skip 5, 7 and 10, so only relative order among these fields is fixed; other
        ' controls can sit in the gaps.
        txtVzu.TabIndex = 1
        txtLwa.TabIndex = 2
        txtApt.TabIndex = 3
        txtX.TabIndex = 4
        txtVmax.TabIndex = 6
        txtAtoK.TabIndex = 8
        txtXkr.TabIndex = 9
        txtI.TabIndex = 11
        txtTv.TabIndex = 12
    End Sub

    Sub clear_txtFiltro()
        Try
            ' The green colour (0, 159, 89) marks a field that still holds zero; txtFiltro_Leave
            ' applies the same rule when focus leaves a field.
            txtVzu.ForeColor = Color.FromArgb(0, 159, 89)
            txtLwa.ForeColor = Color.FromArgb(0, 159, 89)
            txtApt.ForeColor = Color.FromArgb(0, 159, 89)
            txtX.ForeColor = Color.FromArgb(0, 159, 89)
            txtVmax.ForeColor = Color.FromArgb(0, 159, 89)
            txtAtoK.ForeColor = Color.FromArgb(0, 159, 89)
            txtXkr.ForeColor = Color.FromArgb(0, 159, 89)
            txtI.ForeColor = Color.FromArgb(0, 159, 89)
            txtTv.ForeColor = Color.FromArgb(0, 159, 89)

            ' Each field gets its own zero pattern. `#,##0` and `#0` give "0", while `#0.00` gives
            ' "0" followed by two decimals using the current culture's separator.
            txtVzu.Text = Format(0, "#,##0")
            txtLwa.Text = Format(0, "#0")
            txtApt.Text = Format(0, "#0")
            txtX.Text = Format(0, "#0.00")
            txtVmax.Text = Format(0, "#0.00")
            txtAtoK.Text = Format(0, "#0.0")
            txtXkr.Text = Format(0, "#0.0")
            txtI.Text = Format(0, "#0.0")
            txtTv.Text = Format(0, "#0.00")
        Catch eee As belvovia.datos.Excepcion.clsError
            msgError(eee)
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Sub clear_taFiltro()
        Try
            ' Mirrors clear_txtFiltro with the same patterns for the `ta` controls, but leaves
            ' their colour unchanged.
            taVzu.Text = Format(0, "#,##0")
            taLwa.Text = Format(0, "#0")
            taApt.Text = Format(0, "#0")
            taX.Text = Format(0, "#0.00")
            taVmax.Text = Format(0, "#0.00")
            taAtk.Text = Format(0, "#0.0")
            taXkr.Text = Format(0, "#0.0")
            taI.Text = Format(0, "#0.0")
            taTv.Text = Format(0, "#0.00")
        Catch eee As belvovia.datos.Excepcion.clsError
            msgError(eee)
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Solo numeric value y puntos (Seleccion KWB)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtRIcd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtX.KeyPress, txtVmax.KeyPress, txtXkr.KeyPress, txtAtoK.KeyPress, txtI.KeyPress, txtTv.KeyPress
        ' Decimal fields accept digits (48–57), backspace (8) and Enter (13). A comma (44) is
        ' accepted only if the text has none yet: typing "," into "12,5" makes InStr return 3,
        ' which counts as True, so the key is rejected. Every other key, including a period, is
        ' swallowed through `e.Handled`.
        Dim chr As Integer
        chr = Asc(e.KeyChar)
        Select Case chr
            Case 48 To 57
            Case 8, 13
            Case 44
                If InStr(sender.Text, ",") Then
                    chr = 0
                End If
            Case Else
                chr = 0
        End Select
        If chr = 0 Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' Whole-number fields use the same filter without the comma case, so only digits, backspace
    ''' and Enter get through.
    ''' </summary>
    Private Sub txtRIsd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVzu.KeyPress, txtLwa.KeyPress, txtApt.KeyPress
        Dim chr As Integer
        chr = Asc(e.KeyChar)
        Select Case chr
            Case 48 To 57
            Case 8, 13
            Case Else
                chr = 0
        End Select
        If chr = 0 Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' Overrides the base form's key hook so that Enter starts a calculation.
    ''' </summary>
    Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub

    Private Sub txtFiltro_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAtoK.Leave, txtI.Leave, txtTv.Leave, txtXkr.Leave, txtApt.Leave, txtLwa.Leave, txtVmax.Leave, txtX.Leave, txtVzu.Leave
        Try
            ' Empty or non-numeric text becomes 0 first. The late-bound comparison with 0 then
            ' converts the text to a number, so "0,00" still counts as zero and turns green, while
            ' "12" turns blue.
            If Not IsNumeric(sender.text.trim) Then sender.text = 0
            If sender.text = 0 Then
                sender.ForeColor = Color.FromArgb(0, 159, 89)
            Else
                sender.ForeColor = Color.FromArgb(0, 0, 254)
            End If
        Catch eee As belvovia.datos.Excepcion.clsError
            msgError(eee)
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub txtFiltro_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVzu.GotFocus, txtAtoK.GotFocus, txtI.GotFocus, txtTv.GotFocus, txtXkr.GotFocus, txtVmax.GotFocus, txtLwa.GotFocus, txtApt.GotFocus, txtX.GotFocus
        Try
            ' Editing always starts in blue, and a non-numeric leftover is replaced by 0 so
            ' Calcula's later conversions do not fail.
            sender.ForeColor = Color.FromArgb(0, 0, 254)
            If Not IsNumeric(sender.text.trim) Then sender.text = 0
        Catch eee As belvovia.datos.Excepcion.clsError
            msgError(eee)
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Protected Sub tbTecnico_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) _
        Handles tbTecnico.ButtonClick
        Try
            Dim indice As Integer
            ' The action depends on the button's position in `tbTecnico.Buttons`; indices not
            ' listed below do nothing.
            indice = tbTecnico.Buttons.IndexOf(e.Button)

            Dim miHash As Hashtable
            Select Case indice
                Case 0
                    miHash = New Hashtable
                    ' Collects the names of visible `txt` controls placed directly on
                    ' `pnDimension`, using each name as both key and value. A duplicate name would
                    ' make Hashtable.Add throw.
                    For Each td As Control In Me.pnDimension.Controls
                        If td.Name.StartsWith("txt") And td.Visible Then
                            miHash.Add(td.Name, td.Name)
                        End If
                    Next
                    Dim frmLim As New frmLimitesDif(miHash, "KWB", xlimites)
                    frmLim.MdiParent = Me.ParentForm
                    frmLim.Show()
                Case 2 ' calcula
                    Call Calcula()
                Case 3 ' borra
                    ReseteaCh()
                Case 5
                    Call FiltroSi()
                Case 6
                    Call FILTRO("", "")
                Case 8 'コンフォート
                    Dim frmConfort As New frmComfort
                    frmConfort.Show()
                Case 9
                    If dtDifusores.Rows.Count > 0 Then
                        ' Rows are taken from DefaultView at the grid's current index, so the row
                        ' saved is the one shown under the active filter or sort.
                        GrabarLinea(dtDifusores.DefaultView(dgSeleccion.CurrentRowIndex).Row)
                    End If
                Case 10 'Ficha
                    If dtDifusores.Rows.Count > 0 Then
                        Call InformaKWB()
                    End If
                Case 11 'Genera lista de compra
                    ' The purchase list is built only when `almacenKWB` holds at least one row.
                    If almacenKWB.getAlmacen.Rows.Count > 0 Then
                        Call miAlmacen()
                    End If
                Case 12
                    Dim frmd As New frmDocumentos("KWB")
                    frmd.Show()
                Case 14
                    Me.Close()
            End Select
        Catch eee As belvovia.datos.Excepcion.clsError
            msgError(eee)
        Catch exx As Exception
            objError.MsgAnexo = "Silenciadores"
            objError.Excepcion = exx
            msgError(objError)
        End Try
    End Sub

    Private Sub ReseteaCh()
        ' Errors are rethrown rather than shown, so whichever caller runs this (Load or the
        ' toolbar) displays them.
        Try
            lblContador.Text = ""
            lblFiltroText.Text = ""
            ' The filter is cleared before the model list is reloaded and the inputs are zeroed.
            ' `miNW` goes back to 0 and the default mode is impulsion (`btnImpulsion`).
            Call FILTRO("", "")
            Call IniCmbModelos()
            miNW = 0
            btnImpulsion.Checked = True
            clear_txtFiltro()
            clear_taFiltro()
            limitesForm()
            Botonera.BontonClick(spnInicio.Tag)
            Me.txtVzu.Focus()
        Catch eee As belvovia.datos.Excepcion.clsError
            Throw eee
        Catch exx As Exception
            objError.Excepcion = exx
            Throw objError
        End Try
    End Sub

    Private Sub InformaKWB()
        Try
            Dim frmFicha As Control

            ' Like the save action, the row is read from DefaultView so it matches the grid row
            ' the user sees.
            frmFicha = New frmFichaDif(dtDifusores.DefaultView(dgSeleccion.CurrentRowIndex).Row, "KWB")
            frmFicha.Show()
            frmFicha.BringToFront()
            frmFicha.Focus()
        Catch eee As belvovia.datos.Excepcion.clsError
            msgError(eee)
        Catch exx As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = exx
            msgError(objError)
        End Try
    End Sub

    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try
            ' An active project ID that `okProyecto` rejects is reset to 0. The user is then
            ' warned and given the project dialog, and the save is abandoned if no project was
            ' chosen.
            If Not okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0

            If frmContainer.ProActID = 0 Then
                Dim frm As New frmAvisoNw(SacaError("202", belvovia.controles.superFrm.textosTB), "", 0, 1, Nothing)
                frm.ShowDialog()
                frm.Dispose()
                Call cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If

            ' Work continues only if `lockLinea` succeeds; otherwise message 930 is shown. The
            ' Finally clause unlocks the line however the dialog ends.
            If lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                ' Item 0 of `creaCd(Lin)` is the article and item 1 the description; the method is
                ' called once for each.
                Dim articulo As String = almacenKWB.creaCd(Lin)(0)
                Dim descripcion As String = almacenKWB.creaCd(Lin)(1)
                ' The stored `precio` is offered only when an existing line (`linProyecto` not 0)
                ' is being edited; a new line starts at price 0.
                Dim p As Double = IIf(linProyecto <> 0, CDbl(precio), 0)
                Using frmpl As New frmProyectoLinea(Pos1, Pos2, articulo, descripcion, Observa, Unidades, p, False, "KWB", Lin)
                frmpl.ShowDialog()

                'despues lockLinea 
                If frmpl.estado Then
                    If linProyecto <> 0 Then
                        Dim fr As Form = New frmAvisoNw(SacaError("5211", belvovia.controles.superFrm.textosTB) + "?", "", 3, 1, Nothing)
                        fr.ShowDialog()
                        If fr.DialogResult = DialogResult.Yes Then
                            unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        fr.Dispose()
                    End If
                    Call FichaLin(linProyecto, frmContainer.ProActID, frmpl.txtPos1.Text, frmpl.txtPos2.Text, frmpl.txtArticulo.Text, frmpl.txtDescripcion.Text, CDbl(frmpl.txtUnidades.Text), CDbl(frmpl.txtPrecio.Text), "KWB", frmpl.txtObservaciones.Text, "", filaXML(Lin), "", frmpl.comercialXML)
                    Call setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If
                End Using
                Finally
                ' Unlocks whatever `linProyecto` holds at this point, which may be 0 if the user
                ' answered Yes above.
                Call unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", superFrm.textosTB))
            End If

        Catch eee As clsError
            Throw eee
        Catch exx As Exception
            objError.Excepcion = exx
            Throw objError
        End Try

    End Sub

    Private Sub Calcula()
        Try
            ' The toolbar is hidden and disabled during the calculation so no button can start
            ' another action; Finally restores it even when an error occurs.
            tbTecnico.Enabled = False
            tbTecnico.Visible = False

            dtDifusores.Clear()
            lblContador.Text = SacaError("5205", belvovia.controles.superFrm.textosTB)
            ' Refresh paints the cleared grid and the "working" text before the long calculation
            ' starts.
            Me.Refresh()

            Call fichaRevisada()

            modelos.TIPO = cmbModelo.SelectedItem
            ' `miNW` is passed once and then reset to 0, so it affects only this calculation.
            modelos.NW = miNW
            miNW = 0

            ' "Z" is sent when impulsion is checked, otherwise "A". `Ranuras` may be an empty
            ' list, and `Lama` is "H", "S" or "" depending on which orientation button is checked.
            modelos.Aire = IIf(btnImpulsion.Checked, "Z", "A")

            Dim ranuras As New ArrayList
            If btnRA01.Checked Then ranuras.Add("1")
            If btnRA02.Checked Then ranuras.Add("2")
            modelos.Ranuras = ranuras

            modelos.Lama = IIf(btnHorizontal.Checked, "H", IIf(btnVertical.Checked, "S", ""))

            ' These conversions rely on the key filters and the focus handlers having left numeric
            ' text in every field.
            modelos.VZU = CInt(txtVzu.Text)
            modelos.LWA = CDbl(txtLwa.Text)
            modelos.APT = CDbl(txtApt.Text)
            modelos.X = CDbl(txtX.Text)
            modelos.Vmax = CDbl(txtVmax.Text)
            modelos.Atok = CDbl(txtAtoK.Text)
            modelos.Xkr = CDbl(txtXkr.Text)
            modelos.I = CDbl(txtI.Text)
            modelos.Tv = CDbl(txtTv.Text)
            modelos.misModelos()


            'para quitar el filtro
            Dim miFiltro As String = dtDifusores.DefaultView.RowFilter
            dtDifusores = modelos.getModelos

            If Not rFiltro(miFiltro, dtDifusores) Then
                lblFiltroText.Text = ""
                Call FILTRO("", "")
            End If

            lblContador.Text = SacaError("5203", belvovia.controles.superFrm.textosTB) + ":" & dtDifusores.DefaultView.Count
            ' An empty result throws a message exception that the Catch below displays, so
            ' `actSeleccion` is skipped.
            If dtDifusores.Rows.Count <= 0 Then
                Throw New Exception(SacaError("5204", belvovia.controles.superFrm.textosTB))
            End If
            Call actSeleccion()
        Catch eee As belvovia.datos.Excepcion.clsError
            msgError(eee)
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)
        Finally
            tbTecnico.Enabled = True
            tbTecnico.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Procedimiento que "filtra" el dtDifusores, permite controlar el texto "Filtro ***" y no lo deja recursivo
    ''' de esta manera vuelve a cargar lo que tiene la barra titulo, sin un filtro continuaria poniendose "Filtro **** y mas filtro y mas filtro, ..."
    ''' </summary>
    ''' <param name="Valor">el valor a incluir en el row filter</param>
    ''' <param name="Texto">el texto que saldra en el label de filtro, para irlos acumulando, llamar cuando le den el reseteado con la cadena vacia [""]</param>
    ''' <remarks></remarks>
    Sub FILTRO(ByVal Valor As String, ByVal Texto As String)
        Try
            ' An empty `Valor` removes all filtering and clears the filter label. Any other value
            ' is added to the existing conditions.
            If Valor = "" Then
                dtDifusores.DefaultView.RowFilter = ""
                lblFiltroText.Text = ""
                lblContador.Text = ""
                If dtDifusores.DefaultView.Count > 0 Then
                    lblContador.Text = SacaError("5203", belvovia.controles.superFrm.textosTB) + ":" & dtDifusores.DefaultView.Count
                End If
            Else
                ' `Texto` is appended, so the label grows with each filter until the next reset
                ' with "".
                lblFiltroText.Text += Texto
                ' Conditions are joined with AND: an existing "A>1" followed by "B<2" gives "A>1
                ' AND B<2".
                If dtDifusores.DefaultView.RowFilter <> "" Then Valor = " AND " + Valor
                dtDifusores.DefaultView.RowFilter += Valor
            End If
            ' In both branches the counter ends as message 5203 plus the visible row count, for
            ' example ":0" when nothing matches.
            lblContador.Text = SacaError("5203", belvovia.controles.superFrm.textosTB) + ":" & dtDifusores.DefaultView.Count
        Catch eee As belvovia.datos.Excepcion.clsError
            Throw eee
        Catch exx As Exception
            objError.Excepcion = exx
            Throw objError
        End Try
    End Sub

End Class
