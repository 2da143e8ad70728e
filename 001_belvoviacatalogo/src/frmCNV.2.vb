' Sets up the CNV calculation form. On load it marks the BIM menu entry, creates the model with
' the form's language and applies translated texts. It then lays out the panels, sets the tab
' order, shows the images and help page, and replays any stored input. Enter runs the calculation,
' and the combo setters read their lists from the model, so the model must exist before they run.
' Option Compare Text makes the string comparisons here case-insensitive.
Option Compare Text

Imports SelroLix
Imports Idioma = belvovia.datos.Aplicacion.Grupos
Partial Public Class frmCNV
    Inherits belvovia.controles.frmBaseA

#Region "Variables"
#Region "Idioma"
#End Region 'Idioma
#End Region 'Variables

#Region "Formulario"
    Private Sub frmCNV_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Linear wins over Trimble; with neither flag set the menu gets an empty string.
            tsMenuBIMCheck(If(belvovia.controles.superFrm.withBIMLinear, "Linear", If(belvovia.controles.superFrm.withBIMTrimble, "Trimble", "")))
            ' The model is created before anything reads iModel, such as the base and length combo
            ' setters.
            Me.iModel = New CNV.clsCNV
            iModel.Idioma = _idioma
            spcGrande.Panel2MinSize = 240
            ' idiomaForm must be built before CargarIdiomas, which reads its listing for both
            ' texts and tooltips.
            idiomaForm = New Idioma.clsIdiomas(Me._idioma, Me.Name)
            CargarIdiomas()
            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()
            Tabulame()
            ReseteaCh()

            Me.picCNV.Image = CType(rm.GetObject("CNV"), Bitmap)
            Me.picDibu.Image = CType(rm.GetObject("CNV_190_90"), Bitmap)
            Navegar(belvovia.controles.superFrm.rutaGaleria & "HELP\CNV.mht")
            ' Stored start data is applied through lanzame and then deleted.
            If datosIni IsNot Nothing Then Me.lanzame(datosIni) : datosIni.Delete()
        Catch ex As belvovia.datos.Excepcion.clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "CNV"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    Private Sub CargarIdiomas()
        Try
            Me.revisaIdioma(Me, idiomaForm.getListadoDT)
            Me.revisaTT(Me, idiomaForm.getListadoDT)
            ' The caption is copied after translation, so the window title follows the chosen
            ' language.
            Me.Text = Me.miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub 'CargarIdiomas
    ''' <summary>
    ''' Only panels carrying a Tag are stacked at (4,22); spnImg gets a height of 552 and every
    ''' other tagged panel 290.
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each ctrl As Control In pnl.Controls
            If TypeOf (ctrl) Is Panel Then
                ' An untagged panel compares equal to the empty string in VB, so it keeps its
                ' designer position.
                If ctrl.Tag <> "" Then
                    CType(ctrl, Panel).Location = New Point(4, 22)
                    If CType(ctrl, Panel).Name = "spnImg" Then
                        CType(ctrl, Panel).Size = New Size(812, 552)
                    Else
                        CType(ctrl, Panel).Size = New Size(812, 290)
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' When the image panel shows, Panel2MinSize is dropped to 0 first so the splitter may move to
    ''' 572. When it hides, the splitter returns to 314 and the minimum is set to the remaining
    ''' width, e.g. a width of 1000 gives 686.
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
    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles spnInicio.Paint, picDibu.Paint, picCNV.Paint, spnResultado.Paint
        Using p As New Pen(Color.DarkGray, 2)
            ' The pen is 2 wide and the rectangle is inset by 1 on each side, so the frame stays
            ' inside the control's bounds.
            e.Graphics.DrawRectangle(p, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub
#End Region 'Formulario

    Public Overrides Sub control_Enter(sender As Object, e As KeyEventArgs)
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            Me.Calcula()
        End If
    End Sub
#Region "Controles"
    Public Sub Tabulame()
        Dim control As String = ""
        ' Tab index is the position in kOrdenTabControles plus one; empty names are skipped and
        ' lookup failures are ignored.
        For i As Integer = 0 To Me.kOrdenTabControles.Length - 1
            control = Me.kOrdenTabControles(i)
            Try
                If control <> "" Then
                    Me.FormCtrlByName(control).TabIndex = i + 1
                End If
            Catch
            End Try
        Next
    End Sub
    Public Sub iniValues()
        Try
            Me.txtTR_C.Text = Format(20, "#0.0")
            Me.txtTEW_C.Text = Format(75, "#0.0")
            Me.txtTSW_C.Text = Format(65, "#0.0")
            Me.txtVW_C.Text = Format(0, "#0")
        Catch ex As belvovia.datos.Excepcion.clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "CNV"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbModelos()
        Try
            Dim oMdl As New List(Of belvovia.controles.comun.cmbItems)
            oMdl.Add(New belvovia.controles.comun.cmbItems("CNV", ""))
            IniCombo(Me.cmbModelo, oMdl, "CNV")
        Catch ex As Exception
            objError.MsgAnexo = "CNV"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbBase()
        Try
            Dim _Bases As List(Of String) = iModel.bases
            ' The first entry is preselected, so an empty list raises an error that is reported
            ' instead of filling the combo.
            IniCombo(Me.txtB, _Bases, _Bases(0))
        Catch ex As Exception
            objError.MsgAnexo = "CNV"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbLargo()
        Try
            Dim _Longitudes As List(Of String) = iModel.longitudes
            IniCombo(Me.txtL, _Longitudes, _Longitudes(0))
        Catch ex As Exception
            objError.MsgAnexo = "CNV"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
#End Region 'Controles


End Class
