' Drives a calculation form for the WGA model. On load it creates the model, applies the form's
' language texts, lays out the tagged panels, sets up buttons and tab order and resets the form.
' If startup data is present, it is passed to lanzame before the form is shown. Showing or hiding
' the image panel moves the splitter, pressing Enter runs Calcula, and iniValues fills every input
' and result field with formatted defaults. Text comparison mode makes the string comparisons here
' ignore case.
Option Compare Text

Partial Public Class frmWGA
    Inherits belvovia.controles.frmBaseA

    Private Sub frmWGA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Linear wins when both BIM flags are set; an empty string is passed when neither is
            ' set.
            Me.tsMenuBIMCheck(If(controles.superFrm.withBIMLinear, "Linear", If(controles.superFrm.withBIMTrimble, "Trimble", "")))
            Me.Name = "frmWGA"
            chargeTxtList()

            iModel = New GalvaVia.REJILLAS.WGA
            iModel.Idioma = _idioma
            Cuadros = iModel.cuadroFN("WGA")
            spcGrande.Panel2MinSize = 240
            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)
            CargarIdiomas()
            picWGA.Image = CType(rm.GetObject("WGA"), Bitmap)
            Navegar(String.Format("{0}HELP\{1}.mht", rutaGaleria, "WGA"))

            Me.iniciaCapas(Me.spcGrande.Panel1)
            Botonera.VB_Load()
            Me.Tabulame(kTabControles)


            Me.resetForm()


            ' Delete follows lanzame on the same line, so it runs only when datosIni exists.
            If datosIni IsNot Nothing Then lanzame(datosIni) : datosIni.Delete()


        Catch exErr As datos.Excepcion.clsError
            ' Errors that are already clsError are shown as they are; any other exception is
            ' wrapped in objError tagged "WGA".
            Me.msgError(exErr)
        Catch ex As Exception
            objError.MsgAnexo = "WGA"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub


    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)

            Me.Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each ctl As Control In pnl.Controls
            ' Panels with an empty Tag, and all non-panel controls, keep their designer position
            ' and size.
            If TypeOf ctl Is Panel AndAlso (CType(ctl, Panel).Tag <> "") Then
                CType(ctl, Panel).Location = New Point(4, 22)
                ' The image panel gets the tall size (550) and every other tagged panel gets 290,
                ' all anchored at (4, 22).
                If CType(ctl, Panel).Name = "spnImg" Then
                    CType(ctl, Panel).Size = New Size(729, 550)
                Else
                    CType(ctl, Panel).Size = New Size(729, 290)
                End If
            End If
        Next
    End Sub
    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            ' The minimum size is cleared first so the splitter can move to 572 without
            ' conflicting with the old minimum.
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            spcGrande.SplitterDistance = 314
            ' This pins Panel2 to everything right of the splitter; for example, a width of 1000
            ' gives 1000 - 314 = 686.
            spcGrande.Panel2MinSize = spcGrande.Width - spcGrande.SplitterDistance
        End If

    End Sub
    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint, picWGA.Paint, spnImg.Paint, picImg1.Paint, picImg2.Paint, picHelp.Paint
        Using pen As New Pen(System.Drawing.Color.DarkGray, 2)
            ' The rectangle is inset by 1 and shrunk by 2, so the 2-pixel border stays inside the
            ' control. Width and Height are read late-bound from sender.
            e.Graphics.DrawRectangle(pen, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    Public Overrides Sub control_Enter(ByVal sender As Object, _
                                     ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Keys other than Enter are ignored here.
        If e.KeyCode = Keys.Enter Then Calcula()
    End Sub
    Public Sub iniValues()
        Try

            ' Vk defaults to 1 and every other field to 0. Each format fixes the shown decimals,
            ' using the current culture's separator.
            Me.txtVk.Text = 1.ToString("#0.0")

            Me.txtVZU.Text = 0.ToString("#0")
            Me.txtLWA.Text = 0.ToString("#0")
            Me.txtAPT.Text = 0.ToString("#0")


            Me.txtX.Text = 0.ToString("#0.0")
            Me.txtY.Text = 0.ToString("#0.0")
            Me.txtVMAX.Text = 0.ToString("#0.00")

            Me.txtATK.Text = 0.ToString("#0.0")

            Me.txtXKR.Text = 0.ToString("#0.0")

            Me.txtATH.Text = 0.ToString("#0.0")
            Me.txtYH.Text = 0.ToString("#0.0")
            Me.txtI.Text = 0.ToString("#0.0")
            Me.txtTV.Text = 0.ToString("#0.00")

            Me.rVzu.Text = 0.ToString("#0")
            Me.rLwa.Text = 0.ToString("#0")
            Me.rApt.Text = 0.ToString("#0")


            ' "#0.0#" shows one or two decimals, unlike the fixed formats around it.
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
            objError.MsgAnexo = "WGA"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub


End Class
