' Drives the KGRR input form: on load it picks a BIM menu mode, creates the KGRR model, loads
' language texts, the picture and help page, lays out the tagged panels, resets the fields and
' applies any startup data. The combo initializers fill dropdowns with fixed codes, some labelled
' through language lookups, and changing the air combo rebuilds the gate list before re-running
' the form checks. Option Compare Text makes string tests such as SelectedValue = "Z"
' case-insensitive. Errors of type clsError are shown directly; other exceptions are wrapped in
' objError with a short annex tag before being shown.
Option Compare Text

Imports belvovia.controles
Imports belvovia.datos.Excepcion
Imports belvovia.datos.Aplicacion.Grupos
Imports System.Resources
Imports belvovia.controles.comun

Partial Public Class frmKGRR
    Inherits frmBaseA

#Region " MANEJO DEL FORMULARIO "

    Private Sub frmKGRR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Linear wins when both flags are set; with neither flag an empty mode string is
            ' passed.
            tsMenuBIMCheck(If(withBIMLinear, "Linear", If(withBIMTrimble, "Trimble", "")))
            ' Name is changed before clsIdiomas is built from it, so the language list is looked
            ' up under "frmKG", not "frmKGRR".
            Me.Name = "frmKG"
            chargeTxtList()
            iModel = New GalvaVia.REJILLAS.KGRR
            iModel.Idioma = _idioma
            Cuadros = iModel.cuadroFN("KGRR")
            ' 240 is the same panel-2 minimum that siFoco restores when the image panel hides.
            spcGrande.Panel2MinSize = 240

            idiomaForm = New clsIdiomas(_idioma, Name)
            CargarIdiomas()

            picKG.Image = CType(rm.GetObject("KGRR"), Bitmap)
            ' With rutaGaleria "X\" this navigates to "X\HELP\KGRR.mht".
            Navegar(String.Format("{0}HELP\{1}.mht", rutaGaleria, "KGRR"))
            iniciaCapas(spcGrande.Panel1)

            Botonera.VB_Load()
            Tabulame(kTabControles)
            resetForm()

            ' Startup data is applied after resetForm, then deleted so it is not applied a second
            ' time.
            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch ErrAs As clsError
            msgError(ErrAs)
        Catch Err As Exception
            objError.MsgAnexo = "KG"
            objError.Excepcion = Err
            msgError(objError)
        End Try
    End Sub

    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            ' Set after the language passes, so any title text they applied is replaced by the
            ' fixed "KGRR".
            miTitulo.Text = "KGRR"
            Text = miTitulo.Text
        Catch Err As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = Err
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Only direct child panels of pnl are visited; nested panels keep their layout. Tagged panels
    ''' all move to (4, 22); spnImg gets 729x550 and every other one 729x290. Panels whose Tag is
    ''' empty are left in place.
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each ctrl As Control In pnl.Controls
            If TypeOf ctrl Is Panel Then
                If CType(ctrl, Panel).Tag <> "" Then
                    CType(ctrl, Panel).Location = New Point(4, 22)
                    If CType(ctrl, Panel).Name = "spnImg" Then
                        CType(ctrl, Panel).Size = New Size(729, 550)
                    Else
                        CType(ctrl, Panel).Size = New Size(729, 290)
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The panel-2 minimum is cleared before moving the splitter to 572, so the 240 set at load
    ''' cannot block the new distance. When the image hides, the minimum goes back to that 240.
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

    ''' <summary>
    ''' One handler paints a 2-pixel dark gray border for three controls, inset by 1 so the pen
    ''' width stays inside the sender's bounds.
    ''' </summary>
    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint, picKG.Paint, spnImg.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Only the Enter key starts a calculation; every other key is ignored.
        If e.KeyCode = Keys.Enter Then Calcula()
    End Sub

    Sub iniValues()
        Try

            ' txtVk is the only field that does not start at zero: it shows 3 as "3.0".
            txtVk.Text = Val(3).ToString("#0.0")
            txtVZU.Text = Val(0).ToString("#0")
            txtLWA.Text = Val(0).ToString("#0")
            txtAPT.Text = Val(0).ToString("#0")
            txtX.Text = Val(0).ToString("#0.0")
            txtY.Text = Val(0).ToString("#0.0")
            txtVMAX.Text = Val(0).ToString("#0.00")
            txtATK.Text = Val(0).ToString("#0.0")
            txtXKR.Text = Val(0).ToString("#0.0")
            txtATH.Text = Val(0).ToString("#0.0")
            txtYH.Text = Val(0).ToString("#0.0")
            txtI.Text = Val(0).ToString("#0.0")
            txtTV.Text = Val(0).ToString("#0.00")

            rVzu.Text = Val(0).ToString("#0")
            rLwa.Text = Val(0).ToString("#0")
            rApt.Text = Val(0).ToString("#0")
            ' "#0.0#" shows zero as "0.0" and allows a second decimal only when it is non-zero.
            rX.Text = Val(0).ToString("#0.0#")
            rY.Text = Val(0).ToString("#0.0#")
            rVmax.Text = Val(0).ToString("#0.00")
            rAtk.Text = Val(0).ToString("#0.0")
            rXkr.Text = Val(0).ToString("#0.0")
            rATH.Text = Val(0).ToString("#0.0")
            rYH.Text = Val(0).ToString("#0.0")
            rI.Text = Val(0).ToString("#0.0")
            rTv.Text = Val(0).ToString("#0.00")

        Catch Err As Exception
            objError.MsgAnexo = "KG"
            objError.Excepcion = Err
            msgError(objError)
        End Try
    End Sub

#End Region

#Region "CMB'S"


    Public Sub IniCmbTipo()
        Try
            Dim li As New List(Of cmbItems)
            li.Add(New cmbItems("KGRR", ""))
            ' The empty default leaves the single KGRR item unselected.
            IniCombo(cmbTipo, li, "")
        Catch ex As Exception
            objError.MsgAnexo = "KG"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbLamas()
        Try
            Dim li As New List(Of cmbItems)
            li.Add(New cmbItems("08", ""))
            li.Add(New cmbItems("15", ""))
            ' "08" is preselected out of the two codes.
            IniCombo(cmbLamas, li, "08")
        Catch ex As Exception
            objError.MsgAnexo = "KG"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub cmbLamas_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLamas.SelectedValueChanged
        Try
            ' Any error while rebuilding the vena list is swallowed, so a change of lamas never
            ' shows an error message.
            IniCmbVena()
        Catch ex As Exception
        End Try
    End Sub


    Public Sub IniCmbAire()
        Try
            Dim li As New List(Of cmbItems)
            li.Add(New cmbItems("Z", IdiomaObj("btnImpulsion", idiomaForm.getListadoDT)))
            li.Add(New cmbItems("A", IdiomaObj("btnRetorno", idiomaForm.getListadoDT)))
            IniCombo(cmbAire, li, "Z")
        Catch ex As Exception
            objError.MsgAnexo = "KG"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub cmbAire_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbAire.SelectedValueChanged
        ' The gate list is rebuilt first, then the air mode, variable, picture and limit checks
        ' run in that order.
        IniCmbCompuerta()
        ' Passes True only for code "Z"; "A" passes False.
        controlAire(If(cmbAire.SelectedValue = "Z", True, False))
        checkVar()
        checkPic()
        limitesForm()
    End Sub


    Public Sub IniCmbTecho()
        Try
            Dim li As New List(Of cmbItems)
            li.Add(New cmbItems("SI", IdiomaObj("btnTecho", idiomaForm.getListadoDT)))
            li.Add(New cmbItems("NO", IdiomaObj("btnVena", idiomaForm.getListadoDT)))
            ' No default is given, so neither option starts selected.
            IniCombo(cmbTecho, li, "")
        Catch ex As Exception
            objError.MsgAnexo = "KG"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbTemperatura()
        Try
            Dim li As New List(Of cmbItems)
            li.Add(New cmbItems("F", IdiomaObj("btnFrio", idiomaForm.getListadoDT)))
            li.Add(New cmbItems("C", IdiomaObj("btnCalor", idiomaForm.getListadoDT)))
            IniCombo(cmbTemperatura, li, "F")
        Catch ex As Exception
            ' This combo logs its errors under the "COMBI" annex, unlike the "KG" annex used by
            ' the others.
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbCompuerta()
        Try
            Dim li As New List(Of cmbItems)
            ' "25" is offered only when the air combo holds "Z"; the default "100" exists in both
            ' lists, so it can always be selected.
            If cmbAire.SelectedValue = "Z" Then li.Add(New cmbItems("25", ""))
            li.Add(New cmbItems("50", ""))
            li.Add(New cmbItems("100", ""))
            IniCombo(cmbCompuerta, li, "100")
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
