' Sets up and drives a form that gathers input values, shows result fields and offers fixed-code
' drop-down lists. On Load it chooses the BIM menu mode and builds the IBQ model and its language
' table. It then loads the picture and help page, places the tagged panels, resets the form and
' replays any stored start-up data. Changes to the cmbLamas and cmbAire selections rebuild the
' dependent lists and refresh the controls. Option Compare Text makes string checks such as
' SelectedValue = "Z" and Tag <> "" ignore letter case.
Option Compare Text

Imports GalvaVia.REJILLAS
Imports GalvaVia.REJILLAS.CuadroFN.DTOs

Partial Public Class frmIBQ
    Inherits belvovia.controles.frmBaseA

#Region "Declaraciones"

#End Region
#Region "Inicio y carga de valores"

    Private Sub frmIBQ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Linear wins when both flags are set; with neither set an empty string is passed.
            tsMenuBIMCheck(If(withBIMLinear, "Linear", If(withBIMTrimble, "Trimble", "")))

            Me.Name = "frmIBQ"
            chargeTxtList()

            ' The model gets its language before cuadroFN is called on it.
            Me.iModel = New IBQ
            Me.iModel.Idioma = _idioma

            Me.Cuadros = iModel.cuadroFN("GITx")
            spcGrande.Panel2MinSize = 240
            ' idiomaForm must exist before CargarIdiomas and the combo builders run, since they
            ' read getListadoDT from it.
            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)

            ' Primero declaramos las clases que utilizaremos para dar soporte multi-idioma
            ' Procedemos a cargar
            CargarIdiomas()
            picIBQ.Image = CType(rm.GetObject("IB-Q"), Bitmap)
            Navegar(String.Format("{0}HELP\{1}.mht", rutaGaleria, "IB-Q"))
            ' Only Panel1's direct child controls are placed; nested panels are not reached.
            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()
            ' Se prepara la dinámica de foco para el formulario
            MyBase.Tabulame(kTabControles)
            resetForm()
            'recarga
            If datosIni IsNot Nothing Then
                ' The stored data is deleted after it is replayed, so a later load starts from the
                ' reset state.
                lanzame(datosIni)
                datosIni.Delete()
            End If



        Catch ex As datos.Excepcion.clsError
            ' A clsError is shown as it is; any other exception is wrapped in objError with the
            ' "IBQ" tag below.
            msgError(ex)
        Catch ex As Exception

            objError.MsgAnexo = "IBQ"
            objError.Excepcion = ex
            msgError(objError)


        End Try
    End Sub

    Private Sub CargarIdiomas()
        Try
            ' Primero procedemos a cargar el idioma por defecto
            Me.revisaIdioma(Me, Me.idiomaForm.getListadoDT)
            ' The same language listing is applied a second time through revisaTT.
            Me.revisaTT(Me, Me.idiomaForm.getListadoDT)

            ' Actualizamos la barra del formulario
            Me.Text = Me.miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Panels whose Tag is empty stay where they are. Tagged panels are stacked at (4,22), so only
    ''' the visible one shows. spnImg is 550 high and the others are 290.
    ''' </summary>
    Private Sub iniciaCapas(pnl As Control)
        ' Colocamos los paneles donde corresponde
        For Each ctrl As Control In pnl.Controls
            If TypeOf (ctrl) Is Panel Then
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
#End Region

    ''' <summary>
    ''' When the image panel shows, the minimum size is cleared first so the splitter can move to
    ''' 572. Otherwise the splitter moves to 314 and Panel2's minimum takes the rest of the width.
    ''' For example, a width of 1000 gives a minimum of 686, which locks the splitter.
    ''' </summary>
    Private Sub siFoco(sender As Object, e As System.EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = spcGrande.Width - spcGrande.SplitterDistance
        End If
    End Sub

    ''' <summary>
    ''' One handler draws a 2-pixel dark gray frame, inset by 1, on three controls. Width and Height
    ''' are read late-bound from sender.
    ''' </summary>
    Private Sub frm_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles picIBQ.Paint, spnInicio.Paint, spnImg.Paint
        Using bordePen As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(bordePen, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Only the Enter key starts Calcula; other keys are ignored here.
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub


    Public Sub iniValues()
        Try
            ' Each input box and its matching r result field gets a zero with its own decimal
            ' format. "#0.0#" on rX and rY shows "0.0".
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
            objError.MsgAnexo = "IBQ"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Sub IniCmbTipo()
        Try
            Dim kCmb As New List(Of controles.comun.cmbItems)
            ' The list has one fixed code, and no default is passed.
            kCmb.Add(New controles.comun.cmbItems("IB", ""))
            controles.frmBaseA.IniCombo(Me.cmbTipo, kCmb, "")
        Catch ex As Exception
            objError.MsgAnexo = "IBQ"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Sub IniCmbEjecucion()
        Try
            Dim kCmb As New List(Of controles.comun.cmbItems)
            kCmb.Add(New controles.comun.cmbItems("Q", ""))
            controles.frmBaseA.IniCombo(Me.cmbEjecucion, kCmb, "")
        Catch ex As Exception
            objError.MsgAnexo = "IBQ"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Sub IniCmbLamas()
        Try
            Dim kCmb As New List(Of controles.comun.cmbItems)
            kCmb.Add(New controles.comun.cmbItems("01", ""))
            kCmb.Add(New controles.comun.cmbItems("02", ""))
            kCmb.Add(New controles.comun.cmbItems("08", ""))
            kCmb.Add(New controles.comun.cmbItems("8c", ""))
            kCmb.Add(New controles.comun.cmbItems("10", ""))
            kCmb.Add(New controles.comun.cmbItems("11", ""))
            kCmb.Add(New controles.comun.cmbItems("15", ""))
            kCmb.Add(New controles.comun.cmbItems("16", ""))
            ' Eight fixed codes, with "01" selected at first.
            controles.frmBaseA.IniCombo(cmbLamas, kCmb, "01")
        Catch ex As Exception
            objError.MsgAnexo = "IBQ"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub cmbLamas_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLamas.SelectedValueChanged
        Try

            ' A change in the slat code rebuilds the vena and gate lists, then re-applies the air
            ' mode. Any exception here is swallowed silently.
            IniCmbVena()
            IniCmbCompuerta()
            controlAire(If(cmbAire.SelectedValue = "Z", True, False))

        Catch ex As Exception
        End Try
    End Sub

    Sub IniCmbAire()
        Try
            Dim kCmb As New List(Of controles.comun.cmbItems)
            ' "Z" is shown with the btnImpulsion text and "A" with the btnRetorno text; "Z" is the
            ' default.
            kCmb.Add(New controles.comun.cmbItems("Z", IdiomaObj("btnImpulsion", idiomaForm.getListadoDT)))
            kCmb.Add(New controles.comun.cmbItems("A", IdiomaObj("btnRetorno", idiomaForm.getListadoDT)))
            controles.frmBaseA.IniCombo(Me.cmbAire, kCmb, "Z")
        Catch ex As Exception
            objError.MsgAnexo = "IBQ"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub cmbAire_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbAire.SelectedValueChanged
        ' There is no Try here, so an error in any step reaches the caller. The gate list is
        ' rebuilt before the checks and limits are refreshed.
        IniCmbCompuerta()
        controlAire(If(cmbAire.SelectedValue = "Z", True, False))
        checkVar()
        checkPic()
        limitesForm()
    End Sub

    Sub IniCmbTecho()
        Try
            Dim kCmb As New List(Of controles.comun.cmbItems)
            ' "SI" uses the btnTecho text and "NO" the btnVena text; an empty default is passed.
            kCmb.Add(New controles.comun.cmbItems("SI", IdiomaObj("btnTecho", idiomaForm.getListadoDT)))
            kCmb.Add(New controles.comun.cmbItems("NO", IdiomaObj("btnVena", idiomaForm.getListadoDT)))
            controles.frmBaseA.IniCombo(Me.cmbTecho, kCmb, "")
        Catch ex As Exception
            objError.MsgAnexo = "IBQ"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

End Class
