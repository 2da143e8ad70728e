' Written after frmKG's matching piece: the same GalvaVia grille screen, without the
' execution, damper, projection and Vk inputs that LK has not.
Option Compare Text

Imports belvovia.controles
Imports belvovia.controles.comun
Imports GalvaVia

Partial Public Class frmLK
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Load runs in a fixed order. The BIM menu is set up first. Me.Name is assigned before
    ''' clsIdiomas receives it. The language table must exist before CargarIdiomas and before
    ''' resetForm, whose combo fillers read translated texts from idiomaForm. Startup data in
    ''' datosIni is applied only after the form has been reset.
    ''' </summary>
    Private Sub frmLK_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Linear takes priority when both BIM flags are set. With neither flag set, the empty
            ' string reaches the Case Else branch, which hides the BIM menu item and label.
            tsMenuBIMCheck(If(withBIMLinear, "Linear", If(withBIMTrimble, "Trimble", "")))
            Me.Name = "frmLK"
            chargeTxtList()
            iModel = New REJILLAS.LK
            iModel.Idioma = _idioma
            Cuadros = iModel.cuadroFN("GITx")
            ' siFoco restores this same 240 minimum when the image panel is hidden again.
            spcGrande.Panel2MinSize = 240
            idiomaForm = New Datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)
            CargarIdiomas()
            picLK.Image = CType(rm.GetObject("LK"), Bitmap)
            Navegar(String.Format("{0}HELP\{1}.mht", rutaGaleria, "LK"))
            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()
            Tabulame(kTabControles)
            resetForm()
            If datosIni IsNot Nothing Then
                ' The startup data is applied over the freshly reset form and then deleted, so it
                ' is consumed only once.
                lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch ex As Datos.Excepcion.clsError
            ' clsError errors are shown as they are; this Catch must stay before the general one
            ' below, which wraps other exceptions under "LK".
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "LK"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Texts and tooltips are translated first, so the form title copies miTitulo's already
    ''' translated text.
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
    ''' Only the direct child panels of pnl are handled, not nested ones. Panels with a non-empty
    ''' Tag are stacked at the same position (4,22). spnImg gets a height of 550 and every other
    ''' tagged panel gets 290. Panels with no Tag are left where they are.
    ''' </summary>
    Private Sub iniciaCapas(pnl As Control)
        For Each pnlObj As Control In pnl.Controls()
            If TypeOf pnlObj Is Panel AndAlso CType(pnlObj, Panel).Tag <> "" Then
                CType(pnlObj, Panel).Location = New Point(4, 22)
                If CType(pnlObj, Panel).Name = "spnImg" Then
                    CType(pnlObj, Panel).Size = New Size(729, 550)
                Else
                    CType(pnlObj, Panel).Size = New Size(729, 290)
                End If
            End If
        Next
    End Sub

    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If (spnImg.Visible = True) Then
            ' The 240 minimum is dropped first so the larger distance of 572 is not limited by the
            ' second panel's minimum size.
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            ' The splitter is set before the minimum goes back to the 240 set on load.
            spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = 240
        End If
    End Sub

    ''' <summary>
    ''' One handler draws the frame for three controls. It draws a 2-pixel dark grey rectangle inset
    ''' by 1 pixel, using the Width and Height of whichever control raised the event.
    ''' </summary>
    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles spnInicio.Paint, picLK.Paint, spnImg.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    ''' <summary>
    ''' Pressing Enter in an input runs the calculation, the same as the calculate menu item.
    ''' </summary>
    Public Overrides Sub control_Enter(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub

    ''' <summary>
    ''' Zeroes every input (txt) and its matching r control, each with its own display format.
    ''' checkVar later uses these same formats when it zeroes inputs that are hidden.
    ''' </summary>
    Public Sub iniValues()
        Try
            txtVZU.Text = 0.ToString("#0")
            txtLWA.Text = 0.ToString("#0")
            txtAPT.Text = 0.ToString("#0")
            txtX.Text = 0.ToString("#0.0")
            txtY.Text = 0.ToString("#0.0")
            txtVMAX.Text = 0.ToString("#0.00")
            txtATK.Text = 0.ToString("#0.0")
            txtXKR.Text = 0.ToString("#0.0")
            txtATH.Text = 0.ToString("#0.0")
            txtYH.Text = 0.ToString("#0.0")
            txtI.Text = 0.ToString("#0.0")
            txtTV.Text = 0.ToString("#0.00")
            rVzu.Text = 0.ToString("#0")
            rLwa.Text = 0.ToString("#0")
            rApt.Text = 0.ToString("#0")
            rX.Text = 0.ToString("#0.0#")
            rY.Text = 0.ToString("#0.0#")
            rVmax.Text = 0.ToString("#0.00")
            rAtk.Text = 0.ToString("#0.0")
            rXkr.Text = 0.ToString("#0.0")
            rATH.Text = 0.ToString("#0.0")
            rYH.Text = 0.ToString("#0.0")
            rI.Text = 0.ToString("#0.0")
            rTv.Text = 0.ToString("#0.00")
        Catch ex As Exception
            objError.MsgAnexo = "LK"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' There is only one type item. Calcula combines its value with the louvre value to build the
    ''' model type key.
    ''' </summary>
    Public Sub IniCmbTipo()
        Try
            Dim lista As New List(Of cmbItems)
            lista.Add(New cmbItems("LK", ""))
            IniCombo(cmbTipo, lista, "")
        Catch ex As Exception
            objError.MsgAnexo = "LK"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Two louvre sizes are offered, with "08" as the default. Changing the selection rebuilds the
    ''' vena list through cmbLamas_SelectedValueChanged.
    ''' </summary>
    Public Sub IniCmbLamas()
        Try
            Dim lista As New List(Of cmbItems)
            lista.Add(New cmbItems("08", ""))
            lista.Add(New cmbItems("15", ""))
            IniCombo(cmbLamas, lista, "08")
        Catch ex As Exception
            objError.MsgAnexo = "LK"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub cmbLamas_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbLamas.SelectedValueChanged
        Try
            ' The vena list depends on the louvre size, so it is rebuilt on every louvre change.
            IniCmbVena()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' "Z" and "A" are the codes that the rest of the form tests. Their display texts come from the
    ''' language table, so idiomaForm must already be loaded.
    ''' </summary>
    Public Sub IniCmbAire()
        Try
            Dim lista As New List(Of cmbItems)
            lista.Add(New cmbItems("Z", IdiomaObj("btnImpulsion", idiomaForm.getListadoDT)))
            lista.Add(New cmbItems("A", IdiomaObj("btnRetorno", idiomaForm.getListadoDT)))
            IniCombo(cmbAire, lista, "Z")
        Catch ex As Exception
            objError.MsgAnexo = "LK"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub cmbAire_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbAire.SelectedValueChanged
        ' controlAire runs first because, for return air, it forces cmbTecho to "NO", and checkVar
        ' then reads that value to decide which inputs to show.
        controlAire(If(cmbAire.SelectedValue = "Z", True, False))
        checkVar()
        checkPic()
        limitesForm()
    End Sub

    ''' <summary>
    ''' The codes "SI" and "NO" are what checkVar, checkPic and Calcula test. The labels shown
    ''' beside them are translated.
    ''' </summary>
    Public Sub IniCmbTecho()
        Try
            Dim lista As New List(Of cmbItems)
            lista.Add(New cmbItems("SI", IdiomaObj("btnTecho", idiomaForm.getListadoDT)))
            lista.Add(New cmbItems("NO", IdiomaObj("btnVena", idiomaForm.getListadoDT)))
            IniCombo(cmbTecho, lista, "")
        Catch ex As Exception
            objError.MsgAnexo = "LK"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

End Class
