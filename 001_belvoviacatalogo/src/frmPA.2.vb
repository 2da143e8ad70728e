' Runs the setup of a form built on frmBaseA, then fills its combo boxes and keeps dependent
' controls in step with them. On load the form gets its name and a model object, loads its
' translated texts, lays out its panels, loads the button bar and tab order, resets itself, and
' replays any initial data it was given. The slat and air combos react to changes by rebuilding
' the dependent lists and re-applying the air-dependent state. Option Compare Text makes every
' string comparison here ignore case, including the SelectedValue = "Z" checks and the Tag test in
' iniciaCapas.
Option Compare Text
Imports belvovia.controles
Imports belvovia.controles.comun
Imports belvovia.datos.Aplicacion

Partial Public Class frmPA
    Inherits belvovia.controles.frmBaseA

    Private Sub frmPA_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try

            ' Linear takes priority: when both flags are set, "Linear" is passed, and when neither
            ' is set an empty name is passed.
            tsMenuBIMCheck(If(superFrm.withBIMLinear, "Linear", If(superFrm.withBIMTrimble, "Trimble", "")))

            ' The name must be set before clsIdiomas is built below, because Me.Name is passed to
            ' it as the form key.
            Me.Name = "frmPA"

            chargeTxtList()
            iModel = New GalvaVia.REJILLAS.PA
            ' The language is assigned through the IRejillas interface before cuadroFN is called,
            ' so the call sees the current language.
            CType(iModel, GalvaVia.REJILLAS.IRejillas).Idioma = _idioma
            Cuadros = CType(iModel, GalvaVia.REJILLAS.IRejillas).cuadroFN("GITx")

            spcGrande.Panel2MinSize = 240

            ' CargarIdiomas and the air, ceiling and temperature initialisers all read idiomaForm,
            ' so it must exist before any of them runs.
            idiomaForm = New belvovia.datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)
            CargarIdiomas()

            Me.picPA.Image = CType(rm.GetObject("PA"), Bitmap)
            Navegar(String.Format("{0}HELP\{1}.mht", superFrm.rutaGaleria, "PA"))

            iniciaCapas(Me.spcGrande.Panel1)

            Botonera.VB_Load()

            Tabulame(kTabControles)

            resetForm()

            ' Pending initial data is passed to lanzame once, after resetForm, and Delete is then
            ' called on it.
            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If

        Catch blEx As belvovia.datos.Excepcion.clsError
            msgError(blEx)
        Catch ex As Exception
            objError.MsgAnexo = "PA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            ' The title is copied after the translation pass, so the window caption shows the
            ' translated text.
            Me.Text = miTitulo.Text

        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Only direct children of pnl are visited. Each panel with a non-empty Tag is moved to (4,22);
    ''' spnImg gets a height of 550 and every other tagged panel a height of 290. Untagged panels
    ''' keep their designer layout.
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As Control)
        Dim ct As Control
        For Each ct In pnl.Controls
            If TypeOf ct Is Panel Then
                If CType(ct, Panel).Tag <> "" Then
                    CType(ct, Panel).Location = New Point(4, 22)
                    If CType(ct, Panel).Name = "spnImg" Then
                        CType(ct, Panel).Size = New Size(729, 550)
                    Else
                        CType(ct, Panel).Size = New Size(729, 290)
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' When showing spnImg, Panel2MinSize is cleared first so the new distance of 572 is not
    ''' limited by the old minimum. When hiding it, the distance is set first and the minimum is
    ''' then derived from it; for a width of 1000 the minimum becomes 1000 - 314 = 686.
    ''' </summary>
    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If Me.spnImg.Visible Then
            Me.spcGrande.Panel2MinSize = 0
            Me.spcGrande.SplitterDistance = 572
        Else
            Me.spcGrande.SplitterDistance = 314
            Me.spcGrande.Panel2MinSize = Me.spcGrande.Width - Me.spcGrande.SplitterDistance
        End If
    End Sub

    ''' <summary>
    ''' One handler draws a 2-pixel gray border for three controls. It reads Width and Height from
    ''' sender through late binding, and the 1-pixel inset keeps the pen inside the control's
    ''' bounds.
    ''' </summary>
    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles picPA.Paint, spnImg.Paint, spnInicio.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub


    ''' <summary>
    ''' Only the Enter key starts Calcula; every other key is ignored.
    ''' </summary>
    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            Calcula()
        End If

    End Sub

    ''' <summary>
    ''' Each format matches the precision of its field. "#0" gives "0", "#0.0" gives "0.0" and
    ''' "#0.00" gives "0.00", while "#0.0#" drops its optional digit for zero and also gives "0.0".
    ''' The decimal separator follows the current culture.
    ''' </summary>
    Public Sub iniValues()

        Try
            CType(Me.txtVZU, Windows.Forms.TextBox).Text = 0.ToString("#0")
            CType(Me.txtLWA, Windows.Forms.TextBox).Text = 0.ToString("#0")
            CType(Me.txtAPT, Windows.Forms.TextBox).Text = 0.ToString("#0")
            CType(Me.txtX, Windows.Forms.TextBox).Text = 0.ToString("#0.0")
            CType(Me.txtY, Windows.Forms.TextBox).Text = 0.ToString("#0.0")
            CType(Me.txtVMAX, Windows.Forms.TextBox).Text = 0.ToString("#0.00")
            CType(Me.txtATK, Windows.Forms.TextBox).Text = 0.ToString("#0.0")
            CType(Me.txtXKR, Windows.Forms.TextBox).Text = 0.ToString("#0.0")
            CType(Me.txtATH, Windows.Forms.TextBox).Text = 0.ToString("#0.0")
            CType(Me.txtYH, Windows.Forms.TextBox).Text = 0.ToString("#0.0")
            CType(Me.txtI, Windows.Forms.TextBox).Text = 0.ToString("#0.0")
            CType(Me.txtTV, Windows.Forms.TextBox).Text = 0.ToString("#0.00")
            Me.rVzu.Text = 0.ToString("#0")
            Me.rLwa.Text = 0.ToString("#0")
            Me.rApt.Text = 0.ToString("#0")
            Me.rX.Text = 0.ToString("#0.0#")
            Me.rY.Text = 0.ToString("#0.0#")
            Me.rVmax.Text = 0.ToString("#0.00")
            Me.rAtk.Text = 0.ToString("#0.0")
            Me.rXkr.Text = 0.ToString("#0.0")
            Me.rATH.Text = 0.ToString("#0.0")
            Me.rYH.Text = 0.ToString("#0.0")
            Me.rI.Text = 0.ToString("#0.0")
            Me.rTv.Text = 0.ToString("#0.00")
        Catch ex As Exception
            objError.MsgAnexo = "PA"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    Public Sub IniCmbTipo()
        Try
            Dim llist As New List(Of cmbItems)
            llist.Add(New cmbItems("PA", ""))
            IniCombo(CType(cmbTipo, ComboBox), llist, "")
        Catch ex As Exception
            objError.MsgAnexo = "PA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbPerfil()
        Try
            Dim llist As New List(Of cmbItems)
            llist.Add(New cmbItems("Z", ""))
            llist.Add(New cmbItems("G", ""))
            llist.Add(New cmbItems("S", ""))
            ' "Z" is passed as the default value for the profile combo.
            IniCombo(CType(cmbPerfil, ComboBox), llist, "Z")
        Catch ex As Exception
            objError.MsgAnexo = "PA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbLamas()
        Try
            Dim llist As New List(Of cmbItems)
            llist.Add(New cmbItems("01", ""))
            llist.Add(New cmbItems("2a", ""))
            llist.Add(New cmbItems("2b", ""))
            llist.Add(New cmbItems("2c", ""))
            llist.Add(New cmbItems("10", ""))
            llist.Add(New cmbItems("03", ""))
            llist.Add(New cmbItems("05", ""))
            llist.Add(New cmbItems("06", ""))
            llist.Add(New cmbItems("07", ""))
            IniCombo(CType(cmbLamas, ComboBox), llist, "01")
        Catch ex As Exception
            objError.MsgAnexo = "PA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Any exception raised here is discarded without a message, unlike the other handlers in this
    ''' form.
    ''' </summary>
    Private Sub cmbLamas_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbLamas.SelectedValueChanged
        Try
            IniCmbCompuerta()
            controlSSK()
            ' True is passed only when cmbAire currently holds "Z", compared case-insensitively.
            controlAire(If(CType(Me.cmbAire, ComboBox).SelectedValue = "Z", True, False))
        Catch ex As Exception

        End Try
    End Sub

    Public Sub IniCmbAire()
        Try
            Dim llist As New List(Of cmbItems)
            ' The display texts for "Z" and "A" come from the language table, so idiomaForm must
            ' already be loaded.
            llist.Add(New cmbItems("Z", IdiomaObj("btnImpulsion", idiomaForm.getListadoDT())))
            llist.Add(New cmbItems("A", IdiomaObj("btnRetorno", idiomaForm.getListadoDT())))
            IniCombo(CType(cmbAire, ComboBox), llist, "Z")
        Catch ex As Exception
            objError.MsgAnexo = "PA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub cmbAire_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbAire.SelectedValueChanged
        ' The ceiling list is rebuilt first because its contents depend on the new cmbAire value.
        ' This handler has no Try block, so errors reach the caller.
        IniCmbTecho()
        IniCmbCompuerta()
        controlAire(If(CType(Me.cmbAire, ComboBox).SelectedValue = "Z", True, False))
        checkVar()
        checkPic()
        limitesForm()
    End Sub

    Public Sub IniCmbTecho()
        Try
            Dim llist As New List(Of cmbItems)
            ' "SI" is offered only when cmbAire is "Z". For "A" the list holds just "NO".
            If CType(cmbAire, ComboBox).SelectedValue = "Z" Then
                llist.Add(New cmbItems("SI", IdiomaObj("btnTecho", idiomaForm.getListadoDT())))
            End If
            llist.Add(New cmbItems("NO", IdiomaObj("btnVena", idiomaForm.getListadoDT())))
            IniCombo(CType(cmbTecho, ComboBox), llist, "")
        Catch ex As Exception
            objError.MsgAnexo = "PA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbTemperatura()
        Try
            Dim llist As New List(Of cmbItems)
            llist.Add(New cmbItems("F", IdiomaObj("btnFrio", idiomaForm.getListadoDT())))
            llist.Add(New cmbItems("C", IdiomaObj("btnCalor", idiomaForm.getListadoDT())))
            IniCombo(CType(cmbTemperatura, ComboBox), llist, "F")
        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

End Class
