' Form logic for the BSK-RPR calculation screen. The load handler creates the model object, loads
' translated texts, lays out the stacked panels, and shows the picture and help page for the
' selected model. The combo initialisers fill selectors from fixed lists or from the model object.
' The change handlers chain them: choosing an execution reloads the lengths, and choosing a
' calculation mode swaps the visible flow box. A clsError is passed straight to msgError, while
' other exceptions are wrapped in objError with a short tag. Option Compare Text makes string
' comparisons in this file case-insensitive.
Option Compare Text
Imports belvovia.controles.comun
Imports belvovia.datos.Excepcion
Imports BELVOVIA.Calculators.SoldeVo
Partial Public Class frmBSKRPR
    Inherits belvovia.controles.frmBaseA

#Region "Variables Genericas"

#End Region

    Private Sub frmBSKRPR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Name = "frmBK"
            ' Passes "Linear" when withBIMLinear is set, otherwise "Trimble" when withBIMTrimble
            ' is set, otherwise an empty string, so Linear wins if both flags are true.
            tsMenuBIMCheck(IIf(withBIMLinear, "Linear", IIf(withBIMTrimble, "Trimble", "")))

            ' iModel must exist before IniCmbLongitudes or IniCmbNW run, since both read from it.
            iModel = New Compuertas.clsBSKRPR
            iModel.Idioma = idioma

            spcGrande.SplitterDistance = 287
            ' The texts are keyed by Me.Name, which the line above set to "frmBK". This must come
            ' before CargarIdiomas and the combo initialisers that read idiomaForm.getListadoDT.
            idiomaForm = New belvovia.datos.Aplicacion.Grupos.clsIdiomas(idioma, Me.Name)
            Call CargarIdiomas()
            iniciaCapas(spcGrande.Panel1)

            Botonera.VB_Load()
            Tabulame(kOrdenTabControles)

            ReseteaCh()
            ' The resource key is the model value with hyphens turned into underscores plus "_x",
            ' so "BSKRPR" looks up "BSKRPR_x".
            picBK.Image = CType(rm.GetObject(cmbModelo.SelectedValue.Replace("-", "_") & "_x"), Bitmap)

            ' With the model "BSKRPR", this opens HELP\BSKRPR.mht under rutaGaleria.
            Navegar(String.Format("{0}HELP\{1}.mht", rutaGaleria, cmbModelo.SelectedValue))

            ' miModelo is a one-shot preselection: it is applied and then cleared so later loads
            ' start fresh.
            If miModelo <> "" Then
                cmbModelo.Focus()
                cmbModelo.SelectedValue = miModelo
                miModelo = ""
            End If

            ' datosIni is consumed once: lanzame handles it, and then it is deleted.
            If Not IsNothing(datosIni) Then
                lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "BK"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = "BSK-RPR"
            miTitulo.Text = miTitulo.Text.Replace("[T]", "BSK-RPR")
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub iniciaCapas(ByVal pnl As Control)

        For Each ct As Control In pnl.Controls
            ' Only panels with a non-empty Tag count as layers. They all share one position so
            ' they stack, and spnImg gets the taller size.
            If TypeOf ct Is Panel AndAlso ct.Tag <> "" Then
                ct.Location = New Point(4, 22)
                If ct.Name = "spnImg" Then
                    ct.Size = New Size(775, 570)
                Else
                    ct.Size = New Size(775, 258)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' The splitter distances match the panel heights set in iniciaCapas: 570 for spnImg and 287
    ''' otherwise. Panel2MinSize is dropped to 0 before the larger distance is applied. When hiding,
    ''' the distance is set first because the new minimum is computed from it, which pins the
    ''' splitter in place.
    ''' </summary>
    Private Sub siFoco(ByVal sender As Object, ByVal e As System.EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 570
        Else
            spcGrande.SplitterDistance = 287
            spcGrande.Panel2MinSize = spcGrande.Width - spcGrande.SplitterDistance
        End If
    End Sub

    Private Sub frm_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spnResultado.Paint, spnInicio.Paint, spnImg.Paint, picBK.Paint
        Using lapiz As New Pen(Color.DarkGray, 2)
            ' sender is late-bound, so Width and Height are resolved at run time. The 1-pixel
            ' offset keeps the 2-pixel border inside the control.
            e.Graphics.DrawRectangle(lapiz, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Key code 13 is Enter, so pressing Enter in a field runs the calculation.
        If e.KeyCode = 13 Then
            Calcula()
        End If
    End Sub

    Public Sub clear_txtFiltro()
        Try

            ' Each format of zero renders as "0", which resets the four inputs.
            txtVzu.Text = String.Format("{0:#,##0}", 0)

            txtVstirn.Text = String.Format("{0:#0.#}", 0)
            txtApt.Text = String.Format("{0:#0}", 0)
            txtLwaST.Text = String.Format("{0:#0}", 0)
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "BK"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub InicmbModels()
        Try
            Dim lstItems As New List(Of cmbItems)
            lstItems.Add(New cmbItems("BSKRPR", ""))
            IniCombo(CType(Me.cmbModelo, ComboBox), lstItems, "BSKRPR")

        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub
    Public Sub InicmbEjecuta()
        Try
            Dim lstItems As New List(Of cmbItems)
            lstItems.Add(New cmbItems("F", IdiomaObj("E01", idiomaForm.getListadoDT)))
            lstItems.Add(New cmbItems("S", IdiomaObj("E02", idiomaForm.getListadoDT)))
            ' "S" is the initial selection, which fires cmbEjeccuta_Changed and loads the lengths.
            IniCombo(CType(Me.cmbEjecuta, ComboBox), lstItems, "S")
        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub cmbEjeccuta_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEjecuta.SelectedValueChanged
        If Not IsNothing(CType(sender, ComboBox).SelectedValue) And Not IsNothing(cmbModelo.SelectedValue) Then
            ' Lengths depend on both model and execution, joined by a hyphen, for example
            ' "BSKRPR-S".
            IniCmbLongitudes(String.Format("{0}-{1}", cmbModelo.SelectedValue, cmbEjecuta.SelectedValue))
        End If
    End Sub
    Public Sub IniCmbActuador()
        Try
            Dim lstItems As New List(Of cmbItems)
            lstItems.Add(New cmbItems("M", IdiomaObj("A01", idiomaForm.getListadoDT)))
            lstItems.Add(New cmbItems("A", IdiomaObj("A02", idiomaForm.getListadoDT)))
            IniCombo(CType(Me.cmbActua, ComboBox), lstItems, "")
        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbCalculo()
        Try
            Dim lstItems As New List(Of cmbItems)
            lstItems.Add(New cmbItems("Vzu", "m³/h"))
            lstItems.Add(New cmbItems("Vstirn", "m/s"))
            IniCombo(CType(Me.cmbCalculo, ComboBox), lstItems, "")
        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub cmbCalculo_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCalculo.SelectedValueChanged
        If Not IsNothing(CType(sender, ComboBox).SelectedValue) Then
            revisaCalculo()
        End If
    End Sub
    ''' <summary>
    ''' Both values are zeroed on every mode change so a figure entered for one unit does not carry
    ''' into the other. Index 0 is Vzu in m³/h, and any other index is Vstirn in m/s.
    ''' </summary>
    Public Sub revisaCalculo()
        txtVzu.Visible = False
        txtVstirn.Visible = False
        txtVzu.Text = 0
        txtVstirn.Text = 0
        If cmbCalculo.SelectedIndex = 0 Then
            lblCaudal.Text = "Vzu"
            txtVzu.Visible = True
        Else
            lblCaudal.Text = "Vstirn"
            txtVstirn.Visible = True
        End If
    End Sub
    Public Sub IniCmbLongitudes(ByVal modelo As String)
        Try
            cmbL.Items.Clear()
            cmbL.Items.AddRange(iModel.Longitudes(modelo))
            ' If Longitudes returns no items, setting index 0 throws, and the Catch reports it.
            cmbL.SelectedIndex = 0
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbNW()
        Try
            cmbNW.Items.Clear()
            cmbNW.Items.AddRange(iModel.Diametros)
            ' This sets the displayed text to "0" rather than selecting a list index.
            cmbNW.Text = "0"
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
End Class
