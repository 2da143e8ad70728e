' Sets up and drives a regulator sizing form of type VRA-PPs. On load it creates the model,
' dimension and motor objects and loads the language table. It then lays out the panels, wires the
' buttons and tab order, opens the help page and, if startup data exists, applies it once. Combo
' initialisers fill the diameter, motor, air-flow and flow-type lists. Selection changes call
' limitesForm or revisaCalculoCaudal, and the Return key runs Calcula. Errors go to msgError:
' clsError is passed as is, and other exceptions are wrapped in the shared objError with a section
' tag.
Option Compare Text
Imports ZenvaLio
Imports belvovia.datos

Partial Public Class frmVRAPPSSSS
    Inherits controles.frmBaseA

#Region "Constructor"
    Private Sub frmVRA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Name = "frmVRAR"
            iModel = New ZenvaLio.Reguladores.clsVRAOLD
            iMedidas = New ZenvaLio.Reguladores.clsVRAOLDdim
            iMotor = New ZenvaLio.Reguladores.clsVRmotor("VRA-PPS", idioma)
            ' 250 is the same distance siFoco restores when the image panel is hidden.
            spcGrande.SplitterDistance = 250
            idiomaForm = New belvovia.datos.Aplicacion.Grupos.clsIdiomas(idioma, Name)
            CargarIdiomas()
            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()
            Tabulame(kOrdenTabControles)
            ReseteaCh()

            Navegar(rutaGaleria & "HELP\VRA-R-E-PPs.mht")
            ' Startup data is applied only after every control is initialised, then deleted so it
            ' is not applied again.
            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "VRA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region

#Region "form"

    Private Sub CargarIdiomas()
        Try
            ' Both passes read the same language listing, one for control texts and one for
            ' tooltips.
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = "VRA-PPs"
            ' If the title has no [T] placeholder, Replace leaves it unchanged.
            miTitulo.Text = miTitulo.Text.Replace("[T]", "VRA-R-E-PPs")
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#End Region

#Region "Image"

    ''' <summary>
    ''' coloca los paneles del splitcontainer1
    ''' </summary>
    ''' <param name="pnl">panel de trabajo</param>
    Private Sub iniciaCapas(ByVal pnl As Control)

        ' Only direct children of pnl are visited, and only panels with a non-empty Tag are placed
        ' at (4,22). spnImg becomes 775x490 and every other tagged panel 775x225.
        For Each ctr As Control In pnl.Controls
            If TypeOf (ctr) Is Panel AndAlso CType(ctr, Panel).Tag <> "" Then
                CType(ctr, Panel).Location = New Point(4, 22)
                If CType(ctr, Panel).Name = "spnImg" Then
                    CType(ctr, Panel).Size = New System.Drawing.Size(775, 490)
                Else
                    CType(ctr, Panel).Size = New System.Drawing.Size(775, 225)
                End If
            End If
        Next
    End Sub

    Private Sub siFoco(ByVal sender As Object, ByVal e As System.EventArgs) Handles spnImg.VisibleChanged
        ' The minimum size of Panel2 is lowered before the splitter moves out to 500 and restored
        ' only after it moves back to 250, so Panel2's minimum does not get in the way of either
        ' move.
        If spnImg.Visible Then
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 500
        Else
            spcGrande.SplitterDistance = 250
            ' Panel2MinSize goes back to the designer's default of 25.
            spcGrande.Panel2MinSize = 25
        End If
    End Sub
#End Region

#Region "Eventos"
    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint, picVRA.Paint, spnResultado.Paint, spnImg.Paint
        ' Late-bound sender.Width/Height draw a 2-pixel dark-gray border inset by one pixel on
        ' whichever of the four handled controls is painting; Using disposes the pen.
        Using pen As New System.Drawing.Pen(Drawing.Color.DarkGray, 2)
            e.Graphics.DrawRectangle(pen, _
            New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Keys other than Return are ignored.
        If e.KeyCode = Keys.Return Then Calcula()
    End Sub


#End Region

    Public Sub clear_txtFiltro()
        Try
            ' Each field shows zero in its own format pattern; with these patterns 0 renders as
            ' "0".
            txtVzu.Text = String.Format("{0:#,##0}", 0)
            txtVzuBis.Text = String.Format("{0:#,##0}", 0)
            txtVs.Text = String.Format("{0:#0.#}", 0)
            txtVsBis.Text = String.Format("{0:#0.#}", 0)
            txtApt.Text = String.Format("{0:#0}", 0)
            txtLwaST.Text = String.Format("{0:#0}", 0)
            txtLwaAB.Text = String.Format("{0:#0}", 0)
        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "VRA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbDiametros()
        Try
            cmbNW.Items.Clear()
            Dim arr As ArrayList = iMedidas.dameDiametros("PPs", "")
            cmbNW.Items.AddRange(arr.ToArray)
            ' If the diameter list comes back empty, selecting index 0 throws, and the catch
            ' reports it.
            cmbNW.SelectedIndex = 0
        Catch ex As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#Region "FocoEvent"
    ''' <summary>
    ''' Both events are handled, so one user commit can run limitesForm twice.
    ''' </summary>
    Private Sub txt_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNW.SelectionChangeCommitted, cmbNW.SelectedIndexChanged
        limitesForm()
    End Sub

    Private Sub lst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstNW.Click
        ' Each click moves the selection forward by one and wraps around; with 3 items, index 2
        ' goes back to 0.
        If sender.SelectedIndex + 1 = sender.Items.Count Then
            sender.SelectedIndex = 0
        Else
            sender.SelectedIndex += 1
        End If
        limitesForm()
    End Sub
#End Region

#Region "Motor"
    Public Sub IniMotores()
        Try
            cmbMotor.DataSource = iMotor.listaMotores()
            cmbMotor.DisplayMember = "mv_Motor"
            cmbMotor.ValueMember = "mv_Id"
            ' Selecting index 0 raises SelectedIndexChanged, which runs limitesForm.
            cmbMotor.SelectedIndex = 0
        Catch ex As Exception
            objError.MsgAnexo = "VRA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub cmbMotor_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMotor.SelectedIndexChanged
        limitesForm()
    End Sub

    Public Sub IniCmbAire()
        Try
            cmbFlujo.Items.Clear()
            ' Both labels come from the language table, so the visible text follows the form
            ' language, and index 0 is always btnImpulsion.
            Dim arr() As String = {IdiomaObj("btnImpulsion", idiomaForm.getListadoDT),
                                   IdiomaObj("btnRetorno", idiomaForm.getListadoDT)}
            cmbFlujo.Items.AddRange(arr)
            cmbFlujo.SelectedIndex = 0
        Catch ex As Exception
            objError.MsgAnexo = "VRA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbCaudal()
        Try
            cmbCaudal.Items.Clear()
            Dim arr() As String = {IdiomaObj("btnConstante", idiomaForm.getListadoDT),
                                   IdiomaObj("btnVariable", idiomaForm.getListadoDT)}
            cmbCaudal.Items.AddRange(arr)
            cmbCaudal.SelectedIndex = 0
        Catch ex As Exception
            objError.MsgAnexo = "VRA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub cmbCaudal_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCaudal.SelectedIndexChanged
        ' A flow-type change rechecks the flow calculation instead of the form limits.
        revisaCalculoCaudal()
    End Sub
#End Region

End Class
