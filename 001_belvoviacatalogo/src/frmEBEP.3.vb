' Runs a form that resets and validates numeric input fields, lays out tagged panels, and turns
' toolbar clicks into actions on the selected row of dtReguladores. Load builds the engine and
' language objects, applies translations and help, then calls ReseteaCh to clear every table,
' field and toggle. Only after that reset does it apply any incoming datosIni. Text boxes are
' filtered on KeyPress, normalised to zero on Leave and coloured by whether they hold zero.
' GrabarLinea locks a project line, builds a commercial name and description from the row, edits
' them in a modal dialog, and always unlocks in a Finally. Option Compare Text makes the string
' comparisons and InStr calls here case-insensitive.
Option Compare Text

Imports belvovia.datos.Aplicacion
Imports belvovia.controles

Partial Public Class frmEBEP
    Inherits belvovia.controles.frmBase

    ''' <summary>
    ''' Order matters: motorEB and idiomaForm must exist before translation, and ReseteaCh must run
    ''' before lanzame, or the reset would wipe the values lanzame loads. Errors rethrown by
    ''' ReseteaCh end up in the catches below.
    ''' </summary>
    Private Sub frmReguladores_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            motorEB = New ZenvaLio.Reguladores.clsVRmotor("EB", superFrm.idioma)
            eikEBEP = New clsVRerk
            ' The language table is keyed by this form's Name, and CargarIdiomas reads from it, so
            ' the two calls must stay in this order.
            idiomaForm = New Grupos.clsIdiomas(superFrm.idioma, MyBase.Name)
            CargarIdiomas()
            ' The path is built by plain concatenation, so rutaGaleria must already end with a
            ' separator.
            Navegar(superFrm.rutaGaleria & "HELP\EBEP.mht")
            iniciaCapas(pnTotal)
            Botonera.VB_Load(False)
            Tabulame()
            ReseteaCh()
            ' datosIni is used once: after lanzame fills the form it is deleted, so a later reset
            ' cannot replay it.
            If Not IsNothing(datosIni) Then
                lanzame(datosIni)
                datosIni.Delete()
            End If
            ' When the form is opened with llamado set, btnSd stays disabled for its whole
            ' lifetime.
            If Not IsNothing(llamado) Then btnSd.Enabled = False
        Catch ex As datos.Excepcion.clsError
            MyBase.msgError(ex)
        Catch exG As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = exG
            MyBase.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Both translation passes walk the whole control tree with the same listing. The window title
    ''' is copied from miTitulo after revisaIdioma has translated that label, so it shows the
    ''' translated text.
    ''' </summary>
    Private Sub CargarIdiomas()
        Try
            Me.revisaIdioma(Me, idiomaForm.getListadoDT)
            Me.revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = miTitulo.Text
        Catch exG As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = exG
            MyBase.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Only direct children of pnl are visited, not nested panels. Each panel with a non-empty Tag
    ''' is stacked at the same point. spnImg gets 744x392 and every other tagged panel 744x72. A
    ''' Nothing Tag compares equal to "" in VB, so untagged panels keep their designer layout.
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As System.Windows.Forms.Control)
        For Each ctrl As Control In pnl.Controls
            If TypeOf ctrl Is Panel AndAlso CType(ctrl, Panel).Tag <> "" Then
                CType(ctrl, Panel).Location = New System.Drawing.Point(10, 48)
                If CType(ctrl, Panel).Name = "spnImg" Then
                    CType(ctrl, Panel).Size = New System.Drawing.Size(744, 392)
                Else
                    CType(ctrl, Panel).Size = New System.Drawing.Size(744, 72)
                End If

            End If
        Next
    End Sub

    ''' <summary>
    ''' Draws a 2-pixel border inset by one pixel. Width and Height are read late-bound from sender.
    ''' For a 744x72 panel the rectangle is (1,1) to 742x70, so the pen's width stays inside the
    ''' client area.
    ''' </summary>
    Private Sub spn_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint, spnResultado.Paint, pnDimension.Paint, pnGrid.Paint, spnRegulacion.Paint
        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.DarkGray, 2), New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
    End Sub

    ''' <summary>
    ''' Fixes the tab order of the eight inputs as 1 to 8, whatever order the designer created them
    ''' in.
    ''' </summary>
    Sub Tabulame()
        Me.txtDiam.TabIndex = 1
        Me.txtVzu.TabIndex = 2
        Me.txtVzuBis.TabIndex = 3
        Me.txtVS.TabIndex = 4
        Me.txtVSBis.TabIndex = 5
        Me.txtApt.TabIndex = 6
        Me.txtLwaST.TabIndex = 7
        Me.txtLwaAB.TabIndex = 8
    End Sub

    ''' <summary>
    ''' Resets the eight inputs to zero, each in its own numeric format. "#,##0" and "##0" give "0"
    ''' and "#0.0" gives "0.0", using the current culture's decimal separator. The 0,159,89 colour
    ''' is the one txtFiltro_Leave uses for zero values, so reset fields look the same as untouched
    ''' ones.
    ''' </summary>
    Sub clear_txtFiltro()
        Try
            'clean tbFiltro
            Me.txtDiam.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.txtVzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.txtVzuBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.txtApt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.txtVS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.txtVSBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.txtLwaST.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.txtLwaAB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))

            Me.txtDiam.Text = Format(0, "#,##0")
            Me.txtVzu.Text = Format(0, "#,##0")
            Me.txtVzuBis.Text = Format(0, "#,##0")
            Me.txtApt.Text = Format(0, "##0")
            Me.txtVS.Text = Format(0, "#0.0")
            Me.txtVSBis.Text = Format(0, "#0.0")
            Me.txtLwaST.Text = Format(0, "#0")
            Me.txtLwaAB.Text = Format(0, "#0")

        Catch exbd As datos.Excepcion.clsError
            MyBase.msgError(exbd)
        Catch exG As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = exG
            MyBase.msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Same reset for the six ta fields, with the same formats and zero colour. This group has no
    ''' second (Bis) fields.
    ''' </summary>
    Sub clear_taFiltro()
        Try
            'clean taFiltro
            Me.TaDiametro.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.taVzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.taApt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.taVs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.taLwaST.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.taLwaAB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))

            Me.TaDiametro.Text = Format(0, "#,##0")
            Me.taVzu.Text = Format(0, "#,##0")
            Me.taApt.Text = Format(0, "##0")
            Me.taVs.Text = Format(0, "#0.0")
            Me.taLwaST.Text = Format(0, "#0")
            Me.taLwaAB.Text = Format(0, "#0")

        Catch exbd As datos.Excepcion.clsError
            MyBase.msgError(exbd)
        Catch exG As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = exG
            MyBase.msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Clears both result rows: eight numbered columns plus the Dba column in each of res1 and
    ''' res2. It then clears the VZU minimum and maximum boxes. All are written as "0" with the zero
    ''' colour.
    ''' </summary>
    Sub clear_Resultado()
        Try
            'clean rsultado
            Me.txt63res1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.txt125res1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.txt250res1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.txt500res1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.txt1000res1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.txt2000res1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.txt4000res1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.txt8000res1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.txtDbares1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.txt63res2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.txt125res2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.txt250res2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.txt500res2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.txt1000res2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.txt2000res2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.txt4000res2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.txt8000res2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.txtDbares2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))

            Me.txt63res1.Text = Format(0, "#0")
            Me.txt125res1.Text = Format(0, "#0")
            Me.txt250res1.Text = Format(0, "#0")
            Me.txt500res1.Text = Format(0, "#0")
            Me.txt1000res1.Text = Format(0, "#0")
            Me.txt2000res1.Text = Format(0, "#0")
            Me.txt4000res1.Text = Format(0, "#0")
            Me.txt8000res1.Text = Format(0, "#0")
            Me.txtDbares1.Text = Format(0, "#0")
            Me.txt63res2.Text = Format(0, "#0")
            Me.txt125res2.Text = Format(0, "#0")
            Me.txt250res2.Text = Format(0, "#0")
            Me.txt500res2.Text = Format(0, "#0")
            Me.txt1000res2.Text = Format(0, "#0")
            Me.txt2000res2.Text = Format(0, "#0")
            Me.txt4000res2.Text = Format(0, "#0")
            Me.txt8000res2.Text = Format(0, "#0")
            Me.txtDbares2.Text = Format(0, "#0")

            Me.txtVZUmin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.txtVZUMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Me.txtVZUmin.Text = Format(0, "#0")
            Me.txtVZUMax.Text = Format(0, "#0")

        Catch exbd As datos.Excepcion.clsError
            MyBase.msgError(exbd)
        Catch exG As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = exG
            MyBase.msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Keeps the Vzu pair and the VS pair mutually exclusive. The checked mode's pair is enabled,
    ''' and the other pair is set to 0 and disabled. Both radios are handled here, so one switch can
    ''' raise the event twice, but each run reads the same final state and gives the same result.
    ''' Writing Text here does not recolour the fields; only Leave does that.
    ''' </summary>
    Private Sub rbVzuVS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbVS.CheckedChanged, rbVzu.CheckedChanged
        If rbVzu.Checked = True Then
            Me.txtVzu.Enabled = True
            Me.txtVS.Text = 0
            Me.txtVS.Enabled = False
            Me.txtVzuBis.Enabled = True
            Me.txtVSBis.Text = 0
            Me.txtVSBis.Enabled = False
        Else
            Me.txtVS.Enabled = True
            Me.txtVzu.Text = 0
            Me.txtVzu.Enabled = False
            Me.txtVSBis.Enabled = True
            Me.txtVzuBis.Text = 0
            Me.txtVzuBis.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Lets through only digits (48 to 57), backspace (8) and Enter (13). A comma (44) is accepted
    ''' only if the text has none yet: typing ',' after "12" gives "12,", and a second ',' is
    ''' dropped. Dots, minus signs and letters are always blocked.
    ''' </summary>
    Private Sub txtRI_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiam.KeyPress, txtVzuBis.KeyPress, txtVzu.KeyPress, txtVSBis.KeyPress, txtVS.KeyPress, txtLwaST.KeyPress, txtLwaAB.KeyPress, txtApt.KeyPress
        Dim k As Integer = Asc(e.KeyChar)
        Select Case k
            ' Digits, backspace and Enter leave k non-zero, so they fall through to the Handled =
            ' False branch below.
            Case 48 To 57, 8, 13 'solo numeros
            Case 44  'coma
                ' InStr looks at the whole current text, so a comma inside a selection that is
                ' about to be replaced still blocks a new comma.
                If InStr(sender.Text, ",") <> 0 Then
                    k = 0
                End If
            Case Else
                k = 0 ' todo lo demas no
        End Select
        If k = 0 Then
            e.Handled = True 'ese caracter no aparece
        Else
            e.Handled = False 'si se puede escribir
        End If
    End Sub


    ''' <summary>
    ''' Enter pressed in any control the base class routes here starts a calculation, the same as
    ''' toolbar button 0.
    ''' </summary>
    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then Calcula()
    End Sub
    ''' <summary>
    ''' Any text that is not numeric is replaced with 0. The next line compares a string with a
    ''' number late-bound, which converts the text to a number. "0,0" therefore counts as zero and
    ''' gets the zero colour, while "12,5" gets the 0,0,254 entry colour.
    ''' </summary>
    Private Sub txtFiltro_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLwaAB.Leave, txtLwaST.Leave, txtApt.Leave, txtVzu.Leave, txtVzuBis.Leave, txtVS.Leave, txtVSBis.Leave, txtDiam.Leave
        Try
            If Not IsNumeric(sender.text.trim) Then sender.text = 0
            If sender.text = 0 Then
                sender.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Else
                sender.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
            End If
        Catch ex As datos.Excepcion.clsError
            MyBase.msgError(ex)
        Catch exG As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = exG
            MyBase.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Gives a field the entry colour as soon as it takes focus, and replaces non-numeric text with
    ''' 0. txtDiam is not in the Handles list, so its colour changes only on Leave.
    ''' </summary>
    Private Sub txtFiltro_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLwaAB.GotFocus, txtLwaST.GotFocus, txtApt.GotFocus, txtVzu.GotFocus, txtVzuBis.GotFocus, txtVS.GotFocus, txtVSBis.GotFocus
        Try
            sender.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
            If Not IsNumeric(sender.text.trim) Then sender.text = 0
        Catch ex As datos.Excepcion.clsError
            MyBase.msgError(ex)
        Catch exG As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = exG
            MyBase.msgError(objError)
        End Try
    End Sub
    Protected Sub tbTecnico_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbTecnico.ButtonClick
        Try
            ' Dispatch is by the button's position in the toolbar. Indexes with no Case here do
            ' nothing, and reordering buttons changes which action runs.
            Select Case tbTecnico.Buttons.IndexOf(e.Button)
                Case 0
                    Calcula()
                Case 1
                    ReseteaCh()
                Case 3
                    FiltroSi()
                Case 4
                    FiltroNo()
                Case 6
                    ' Buttons 6 to 8 use dgSeleccion.CurrentRowIndex through DefaultView, so the
                    ' row follows the grid's current sort and filter, not the table's raw order.
                    ' The Rows.Count guard only checks that the table is not empty.
                    If dtReguladores.Rows.Count > 0 Then reLanza(dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row)
                Case 7
                    If dtReguladores.Rows.Count > 0 Then GrabarLinea(dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row)
                Case 8
                    If dtReguladores.Rows.Count > 0 Then Informa()
                Case 9
                    ' Enabled only when the separate almacenEBEP store has rows; dtReguladores is
                    ' not checked here.
                    If almacenEBEP.getAlmacen.Rows.Count > 0 Then miAlmacen()
                Case 10
                    ' The documents window opens non-modally and is not tracked by this form after
                    ' Show.
                    Dim frmDoc As New frmDocumentos("EBE-EBP")
                    frmDoc.Show()
                Case 12
                    Me.Close()
            End Select
        Catch ex As datos.Excepcion.clsError
            MyBase.msgError(ex)
        Catch exG As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = exG
            MyBase.msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Order: empty the results, switch the filter off, reload the combos, set the default toggles,
    ''' select the first diameter, then clear every field. Setting SelectedIndex to 0 needs
    ''' lstDiametro to have at least one item, otherwise the exception is rethrown. Unlike the event
    ''' handlers, this method rethrows its errors to its callers.
    ''' </summary>
    Private Sub ReseteaCh()
        Try
            dtReguladores.Clear()
            dgSeleccion.Refresh()
            ' If this changes the check, rbVzuVS_CheckedChanged fires and zeroes and disables the
            ' VS pair. clear_txtFiltro below then rewrites all eight values anyway.
            rbVzu.Checked = True
            lblContador.Text = ""
            lblFiltroText.Text = ""

            FiltroNo()
            IniCmbDiametro()
            IniCmbMotores()

            btnVariable.Checked = True
            btnImpulsion.Checked = True
            btnZSno.Checked = True
            btnDSno.Checked = True

            lstDiametro.SelectedIndex = 0
            clear_txtFiltro()
            clear_taFiltro()
            clear_Resultado()
            limitesForm()

            ' The start layer is chosen through spnInicio.Tag, the same Tag that made iniciaCapas
            ' position that panel.
            Botonera.BontonClick(spnInicio.Tag)
            Me.txtVzu.Focus()

        Catch efc As datos.Excepcion.clsError
            Throw efc
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' The row count is checked again here, so the method is also safe to call when it is not
    ''' reached from toolbar button 8.
    ''' </summary>
    Private Sub Informa()
        Try
            If dtReguladores.Rows.Count <= 0 Then Exit Sub
            ' The data sheet gets the row currently shown in the grid, and is opened non-modally
            ' and brought to the front.
            Dim frmFicha As Form = New frmFichaREGnew(dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row, "EBEP")
            frmFicha.Show() : frmFicha.BringToFront() : frmFicha.Focus()
        Catch ex_belvovia As datos.Excepcion.clsError
            MyBase.msgError(ex_belvovia)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try
    End Sub


    ''' <summary>
    ''' Needs an active project. An invalid ProActID is first reset to 0. The user is then warned
    ''' and offered abreProDia, and the method returns if ProActID is still 0 after that.
    ''' </summary>
    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim msjAviso1 As frmAvisoNw = New frmAvisoNw(MyBase.SacaError("202", superFrm.textosTB), "", 0, 1)
                msjAviso1.ShowDialog() : msjAviso1.Dispose()
                Me.cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            ' The line must be locked before editing. If the lock fails, message 930 is shown and
            ' nothing is written.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                'Preparamos la cadena de N.Comercial
                Dim ncomercial As String = Lin("MODELO").ToString.Trim
                ncomercial = ncomercial & "-" & Lin("AIRE").ToString.Trim
                ncomercial = ncomercial & " " & Lin("D").ToString.Trim
                If Lin("DS").ToString.Trim <> "" Then
                    ncomercial = ncomercial & " -" & Lin("DS").ToString.Trim
                End If
                If Lin("ZSQ").ToString.Trim <> "" Then
                    ncomercial = ncomercial & " -" & Lin("ZSQ").ToString.Trim
                End If

                ' The description has four lines: model, "NW = " plus D, AIRE, then DS and ZSQ
                ' joined by a space.
                Dim descrip1 As String = Lin("MODELO").ToString.Trim
                descrip1 = descrip1 & vbNewLine
                descrip1 = descrip1 & "NW = " & Lin("D").ToString.Trim
                descrip1 = descrip1 & vbNewLine
                descrip1 = descrip1 & Lin("AIRE").ToString.Trim
                descrip1 = descrip1 & vbNewLine
                descrip1 = descrip1 & Lin("DS").ToString.Trim & " " & Lin("ZSQ").ToString.Trim
                'Preparamos el Precio
                Dim PrecioImportar As Double = IIf(linProyecto <> 0, CDbl(Precio), CDbl(Lin("PRECIO").ToString))
                'Visualizamos el Formulario
                Using frmLin As frmProyectoLinea = New frmProyectoLinea(Pos1, Pos2, ncomercial, descrip1, Observa, Unidades, PrecioImportar, False, "EBE-P", Lin)
                frmLin.ShowDialog()
                ' estado is True only when the user accepted the dialog; otherwise nothing is
                ' saved.
                If frmLin.estado = True Then
                    ' When an existing line is being edited, the user is asked (message 5211). On
                    ' Yes, that line is unlocked and linProyecto becomes 0, so FichaLin below
                    ' receives 0 instead of the old line number.
                    If linProyecto <> 0 Then
                        Dim msjAviso2 As Form = New frmAvisoNw(MyBase.SacaError("5211", superFrm.textosTB) & "?", "", 3, 1)
                        msjAviso2.ShowDialog()
                        If msjAviso2.DialogResult = System.Windows.Forms.DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        msjAviso2.Dispose()
                    End If
                    ' The values saved come from the dialog's edited text boxes, while the model
                    ' name and the XML come from the original row.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, frmLin.txtPos1.Text, frmLin.txtPos2.Text, frmLin.txtArticulo.Text, frmLin.txtDescripcion.Text, frmLin.txtUnidades.Text, frmLin.txtPrecio.Text, Lin("MODELO").ToString.Trim, frmLin.txtObservaciones.Text, "", filaXML(Lin), "", frmLin.comercialXML)
                    modLineas.setLinea(linProyecto)
                    Me.cosas.revisaLP(Me, llamado)
                End If
                End Using
                Finally
                ' Runs even when the dialog is cancelled or FichaLin fails. It unlocks the current
                ' linProyecto, which after a Yes at message 5211 is 0; the old line was already
                ' unlocked above.
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                MyBase.msgError(MyBase.SacaError("930", superFrm.textosTB))
            End If
        Catch exbd As datos.Excepcion.clsError
            Throw exbd
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Builds the same article string as the commercial name in GrabarLinea. It then asks question
    ''' 6000, offering theme labels 6002 and 6001, to choose which reselection form receives a copy
    ''' of the row.
    ''' </summary>
    Private Sub reLanza(ByVal estalinea As DataRow)
        Try

            Dim StrARTICULO1 As String = estalinea("MODELO").ToString.Trim
            StrARTICULO1 = StrARTICULO1 & "-" & estalinea("AIRE").ToString.Trim
            StrARTICULO1 = StrARTICULO1 & " " & estalinea("D").ToString.Trim
            If estalinea("DS").ToString.Trim <> "" Then
                StrARTICULO1 = StrARTICULO1 & " -" & estalinea("DS").ToString.Trim
            End If
            If estalinea("ZSQ").ToString.Trim <> "" Then
                StrARTICULO1 = StrARTICULO1 & " -" & estalinea("ZSQ").ToString.Trim
            End If

            Dim themes(1) As String
            themes(0) = MyBase.SacaError("6002", superFrm.textosTB)
            themes(1) = MyBase.SacaError("6001", superFrm.textosTB)

            Dim pregunta As frmAvisoNw = New frmAvisoNw(MyBase.SacaError("6000", superFrm.textosTB), "SD", 11, 1, themes)
            pregunta.ShowDialog()
            ' Yes opens frmRSNM; any other answer, including closing the dialog, opens frmMWSK.
            ' Both become non-modal MDI children of this form's parent and get the row copy from
            ' filaDupli, not the row itself.
            If pregunta.DialogResult = Windows.Forms.DialogResult.Yes Then
                Dim formReSelec As New frmRSNM(filaDupli(estalinea), Me, 0, 0, 0, 0, "", "", "", StrARTICULO1)
                formReSelec.MdiParent = Me.ParentForm
                formReSelec.Show() : formReSelec.Focus()
            Else
                Dim formReSelec As New frmMWSK(filaDupli(estalinea), Me, 0, 0, 0, 0, "", "", "", StrARTICULO1)
                formReSelec.MdiParent = Me.ParentForm
                formReSelec.Show() : formReSelec.Focus()
            End If
            ' The question dialog is disposed only after the chosen child form is open.
            pregunta.Dispose()
        Catch exbd As datos.Excepcion.clsError
            MyBase.msgError(exbd)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try
    End Sub

End Class
