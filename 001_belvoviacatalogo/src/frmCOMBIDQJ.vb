' Sets up a calculation form built on a shared base form. At load it configures the BIM toolbar,
' creates the calculation model and its figure list, translates the captions and lays out the
' tagged panels. It then sets the tab order, resets the inputs and opens the help page. A row
' passed in beforehand is replayed once and then deleted, and the splitter switches between two
' fixed positions as the image panel is shown or hidden. Option Compare Text makes string
' comparisons here, such as the panel name check, case-insensitive.
Option Compare Text

Partial Public Class frmCOMBIDQJ
    Inherits controles.frmBaseA

    Friend WithEvents tsCalculo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents s2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsFiltroSi As System.Windows.Forms.ToolStripButton
    Friend WithEvents msjFiltro As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsFiltroNo As System.Windows.Forms.ToolStripButton
    Friend WithEvents s3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsConfor As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsProyecto As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsFicha As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsAlmacen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsDocumentos As System.Windows.Forms.ToolStripButton
    Friend WithEvents s4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblVab As System.Windows.Forms.Label
    Friend WithEvents lblVab_u As System.Windows.Forms.Label
    Friend WithEvents txtVab As controles.mCaja
    Friend WithEvents picR As System.Windows.Forms.PictureBox
    Friend WithEvents picI As System.Windows.Forms.PictureBox
    Friend WithEvents lblLWAab As System.Windows.Forms.Label
    Friend WithEvents lblLwaab_u As System.Windows.Forms.Label
    Friend WithEvents txtLwaab As controles.mCaja
    Friend WithEvents picAire As System.Windows.Forms.PictureBox
    Friend WithEvents rLwaab As System.Windows.Forms.Label
    Friend WithEvents lblrLwaab As System.Windows.Forms.Label
    Friend WithEvents lblrLwaab_u As System.Windows.Forms.Label
    Friend WithEvents rLwazu As System.Windows.Forms.Label
    Friend WithEvents lblrLwazu As System.Windows.Forms.Label
    Friend WithEvents lblrLwazu_u As System.Windows.Forms.Label
    Friend WithEvents rVab As System.Windows.Forms.Label
    Friend WithEvents rAptab As System.Windows.Forms.Label
    Friend WithEvents rTv As System.Windows.Forms.Label
    Friend WithEvents rI As System.Windows.Forms.Label
    Friend WithEvents rXkr As System.Windows.Forms.Label
    Friend WithEvents rAtk As System.Windows.Forms.Label
    Friend WithEvents rVmax As System.Windows.Forms.Label
    Friend WithEvents rX As System.Windows.Forms.Label
    Friend WithEvents rAptzu As System.Windows.Forms.Label
    Friend WithEvents rLwa As System.Windows.Forms.Label
    Friend WithEvents rVzu As System.Windows.Forms.Label
    Friend WithEvents lblrVab As System.Windows.Forms.Label
    Friend WithEvents lblrVab_u As System.Windows.Forms.Label
    Friend WithEvents lblrAptab As System.Windows.Forms.Label
    Friend WithEvents lblrAptab_u As System.Windows.Forms.Label
    Friend WithEvents lblrTV As System.Windows.Forms.Label
    Friend WithEvents lblrI As System.Windows.Forms.Label
    Friend WithEvents lblrXkr As System.Windows.Forms.Label
    Friend WithEvents lblrXkr_u As System.Windows.Forms.Label
    Friend WithEvents lblrAtk As System.Windows.Forms.Label
    Friend WithEvents lblrAtk_u As System.Windows.Forms.Label
    Friend WithEvents lblrVmax As System.Windows.Forms.Label
    Friend WithEvents lblrVmax_u As System.Windows.Forms.Label
    Friend WithEvents lblrX As System.Windows.Forms.Label
    Friend WithEvents lblrX_u As System.Windows.Forms.Label
    Friend WithEvents lblrAptzu As System.Windows.Forms.Label
    Friend WithEvents lblrAptzu_u As System.Windows.Forms.Label
    Friend WithEvents lblrLwa As System.Windows.Forms.Label
    Friend WithEvents lblrLwa_u As System.Windows.Forms.Label
    Friend WithEvents lblrVzu As System.Windows.Forms.Label
    Friend WithEvents lblrVzu_u As System.Windows.Forms.Label
    Friend WithEvents lblBIMPlenum As Label
    Friend WithEvents tsBIM As ToolStripButton

    '''Revisa el idioma que se va a usar en el formulario
    '''Recoge los datos de inicio de la aplicación
    '''Dibuja los cuadros de comunicaciones
    '''Es necesaria la existencia de la capa superFrm de donde coge algunos datos comunes a todo el entorno
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    ''' <summary>
    ''' Created in Load; its Idioma is set before cuadroFN is called, so the figure list is
    ''' requested in the form's language.
    ''' </summary>
    Protected iModel As ZenlaToC.Combi.ICombiDQJ
    Protected cuadros As List(Of ZenlaToC.comun.DTOs.objCuadroFn)
    ''' <summary>
    ''' Start-up data row; if it is set before Load, it is replayed through lanzame and then
    ''' deleted.
    ''' </summary>
    Private datosIni As DataRow
    ''' <summary>
    ''' Read from superFrm once, when the form is constructed, so a later change to the shared
    ''' language does not reach this form.
    ''' </summary>
    Private _idioma As String = belvovia.controles.superFrm.idioma
#Region "Contrato_Ventilador:Rodete-Motor"
    ''' <summary>
    ''' Names of the input boxes handed to Tabulame, in this order.
    ''' </summary>
    Dim kTabControles As String() = {"txtVzu", "txtVab", "txtLwazu", "txtAptzu", "txtAptab"}
#End Region

    Private Sub frmCOMBIDQJ_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' Linear takes precedence when both BIM flags are set, and an empty string is passed
            ' when neither is set.
            tsMenuBIMCheck(If(controles.superFrm.withBIMLinear, "Linear", If(controles.superFrm.withBIMTrimble, "Trimble", "")))
            chargeTxtList()

            iModel = New ZenlaToC.Combi.clsCOMBIDQJ
            iModel.Idioma = _idioma
            cuadros = iModel.cuadroFN("COMBIDQJ")

            ' Initial minimum for the right pane; siFoco overwrites it whenever the image panel's
            ' visibility changes.
            spcGrande.Panel2MinSize = 240


            ' Must be created before CargarIdiomas, which reads its translation table.
            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)
            CargarIdiomas()

            ' Panel layout is applied before resetForm runs and before any replayed data is shown.
            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()
            Tabulame(kTabControles)
            resetForm()
            Navegar(controles.superFrm.rutaGaleria & "HELP\COMBIDQJ.mht")
            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If

        Catch ex As datos.Excepcion.clsError
            ' Application errors are shown as they are; any other exception is wrapped in objError
            ' and tagged "COMBI".
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            ' Copies the already translated heading into the window title, so it has to run after
            ' revisaIdioma.
            Me.Text = miTitulo.Text
        Catch ex As Exception
            ' Translation failures are caught and reported here, tagged "Tecnico", so Load goes on
            ' past them.
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Only direct children of the given container are examined. Panels with a non-empty Tag are
    ''' stacked at (2, 22), with spnImg sized 720 by 550 and every other tagged panel 720 by 290.
    ''' Untagged panels keep their designer position.
    ''' </summary>
    Private Sub iniciaCapas(pnl As Control)
        For Each control As Control In pnl.Controls
            If TypeOf control Is Panel Then
                With CType(control, Panel)
                    If .Tag <> "" Then
                        .Location = New Point(2, 22)
                        If .Name = "spnImg" Then
                            .Size = New Size(720, 550)
                        Else
                            .Size = New Size(720, 290)
                        End If
                    End If
                End With
            End If
        Next
    End Sub



    ''' <summary>
    ''' Order matters here: the minimum is cleared before the splitter moves to 572, because a
    ''' SplitContainer rejects a distance that would leave the right pane under its minimum.
    ''' </summary>
    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            ' On hiding, the splitter returns to 314 and the right pane's minimum becomes the rest
            ' of the width. For example, a width of 1000 gives 686, so the splitter cannot be
            ' dragged right again.
            spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = spcGrande.Width - spcGrande.SplitterDistance
        End If
    End Sub
End Class
