' Sets up a product calculator window for one product and routes its menu commands. Loading picks
' the BIM menu mode, builds the model, loads the language texts, places the layer panels and
' resets every input and combo before handling any startup data. The combos are filled with fixed
' code lists through IniCombo, and the wall/ceiling choice also drives the direction list and the
' two option pictures. Menu clicks go to calculation, reset, filtering, saving the selected row,
' reports, storage and documents. Option Compare Text makes the "=" and "<>" string tests here
' ignore case.
Option Compare Text
Imports System.Runtime.InteropServices
Imports BELVOVIA.Calculators.Enums
Imports BELVOVIA.Calculators.Extensions
Imports BELVOVIA.controles
Imports BELVOVIA.controles.comun
Imports BELVOVIA.datos
Imports BELVOVIA.datos.Aplicacion.Grupos
Imports BELVOVIA.datos.Comun.Util
Imports BELVOVIA.datos.Excepcion
Imports BELVOVIA.graficos
Imports ZenlaToC.Mino

Partial Public Class frmMINODSX

#Region "Carga Inicial"

    Private Sub frmMINODSXASTER_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' withBIMLinear wins over withBIMTrimble, and when neither is set the empty string
            ' hides the BIM controls.
            tsMenuBIMCheck(If(superFrm.withBIMLinear, "Linear", If(superFrm.withBIMTrimble, "Trimble", "")))

            chargeTxtList()
            ' The model must exist before cuadroFN is called on it.
            iModel = nuevoModelo()
            iModel.Idioma = _idioma


            cuadros = iModel.cuadroFN(producto)
            ' siFoco restores this same 240 minimum when the image layer is hidden.
            spcGrande.Panel2MinSize = 240


            ' idiomaForm must be set before resetForm, because IniCmbVena reads the wall and
            ' ceiling captions from its table.
            idiomaForm = New clsIdiomas(_idioma, Me.Name)
            CargarIdiomas()


            iniciaCapas(spcGrande.Panel1)


            Botonera.VB_Load()
            Tabulame(kTabControles)
            ' Reset runs after Botonera.VB_Load, since resetForm calls Botonera.BontonClick.
            resetForm()
            picMINODSX.Image = CType(rm.GetObject(producto), Bitmap)
            Navegar(belvovia.controles.superFrm.rutaGaleria & "HELP\" & producto & ".mht")
            ' Startup data are applied only after the form holds its defaults, and Delete is
            ' called on them once lanzame returns.
            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch gEx As clsError
            msgError(gEx)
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
            ' The caption is copied after translation, so the window title matches the translated
            ' miTitulo label.
            MyBase.Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub iniciaCapas(pnl As Control)
        For Each CT As Control In pnl.Controls
            ' Only panels with a non-empty Tag are treated as layers and are all stacked at (4,
            ' 22). Other controls are left where they are.
            If TypeOf CT Is Panel AndAlso DirectCast(CT, Panel).Tag <> "" Then
                DirectCast(CT, Panel).Location = New Point(4, 22)
                ' The image layer is 550 high, while every other layer is 290.
                If DirectCast(CT, Panel).Name = "spnImg" Then
                    DirectCast(CT, Panel).Size = New Size(725, 550)
                Else
                    DirectCast(CT, Panel).Size = New Size(725, 290)
                End If
            End If
        Next
    End Sub

    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            ' The minimum is cleared before the move, so the 240 limit on Panel2 cannot block a
            ' splitter distance of 572.
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            ' Move the splitter first, then Panel2MinSize goes back to the 240 set on load.
            spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = 240
        End If
    End Sub

    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles spnInicio.Paint, picMINODSX.Paint, spnImg.Paint, picP.Paint, picE.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            ' Width and Height are read late-bound from sender. With a pen of width 2, the
            ' rectangle inset by 1 pixel keeps the border inside the control.
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, CInt(sender.Width - 2), CInt(sender.Height - 2)))
        End Using
    End Sub

    ''' <summary>
    ''' Only the Return key starts a calculation, and other keys do nothing here.
    ''' </summary>
    Public Overrides Sub control_Enter(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Return Then
            Calcula()
        End If
    End Sub

    Public Sub iniValues()
        Try
            ' Inputs and result labels go to zero in the format each field shows. For example,
            ' "#0.00" gives "0.00", and "#0.0#" gives "0.0" because its second decimal is
            ' optional.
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

            ' The inputs are unlocked after zeroing, so a reset also undoes any locking.
            unlockAll(allTxt)
        Catch ex As Exception
            objError.MsgAnexo = "MINODSXASTER"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbTipo()
        Try
            Dim cmbItm As New List(Of cmbItems)
            ' The list holds just the current product, which is also the selected value.
            cmbItm.Add(New cmbItems(producto, ""))
            IniCombo(cmbTipo, cmbItm, producto)
        Catch ex As Exception
            objError.MsgAnexo = "MINO"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbNW()
        Try
            Dim cmbItm As New List(Of cmbItems)
            cmbItm.Add(New cmbItems("0", ""))
            cmbItm.Add(New cmbItems("1", ""))
            cmbItm.Add(New cmbItems("2", ""))
            IniCombo(cmbNW, cmbItm, "0")
        Catch ex As Exception
            objError.MsgAnexo = "MINO"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbVena()
        Try
            Dim cmbItm As New List(Of cmbItems)
            ' Codes are P and T, with captions taken from the language table under btnPared and
            ' btnTecho.
            cmbItm.Add(New cmbItems("P", IdiomaObj("btnPared", idiomaForm.getListadoDT)))
            cmbItm.Add(New cmbItems("T", IdiomaObj("btnTecho", idiomaForm.getListadoDT)))
            IniCombo(cmbVena, cmbItm, "P")

        Catch ex As Exception
            objError.MsgAnexo = "MINO"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub cmbVena_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbVena.SelectedValueChanged
        ' Each change of wall/ceiling choice rebuilds the direction list and swaps the pictures.
        InicmbDireccion(cmbVena.SelectedValue)
        checkPic()
    End Sub
    Public Sub IniCmbColorLama()
        Try
            Dim cmbItm As New List(Of cmbItems)
            cmbItm.Add(New cmbItems("L9010", ""))
            cmbItm.Add(New cmbItems("L9005", ""))
            IniCombo(cmbColorLama, cmbItm, "L9010")
        Catch ex As Exception
            objError.MsgAnexo = "MINO"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Overridable Sub InicmbDireccion(vena As String)
        Try
            Dim cmbItm As New List(Of cmbItems)
            ' Under Option Compare Text, "p" also matches here. Any value other than P or T leaves
            ' the list empty while "LII" is still passed as the default.
            If vena = "P" Then
                cmbItm.Add(New cmbItems("LI", ""))
            End If
            If vena = "T" Then
                cmbItm.Add(New cmbItems("LII", ""))
            End If
            IniCombo(cmbDireccion, cmbItm, If(vena = "P", "LI", "LII"))

        Catch ex As Exception
            objError.MsgAnexo = "MINO"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub InicmbPlacaFrontal()
        Try
            Dim cmbItm As New List(Of cmbItems)
            cmbItm.Add(New cmbItems("F9010", ""))
            cmbItm.Add(New cmbItems("Fxxxx", ""))
            IniCombo(cmbPlaca, cmbItm, "F9010")
        Catch ex As Exception
            objError.MsgAnexo = "MINO"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub InicmbConexion()
        Try
            Dim cmbItm As New List(Of cmbItems)
            cmbItm.Add(New cmbItems("GD0", ""))
            cmbItm.Add(New cmbItems("GD1", ""))
            IniCombo(cmbConexion, cmbItm, "GD0")
        Catch ex As Exception
            objError.MsgAnexo = "MINO"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub InicmbAccesorios()
        Try
            Dim cmbItm As New List(Of cmbItems)
            cmbItm.Add(New cmbItems("DK0", ""))
            cmbItm.Add(New cmbItems("DK1", ""))
            IniCombo(cmbAccesorios, cmbItm, "DK0")
        Catch ex As Exception
            objError.MsgAnexo = "MINO"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub InicmbFijacion()
        Try
            Dim cmbItm As New List(Of cmbItems)
            cmbItm.Add(New cmbItems("B0", ""))
            cmbItm.Add(New cmbItems("BU", ""))
            IniCombo(cmbFijacion, cmbItm, "B0")
        Catch ex As Exception
            objError.MsgAnexo = "MINO"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub checkPic()
        ' Any value other than "P", including none, takes the Else branch. The chosen option gets
        ' its plain image and the other gets the "x" variant.
        If cmbVena.SelectedValue = "P" Then
            picP.Image = CType(rm.GetObject("P"), Bitmap)
            picE.Image = CType(rm.GetObject("Ex"), Bitmap)
        Else
            picE.Image = CType(rm.GetObject("E"), Bitmap)
            picP.Image = CType(rm.GetObject("Px"), Bitmap)
        End If
    End Sub

    Public Sub tsMenuBIMCheck(Optional TipoBIM As String = "")
        ' Both sides are upper-cased, so the match ignores case. Linear also hides the conformity,
        ' project, storage and documents items. Trimble shows only the BIM item and label, and
        ' leaves the other items as they were.
        Select Case TipoBIM.ToUpper
            Case ("Linear").ToUpper
                tsBIM.Visible = True
                tsConfor.Visible = False
                tsProyecto.Visible = False
                tsAlmacen.Visible = False
                tsDocumentos.Visible = False
                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", superFrm.textosTB)

            Case ("Trimble").ToUpper
                tsBIM.Visible = True
                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", superFrm.textosTB)
            Case Else
                tsBIM.Visible = False
                lblBIMPlenum.Visible = False
        End Select
    End Sub

    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    ' Actions on a row need a non-empty table and a current grid row. The grid
                    ' index is read as a position in dtModels.DefaultView, so the matching DataRow
                    ' is found through the view.
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then
                        shootMINO(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                    End If
                Case "tsInfo"
                    showlimits()
                Case "tsCalculo"
                    Calcula()
                Case "tsReset"
                    resetForm()
                Case "tsFiltroSi"
                    FiltroSi()
                Case "tsFiltroNo"
                    ' Empty arguments clear the filter, which is the same call resetForm makes.
                    FILTRO("", "")
                Case "tsConfor"
                    reLanza()
                Case "tsProyecto"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then
                        GrabarLinea(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                    End If
                Case "tsFicha"
                    If dtModels.Rows.Count > 0 Then
                        InformaMINODSX()
                    End If
                Case "tsAlmacen"
                    ' The storage window opens only when almacenMINODSX holds rows.
                    If almacenMINODSX.getAlmacen.Rows.Count > 0 Then
                        miAlmacen()
                    End If
                Case "tsDocumentos"
                    Dim documentos As Form = New frmDocumentos(producto)
                    documentos.Show()
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch gEx As clsError
            msgError(gEx)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


#End Region

#Region "Ventana info"
    Public Sub showlimits()
        Dim lstTxt As New List(Of mCaja)
        For Each ctl As Control In pnCalculo.Controls
            ' StartsWith is the .NET method and is not affected by Option Compare Text, so only
            ' names beginning with lowercase "txt" are collected.
            If TypeOf (ctl) Is mCaja AndAlso ctl.Name.StartsWith("txt") Then
                lstTxt.Add(DirectCast(ctl, mCaja))
            End If
        Next
        ' The limits window gets those input boxes with the product and the selected type, and
        ' opens as an MDI child of this form's parent.
        Dim info As Form = New frmLimitesNew(lstTxt, producto, cmbTipo.SelectedValue)
        info.MdiParent = Me.ParentForm
        info.Show()
    End Sub
#End Region

#Region "Lanzadores lineales"
    Private Sub lanzaPL(estalinea As DataRow, Optional disposicion As String = "")

    End Sub

#End Region

#Region "reset"
    Public Sub resetForm()
        ' The results grid and the status texts are cleared before inputs are zeroed and the
        ' combos refilled in a fixed order. IniCmbVena runs before the pictures and direction
        ' depend on it.
        dtModels.Clear()
        dgModels.Refresh()
        msjTotal.Text = ""
        msjFiltro.Text = ""
        FILTRO("", "")

        iniValues()

        IniCmbTipo()
        IniCmbNW()
        IniCmbVena()
        IniCmbColorLama()
        InicmbPlacaFrontal()

        InicmbConexion()
        InicmbAccesorios()
        InicmbFijacion()

        ' limitesForm runs both before and after the start layer is shown and the grid is
        ' refreshed with actDatos.
        limitesForm()
        ' The start panel's Tag tells Botonera which layer to bring up.
        Botonera.BontonClick(spnInicio.Tag)
        actDatos(dgModels, Nothing)
        limitesForm()
    End Sub

#End Region

End Class
