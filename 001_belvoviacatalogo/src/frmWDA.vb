' Drives a diffuser selection form: on load it sets the BIM menu, creates the diffuser model,
' applies translations, lays out the panels, sets the tab order, resets the inputs, opens the help
' page, loads the pictures and, if a start row was given, applies it once. The option combos
' cascade: a change of execution rebuilds the NW list, a change of NW rebuilds the deflector,
' reducer, regulation and temperature lists and switches which combos are enabled, and a change of
' regulation rebuilds the damper list. Pressing Enter in a field runs the calculation.
Option Compare Text

Imports AutoMapper
Imports belvovia.controles
Imports belvovia.controles.comun
Imports belvovia.datos
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Excepcion
Imports ZenlaTo
Imports ZenlaTo.DifusoresComun

Partial Public Class frmWDA
    Inherits frmBaseA

    Friend WithEvents rAtk As System.Windows.Forms.Label
    Friend WithEvents rVmax As System.Windows.Forms.Label
    Friend WithEvents rX As System.Windows.Forms.Label
    Friend WithEvents rLwa As System.Windows.Forms.Label
    Friend WithEvents rVzu As System.Windows.Forms.Label
    Friend WithEvents txtYH As belvovia.controles.mCaja
    Friend WithEvents txtATH As belvovia.controles.mCaja
    Friend WithEvents lblYh As System.Windows.Forms.Label
    Friend WithEvents lblYh_u As System.Windows.Forms.Label
    Friend WithEvents lblAth As System.Windows.Forms.Label
    Friend WithEvents lblAth_u As System.Windows.Forms.Label
    Friend WithEvents rYH As System.Windows.Forms.Label
    Friend WithEvents rATH As System.Windows.Forms.Label
    Friend WithEvents lblNW As System.Windows.Forms.Label
    Friend WithEvents cmbNW As belvovia.controles.FlatComboBox
    Friend WithEvents lblEjecucion As System.Windows.Forms.Label
    Friend WithEvents cmbEjecucion As belvovia.controles.FlatComboBox
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents cmbTipo As belvovia.controles.FlatComboBox
    Friend WithEvents lblReductora As System.Windows.Forms.Label
    Friend WithEvents cmbReductora As belvovia.controles.FlatComboBox
    Friend WithEvents tsBIM As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblBIMPlenum As System.Windows.Forms.Label
    Friend WithEvents picI As System.Windows.Forms.PictureBox
    Friend WithEvents lblRegulacion As System.Windows.Forms.Label
    Friend WithEvents cmbRegulacion As belvovia.controles.FlatComboBox
    Friend WithEvents lblTemperatura As Label
    Friend WithEvents cmbTemperatura As belvovia.controles.FlatComboBox
    Friend WithEvents chkVertical As CheckBox
    Friend WithEvents tsCurva As ToolStripButton

    ''' <summary>
    ''' Translation table for this form, built from the language code and the form name on load.
    ''' </summary>
    Protected idiomaForm As clsIdiomas
    ''' <summary>
    ''' Diffuser model; its Idioma is set before cuadroFn is asked for the WDA function tables kept
    ''' in cuadros.
    ''' </summary>
    Protected iModel As Difusores.IWDA
    Protected cuadros As List(Of objCuadroFn)
    Protected allTxt As List(Of mCaja)
    ''' <summary>
    ''' Optional start row; on load it is applied through lanzame and then marked deleted, so it is
    ''' used only once.
    ''' </summary>
    Private datosIni As DataRow
    ''' <summary>
    ''' Controls that need a specific tab order, handed to Tabulame on load.
    ''' </summary>
    Private kTabControles() As String
    Protected rm As System.Resources.ResourceManager
    Private _idioma As String

    Private Sub frmWDA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Linear takes precedence when both BIM flags are set; an empty string is passed when
            ' neither is set.
            tsMenuBIMCheck(If(superFrm.withBIMLinear, "Linear", If(superFrm.withBIMTrimble, "Trimble", "")))

            chargeTxtList()

            iModel = New Difusores.newWDA
            iModel.Idioma = _idioma
            ' The tables are requested after Idioma is assigned.
            cuadros = iModel.cuadroFn("WDA")

            ' Initial width floor for the right panel; siFoco changes it later whenever the image
            ' panel is shown or hidden.
            spcGrande.Panel2MinSize = 240

            ' idiomaForm must exist before CargarIdiomas, which reads its listing table.
            idiomaForm = New clsIdiomas(_idioma, Me.Name)
            CargarIdiomas()

            iniciaCapas(spcGrande.Panel1)

            Botonera.VB_Load()

            '' El resto son los que necesitan una tabulacion especifica
            Call MyBase.Tabulame(kTabControles)

            ' The reset runs after the tab order and translations, so it works on a fully prepared
            ' form.
            Call resetForm()

            Call Navegar(String.Format("{0}HELP\{1}.mht", superFrm.rutaGaleria, "WDA"))

            picWDA.Image = CType(rm.GetObject("WDA"), Bitmap)
            picD.Image = CType(rm.GetObject("D"), Bitmap)
            picJ.Image = CType(rm.GetObject("J"), Bitmap)

            ' Delete marks the row as deleted, so the start values are not applied a second time.
            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If

        Catch ex As clsError
            MyBase.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "WDA"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Captions and tooltips are both translated from the same listing table, then the window title
    ''' is copied from the translated title label.
    ''' </summary>
    Private Sub CargarIdiomas()
        Try
            MyBase.revisaIdioma(Me, idiomaForm.getListadoDT)
            MyBase.revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Only direct children of pnl that are Panels with a non-empty Tag are stacked at (4,22);
    ''' spnImg gets a height of 550 and the others a height of 290, all 729 wide.
    ''' </summary>
    Private Sub iniciaCapas(pnl As Control)
        For Each panel As Control In pnl.Controls
            If TypeOf panel Is Panel Then
                If CType(panel, Panel).Tag <> "" Then
                    With panel
                        .Location = New Point(4, 22)
                        If CType(panel, Panel).Name = "spnImg" Then
                            .Size = New Size(729, 550)
                        Else
                            .Size = New Size(729, 290)
                        End If
                    End With
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' When spnImg is shown, the right panel's minimum is dropped to 0 first, so that the wider
    ''' split at 572 fits within it. When spnImg is hidden, the split returns to 314 and the right
    ''' panel's minimum becomes the rest of the width; for example, a width of 900 gives 586.
    ''' </summary>
    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = spcGrande.Width - spcGrande.SplitterDistance
        End If
    End Sub

    ''' <summary>
    ''' Shared by the pictures and panels; draws a 2-pixel dark gray frame inset by 1 pixel on
    ''' whichever control raised the event, read late-bound from sender.
    ''' </summary>
    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles picWDA.Paint, picJ.Paint, picD.Paint, spnInicio.Paint, spnImg.Paint, picI.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    Public Overrides Sub control_Enter(sender As Object, e As KeyEventArgs)
        ' Only the Enter key triggers a calculation; other keys are ignored here.
        If (e.KeyCode = Keys.Enter) Then Calcula()
    End Sub

    ''' <summary>
    ''' Puts zero in every input box and result label, using each field's display format ("#0" gives
    ''' 0, "#0.0" gives 0.0, "#0.00" gives 0.00, "#0.0#" gives 0.0), and then unlocks every box in
    ''' allTxt.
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
            rATH.Text = 0.ToString("#0.0")
            rYH.Text = 0.ToString("#0.0")
            rI.Text = 0.ToString("#0.0")
            rTv.Text = 0.ToString("#0.00")

            unlockAll(allTxt)

        Catch ex As Exception
            objError.MsgAnexo = "WDA"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbTipo()
        Try
            Dim auxItems As New List(Of cmbItems)
            ' WDA is the only type offered.
            auxItems.Add(New cmbItems("WDA", ""))

            frmBaseA.IniCombo(cmbTipo, auxItems, "")

        Catch ex As Exception
            objError.MsgAnexo = "WDA"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbEjecucion()
        Try
            Dim auxItems As New List(Of cmbItems)
            auxItems.Add(New cmbItems("N", ""))
            ' F is left out while BIM is active, giving five execution options instead of six.
            If Not superFrm.withBIM Then auxItems.Add(New cmbItems("F", ""))
            auxItems.Add(New cmbItems("W", ""))
            auxItems.Add(New cmbItems("D", ""))
            auxItems.Add(New cmbItems("K", ""))
            auxItems.Add(New cmbItems("R", ""))

            frmBaseA.IniCombo(cmbEjecucion, auxItems, "")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilding NW refills cmbNW, whose own handler then carries the cascade down to the
    ''' dependent combos.
    ''' </summary>
    Private Sub cmbEjecucion_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbEjecucion.SelectedValueChanged
        Call IniCmbNW()
    End Sub

    Public Sub IniCmbNW()
        Try
            Dim auxItems As New List(Of cmbItems)
            ' The value 399 is shown as the range 31 .. 250.
            auxItems.Add(New cmbItems("399", "31 .. 250"))
            ' 400 is offered only when the execution is neither D nor R.
            If Not {"D", "R"}.Contains(CStr(cmbEjecucion.SelectedValue)) Then auxItems.Add(New cmbItems("400", "400"))

            frmBaseA.IniCombo(cmbNW, auxItems, "")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Any exception, for example from a combo with no selection, ends this handler silently and
    ''' skips the remaining steps.
    ''' </summary>
    Private Sub cmbNW_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbNW.SelectedValueChanged
        Try
            Call IniCmbDeflector()
            Call IniCmbReductora()
            Call IniCmbRegulacion()
            Call IniCmbTemperatura()

            ' Both combos are disabled first, and the branch below enables the one that fits the
            ' NW value.
            cmbCompuerta.Enabled = False
            cmbTemperatura.Enabled = False

            '' Si es REG (nw=400) 
            If cmbNW.SelectedValue.Equals("400") Then
                cmbTemperatura.Enabled = False
                chkVertical.Checked = False
                chkVertical.Visible = False

                cmbCompuerta.Enabled = True
            Else
                cmbCompuerta.Enabled = False
                cmbTemperatura.Enabled = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub IniCmbDeflector()
        Try
            Dim auxItems As New List(Of cmbItems)
            auxItems.Add(New cmbItems("0", "DS0"))
            ' With NW 400 only DS0 is offered; otherwise DS0, DS1, DS2 and "-" (shown as Alle) are
            ' listed, and "0" is passed as the default.
            If Not cmbNW.SelectedValue.Equals("400") Then auxItems.Add(New cmbItems("1", "DS1"))
            If Not cmbNW.SelectedValue.Equals("400") Then auxItems.Add(New cmbItems("2", "DS2"))
            If Not cmbNW.SelectedValue.Equals("400") Then auxItems.Add(New cmbItems("-", "Alle"))

            frmBaseA.IniCombo(cmbDeflector, auxItems, "0")

        Catch ex As Exception

        End Try
    End Sub

    Public Sub IniCmbReductora()
        Try
            Dim auxItems As New List(Of cmbItems)
            auxItems.Add(New cmbItems("R0", ""))
            ' RS is added only for execution D or W with an NW other than 400; And evaluates both
            ' conditions.
            If "D,W".Contains(cmbEjecucion.SelectedValue) And Not cmbNW.SelectedValue.Equals("400") Then auxItems.Add(New cmbItems("RS", ""))

            frmBaseA.IniCombo(cmbReductora, auxItems, "")

        Catch ex As Exception

        End Try
    End Sub

    Public Sub IniCmbRegulacion()
        Try
            Dim auxItems As New List(Of cmbItems)
            auxItems.Add(New cmbItems("DV0", ""))

            ' Without NW 400 the list holds only DV0. With 400, DV1 is added for N or F and DV2
            ' for any other execution; for example, 400 with W gives DV0 and DV2.
            If cmbNW.SelectedValue.Equals("400") And {"N", "F"}.Contains(CStr(cmbEjecucion.SelectedValue)) Then auxItems.Add(New cmbItems("DV1", ""))
            If cmbNW.SelectedValue.Equals("400") And Not {"N", "F"}.Contains(CStr(cmbEjecucion.SelectedValue)) Then auxItems.Add(New cmbItems("DV2", ""))

            frmBaseA.IniCombo(cmbRegulacion, auxItems, "DV0")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A change of regulation rebuilds the damper list, which is the last step of the cascade.
    ''' </summary>
    Private Sub IniCmbRegulacion_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbRegulacion.SelectedValueChanged
        Call IniCmbCompuerta()
    End Sub

End Class
