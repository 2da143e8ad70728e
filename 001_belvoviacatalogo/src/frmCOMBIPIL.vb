' Code-behind for one calculation form built on a shared base form, with toolbar buttons, input
' boxes and result labels declared as fields. On load it builds the clsCOMBIPIL model, loads
' localized captions, lays out the hidden layer panels, resets the form and opens a help page,
' then runs any startup data it was handed. Afterwards, input events drive the behaviour: Enter
' starts Calcula, the image panel's visibility reshapes the splitter, and hovering the air combo
' swaps the diagram.
Option Compare Text

Imports ZenlaToC.Combi

Partial Public Class frmCOMBIPIL
    Inherits controles.frmBaseA

    Friend WithEvents s2 As ToolStripSeparator
    Friend WithEvents tsFiltroSi As ToolStripButton
    Friend WithEvents msjFiltro As ToolStripLabel
    Friend WithEvents tsFiltroNo As ToolStripButton
    Friend WithEvents s3 As ToolStripSeparator
    Friend WithEvents tsConfor As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsProyecto As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsFicha As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsAlmacen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsDocumentos As System.Windows.Forms.ToolStripButton
    Friend WithEvents s4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblVab As Label
    Friend WithEvents lblVab_u As Label
    Friend WithEvents txtVab As controles.mCaja
    Friend WithEvents picR As PictureBox
    Friend WithEvents picI As PictureBox
    Friend WithEvents lblLWAab As Label
    Friend WithEvents lblLwaab_u As Label
    Friend WithEvents txtLwaab As controles.mCaja
    Friend WithEvents picAire As PictureBox
    Friend WithEvents rLwaab As Label
    Friend WithEvents lblrLwaab As Label
    Friend WithEvents lblrLwaab_u As Label
    Friend WithEvents rLwazu As Label
    Friend WithEvents lblrLwazu As Label
    Friend WithEvents lblrLwazu_u As Label
    Friend WithEvents rVab As Label
    Friend WithEvents rAptab As Label
    Friend WithEvents rTv As Label
    Friend WithEvents rI As Label
    Friend WithEvents rXkr As Label
    Friend WithEvents rAtk As Label
    Friend WithEvents rVmax As Label
    Friend WithEvents rX As Label
    Friend WithEvents rAptzu As Label
    Friend WithEvents rLwa As Label
    Friend WithEvents rVzu As Label
    Friend WithEvents lblrVab As Label
    Friend WithEvents lblrVab_u As Label
    Friend WithEvents lblrAptab As Label
    Friend WithEvents lblrAptab_u As Label
    Friend WithEvents lblrTV As Label
    Friend WithEvents lblrI As Label
    Friend WithEvents lblrXkr As Label
    Friend WithEvents lblrXkr_u As Label
    Friend WithEvents lblrAtk As Label
    Friend WithEvents lblrAtk_u As Label
    Friend WithEvents lblrVmax As Label
    Friend WithEvents lblrVmax_u As Label
    Friend WithEvents lblrX As Label
    Friend WithEvents lblrX_u As Label
    Friend WithEvents lblrAptzu As Label
    Friend WithEvents lblrAptzu_u As Label
    Friend WithEvents lblrLwa As Label
    Friend WithEvents lblrLwa_u As Label
    Friend WithEvents lblrVzu As Label
    Friend WithEvents lblrVzu_u As Label
    Friend WithEvents lblBIMPlenum As Label
    Friend WithEvents tsBIM As ToolStripButton

    Private Sub frmCOMBIPIL_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Linear wins when both BIM flags are set; with neither, an empty string goes to
            ' tsMenuBIMCheck.
            tsMenuBIMCheck(If(controles.superFrm.withBIMLinear, "Linear", If(controles.superFrm.withBIMTrimble, "Trimble", "")))

            chargeTxtList()
            ' The model must exist and have its language before cuadroFN is called, since the
            ' language is assigned on the instance first.
            iModel = New clsCOMBIPIL()
            iModel.Idioma = _idioma
            cuadros = iModel.cuadroFN("COMBIPIL")
            spcGrande.Panel2MinSize = 240

            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(_idioma, Name)

            'LLAMO A LA FUNCION PRINCIPAL QUE CARGA LOS IDIOMAS A LOS DISTINTOS OBJETOS
            CargarIdiomas()

            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()
            Tabulame(kTabControles)
            resetForm()

            Navegar(controles.superFrm.rutaGaleria + "HELP\COMBIPIL.mht")

            ' The startup data is applied once through lanzame and then deleted, so it is not run
            ' again.
            If datosIni IsNot Nothing Then lanzame(datosIni) : datosIni.Delete()
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex : msgError(objError)
        End Try
    End Sub
    Private Sub CargarIdiomas()
        Try
            'ESTA FUNCION CARGA TODOS LOS IDIMAS DE UN FORM
            Call revisaIdioma(Me, idiomaForm.getListadoDT())

            'ESTA FUNCION CARGA TODOS LOS TOOLTIP DE UN FORM     
            Call revisaTT(Me, idiomaForm.getListadoDT())

            Me.Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub iniciaCapas(pnl As Control)
        ' Only the direct children of the panel are visited; nested panels keep their designer
        ' layout.
        For Each pn As Control In pnl.Controls
            ' Panels with no Tag text are left alone; tagged ones are stacked at the same spot so
            ' that only the visible one shows.
            If TypeOf pn Is Panel AndAlso CType(pn, Panel).Tag <> "" Then
                CType(pn, Panel).Location = New Point(2, 22)
                ' spnImg gets the tall 720x550 size, and every other tagged panel gets 720x290.
                If CType(pn, Panel).Name = "spnImg" Then
                    CType(pn, Panel).Size = New Drawing.Size(720, 550)
                Else
                    CType(pn, Panel).Size = New Drawing.Size(720, 290)
                End If
            End If
        Next
    End Sub

    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            ' The minimum is dropped before the splitter moves to 572, so shrinking Panel2 is not
            ' held back by the 240-pixel limit.
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            ' Here the splitter moves back first, which gives Panel2 room again before its minimum
            ' is restored.
            spcGrande.SplitterDistance = 314
            ' Panel2's minimum goes back to the 240 set on load.
            spcGrande.Panel2MinSize = 240
        End If
    End Sub

    ''' <summary>
    ''' One handler borders several panels and picture boxes; sender is used late-bound to read
    ''' Width and Height.
    ''' </summary>
    Private Sub frm_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint, picCOMBIPIL.Paint, spnImg.Paint, spnResultado.Paint, picIR.Paint, picR.Paint, picI.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            ' A 2-pixel pen is centred on the path, so on a 100x50 control the rectangle
            ' (1,1,98,48) paints pixels 0 to 2 in from each edge and stays inside the bounds.
            e.Graphics.DrawRectangle(borde, _
                                             New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    Private Sub cmbAire_Hover(sender As Object, e As System.EventArgs) Handles cmbAire.MouseHover
        ' While the pointer rests on the air combo, the "ZA" resource image replaces the main
        ' diagram.
        picCOMBIPIL.Image = CType(rm.GetObject("ZA"), Bitmap)
    End Sub

    Private Sub cmbAire_Leave(sender As Object, e As System.EventArgs) Handles cmbAire.MouseLeave
        ' Leaving the combo puts the default "COMBIPIL" image back.
        picCOMBIPIL.Image = CType(rm.GetObject("COMBIPIL"), Bitmap)
    End Sub
    ''' <summary>
    ''' Replaces the base form's key handler: only the Enter key starts a calculation, and other
    ''' keys do nothing here.
    ''' </summary>
    Public Overrides Sub control_Enter(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub

End Class
