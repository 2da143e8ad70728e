Option Compare Text
Imports ZenlaTo.Difusores
Imports BELVOVIA.Calculators.SoldeVo
Imports SelteTra
Imports BELVOVIA.Calculators.ImgLuft
Imports BELVOVIA.Calculators.BraleTec
Imports BELVOVIA.PIM.API.Client
Imports BELVOVIA.Calculators.Extensions
Imports BELVOVIA.datos.Aplicacion.Grupos
Partial Public Class frmIKA
    Inherits BELVOVIA.controles.frmBaseA

    Friend WithEvents lblAth_u As Label
    Friend WithEvents rYH As Label
    Friend WithEvents rATH As Label
    Friend WithEvents lblTipo As Label
    Friend WithEvents cmbTipo As controles.FlatComboBox
    Friend WithEvents tsBIM As ToolStripButton
    Friend WithEvents lblBIMPlenum As Label
    Friend WithEvents picF As PictureBox
    Friend WithEvents lblTecho As Label
    Friend WithEvents cmbTecho As controles.FlatComboBox
    Friend WithEvents pnConfiguracion As Panel
    Friend WithEvents btnIKADV As RadioButton
    Friend WithEvents btnIKA As RadioButton
    Friend WithEvents btnIKAKR As RadioButton
    Friend WithEvents lblEjecucion As Label
    Friend WithEvents lblTemperatura As Label
    Friend WithEvents cmbTemperatura As controles.FlatComboBox

    ''' <summary>
    ''' The order matters: idiomaForm must exist before anything that builds a combo, because every
    ''' combo builder reads its text list. The 240 minimum for Panel2 is the same value that siFoco
    ''' restores.
    ''' </summary>
    Private Sub frmIKA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Linear takes priority when both BIM flags are set. When neither flag is set, the
            ' empty argument hides the BIM controls.
            tsMenuBIMCheck(If(withBIMLinear, "Linear", If(withBIMTrimble, "Trimble", "")))
            chargeTxtList()
            iModel = New clsIKA With {.Idioma = _idioma}
            cuadros = iModel.cuadroFn("IKA")
            spcGrande.Panel2MinSize = 240
            'idioma
            idiomaForm = New clsIdiomas(_idioma, Name)
            CargarIdiomas()
            'ayuda
            Navegar($"{BELVOVIA.controles.superFrm.rutaGaleria}HELP\IKA.mht")
            'carga las capas de imagen
            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()
            Tabulame(kTabControles)
            resetForm()
            'Si tenemos un modelo se lo otorga al cmbTipo
            If miModelo <> "" Then
                ' Only the first three characters of the model code select the type. A code
                ' shorter than three characters throws, and the handler below reports it. Clearing
                ' miModelo means the preselection happens only once.
                cmbTipo.SelectedValue = miModelo.Substring(0, 3)
                miModelo = ""
                txtVZU.Focus()
            End If
            'Si viene con datos ini
            If datosIni IsNot Nothing Then
                ' The initial data is replayed into the form and then deleted, so it is consumed
                ' on this one load.
                lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "IKA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            ' The window caption is copied from miTitulo after it has been translated, so the
            ' caption follows the chosen language.
            Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Stacks every tagged Panel at the same point, (4,22), so that they overlay one another as
    ''' layers. spnImg gets the tall 729x550 size and the others 729x290. Panels without a Tag are
    ''' left alone.
    ''' </summary>
    Private Sub iniciaCapas(pnl As Control)
        For Each c As Control In pnl.Controls
            If TypeOf c Is Panel AndAlso CType(c, Panel).Tag <> "" Then
                CType(c, Panel).Location = New Point(4, 22)
                If CType(c, Panel).Name = "spnImg" Then
                    CType(c, Panel).Size = New Size(729, 550)
                Else
                    CType(c, Panel).Size = New Size(729, 290)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' The order matters. Panel2MinSize is cleared before the splitter moves right to 572, and it
    ''' goes back to the 240 set on load only after the splitter moves back to 314. This keeps
    ''' each SplitterDistance inside the allowed range.
    ''' </summary>
    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = 240
        End If
    End Sub
    ''' <summary>
    ''' Draws a 2-pixel DarkGray frame inset by 1 pixel. Width and Height are read late-bound from
    ''' sender, so each handled control must expose those properties.
    ''' </summary>
    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles spnInicio.Paint, spnImg.Paint, picI.Paint, picD.Paint, picIKA.Paint, picF.Paint
        Using p As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(p, New Rectangle(1, 1, CInt(sender.Width - 2), CInt(sender.Height - 2)))
        End Using
    End Sub
    ''' <summary>
    ''' Only the Enter key starts a calculation. Every other key is ignored here.
    ''' </summary>
    Public Overrides Sub control_Enter(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub
    ''' <summary>
    ''' Each zero is formatted with the decimal places its field shows. For example, rX uses
    ''' "#0.0#", so it can show up to two decimals, while txtX shows one. After the values are
    ''' reset, all text boxes are unlocked.
    ''' </summary>
    Public Sub iniValues()
        Try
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

            unlockAll(allTxt)
        Catch ex As Exception
            objError.MsgAnexo = "IKA"
            objError.Excepcion = ex
            msgError(objError)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' The type combo holds a single entry, "IKA", which is also the value the load code assigns
    ''' when it preselects a model.
    ''' </summary>
    Public Sub IniCmbTipo()
        Try
            Dim combo As New List(Of controles.comun.cmbItems)
            combo.Add(New controles.comun.cmbItems("IKA", ""))
            IniCombo(cmbTipo, combo, "")
        Catch ex As Exception
            objError.MsgAnexo = "IKA"
            objError.Excepcion = ex
            msgError(objError)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' CheckedChanged fires for both the radio button being cleared and the one being set, so one
    ''' switch rebuilds the damper combo twice. The last rebuild sees the final state.
    ''' </summary>
    Private Sub btnIKA_CheckedChanged(sender As Object, e As EventArgs) Handles btnIKA.CheckedChanged, btnIKADV.CheckedChanged, btnIKAKR.CheckedChanged
        IniCmbCompuerta()
    End Sub
    ''' <summary>
    ''' The values depend on the configuration. IKA gives 100 for straight and 0 for elbow. IKAKR
    ''' gives 100 for open and 0 for closed. The remaining case, IKADV, gives opening percentages,
    ''' with each number also replacing the "[tpc]" placeholder in its caption, so the "66" item
    ''' reads as the opening text with 66 in it. "100" is in every list, so the default always
    ''' matches an item.
    ''' </summary>
    Public Sub IniCmbCompuerta()
        Try
            Dim combo As New List(Of controles.comun.cmbItems)

            If btnIKA.Checked Then
                combo.Add(New controles.comun.cmbItems("100", IdiomaObj("btnRecta", idiomaForm.getListadoDT)))
                combo.Add(New controles.comun.cmbItems("0", IdiomaObj("btnCodo", idiomaForm.getListadoDT)))
            ElseIf btnIKAKR.Checked Then
                combo.Add(New controles.comun.cmbItems("100", IdiomaObj("btnAbierta", idiomaForm.getListadoDT)))
                combo.Add(New controles.comun.cmbItems("0", IdiomaObj("btnCerrada", idiomaForm.getListadoDT)))
            Else
                combo.Add(New controles.comun.cmbItems("33", IdiomaObj("btnApertura", idiomaForm.getListadoDT).Replace("[tpc]", "33")))
                combo.Add(New controles.comun.cmbItems("66", IdiomaObj("btnApertura", idiomaForm.getListadoDT).Replace("[tpc]", "66")))
                combo.Add(New controles.comun.cmbItems("100", IdiomaObj("btnApertura", idiomaForm.getListadoDT).Replace("[tpc]", "100")))
            End If

            IniCombo(cmbCompuerta, combo, "100")
        Catch ex As Exception
            objError.MsgAnexo = "IKA"
            objError.Excepcion = ex
            msgError(objError)
            Exit Sub
        End Try
    End Sub
    Public Sub IniCmbTemperatura()
        Try
            Dim combo As New List(Of controles.comun.cmbItems)
            combo.Add(New controles.comun.cmbItems("F", IdiomaObj("btnFrio", idiomaForm.getListadoDT)))
            combo.Add(New controles.comun.cmbItems("I", IdiomaObj("btnIsotermo", idiomaForm.getListadoDT)))
            combo.Add(New controles.comun.cmbItems("C", IdiomaObj("btnCalor", idiomaForm.getListadoDT)))
            IniCombo(cmbTemperatura, combo, "F")
        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' The order matters. The ceiling combo must be rebuilt before checkPic reads its value. Errors
    ''' in this cascade are swallowed without any message.
    ''' </summary>
    Private Sub cmbTemperatura_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbTemperatura.SelectedValueChanged
        Try
            IniCmbTecho()
            checkVar()
            checkPic()
            limitesForm()
        Catch ex As Exception
        End Try
    End Sub
    Public Sub IniCmbTecho()
        Try
            Dim combo As New List(Of controles.comun.cmbItems)
            If "F".ToString.Contains(cmbTemperatura.SelectedValue) Then
                combo.Add(New controles.comun.cmbItems("SI", IdiomaObj("btnTecho", idiomaForm.getListadoDT)))
            End If
            combo.Add(New controles.comun.cmbItems("NO", IdiomaObj("btnVena", idiomaForm.getListadoDT)))
            IniCombo(cmbTecho, combo, If("F".ToString.Contains(cmbTemperatura.SelectedValue), "SI", "NO"))
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Techo_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbTecho.SelectedValueChanged
        Try
            checkVar()

            checkPic()

            limitesForm()
        Catch ex As Exception
        End Try
    End Sub
    Public Sub checkVar()
        Dim pdX As String() = {"lblX", "lblX_U", "txtX", "rX"}
        Dim pdVmax As String() = {"lblVmax", "lblVmax_U", "txtVmax", "rVmax"}
        Dim pdAth As String() = {"lblAth", "lblAth_U", "txtAth", "rAth"}
        Dim pdYh As String() = {"lblYh", "lblYh_U", "txtYh", "rYh"}

        saCam(pdX, False)
        saCam(pdVmax, False)
        saCam(pdAth, False)
        saCam(pdYh, False)

        If "F,I".ToString.Contains(cmbTemperatura.SelectedValue) Then
            saCam(pdVmax, True)
            saCam(pdX, True)
        Else
            saCam(pdAth, True)
            saCam(pdYh, True)
        End If

        ' A field that is now hidden is forced back to zero. A field that is visible has its
        ' text-changed handler rerun on its current text, so the check reflects the new
        ' visibility.
        If Not txtX.Visible Then txtX.Text = 0.ToString("#0.0") Else txt_TextChanged(txtX, EventArgs.Empty)
        If Not txtVMAX.Visible Then txtVMAX.Text = 0.ToString("#0.00") Else txt_TextChanged(txtVMAX, EventArgs.Empty)
        If Not txtATH.Visible Then txtATH.Text = 0.ToString("#0.0") Else txt_TextChanged(txtATH, EventArgs.Empty)
        If Not txtYH.Visible Then txtYH.Text = 0.ToString("#0.0") Else txt_TextChanged(txtYH, EventArgs.Empty)
    End Sub
    Public Sub checkPic()
        If "F".ToString.Contains(cmbTemperatura.SelectedValue) Then
            lblTecho.Visible = True
            cmbTecho.Visible = True
        Else
            lblTecho.Visible = False
            cmbTecho.Visible = False
        End If

        If "C,I".Contains(cmbTemperatura.SelectedValue) Then
            picD.Image = CType(rm.GetObject("D"), Bitmap)
            picF.Image = CType(rm.GetObject("Fx"), Bitmap)
            picI.Image = CType(rm.GetObject("Ix"), Bitmap)
        Else
            If cmbTecho.SelectedValue = "SI" Then
                picD.Image = CType(rm.GetObject("Dx"), Bitmap)
                picF.Image = CType(rm.GetObject("Fx"), Bitmap)
                picI.Image = CType(rm.GetObject("I"), Bitmap)
            Else
                picD.Image = CType(rm.GetObject("Dx"), Bitmap)
                picF.Image = CType(rm.GetObject("F"), Bitmap)
                picI.Image = CType(rm.GetObject("Ix"), Bitmap)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The argument is upper-cased before comparison, so "linear" and "LINEAR" both match. Linear
    ''' mode also hides the conformity, project, store and documents buttons, while Trimble keeps
    ''' them. Both modes show the same message 992 in lblBIMPlenum.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional TipoBIM As String = "")
        Dim Tbim As String = TipoBIM.ToUpper
        If Tbim = "Linear".ToUpper Then
            tsBIM.Visible = True
            tsConfor.Visible = False
            tsProyecto.Visible = False
            tsAlmacen.Visible = False
            tsDocumentos.Visible = False

            lblBIMPlenum.Visible = True
            lblBIMPlenum.Text = SacaError("992", textosTB)

        ElseIf Tbim = "Trimble".ToUpper Then
            tsBIM.Visible = True

            lblBIMPlenum.Visible = True
            lblBIMPlenum.Text = SacaError("992", textosTB)
        Else
            tsBIM.Visible = False

            lblBIMPlenum.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Items are matched by control name. Grid rows are read through DefaultView with the current
    ''' row index, so the row picked follows the grid's current sort and filter order.
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    ' The BIM export needs at least one model row and a current grid row.
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then shootIKA(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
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
                    If dtModels.Rows.Count > 0 Then GrabarLinea(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case "tsFicha"
                    If dtModels.Rows.Count > 0 Then InformaIKA(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case "tsAlmacen"
                    ' The store view opens only when the IKA store already holds rows.
                    If almacenIKA.getAlmacen.Rows.Count > 0 Then miAlmacen()
                Case "tsDocumentos"
                    Dim frm As New frmDocumentos("IKA")
                    frm.Show()
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
            Exit Sub
        End Try
    End Sub
End Class
