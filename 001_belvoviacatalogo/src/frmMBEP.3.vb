' A calculator screen that loads calculation and language objects, collects diameter, flow or
' velocity, Apt and two Lwa inputs, and lists candidate rows in dtReguladores shown through the
' dgSeleccion grid. A toolbar drives the work by button index: calculate, reset, filter on or off,
' relaunch the selected row into another configurator, save it as a project line, open its spec
' sheet, or show stored items. Every row action reads the current grid row through
' dtReguladores.DefaultView. ReseteaCh must run before any preloaded datosIni is applied, and a
' project line is locked before editing and unlocked in a Finally block. Option Compare Text makes
' string comparisons here, such as Tag = "" and Name = "spnImg", ignore case.
Option Compare Text
Imports System.Drawing.Printing
Imports BraleTec
Imports SLImgLW
Imports TorraTec
Imports eCargaCalc
Imports QuaviLia
Imports SLPlenum
Imports ZenlaTo
Imports PeldaLix
Imports GalvaVia
Imports BELVOVIA.PIM.API.Client
Imports BELVOVIA.Reports
Imports BELVOVIA.Reports.Products
Imports BELVOVIA.Calculators.SLDTO
Imports AutoMapper
Imports BELVOVIA.Luft.Documentation.API.Models
Imports BELVOVIA.Calculators.Enums
Imports BELVOVIA.Calculators.Extensions
Imports BELVOVIA.PIM.API.Models
Imports SLdlAgua.Etiquetado

Partial Public Class frmMBEP
    Inherits controles.frmBase

#Region " Variables Generales "
    '------------------------------------------------------
    'Clases
    '------------------------------------------------------
    'Datasets Formulario

#End Region

#Region " Inicio Formulario "

    ''' <summary>
    ''' Builds the calculation and language objects first, because CargarIdiomas and the rest use
    ''' them. ReseteaCh clears the fields and the result table, so it runs before lanzame; otherwise
    ''' the reset would wipe the values that lanzame loads from datosIni. datosIni is deleted once
    ''' it has been applied.
    ''' </summary>
    Private Sub frmReguladores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            modMB = New ZenvaLio.Reguladores.clsVRmotor("MBE/MBP", controles.superFrm.idioma)
            eikMBEP = New clsMBerk
            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(controles.superFrm.idioma, [Name])
            CargarIdiomas()
            Navegar(controles.superFrm.rutaGaleria & "HELP\MBEP.mht")
            iniciaCapas(pnTotal)
            '----------------------------------------------------CH
            Botonera.VB_Load(False)
            Tabulame()
            ReseteaCh()
            If Not datosIni Is Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If
            If Not IsNothing(llamado) Then btnSd.Enabled = False
        Catch exErr As datos.Excepcion.clsError
            msgError(exErr)
        Catch ex As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub CargarIdiomas()
        Try
            '-----------------------------------------------------------------------
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Walks only the direct children of pnl, not nested controls. Panels whose Tag is Nothing or
    ''' empty are skipped, because Nothing = "" is True in VB. Every other panel is stacked at
    ''' (10,48): spnImg gets 744x392 and the rest get 744x72, so these panels share one area.
    ''' </summary>
    Private Sub iniciaCapas(pnl As Control)
        For Each ctrl As Control In pnl.Controls
            If TypeOf (ctrl) Is Panel Then
                If Not (CType(ctrl, Panel).Tag = "") Then
                    CType(ctrl, Panel).Location = New Point(10, 48)
                    If CType(ctrl, Panel).Name = "spnImg" Then
                        CType(ctrl, Panel).Size = New Size(744, 392)
                    Else
                        CType(ctrl, Panel).Size = New Size(744, 72)
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Draws a 2-pixel dark grey frame inset by 1 pixel so the whole pen width stays inside the
    ''' client area. Width and Height are read late-bound from sender.
    ''' </summary>
    Private Sub spn_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint, spnRegulacion.Paint, pnGrid.Paint, pnDimension.Paint, spnResultado.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    'Tabulador para Calculadora
    Public Sub Tabulame()
        ' Tab order follows the input sequence: diameter, the two flow boxes, the two velocity
        ' boxes, Apt, then the two Lwa boxes.
        CType(txtDiam, Control).TabIndex = 1
        txtVzu.TabIndex = 2 : txtVzuBis.TabIndex = 3 : txtVS.TabIndex = 4 : txtVSBis.TabIndex = 5
        txtApt.TabIndex = 6
        txtLwaST.TabIndex = 7 : txtLwaAB.TabIndex = 8
    End Sub
#End Region

#Region " Control Formularios "
    'Limpia Caracteristicas Tècnicas de Cabecera
    Public Sub clear_txtFiltro()
        Try
            ' Green (0,159,89) marks a zero or unset value and blue (0,0,254) marks an entered
            ' one. The Leave and GotFocus handlers use the same two colours.
            txtDiam.ForeColor = Color.FromArgb(0, 159, 89)
            txtVzu.ForeColor = Color.FromArgb(0, 159, 89)
            txtVzuBis.ForeColor = Color.FromArgb(0, 159, 89)
            txtApt.ForeColor = Color.FromArgb(0, 159, 89)
            txtVS.ForeColor = Color.FromArgb(0, 159, 89)
            txtVSBis.ForeColor = Color.FromArgb(0, 159, 89)
            txtLwaST.ForeColor = Color.FromArgb(0, 159, 89)
            txtLwaAB.ForeColor = Color.FromArgb(0, 159, 89)

            ' Format applies the current culture. "#,##0" turns 0 into "0", "#0.00" gives "0.00",
            ' and "#0.0" gives "0.0", each with the culture's decimal separator.
            txtDiam.Text = Format(0, "#,##0")
            txtVzu.Text = Format(0, "#,##0")
            txtVzuBis.Text = Format(0, "#,##0")
            txtApt.Text = Format(0, "##0")
            txtVS.Text = Format(0, "#0.00")
            txtVSBis.Text = Format(0, "#0.00")
            txtLwaST.Text = Format(0, "#0.0")
            txtLwaAB.Text = Format(0, "#0.0")

        Catch exErr As datos.Excepcion.clsError
            msgError(exErr)
        Catch ex As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    'Limpia Caracteristicas Tècnicas de Cabecera MESÀ
    Public Sub clear_taFiltro()
        Try
            TaDiam.ForeColor = Color.FromArgb(0, 159, 89)
            taVzu.ForeColor = Color.FromArgb(0, 159, 89)
            taApt.ForeColor = Color.FromArgb(0, 159, 89)
            taVs.ForeColor = Color.FromArgb(0, 159, 89)
            taLwaST.ForeColor = Color.FromArgb(0, 159, 89)
            taLwaAB.ForeColor = Color.FromArgb(0, 159, 89)

            ' Resets the ta boxes the same way. taVs keeps one decimal, while txtVS keeps two.
            TaDiam.Text = Format(0, "#,##0")
            taVzu.Text = Format(0, "#,##0")
            taApt.Text = Format(0, "##0")
            taVs.Text = Format(0, "#0.0")
            taLwaST.Text = Format(0, "#0.0")
            taLwaAB.Text = Format(0, "#0.0")
        Catch exErr As datos.Excepcion.clsError
            msgError(exErr)
        Catch ex As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    'Limpa Resultado combinatòria de reguladores ofertables
    Public Sub clear_Resultado()
        Try
            ' Puts the two result pairs, Dbares and VZU min/max, back to green zeros before a new
            ' calculation.
            txtDbares1.ForeColor = Color.FromArgb(0, 159, 89)
            txtDbares2.ForeColor = Color.FromArgb(0, 159, 89)

            txtDbares1.Text = Format(0, "#0")
            txtDbares2.Text = Format(0, "#0")

            txtVZUmin.ForeColor = Color.FromArgb(0, 159, 89)
            txtVZUMax.ForeColor = Color.FromArgb(0, 159, 89)

            txtVZUmin.Text = Format(0, "#0")
            txtVZUMax.Text = Format(0, "#0")

        Catch exErr As datos.Excepcion.clsError
            msgError(exErr)
        Catch ex As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region

#Region " Controles formulario "
    'Intercambio Vzu <----> Vs
    Private Sub rbVzuVS_CheckedChanged(sender As Object, e As EventArgs) Handles rbVzu.CheckedChanged, rbVS.CheckedChanged
        ' Both radio buttons share this handler, so only one of the pairs Vzu/VzuBis or VS/VSBis
        ' stays editable. The disabled pair is forced to 0 (assigning 0 to Text yields "0"), so
        ' only one kind of input is left nonzero.
        If rbVzu.Checked Then
            txtVzu.Enabled = True : txtVS.Text = 0 : txtVS.Enabled = False
            txtVzuBis.Enabled = True : txtVSBis.Text = 0 : txtVSBis.Enabled = False
        Else
            txtVS.Enabled = True : txtVzu.Text = 0 : txtVzu.Enabled = False
            txtVSBis.Enabled = True : txtVzuBis.Text = 0 : txtVzuBis.Enabled = False
        End If
    End Sub

    'Permitir sòlo Nùmeros y puntos
    Private Sub txtRI_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtVzu.KeyPress, txtApt.KeyPress, txtVS.KeyPress, txtLwaAB.KeyPress, txtLwaST.KeyPress, txtVSBis.KeyPress, txtVzuBis.KeyPress
        ' Lets through digits (48–57), backspace (8), Enter (13) and a single comma (44). Every
        ' other key, including '.', sets ascii to 0 and is swallowed. txtDiam is not in the
        ' Handles list, so it is not filtered.
        Dim ascii As Integer = Asc(e.KeyChar)
        Select Case ascii
            Case 48 To 57
            Case 8, 13
            Case 44 'Ò
                ' InStr returns 0 when the box has no comma yet. With "12,5" already typed, a
                ' second ',' is rejected.
                If InStr(sender.Text, ",") <> 0 Then ascii = 0
            Case Else
                ascii = 0
        End Select

        If ascii = 0 Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

    'Actializa y ejecuta comando
    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Overrides the base form's key hook: pressing Enter (key code 13) in a control runs
        ' Calcula directly.
        If e.KeyCode = 13 Then
            Calcula()
        End If
    End Sub

    'Formatea txtFiltro
    Private Sub txtFiltro_Leave(sender As Object, e As System.EventArgs) Handles txtVzu.Leave, txtApt.Leave, txtVS.Leave, txtLwaAB.Leave, txtLwaST.Leave, txtVSBis.Leave, txtVzuBis.Leave
        Try
            ' A box left empty or non-numeric becomes 0. The late-bound comparison sender.text = 0
            ' converts the text to a number, so "0,0" is still shown green while "12,5" turns
            ' blue.
            If Not IsNumeric(sender.text.trim) Then sender.text = 0
            If sender.text = 0 Then
                sender.ForeColor = Color.FromArgb(0, 159, 89)
            Else
                sender.ForeColor = Color.FromArgb(0, 0, 254)
            End If

        Catch exErr As datos.Excepcion.clsError
            msgError(exErr)
        Catch ex As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub txtFiltro_GotFocus(sender As Object, e As System.EventArgs) Handles txtVzu.GotFocus, txtApt.GotFocus, txtVS.GotFocus, txtLwaAB.GotFocus,
            txtVSBis.GotFocus, txtVzuBis.GotFocus, txtLwaST.GotFocus
        Try
            ' Entering a box always turns it blue, and any non-numeric content is replaced by 0
            ' before editing.
            sender.ForeColor = Color.FromArgb(0, 0, 254)
            If Not IsNumeric(sender.text.trim) Then sender.text = 0
        Catch exErr As datos.Excepcion.clsError
            msgError(exErr)
        Catch ex As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    'Botonera Tecnico
    Protected Sub tbTecnico_ButtonClick(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs) Handles tbTecnico.ButtonClick
        Try
            ' The action is chosen by the button's position in tbTecnico.Buttons, and indices 2, 5
            ' and 11 do nothing. Cases 6 to 8 need at least one result row. They take the row at
            ' CurrentRowIndex from DefaultView, so the selection follows the grid's current sort.
            ' Case 9 needs stored items in almacenMBEP.
            Select Case tbTecnico.Buttons.IndexOf(e.Button)
                Case 0 : Calcula()
                Case 1 : ReseteaCh()
                Case 3 : FiltroSi()
                Case 4 : FiltroNo()
                Case 6
                    If dtReguladores.Rows.Count > 0 Then reLanza(dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row)
                Case 7 : If dtReguladores.Rows.Count > 0 Then GrabarLinea(dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row)
                Case 8 : If dtReguladores.Rows.Count > 0 Then Informa()
                Case 9 : If almacenMBEP.getAlmacen.Rows.Count > 0 Then miAlmacen()
                Case 10
                    Dim frmDto As New frmDocumentos("MBE-MBP") : frmDto.Show()
                Case 12 : Close()
            End Select

        Catch exErr As datos.Excepcion.clsError
            msgError(exErr)
        Catch ex As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region

#Region "Procedimientos    Calculadora "
    ''' <summary>
    ''' Clears the results, selects the Vzu mode, turns the filter off and refills the combos before
    ''' lstDiam.SelectedIndex = 0, which needs the refilled list. Then it zeroes every input and
    ''' result field, applies limitesForm and shows the start panel. Errors are rethrown, so Load or
    ''' the toolbar handler reports them.
    ''' </summary>
    Private Sub ReseteaCh()
        Try
            dtReguladores.Clear() : dgSeleccion.Refresh() : rbVzu.Checked = True
            lblContador.Text = "" : lblFiltroText.Text = ""
            FiltroNo()
            IniCmbDiametros() : IniCmbMotores()

            lstDiam.SelectedIndex = 0 : btnVariable.Checked = True
            btnDSno.Checked = True : btnZSQno.Checked = True

            clear_txtFiltro()
            clear_taFiltro()
            clear_Resultado()
            limitesForm()

            Botonera.Bontonclick(spnInicio.Tag)
            txtVzu.Focus()
        Catch exErr As datos.Excepcion.clsError
            Throw exErr
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    'Abre Formulario de Configuaciòn 
    Private Sub Informa()
        Try
            ' Opens the spec-sheet form as a separate, non-modal window for the selected grid row,
            ' with "MBEP" as its second argument.
            Dim elFicha As Control = New frmFichaREGnew(dtReguladores.DefaultView(dgSeleccion.CurrentRowIndex).Row, "MBEP")
            elFicha.Show() : elFicha.BringToFront() : elFicha.Focus()
        Catch exErr As datos.Excepcion.clsError
            msgError(exErr)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub GrabarLinea(Lin As DataRow)
        Try
            ' An invalid project id is reset to 0. With no project, message 202 is shown and the
            ' project dialog opens. If that still leaves ProActID at 0, the save is abandoned.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim msgAvT As String = SacaError("202", controles.superFrm.textosTB)
                Dim mFrmMsgA As New controles.frmAvisoNw(msgAvT, "")
                mFrmMsgA.ShowDialog()
                mFrmMsgA.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            ' The line must be locked before editing. If the lock fails, message 930 is shown and
            ' nothing is saved.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Dim mFrm As frmProyectoLinea = Nothing
                Try
                ' Builds the short description from MODELO-D, adding DS and ZSQ only when they are
                ' non-empty. For example, MODELO "MBE", D "200", DS "" and ZSQ "X" give "MBE-200
                ' -X". Desc2 instead puts MODELO, "NW = D" and "DS ZSQ" on three lines.
                Dim Desc As String = Lin("MODELO").ToString.Trim
                Desc = Desc & "-" & Lin("D").ToString.Trim
                If Not Lin("DS").ToString.Trim = "" Then Desc = Desc & " -" & Lin("DS").ToString.Trim
                If Not Lin("ZSQ").ToString.Trim = "" Then Desc = Desc & " -" & Lin("ZSQ").ToString.Trim
                Dim Desc2 As String = Lin("MODELO").ToString.Trim
                Desc2 = Desc2 & vbNewLine
                Desc2 = Desc2 & "NW = " & Lin("D").ToString.Trim
                Desc2 = Desc2 & vbNewLine
                Desc2 = Desc2 & Lin("DS").ToString.Trim & " " & Lin("ZSQ").ToString.Trim
                ' Precio is passed as the starting price only when linProyecto is non-zero;
                ' otherwise the dialog starts at 0.
                Dim Pvp As Double = IIf(Not linProyecto = 0, Precio, 0)
                mFrm = New frmProyectoLinea(Pos1, Pos2, Desc, Desc2, Observa, Unidades, Pvp, False, "MBE-P", Lin)
                mFrm.ShowDialog()
                If mFrm.estado Then
                    ' When the dialog was confirmed on a non-zero linProyecto, message 5211 asks a
                    ' yes/no question. Yes unlocks that line and sets linProyecto to 0 before
                    ' FichaLin receives it.
                    If Not linProyecto = 0 Then
                        Dim msgPMT As String = SacaError("5211", controles.superFrm.textosTB) & "?"
                        Dim mFrmMsgP As Form = New controles.frmAvisoNw(msgPMT, "", 3)
                        mFrmMsgP.ShowDialog()
                        If mFrmMsgP.DialogResult = DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        mFrmMsgP.Dispose()
                    End If

                    ' Writes the values the user confirmed in the dialog, together with MODELO and
                    ' filaXML(Lin), under the current linProyecto and project. setLinea and
                    ' revisaLP then run on that line.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, mFrm.txtPos1.Text, _
                                       mFrm.txtPos2.Text, mFrm.txtArticulo.Text, mFrm.txtDescripcion.Text, _
                                       mFrm.txtUnidades.Text, mFrm.txtPrecio.Text, Lin("MODELO").ToString.Trim, _
                                       mFrm.txtObservaciones.Text, "", filaXML(Lin), "", mFrm.comercialXML)

                    modLineas.setLinea(linProyecto)

                    cosas.revisaLP(Me, llamado)
                End If
                Finally
                ' Always disposes the dialog and unlocks, even when the dialog is cancelled or an
                ' error occurs. The unlock uses the current linProyecto, which may already be 0
                ' after the Yes branch.
                If mFrm IsNot Nothing Then mFrm.Dispose()
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", controles.superFrm.textosTB))
            End If
        Catch exErr As datos.Excepcion.clsError
            Throw exErr
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub reLanza(ByVal estalinea As DataRow)
        Try

            ' Uses the same description rule as GrabarLinea; it becomes the last argument of the
            ' configurator form.
            Dim Desc As String = estalinea("MODELO").ToString.Trim
            Desc = Desc & "-" & estalinea("D").ToString.Trim
            If Not estalinea("DS").ToString.Trim = "" Then Desc = Desc & " -" & estalinea("DS").ToString.Trim
            If Not estalinea("ZSQ").ToString.Trim = "" Then Desc = Desc & " -" & estalinea("ZSQ").ToString.Trim
            Dim Botones() As String = {SacaError("6002", controles.superFrm.textosTB), _
                                       SacaError("6001", controles.superFrm.textosTB)}

            ' Message 6000 offers two buttons labelled by texts 6002 and 6001. Yes opens frmRSNM;
            ' any other answer opens frmMWSK. Both open as MDI children of this form's parent and
            ' receive filaDupli(estalinea) and Me.
            Dim mFrmMsgA As New controles.frmAvisoNw(SacaError("6000", controles.superFrm.textosTB), "SD", 11, 1, Botones)
            mFrmMsgA.ShowDialog()
            If mFrmMsgA.DialogResult = Windows.Forms.DialogResult.Yes Then
                Dim FrmRe As New frmRSNM(filaDupli(estalinea), Me, 0, 0, 0, 0, "", "", "", Desc)
                FrmRe.MdiParent = ParentForm
                FrmRe.Show() : FrmRe.Focus()
            Else
                Dim FrmRe As New frmMWSK(filaDupli(estalinea), Me, 0, 0, 0, 0, "", "", "", Desc)
                FrmRe.MdiParent = ParentForm
                FrmRe.Show() : FrmRe.Focus()
            End If
            mFrmMsgA.Dispose()
        Catch exErr As datos.Excepcion.clsError
            msgError(exErr)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region

End Class
