' Drives the MINODSA selection screen. On load it sets BIM menu visibility, creates the iModel
' model and sets its language, builds the language table, stacks the layer panels and resets every
' input, combo and result. Toolbar clicks then send control to calculation, reset, filtering, BIM
' export, project lines, the data sheet, the store and the documents window. The splitter sizes
' set on load and in siFoco depend on the panel heights set in iniciaCapas. Under Option Compare
' Text, every string comparison here, including Select Case on item names and the cmbVena checks,
' ignores case.
Option Compare Text

Imports BELVOVIA.calculators.sldto
Imports BELVOVIA.calculators.img
Imports BELVOVIA.calculators.img.comun

Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Aplicaciones
Imports belvovia.controles
Imports belvovia.controles.comun
Imports belvovia.datos.Aplicacion

Imports System.Drawing.Image

Partial Public Class frmMINODSA
    Inherits frmBaseA

#Region "VARIABLES"

#End Region


    ' INICIO ----------------------------------------------------------------------------------

#Region "INICIO"
    Private Sub frmMINODSAASTER_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Linear wins when both BIM flags are set, and Trimble is used only when Linear is
            ' off. With neither set, the empty string hides the BIM controls.
            tsMenuBIMCheck(If(BELVOVIA.controles.superFrm.withBIMLinear, "Linear", If(BELVOVIA.controles.superFrm.withBIMTrimble, "Trimble", "")))
            chargeTxtList()
            iModel = New ZenlaToC.Mino.clsMINODSA
            ' The language is assigned before cuadroFN is called, so the lookup runs with the
            ' user's language.
            iModel.Idioma = _idioma
            cuadros = iModel.cuadroFN("MINODSA")
            ' This 240 minimum is the same value siFoco restores when the image page hides.
            spcGrande.Panel2MinSize = 240

            ' idiomaForm must exist before resetForm runs, because IniCmbVena reads its table to
            ' label the flow options.
            idiomaForm = New clsIdiomas(_idioma, Me.Name)
            CargarIdiomas()
            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()
            Tabulame(kTabControles)

            resetForm()

            picMINODSA.Image = CType(rm.GetObject("MINODSA"), Bitmap)

            Navegar(BELVOVIA.controles.superFrm.rutaGaleria & "HELP\MINODSA.mht")
            If datosIni IsNot Nothing Then
                ' The start data is handed to lanzame first and deleted only after that call
                ' returns.
                lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "MINO"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            ' The caption is copied after both passes, so it takes whatever text they left in
            ' miTitulo.
            Me.Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub iniciaCapas(pnl As Control)
        ' Only direct children of the panel are visited, and panels with an empty Tag are left
        ' where the designer put them.
        For Each hijo As Control In pnl.Controls
            If TypeOf hijo Is Panel AndAlso CType(hijo, Panel).Tag <> "" Then
                CType(hijo, Panel).Location = New Point(4, 22)
                If CType(hijo, Panel).Name = "spnImg" Then
                    ' The image page ends at 22 + 550 = 572, the splitter distance siFoco sets
                    ' when it shows. Every other page ends at 22 + 290 = 312, just above the 314
                    ' used otherwise.
                    CType(hijo, Panel).Size = New Size(725, 550)
                Else
                    CType(hijo, Panel).Size = New Size(725, 290)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Order matters in both branches. When the image page shows, the minimum is dropped to 0
    ''' before the splitter moves to 572, so the old 240 minimum cannot limit the move. When it
    ''' hides, the splitter moves back to 314 first, and then the minimum goes back to the 240
    ''' set on load.
    ''' </summary>
    Private Sub siFoco(ByVal sender As Object, ByVal e As System.EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = 240
        End If
    End Sub

    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint, picMINODSA.Paint, spnImg.Paint, picP.Paint, picJ.Paint
        ' One handler frames five controls, reading Width and Height late-bound from sender. The
        ' rectangle is inset by 1 and shrunk by 2, so a 100×50 control gets a 98×48 frame that
        ' keeps the 2-pixel pen inside it.
        Using borde As New Pen(Color.DarkGray, 2.0F)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    Public Overrides Sub control_Enter(sender As Object, e As KeyEventArgs)
        ' Other keys are ignored here, so only Enter starts a calculation.
        If e.KeyCode = Keys.Enter Then
            Call Calcula()
        End If
    End Sub

    Public Sub iniValues()
        Try
            ' Each box gets zero in its field's own format: "#0" shows "0", "#0.00" shows "0.00",
            ' and rX's "#0.0#" shows "0.0".
            txtVZU.Text = 0.ToString("#0")
            txtLWA.Text = 0.ToString("#0")
            txtAPT.Text = 0.ToString("#0")
            txtX.Text = 0.ToString("#0.0")
            txtVMAX.Text = 0.ToString("#0.00")
            txtATK.Text = 0.ToString("#0.0")
            txtXKR.Text = 0.ToString("#0.0")
            txtI.Text = 0.ToString("#0.0")
            txtTV.Text = 0.ToString("#0.00")
            rVzu.Text = 0.ToString("#0")
            rLwa.Text = 0.ToString("#0")
            rApt.Text = 0.ToString("#0")
            rX.Text = 0.ToString("#0.0#")
            rVmax.Text = 0.ToString("#0.00")
            rAtk.Text = 0.ToString("#0.0")
            rXkr.Text = 0.ToString("#0.0")
            rI.Text = 0.ToString("#0.0")
            rTv.Text = 0.ToString("#0.00")

            ' Unlocking runs after the zeros are written, so every box in allTxt is editable again
            ' after a reset.
            unlockAll(allTxt)
        Catch ex As Exception
            objError.MsgAnexo = "MINODSAASTER"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbTipo()
        Try
            Dim miLista As New List(Of cmbItems)
            ' With a single entry the type cannot change, and showlimits always receives "MINODSA"
            ' from it.
            miLista.Add(New cmbItems("MINODSA", ""))
            frmBaseA.IniCombo(Me.cmbTipo, miLista, "MINODSA")
        Catch ex As Exception
            objError.MsgAnexo = "MINO"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub
    Public Sub IniCmbNW()
        Try
            Dim miLista As New List(Of cmbItems)
            ' The entries carry codes with empty display text.
            miLista.Add(New cmbItems("0", ""))
            miLista.Add(New cmbItems("1", ""))
            miLista.Add(New cmbItems("2", ""))
            frmBaseA.IniCombo(Me.cmbNW, miLista, "0")
        Catch ex As Exception
            objError.MsgAnexo = "MINO"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbVena()
        Try
            Dim miLista As New List(Of cmbItems)
            ' This is the only combo whose display text is translated. Its values stay the fixed
            ' codes "H" and "L" that checkPic tests.
            miLista.Add(New cmbItems("H", IdiomaObj("btnHorizontal", idiomaForm.getListadoDT)))
            miLista.Add(New cmbItems("L", IdiomaObj("btnLateral", idiomaForm.getListadoDT)))
            frmBaseA.IniCombo(Me.cmbVena, miLista, "H")
        Catch ex As Exception
            objError.MsgAnexo = "MINO"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub cmbVena_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbVena.SelectedValueChanged
        checkPic()
    End Sub
    Public Sub IniCmbColorTobera()
        Try
            Dim miLista As New List(Of cmbItems)
            ' This combo and the five below it each seed two codes and preselect the first one.
            miLista.Add(New cmbItems("D9010", ""))
            miLista.Add(New cmbItems("D9005", ""))
            frmBaseA.IniCombo(Me.cmbColorTobera, miLista, "D9010")

        Catch ex As Exception
            objError.MsgAnexo = "MINO"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    Public Sub InicmbPlacaFrontal()
        Try
            Dim miLista As New List(Of cmbItems)
            miLista.Add(New cmbItems("F9010", ""))
            miLista.Add(New cmbItems("Fxxxx", ""))
            frmBaseA.IniCombo(Me.cmbPlaca, miLista, "F9010")

        Catch ex As Exception
            objError.MsgAnexo = "MINO"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    Public Sub InicmbPlenum()
        Try
            Dim miLista As New List(Of cmbItems)
            miLista.Add(New cmbItems("A0", ""))
            miLista.Add(New cmbItems("A1", ""))
            frmBaseA.IniCombo(Me.cmbPlenum, miLista, "A0")

        Catch ex As Exception
            objError.MsgAnexo = "MINO"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    Public Sub InicmbConexion()
        Try
            Dim miLista As New List(Of cmbItems)
            miLista.Add(New cmbItems("GD0", ""))
            miLista.Add(New cmbItems("GD1", ""))
            frmBaseA.IniCombo(Me.cmbConexion, miLista, "GD0")

        Catch ex As Exception
            objError.MsgAnexo = "MINO"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    Public Sub InicmbAccesorios()
        Try
            Dim miLista As New List(Of cmbItems)
            miLista.Add(New cmbItems("DK0", ""))
            miLista.Add(New cmbItems("DK1", ""))
            frmBaseA.IniCombo(Me.cmbAccesorios, miLista, "DK0")

        Catch ex As Exception
            objError.MsgAnexo = "MINO"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    Public Sub InicmbFijacion()
        Try
            Dim miLista As New List(Of cmbItems)
            miLista.Add(New cmbItems("B0", ""))
            miLista.Add(New cmbItems("BU", ""))
            frmBaseA.IniCombo(Me.cmbFijacion, miLista, "B0")

        Catch ex As Exception
            objError.MsgAnexo = "MINO"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    Public Sub checkPic()
        ' The x-marked image moves between the two boxes. "H" puts Px in picP and J in picJ, and
        ' any other value puts Jx in picJ and P in picP.
        If cmbVena.SelectedValue = "H" Then
            picP.Image = CType(rm.GetObject("Px"), Bitmap)
            picJ.Image = CType(rm.GetObject("J"), Bitmap)
        Else
            picJ.Image = CType(rm.GetObject("Jx"), Bitmap)
            picP.Image = CType(rm.GetObject("P"), Bitmap)
        End If
    End Sub

    Public Sub tsMenuBIMCheck(Optional TipoBIM As String = "")
        ' Both sides are uppercased, so any casing of Linear or Trimble matches.
        Dim tipoBIMCheck As String = TipoBIM.ToUpper()

        If tipoBIMCheck = "Linear".ToUpper() Then
            tsBIM.Visible = True
            ' Linear also hides the conformity, project, store and documents items. The Trimble
            ' branch leaves those items as they already are.
            tsConfor.Visible = False
            tsProyecto.Visible = False
            tsAlmacen.Visible = False
            tsDocumentos.Visible = False
            lblBIMPlenum.Visible = True
            ' The notice text comes from entry "992" of the shared textosTB table.
            lblBIMPlenum.Text = SacaError("992", BELVOVIA.controles.superFrm.textosTB)
        ElseIf tipoBIMCheck = "Trimble".ToUpper() Then
            tsBIM.Visible = True
            lblBIMPlenum.Visible = True
            lblBIMPlenum.Text = SacaError("992", BELVOVIA.controles.superFrm.textosTB)
        Else
            tsBIM.Visible = False
            lblBIMPlenum.Visible = False
        End If
    End Sub
#End Region

    ' MENÚ DE OPCIONES
#Region "MENU Y BOTONES"
    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    ' The row is taken through DefaultView by grid index, so it matches what the
                    ' user sees after sorting or filtering rather than the raw table order.
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then shootMINO(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case "tsInfo"
                    showlimits()
                Case "tsCalculo"
                    Call Calcula()
                Case "tsReset"
                    resetForm()
                Case "tsFiltroSi"
                    FiltroSi()
                Case "tsFiltroNo"
                    ' Empty arguments remove the filter, the same call resetForm makes.
                    FILTRO("", "")
                Case "tsConfor"
                    reLanza()
                Case "tsProyecto"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then GrabarLinea(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case "tsFicha"
                    If dtModels.Rows.Count > 0 Then InformaMINODSA()
                Case "tsAlmacen"
                    ' The store opens only when almacenMINODSA already holds rows.
                    If almacenMINODSA.getAlmacen.Rows.Count > 0 Then miAlmacen()
                Case "tsDocumentos"
                    Dim docs As New frmDocumentos("MINODSA")
                    docs.Show()
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            ' Unexpected errors from the menu are tagged "DISA" before being shown.
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub showlimits()
        Dim listaCajas As New List(Of mCaja)
        ' Only direct children of pnCalculo that are mCaja controls named "txt…" are collected, so
        ' the r… result fields are left out of the limits window.
        For Each ctrl As Control In pnCalculo.Controls
            If TypeOf ctrl Is mCaja AndAlso ctrl.Name.StartsWith("txt") Then
                listaCajas.Add(ctrl)
            End If
        Next
        Dim limitesF As New frmLimitesNew(listaCajas, "MINODSA", Me.cmbTipo.SelectedValue)
        ' The limits window opens non-modally as a child of this form's MDI parent.
        limitesF.MdiParent = Me.ParentForm
        limitesF.Show()
    End Sub
    Private Sub lanzaPL(estalinea As DataRow, Optional disposicion As String = "")
    End Sub

#End Region

    ' FUNCIONES ----------------------------------------------------------------------------------
#Region "FUNCIONES"
    Public Sub resetForm()
        ' Grid data, messages and the filter are cleared before the inputs and combos are rebuilt.
        dtModels.Clear()
        dgModels.Refresh()
        msjTotal.Text = ""
        msjFiltro.Text = ""
        FILTRO("", "")

        iniValues()
        IniCmbTipo()
        IniCmbNW()
        IniCmbVena()
        IniCmbColorTobera()
        InicmbPlacaFrontal()
        InicmbPlenum()
        InicmbConexion()
        InicmbAccesorios()
        InicmbFijacion()

        ' limitesForm runs once right after the combos get their defaults and again after actDatos
        ' refreshes the grid.
        limitesForm()

        ' The start page is chosen by its Tag, the same key iniciaCapas requires to be non-empty
        ' when stacking panels.
        Botonera.BontonClick(spnInicio.Tag)
        actDatos(dgModels, Nothing)
        limitesForm()
    End Sub

    Private Sub InformaMINODSA()
        Try
            ' The sheet gets the grid's current row through DefaultView, so it shows the row that
            ' is selected on screen.
            Dim fichaMINODSA As New frmFichaMINO(dtModels.DefaultView(dgModels.CurrentRow.Index).Row, "MINODSA")
            fichaMINODSA.Show()
            ' The sheet is non-modal and is brought forward and focused so it does not open behind
            ' this form.
            fichaMINODSA.BringToFront()
            fichaMINODSA.Focus()

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region

End Class
