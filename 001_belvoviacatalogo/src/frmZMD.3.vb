' Drives one selection form: option buttons and a check box choose model, direction, mounting and
' regime, and each change runs revisaCua, revisapic and revisaVar in that order to lock
' incompatible options, swap diagram images and show only the input groups that apply. Numeric
' text boxes are filtered by key, normalised and recoloured on focus changes, and every text
' change records the box in misCuadros under its upper-cased Tag. revBlo, revCal and revTot then
' walk the rows of camfor and set a flag on each result key whose listed input keys are flagged.
' Text comparisons in this file ignore case.
Option Compare Text
Imports belvovia.datos
Imports belvovia.datos.Excepcion

Partial Public Class frmZMD
    Inherits controles.frmBase

    ' Canalizable Mixing Diffuser

#Region "Dibujo y eventos de los controles"

    ''' <summary>
    ''' Draws a 2-pixel grey border; the rectangle starts at 1 and is 2 smaller than the control so
    ''' the thick pen stays inside the client area. Width and Height are read late-bound from
    ''' sender.
    ''' </summary>
    Private Sub pnArriba_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint
        Using p As New System.Drawing.Pen(System.Drawing.Color.DarkGray, 2)
            e.Graphics.DrawRectangle(p, New System.Drawing.Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    ''' <summary>
    ''' Shared border painter for several containers; pnImagen is also handled by frmLINEA_Paint, so
    ''' it gets both this border and the orange line.
    ''' </summary>
    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
    Handles pnGrid.Paint, dgSeleccion.Paint, pnImagen.Paint, spnImg.Paint
        Using p As New System.Drawing.Pen(System.Drawing.Color.DarkGray, 2)
            e.Graphics.DrawRectangle(p, New System.Drawing.Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    ''' <summary>
    ''' Adds a fixed horizontal orange line from x=15 to x=210 at y=150 on pnImagen, in addition to
    ''' the border drawn by frm_Paint.
    ''' </summary>
    Private Sub frmLINEA_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnImagen.Paint
        Using p As New System.Drawing.Pen(System.Drawing.Color.Orange, 2)
            e.Graphics.DrawLine(p, New System.Drawing.Point(15, 150), New System.Drawing.Point(210, 150))
        End Using
    End Sub

    ''' <summary>
    ''' The hovered control's Tag is used as the key into ZMDImg, so each of these controls needs a
    ''' Tag that matches an image name in that list.
    ''' </summary>
    Private Sub btn_In(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btnMaximo.MouseHover, btnMinimo.MouseHover, chkDOS.MouseHover
        picZMD.Image = ZMDImg.Images(sender.tag)
    End Sub

    ''' <summary>
    ''' Leaving the regime panel or the check box restores the default image.
    ''' </summary>
    Private Sub btn_Out(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnReg.MouseLeave, chkDOS.MouseLeave
        picZMD.Image = ZMDImg.Images("ZMD.GIF")
    End Sub

    ''' <summary>
    ''' Regime changes only affect images and visible inputs, so revisaCua is not called here,
    ''' unlike the other option handlers.
    ''' </summary>
    Private Sub btnReg_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btnMaximo.CheckedChanged, btnMinimo.CheckedChanged
        revisapic()
        revisaVar()
    End Sub

    ''' <summary>
    ''' Model change can lock or unlock whole panels, so revisaCua runs first and the image and
    ''' field passes then see the corrected option states.
    ''' </summary>
    Private Sub btntTIPO_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btnZMD100.CheckedChanged, btnZMD100E.CheckedChanged, btnZMD150.CheckedChanged
        revisaCua()
        revisapic()
        revisaVar()
    End Sub

    Private Sub btnDire_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btnB.CheckedChanged, btnW.CheckedChanged
        revisaCua()
        revisapic()
        revisaVar()
    End Sub

    Private Sub btnTecho_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btnTecho.CheckedChanged, btnVena.CheckedChanged
        revisaCua()
        revisapic()
        revisaVar()
    End Sub

    Private Sub btnFrio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles btnIsotermo.CheckedChanged, btnFrio.CheckedChanged, btnCalor.CheckedChanged
        revisaCua()
        revisapic()
        revisaVar()
    End Sub

    Private Sub chkDOS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDOS.CheckedChanged
        revisaCua()
        revisapic()
        revisaVar()
    End Sub

#End Region

#Region "Métodos para ocultar, mostrar y activar campos del formulario"

    ''' <summary>
    ''' Setting Checked inside this method raises the CheckedChanged handlers above whenever the
    ''' value really changes, so revisaCua, revisapic and revisaVar can run again nested inside this
    ''' call before it returns.
    ''' </summary>
    Public Sub revisaCua()
        'Colocar reglas para los cuadros de texto
        If btnZMD150.Checked Then
            btnCalor.Enabled = True
            pnDir.Enabled = True
            pnReg.Enabled = True
            pnTecho.Enabled = True
            chkDOS.Enabled = True
            'Colocar combo de W para cuaquier regimen
            If btnW.Checked Then
                btnVena.Checked = True
                pnTecho.Enabled = False
                chkDOS.Checked = False
                chkDOS.Enabled = False
            End If
            'calor con techo
            If btnB.Checked And btnMinimo.Checked And (btnIsotermo.Checked Or btnCalor.Checked) Then
                chkDOS.Checked = True
                chkDOS.Enabled = False
            End If
        Else
            ' Any other model forces B, Maximo and Techo, locks those panels, and moves a Calor
            ' selection to Frio before disabling Calor so no disabled option stays selected.
            If chkDOS.Checked Then
                chkDOS.Checked = False
            End If
            chkDOS.Enabled = False
            btnB.Checked = True
            pnDir.Enabled = False
            btnMaximo.Checked = True
            pnReg.Enabled = False
            btnTecho.Checked = True
            pnTecho.Enabled = False
            If btnCalor.Checked Then
                btnFrio.Checked = True
            End If
            btnCalor.Enabled = False
        End If
    End Sub

    Public Sub revisapic()
        If btnB.Checked Then
            If btnTecho.Checked Then
                picF.Image = figLis.Images("Fx.PNG")
                picI.Image = figLis.Images("I.PNG")
            Else
                picF.Image = figLis.Images("F.PNG")
                picI.Image = figLis.Images("Ix.PNG")
            End If
            picD.Image = figLis.Images("Dx.PNG")
        Else
            picD.Image = figLis.Images("D.PNG")
            picF.Image = figLis.Images("Fx.PNG")
            picI.Image = figLis.Images("Ix.PNG")
        End If
    End Sub

    ''' <summary>
    ''' Each array lists control names of one input group and is passed to saCam with a visibility
    ''' flag; every group is first hidden so the result depends only on the current option states,
    ''' not on what was shown before.
    ''' </summary>
    Public Sub revisaVar()

        Dim VzuF As String() = {"lblVzu", "lblVzu_U", "txtVzu", "taVzu"} ' Grupo Vzu
        Dim LwaF As String() = {"lblLwa", "lblLwa_U", "txtLwa", "taLwa"} ' Grupo Lwa Frio
        Dim AptF As String() = {"lblApt", "lblApt_U", "txtApt", "taApt"} ' Grupo Apt Frio
        Dim XF As String() = {"lblX", "lblX_U", "txtX", "taX"} ' Grupo X Frio
        Dim YF As String() = {"lblY", "lblY_U", "txtY", "taY"} ' Grupo Y Frio
        Dim VmaxF As String() = {"lblVmax", "lblVmax_U", "txtVmax", "taVmax"} ' Grupo Vmax Frio
        Dim AtoKF As String() = {"lblAtoK", "lblAtK_U", "txtAtoK", "taAtK"} ' Grupo AtoK Frio
        Dim AthC As String() = {"lblAtoH", "lblAtH_U", "txtAtoH", "taAtH"} ' Grupo AtoH Calor
        Dim XkrF As String() = {"lblXkr", "lblXkr_U", "txtXkr", "taXkr"} ' Grupo Xkr Frio
        Dim YhC As String() = {"lblYh", "lblYh_U", "txtYh", "taYh"} ' Grupo Yh Calor
        Dim II As String() = {"lblI", "txtI", "taI"} ' Grupo I
        Dim TvF As String() = {"lblTv", "txtTv", "taTv"} ' Grupo Tv Frio


        saCam(VzuF, False)
        saCam(LwaF, False)
        saCam(AptF, False)
        saCam(XF, False)
        saCam(YF, False)
        saCam(VmaxF, False)
        saCam(AtoKF, False)
        saCam(AthC, False)
        saCam(XkrF, False)
        saCam(YhC, False)
        saCam(II, False)
        saCam(TvF, False)

        ' And binds tighter than Or here, so this reads ZMD100 Or ZMD100E Or (ZMD150 And W): with
        ' ZMD150 and B direction these three groups stay hidden.
        If btnZMD100.Checked = True Or btnZMD100E.Checked = True Or btnZMD150.Checked = True And btnW.Checked = True Then
            saCam(VzuF, True)
            saCam(LwaF, True)
            saCam(AptF, True)
        End If

        ' Example: ZMD100 with Frio shows Vzu, Lwa, Apt, X, I, Tv, AtoK and Xkr; with Isotermo it
        ' shows Vzu, Lwa, Apt, X, I, Tv, Vmax and Y instead.
        If btnZMD100.Checked = True Or btnZMD100E.Checked = True Then ' Sensación de calor y frío
            saCam(XF, True)
            saCam(II, True)
            saCam(TvF, True)
            If btnIsotermo.Checked = True Then
                saCam(VmaxF, True)
                saCam(YF, True)
            End If
            If btnFrio.Checked = True Then
                saCam(VzuF, True)
                saCam(AtoKF, True)
                saCam(XkrF, True)
            End If
        ElseIf btnW.Checked Then
            If btnFrio.Checked = True And btnMaximo.Checked = True And chkDOS.Checked = False Then
                saCam(XF, True)
                saCam(YF, True)
                saCam(VmaxF, True)
                saCam(AtoKF, True)
            End If
            If btnIsotermo.Checked = True And btnMaximo.Checked = True And chkDOS.Checked = False Then
                saCam(VmaxF, True)
                saCam(XF, True)
            End If
            If btnCalor.Checked = True And btnMaximo.Checked = True Then
                saCam(AthC, True)
                saCam(YhC, True)
            End If
        Else
            ' Reached for ZMD150 with B direction; the checks are independent, so several blocks
            ' can add groups and Vzu or X may be shown twice without harm.
            If btnMaximo.Checked = True Then
                saCam(XF, True)
                saCam(II, True)
                saCam(TvF, True)
            End If
            If btnFrio.Checked = True Then
                saCam(VzuF, True)
                saCam(AtoKF, True)
                saCam(XkrF, True)
            End If
            If chkDOS.Checked = True Then
                saCam(VzuF, True)
                saCam(XF, True)
                saCam(YF, True)
                saCam(VmaxF, True)
            End If
        End If

        ' rellenar los textos con 0 solo cuando esten ocultos
        If txtX.Visible = False Then txtX.Text = Format(0, "#0.00")
        ' Hidden boxes are reset to zero with their display format so values no longer on screen
        ' do not stay in the form.
        If txtY.Visible = False Then txtY.Text = Format(0, "#0.00")
        If txtVmax.Visible = False Then txtVmax.Text = Format(0, "#0.00")
        If txtAtoH.Visible = False Then txtAtoH.Text = Format(0, "#0.0")
        If txtAtoK.Visible = False Then txtAtoK.Text = Format(0, "#0.0")
        If txtXkr.Visible = False Then txtXkr.Text = Format(0, "#0.0")
        If txtYh.Visible = False Then txtYh.Text = Format(0, "#0.0")
        If txtI.Visible = False Then txtI.Text = Format(0, "#0.0")
        If txtTv.Visible = False Then txtTv.Text = Format(0, "#0.00")

    End Sub

#End Region

#Region "Tabulador y limpieza"

    ''' <summary>
    ''' Fixes keyboard order of the twelve inputs from 1 to 12 in the same order the groups are
    ''' declared in revisaVar.
    ''' </summary>
    Public Sub Tabulame()
        txtVzu.TabIndex = 1
        txtLwa.TabIndex = 2
        txtApt.TabIndex = 3
        txtX.TabIndex = 4
        txtY.TabIndex = 5
        txtVmax.TabIndex = 6
        txtAtoH.TabIndex = 7
        txtAtoK.TabIndex = 8
        txtXkr.TabIndex = 9
        txtYh.TabIndex = 10
        txtI.TabIndex = 11
        txtTv.TabIndex = 12
    End Sub

    ''' <summary>
    ''' Restores every input box to the zero colour and a zero text in the same format its group
    ''' uses elsewhere, e.g. Vzu with thousands grouping and X with two decimals.
    ''' </summary>
    Public Sub clear_txtFiltro()
        Try
            txtVzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            txtLwa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            txtApt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            txtX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            txtY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            txtVmax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            txtAtoH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            txtAtoK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            txtXkr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            txtYh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            txtI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            txtTv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))

            txtVzu.Text = Format(0, "#,##0")
            txtLwa.Text = Format(0, "#0")
            txtApt.Text = Format(0, "#0")
            txtX.Text = Format(0, "#0.00")
            txtY.Text = Format(0, "#0.00")
            txtVmax.Text = Format(0, "#0.00")
            txtAtoH.Text = Format(0, "#0.0")
            txtAtoK.Text = Format(0, "#0.0")
            txtXkr.Text = Format(0, "#0.0")
            txtYh.Text = Format(0, "#0.0")
            txtI.Text = Format(0, "#0.0")
            txtTv.Text = Format(0, "#0.00")
        Catch ex As clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try

    End Sub
    ''' <summary>
    ''' Resets the companion ta controls to zero in the same per-field formats used for the matching
    ''' text boxes.
    ''' </summary>
    Public Sub clear_taFiltro()
        Try
            taVzu.Text = Format(0, "#,##0")
            taLwa.Text = Format(0, "#0")
            taApt.Text = Format(0, "#0")
            taX.Text = Format(0, "#0.00")
            taY.Text = Format(0, "#0.00")
            taVmax.Text = Format(0, "#0.00")
            taAth.Text = Format(0, "#0.0")
            taAtk.Text = Format(0, "#0.0")
            taXkr.Text = Format(0, "#0.0")
            taYh.Text = Format(0, "#0.0")
            taI.Text = Format(0, "#0.0")
            taTv.Text = Format(0, "#0.00")
        Catch ex As clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try

    End Sub

#End Region

#Region "Revisa los controles al employar frmBase"

    ''' <summary>
    ''' Decimal inputs: digits (48 to 57), backspace (8) and Enter (13) pass, a comma passes only if
    ''' the box has none yet, and everything else is swallowed by setting Handled.
    ''' </summary>
    Private Sub txtRIcd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtX.KeyPress, txtY.KeyPress, _
    txtVmax.KeyPress, txtAtoH.KeyPress, txtAtoK.KeyPress, txtXkr.KeyPress, txtYh.KeyPress, txtI.KeyPress, txtTv.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        Select Case KeyAscii
            Case 48 To 57

            Case 8, 13

            Case Asc(",")
                ' Example: typing a comma into "12,5" is rejected because InStr finds the existing
                ' comma and returns a non-zero position.
                If InStr(sender.Text, ",") Then KeyAscii = 0

            Case Else
                KeyAscii = 0
        End Select
        If KeyAscii = 0 Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' Whole-number inputs use the same filter without the comma case, so these three boxes accept
    ''' only digits, backspace and Enter.
    ''' </summary>
    Private Sub txtRIsd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVzu.KeyPress, txtLwa.KeyPress, txtApt.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        Select Case KeyAscii
            Case 48 To 57

            Case 8, 13

            Case Else
                KeyAscii = 0
        End Select
        If KeyAscii = 0 Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' On leaving, non-numeric text becomes 0 and the box is coloured by whether its value is zero,
    ''' so "abc" turns into "0" with the zero colour and "3,5" keeps the non-zero colour.
    ''' </summary>
    Private Sub txtFiltro_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtVzu.Leave, txtLwa.Leave, txtApt.Leave, txtX.Leave, txtY.Leave, _
    txtVmax.Leave, txtAtoH.Leave, txtAtoK.Leave, txtXkr.Leave, txtYh.Leave, txtI.Leave, txtTv.Leave
        Try
            If Not IsNumeric(sender.text.trim) Then
                sender.text = 0
            End If
            ' The text is compared late-bound with the number 0, which is safe here only because
            ' the step above guarantees the text is numeric.
            If sender.text = 0 Then
                sender.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(89, Byte), Integer))
            Else
                sender.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))
            End If
            If sender.name = "txtLmin" Or sender.name = "txtLmax" Then
                If CInt(sender.Text) Then
                    sender.Text = Math.Round(CInt(sender.Text) / 100, 0) * 100
                End If
            End If

        Catch ex As clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' On entry the box always takes the non-zero colour, and non-numeric text is replaced by 0
    ''' before editing starts.
    ''' </summary>
    Private Sub txtFiltro_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtVzu.GotFocus, txtLwa.GotFocus, txtApt.GotFocus, txtX.GotFocus, txtY.GotFocus, _
    txtVmax.GotFocus, txtAtoH.GotFocus, txtAtoK.GotFocus, txtXkr.GotFocus, txtYh.GotFocus, txtI.GotFocus, txtTv.GotFocus
        Try
            sender.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(254, Byte), Integer))

            If Not IsNumeric(sender.text.trim) Then
                sender.text = 0
            End If
        Catch ex As clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Overrides the frmBase key hook so that key code 13 (Enter) in a control starts the
    ''' calculation.
    ''' </summary>
    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = 13 Then
            Me.Calcula()
        End If
    End Sub

#End Region

#Region "Captura eventos de las cajas de texto y valida el texto"

    ''' <summary>
    ''' The AndAlso keeps the numeric comparison from running on text that is not a number, which
    ''' would raise a conversion error. Each box's Tag, upper-cased, is its key in misCuadros, so a
    ''' box without a Tag raises an error here.
    ''' </summary>
    Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtAtoK.TextChanged, txtVzu.TextChanged, txtLwa.TextChanged, txtApt.TextChanged, _
    txtX.TextChanged, txtY.TextChanged, txtVmax.TextChanged, txtXkr.TextChanged, _
    txtI.TextChanged, txtTv.TextChanged

        If IsNumeric(sender.Text) AndAlso sender.Text <> 0 Then
            Dim cua As New cuadro
            ' A non-zero numeric value stores the entry with its first flag set; anything else
            ' stores it with every flag cleared, and the control itself is kept as the last
            ' argument.
            cua.mete(sender.Tag.ToString.ToUpper, True, False, False, sender)
            misCuadros.Item(sender.Tag.ToString.ToUpper) = cua
        Else
            Dim cua1 As New cuadro
            cua1.mete(sender.Tag.ToString.ToUpper, False, False, False, sender)
            misCuadros.Item(sender.Tag.ToString.ToUpper) = cua1
        End If
        ' The three passes must run in this order because revCal reads flags set by revBlo and
        ' revTot reads flags set by revCal; running them out of order leaves result keys unmarked
        ' until the next text change.
        resetCua()
        'activa boton de seleccion si coincide con todos los parametro introducidos
        Me.revBlo(sender)
        Me.revCal(sender)
        Me.revTot(sender)
        revisa()
        ' Focus is returned to the edited box after the passes, which may have touched other
        ' controls.
        sender.focus()

    End Sub

    ' bloques
    Public Sub revBlo(ByVal sender As Object)

        ' Each camfor row pairs a result key in "cuadro" with a comma-separated list of input keys
        ' in "funcion"; every listed key must already exist in misCuadros or the cast fails.
        For Each myRow As DataRow In camfor.Rows ' coges un cuadro
            Dim cuaResultado As String = myRow.Item("cuadro")
            Dim cuaAnteriores() As String = Split(myRow.Item("funcion"), ",")
            Dim boo As Boolean = True
            For Each r As String In cuaAnteriores ' miras de todas las funciones cuales están completas
                ' Example: a row with funcion "A,B" marks its result only if both A and B have e
                ' set; one missing value stops the loop at the first failure.
                If Not CType(misCuadros.Item(r), cuadro).e Then
                    boo = False
                    Exit For
                End If
            Next
            ' sacas el resultado
            If boo Then
                Dim cua As cuadro = misCuadros.Item(cuaResultado)
                ' Only the second flag is set; the other flags and the stored control are copied
                ' back unchanged, and the entry is written back to the collection.
                cua.mete(cuaResultado, cua.e, True, cua.c, cua.x)
                misCuadros.Item(cuaResultado) = cua
            End If
        Next
    End Sub
    ''' <summary>
    ''' Wider pass: a listed key counts if it has either e or b set, so results that depend on
    ''' results marked by revBlo can now qualify; a qualifying result gets its third flag set.
    ''' </summary>
    Public Sub revCal(ByVal sender As Object)

        For Each myRow As DataRow In camfor.Rows
            Dim cuaResultado As String = myRow.Item("cuadro")
            Dim cuaAnteriores() As String = Split(myRow.Item("funcion"), ",")
            Dim boo As Boolean = True
            Dim cua As cuadro
            For Each r As String In cuaAnteriores ' miras de todas las funciones cuales están completas
                cua = misCuadros.Item(r)
                If Not cua.e And Not cua.b Then
                    boo = False
                    Exit For
                End If
            Next
            ' sacas el resultado
            If boo Then
                Dim resultado As cuadro = misCuadros.Item(cuaResultado)
                resultado.mete(cuaResultado, resultado.e, resultado.b, True, resultado.x)
                misCuadros.Item(cuaResultado) = resultado
            End If
        Next
    End Sub
    ''' <summary>
    ''' Widest pass: a listed key counts if any of e, b or c is set, letting results marked by
    ''' revCal satisfy further rows; qualifying results again get the third flag set while the
    ''' others are kept.
    ''' </summary>
    Public Sub revTot(ByVal sender As Object)

        For Each myRow As DataRow In camfor.Rows
            Dim cuaResultado As String = myRow.Item("cuadro")
            Dim cuaAnteriores() As String = Split(myRow.Item("funcion"), ",")
            Dim boo As Boolean = True
            Dim cua As cuadro
            For Each r As String In cuaAnteriores ' miras de todas las funciones cuales están completas
                cua = misCuadros.Item(r)
                If Not cua.e And Not cua.b And Not cua.c Then
                    boo = False
                    Exit For
                End If
            Next
            ' sacas el resultado
            If boo Then
                Dim resultado As cuadro = misCuadros.Item(cuaResultado)
                resultado.mete(cuaResultado, resultado.e, resultado.b, True, resultado.x)
                misCuadros.Item(cuaResultado) = resultado
            End If
        Next
    End Sub

#End Region

End Class
