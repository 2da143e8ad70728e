' Implements the load and selection logic of the DBB form. Load builds a clsDBB model, language
' resources, help page, panel layout and button bar, then applies any pending datosIni. The combo
' initializers fill the selectors, and the execution choice drives the lengths, heights, air
' options and picture. Enter in a control runs Calcula. Errors go to msgError, either as a
' clsError or wrapped in the shared objError with an annex text. Option Compare Text makes the
' plain string comparisons below case-insensitive.
Option Compare Text
Imports ZenlaTo.DifusoresComun
Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports belvovia.datos.Aplicacion
Imports belvovia.controles
Imports belvovia.controles.comun
Partial Public Class frmDBB
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' The order matters: iModel must exist and have its Idioma set before cuadroFn is called.
    ''' idiomaForm must exist before CargarIdiomas. lanzame runs only after resetForm, so the
    ''' initial configuration is applied last and then deleted.
    ''' </summary>
    Private Sub frmDBB_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' "Linear" wins when both withBIMLinear and withBIMTrimble are set. An empty string is
            ' passed when neither is set.
            Me.tsMenuBIMCheck(If(superFrm.withBIMLinear, "Linear", If(superFrm.withBIMTrimble, "Trimble", "")))
            Me.Name = "frmDBB"
            chargeTxtList()
            iModel = New ZenlaTo.Difusores.clsDBB
            iModel.Idioma = _idioma
            cuadros = iModel.cuadroFn("DBB")
            Me.spcGrande.Panel2MinSize = 240
            Me.idiomaForm = New belvovia.datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)
            Me.CargarIdiomas()
            Me.Navegar(String.Format("{0}HELP\{1}.mht", superFrm.rutaGaleria, "DBB"))
            iniciaCapas(Me.spcGrande.Panel1)
            Me.Botonera.VB_Load()
            Me.Tabulame(Me.kTabControles)
            Me.resetForm()
            If Not datosIni Is Nothing Then
                Me.lanzame(datosIni) '<---- cargo config inicial.
                datosIni.Delete()
            End If
        Catch ex As clsError
            ' A clsError is shown as is. Any other exception is wrapped in the shared objError
            ' tagged "DBB".
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DBB"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    Private Sub CargarIdiomas()
        Try
            ' Both calls use the same translation listing. The title is copied from miTitulo only
            ' after it has been translated.
            Me.revisaIdioma(Me, Me.idiomaForm.getListadoDT)
            Me.revisaTT(Me, Me.idiomaForm.getListadoDT)
            Me.Text = Me.miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub


    ''' <summary>
    ''' Only direct children of pnl are visited, not nested controls. Each panel with a non-empty
    ''' Tag is moved to (4,22). spnImg gets 729x550 and every other tagged panel gets 729x290.
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each ctrl As Control In pnl.Controls
            If TypeOf ctrl Is Panel AndAlso DirectCast(ctrl, Panel).Tag <> "" Then
                DirectCast(ctrl, Panel).Location = New Point(4, 22)
                If DirectCast(ctrl, Panel).Name = "spnImg" Then DirectCast(ctrl, Panel).Size = New Size(729, 550) Else DirectCast(ctrl, Panel).Size = New Size(729, 290)
            End If
        Next
    End Sub

    ''' <summary>
    ''' When spnImg is shown, Panel2MinSize drops to 0 before the splitter moves to 572, so the old
    ''' minimum cannot block the larger distance. Otherwise the splitter goes to 314 and the minimum
    ''' is then pinned to the remaining width. For example, a width of 1000 gives a minimum of 686,
    ''' which holds the splitter in place.
    ''' </summary>
    Private Sub siFoco(sender As Object, e As System.EventArgs) Handles spnInicio.VisibleChanged, spnImg.VisibleChanged
        If Me.spnImg.Visible Then
            Me.spcGrande.Panel2MinSize = 0
            Me.spcGrande.SplitterDistance = 572
        Else
            Me.spcGrande.SplitterDistance = 314
            Me.spcGrande.Panel2MinSize = Me.spcGrande.Width - Me.spcGrande.SplitterDistance
        End If
    End Sub

    ''' <summary>
    ''' The 2-pixel pen is centred on a rectangle inset by 1, so the border fits inside each
    ''' control. sender is used late-bound for its Width and Height.
    ''' </summary>
    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles spnInicio.Paint, picDBB.Paint, spnImg.Paint, picF.Paint, picA.Paint, picE.Paint
        Using p As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(p, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    ''' <summary>
    ''' Only the Enter key triggers Calcula; every other key is ignored.
    ''' </summary>
    Public Overrides Sub control_Enter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub
    ''' <summary>
    ''' Inputs and their matching result fields are reset to zero, each in its own display format.
    ''' Afterwards all text boxes in allTxt are unlocked.
    ''' </summary>
    Public Sub iniValues()
        Try
            Me.txtVZU.Text = 0.ToString("#0")
            Me.txtLWA.Text = 0.ToString("#0")
            Me.txtAPT.Text = 0.ToString("#0")
            Me.txtX.Text = 0.ToString("#0.0")
            Me.txtY.Text = 0.ToString("#0.0")
            Me.txtVMAX.Text = 0.ToString("#0.00")
            Me.txtVMAXs.Text = 0.ToString("#0.00")
            Me.txtVMAXm.Text = 0.ToString("#0.00")
            Me.txtATK.Text = 0.ToString("#0.0")
            Me.txtXKR.Text = 0.ToString("#0.0")
            Me.txtI.Text = 0.ToString("#0.0")
            Me.txtTV.Text = 0.ToString("#0.00")
            Me.rVzu.Text = 0.ToString("#0")
            Me.rLwa.Text = 0.ToString("#0")
            Me.rApt.Text = 0.ToString("#0")
            Me.rX.Text = 0.ToString("#0.0#")
            Me.rY.Text = 0.ToString("#0.0#")
            Me.rVmax.Text = 0.ToString("#0.00")
            Me.rAtk.Text = 0.ToString("#0.0")
            Me.rXkr.Text = 0.ToString("#0.0")
            Me.rVmaxs.Text = 0.ToString("#0.0")
            Me.rVmaxm.Text = 0.ToString("#0.0")
            Me.rI.Text = 0.ToString("#0.0")
            Me.rTv.Text = 0.ToString("#0.00")
            Me.unlockAll(Me.allTxt)
        Catch ex As Exception
            objError.MsgAnexo = "DBB"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Exceptions are swallowed here and in the other combo initializers, so a failure leaves the
    ''' combo as it was.
    ''' </summary>
    Public Sub IniCmbTipo()
        Try
            Dim lst As New List(Of cmbItems)
            lst.Add(New cmbItems("DBB", ""))
            frmBaseA.IniCombo(Me.cmbTipo, lst, "")
        Catch ex As Exception
        End Try
    End Sub
    Public Sub IniCmbEjecucion()
        Try
            Dim lst As New List(Of cmbItems)
            lst.Add(New cmbItems("A", ""))
            lst.Add(New cmbItems("B", ""))
            lst.Add(New cmbItems("C", ""))
            frmBaseA.IniCombo(Me.cmbEjecucion, lst, "")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' For example, A gives Z1 and Z2, B gives Z2 and Z3, and C gives Z3 and Z4. The cmbEjecucion
    ''' selection must already be set.
    ''' </summary>
    Public Sub IniCmAire()
        Try
            Dim lst As New List(Of cmbItems)
            If cmbEjecucion.SelectedValue.Equals("A") Then
                lst.Add(New cmbItems("Z1", ""))
            End If
            If Not cmbEjecucion.SelectedValue.Equals("C") Then
                lst.Add(New cmbItems("Z2", ""))
            End If
            If Not cmbEjecucion.SelectedValue.Equals("A") Then
                lst.Add(New cmbItems("Z3", ""))
            End If
            If cmbEjecucion.SelectedValue.Equals("C") Then
                lst.Add(New cmbItems("Z4", ""))
            End If
            frmBaseA.IniCombo(Me.cmbAire, lst, "")
        Catch ex As Exception
        End Try
    End Sub
    Public Sub IniCmbCompuerta()
        Try
            Dim lst As New List(Of cmbItems)
            ' "100" is the open value, "0" is the closed value, and the combo defaults to "100".
            lst.Add(New cmbItems("100", IdiomaObj("btnAbierta", Me.idiomaForm.getListadoDT)))
            lst.Add(New cmbItems("0", IdiomaObj("btnCerrada", Me.idiomaForm.getListadoDT)))
            frmBaseA.IniCombo(Me.cmbCompuerta, lst, "100")
        Catch ex As Exception
        End Try
    End Sub
    Public Sub IniCmbTecho()
        Try
            Dim lst As New List(Of cmbItems)
            lst.Add(New cmbItems("SI", IdiomaObj("btnTecho", Me.idiomaForm.getListadoDT)))
            lst.Add(New cmbItems("NO", IdiomaObj("btnVena", Me.idiomaForm.getListadoDT)))
            frmBaseA.IniCombo(Me.cmbTecho, lst, "")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Lengths, heights and air options are rebuilt before the image is changed. The image key
    ''' joins type and execution, for example "DBB-B".
    ''' </summary>
    Private Sub modelo_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cmbEjecucion.SelectedValueChanged
        Me.IniCmbLongitudes()
        Me.IniCmbAlturas()
        Me.IniCmAire()
        Dim bmpN = String.Format("{0}-{1}", Me.cmbTipo.SelectedValue, Me.cmbEjecucion.SelectedValue)
        Me.picDBB.Image = DirectCast(rm.GetObject(bmpN), Drawing.Bitmap)
    End Sub

    ''' <summary>
    ''' A change of air type also reapplies limitesForm, which a change of cmbTecho does not do.
    ''' </summary>
    Private Sub cmbAire_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cmbAire.SelectedValueChanged
        Me.checkVar()
        Me.checkPic()
        Me.limitesForm()
    End Sub
    Private Sub cmbTecho_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cmbTecho.SelectedValueChanged
        Me.checkVar()
        Me.checkPic()
    End Sub
End Class
