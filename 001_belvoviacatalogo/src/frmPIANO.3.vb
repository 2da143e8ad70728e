' Builds the PIANO calculation form. On load it creates the model and motor objects, loads
' language texts, lays out the tagged panels in the left split pane, prepares the toolbar and tab
' order, shows the help page and picture, and applies any startup data. The Enter key runs
' Calcula. Changing the sizes combo or clicking the sizes list reruns limitesForm. Showing or
' hiding the image panel moves the splitter. Text compare mode makes the string checks on Name and
' Tag case-insensitive.
Option Compare Text

Imports ZenvaLio.Reguladores
Imports belvovia.controles.superFrm
Imports belvovia.datos.Aplicacion.Grupos

Partial Public Class frmPIANO
    Inherits controles.frmBaseA

#Region "Declaraciones"

#End Region

#Region "FORM events"
    Private Sub frmPIANO_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Try
            ' The name must be set before clsIdiomas is built, because that object is created with
            ' Me.Name.
            Me.Name = "frmPIANO"
            iModel = New clsPIANO
            iMotor = New clsVRmotor("PIANO", idioma)
            ' 250 matches the splitter position siFoco restores when the image panel is hidden.
            spcGrande.SplitterDistance = 250

            idiomaForm = New clsIdiomas(idioma, Me.Name)
            CargarIdiomas()

            iniciaCapas(Me.spcGrande.Panel1)

            Botonera.VB_Load()
            Tabulame(kOrdenTabControles)
            ReseteaCh()

            Navegar(rutaGaleria & "HELP\PIANO.mht")
            Me.picPIANO.Image = CType(Me.rm.GetObject("PIANO"), System.Drawing.Bitmap)

            ' Startup data is passed to lanzame, and only then is Delete called on it.
            If Not IsNothing(datosIni) Then
                lanzame(datosIni)
                datosIni.Delete()
            End If

            If Not IsNothing(llamado) Then
                Me.tsSD.Enabled = False
            End If

        Catch exC As belvovia.datos.Excepcion.clsError
            msgError(exC)
        Catch ex As Exception
            objError.MsgAnexo = "PIANO"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = "PIANO"

            ' This runs after revisaIdioma and revisaTT, so the placeholder is replaced in
            ' whatever title text they leave.
            miTitulo.Text = miTitulo.Text.Replace("[T]", "PIANO")

        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    ''' <summary>
    ''' Only panels with a non-empty Tag are moved; a Nothing Tag compares equal to "" in VB. All of
    ''' them stack at (4,22), and spnImg gets twice the usual height plus 40.
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each elm As Control In pnl.Controls
            If TypeOf elm Is System.Windows.Forms.Panel AndAlso CType(elm, Panel).Tag <> "" Then
                CType(elm, Panel).Location = New System.Drawing.Point(4, 22)
                If CType(elm, Panel).Name = "spnImg" Then
                    CType(elm, Panel).Size = New System.Drawing.Size(775, 490)
                Else
                    CType(elm, Panel).Size = New System.Drawing.Size(775, 225)
                End If
            End If
        Next
    End Sub

    Private Sub siFoco(ByVal sender As Object, ByVal e As System.EventArgs) Handles spnImg.VisibleChanged
        ' Panel2MinSize is zeroed before the splitter moves, so the 500 distance is not limited by
        ' the old minimum.
        If Me.spnImg.Visible Then
            Me.spcGrande.Panel2MinSize = 0
            Me.spcGrande.SplitterDistance = 500
        Else
            Me.spcGrande.SplitterDistance = 250
            ' With a width of 1000 the minimum becomes 750, which holds the splitter at 250.
            Me.spcGrande.Panel2MinSize = Me.spcGrande.Width - Me.spcGrande.SplitterDistance
        End If
    End Sub

    Private Sub frm_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint,
        picPIANO.Paint, spnResultado.Paint, spnImg.Paint

        Using borde As New Pen(Drawing.Color.DarkGray, 2)
            ' A 2-pixel pen drawn one pixel in keeps the border inside the control; a
            ' 100-pixel-wide control gets a rectangle from x=1 to x=99.
            e.Graphics.DrawRectangle(borde, New Drawing.Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using

    End Sub
#End Region

#Region "Overrides"

    Public Overrides Sub control_Enter(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Me.Calcula()
        End If
    End Sub

#End Region

#Region "IMPLEMENTACIONES"

    Public Sub clear_txtFiltro()
        Try
            ' Every zero-value format here produces "0".
            Me.txtVzu.Text = String.Format("{0:#,##0}", 0)
            Me.txtVzuBis.Text = String.Format("{0:#,##0}", 0)
            Me.txtVs.Text = String.Format("{0:#0.#}", 0)
            Me.txtVsBis.Text = String.Format("{0:#0.#}", 0)
            Me.txtApt.Text = String.Format("{0:#0}", 0)
            Me.txtLwaST.Text = String.Format("{0:#0}", 0)
            Me.txtLwaAB.Text = String.Format("{0:#0}", 0)

        Catch exC As belvovia.datos.Excepcion.clsError
            msgError(exC)
        Catch ex As Exception
            objError.MsgAnexo = "PIANO"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbTam()
        Try
            Me.cmbNW.Items.Clear()
            Dim tComp() As String = {"0", "1", "2", "3", "4", "5", "6", "7", "8"}
            Me.cmbNW.Items.AddRange(tComp)
            ' The index is -1 after Clear, so selecting 0 raises SelectedIndexChanged and runs
            ' limitesForm.
            Me.cmbNW.SelectedIndex = 0

        Catch ex As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' A user pick can raise both events, so limitesForm may run twice.
    ''' </summary>
    Private Sub txt_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNW.SelectionChangeCommitted, cmbNW.SelectedIndexChanged
        Me.limitesForm()
    End Sub

    Private Sub lst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstNW.Click
        ' Each click steps forward and wraps; with 3 items, index 2 goes back to 0.
        If sender.SelectedIndex + 1 = sender.Items.Count Then
            sender.SelectedIndex = 0
        Else
            sender.SelectedIndex += 1
        End If
        Me.limitesForm()
    End Sub

    Public Sub IniCmbConstruccion()
        Try
            Me.cmbModelo.Items.Clear()
            Dim tCons() As String = {"PIANO", "PIANO-S"}
            Me.cmbModelo.Items.AddRange(tCons)
            Me.cmbModelo.SelectedIndex = 0

        Catch ex As Exception
            objError.MsgAnexo = "PIANO"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


#End Region

End Class
