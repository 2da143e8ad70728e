' Sets up the PIANONew selection form and keeps its option lists in step with each other. On load
' it builds the iModel object, loads the language texts, lays out the panels, opens help and, if
' datosIni is present, runs it once. The IniCmb methods fill each combo with fixed codes and a
' default. Selection changes cascade: size and comparator rebuild the motor list, the motor
' rebuilds the damper list, and air direction rebuilds the battery list, which shows the water
' panel and sets its default temperatures; most of these handlers finish with limitesForm.
Option Compare Text
Option Explicit On
Option Infer Off

Imports BELVOVIA.Calculators
Imports BELVOVIA.Calculators.Extensions
Imports BELVOVIA.Calculators.Luft
Imports BELVOVIA.Calculators.LuftC.DTOs
Imports BELVOVIA.Calculators.SLDTO
Imports BELVOVIA.controles.comun
Imports BELVOVIA.datos.Aplicacion.Grupos
Imports BELVOVIA.datos.DTO
Imports BELVOVIA.datos.DTO.CoreGeom
Imports BELVOVIA.PIM.API.Client
Imports BELVOVIA.Reports.Products.Belvovia
Imports ZenvaLio.Reguladores
Imports ZenvaLio.Reguladores.Motores.DTOs

Partial Public Class frmPIANONew
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Load order matters. Name is set before clsIdiomas is built because that object is keyed by
    ''' it, and idiomaForm must exist before CargarIdiomas reads getListadoDT. clsError exceptions
    ''' are shown as they are; any other exception is wrapped in objError first.
    ''' </summary>
    Private Sub frmPIANO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try


            ' withBIMLinear wins if both flags are set; with neither flag an empty string is
            ' passed.
            tsMenuBIMCheck(If(withBIMLinear, "Linear", If(withBIMTrimble, "Trimble", "")))

            With Me
                .Name = "frmPIANONEW"


                ' IniMotores reads iModel.MotoresNew and iModel.Modelos, so it depends on this
                ' instance.
                iModel = New ZenvaLio.Reguladores.clsPIANOnew

                Me.spcGrande.SplitterDistance = 240

                Me.idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(Me.idioma, .Name)

                CargarIdiomas()

                Dim pnl As Control = Me.spcGrande.Panel1
                iniciaCapas(pnl)


                Botonera.VB_Load()
                Me.Tabulame(kOrdenTabControles)
                ReseteaCh()

                Navegar(Me.rutaGaleria & "HELP\PIANOnew.mht")

                Me.picPIANO.Image = CType(rm.GetObject("PIANOnew"), Bitmap)
            End With
            ' The initial data is applied once and then deleted.
            If Not datosIni Is Nothing Then
                lanzame(datosIni)

                datosIni.Delete()
            End If

            ' When llamado is set, tsSD is disabled.
            If Not IsNothing(llamado) Then
                Me.tsSD.Enabled = False
            End If


        Catch exSch As datos.Excepcion.clsError
            msgError(exSch)
        Catch ex As Exception
            Me.objError.MsgAnexo = "PIANONEW"

            Me.objError.Excepcion = ex
            msgError(Me.objError)

        End Try
    End Sub

    Private Sub CargarIdiomas()
        Try
            Me.revisaIdioma(Me, Me.idiomaForm.getListadoDT)
            Me.revisaTT(Me, Me.idiomaForm.getListadoDT)
            Me.Text = "PIANONew"

            Me.lblAtenuacion.Text = SacaError("VDI2081", textosTB)
            Me.lblAtenuacionBis.Text = SacaError("VDI2081", textosTB)
        Catch ex As Exception
            Me.objError.MsgAnexo = "Tecnico"
            Me.objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Only direct children of the panel are visited. Any child Panel with a non-empty Tag is
    ''' placed at (4,22). Under late-bound comparison a Nothing Tag equals "", so untagged panels
    ''' are left alone. spnImg is given the taller 552-pixel height and every other tagged panel
    ''' 290.
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each ctrl As Control In pnl.Controls
            If TypeOf ctrl Is Panel Then
                If DirectCast(ctrl, Panel).Tag <> "" Then
                    DirectCast(ctrl, Panel).Location = New System.Drawing.Point(4, 22)
                    If DirectCast(ctrl, Panel).Name = "spnImg" Then
                        DirectCast(ctrl, Panel).Size = New System.Drawing.Size(985, 552)
                    Else
                        DirectCast(ctrl, Panel).Size = New System.Drawing.Size(985, 290)
                    End If

                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Panel2MinSize is cleared before the splitter is moved to 572, so the minimum left over from
    ''' the hidden state cannot block the larger distance. When spnImg is hidden, the minimum
    ''' becomes whatever width is left: a 1000-wide container gives 1000 - 314 = 686.
    ''' </summary>
    Private Sub siFoco(ByVal sender As Object, ByVal e As System.EventArgs) Handles spnImg.VisibleChanged

        If Me.spnImg.Visible Then
            spcGrande.Panel2MinSize = 0
            Me.spcGrande.SplitterDistance = 572
        Else
            Me.spcGrande.SplitterDistance = 314
            Me.spcGrande.Panel2MinSize = Me.spcGrande.Width - Me.spcGrande.SplitterDistance
        End If

    End Sub

    ''' <summary>
    ''' Draws a 2-pixel dark gray frame inset by 1 pixel on each handled control. Width and Height
    ''' are read late-bound from sender.
    ''' </summary>
    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint, _
                            picPIANO.Paint, spnResultado.Paint, spnImg.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using

    End Sub

    Private Sub btnInfoRegler_Click(sender As System.Object, e As System.EventArgs) Handles btnInfoRegler.Click
        Try
            Dim path As String = Me.rutaGaleria & "HELP\" & "REGLER-PIANO.pdf"
            ' If the PDF is missing, Nothing is passed, and any exception ends in the empty Catch,
            ' so nothing opens and no message is shown.
            System.Diagnostics.Process.Start(If(IO.File.Exists(path), path, Nothing))
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Only the Enter key triggers Calcula; every other key is ignored.
    ''' </summary>
    Public Overrides Sub control_Enter(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then

            Calcula()

        End If

    End Sub

#Region " RESET "

    ''' <summary>
    ''' With these patterns a zero prints as "0". For example, "{0:#0.#}" drops the optional
    ''' decimal, so 0 gives "0", not "0.0".
    ''' </summary>
    Public Sub clear_txtFiltro()
        Try
            txtVzu.Text = String.Format("{0:#,##0}", 0)
            txtVzuBis.Text = String.Format("{0:#,##0}", 0)
            txtVs.Text = String.Format("{0:#0.#}", 0)
            txtVsBis.Text = String.Format("{0:#0.#}", 0)
            txtApt.Text = String.Format("{0:#0}", 0)
            txtLwaST.Text = String.Format("{0:#0}", 0)
            txtLwaAB.Text = String.Format("{0:#0}", 0)
            Me.txtTEW_C.Text = String.Format("{0:#0.#}", 0)
            Me.txtTSW_C.Text = String.Format("{0:#0.#}", 0)
            Me.txtTR_C.Text = String.Format("{0:#0.#}", 0)
            Me.txtVW_C.Text = String.Format("{0:#0}", 0)
            Me.txtAltitud.Text = String.Format("{0:#,##0}", 0)
        Catch exSch As datos.Excepcion.clsError
            msgError(exSch)
        Catch ex As Exception
            Me.objError.MsgAnexo = "PIANO"
            Me.objError.Excepcion = ex
            msgError(Me.objError)
        End Try
    End Sub

    ''' <summary>
    ''' txtTR_C is always reset to "15.0". The other defaults depend on the battery. H2 gets entry
    ''' 70.0 and either exit 50.0 or a VW of 0; H4 gets 45.0 and 35.0 or 0. H0 changes nothing else.
    ''' Option Compare Text makes these "=" tests case-insensitive.
    ''' </summary>
    Public Sub iniValuesAgua()
        Try
            Me.txtTR_C.Text = Format(15, "#0.0")
            If Me.cmbBateria.SelectedValue = "H2" Then  'Bateria
                Me.txtTEW_C.Text = Format(70, "#0.0")
                If Me.cmbCalculoAgua.SelectedValue = "temp" Then
                    Me.txtTSW_C.Text = Format(50, "#0.0")
                Else
                    Me.txtVW_C.Text = Format(0, "#0")
                End If
            End If
            If Me.cmbBateria.SelectedValue = "H4" Then  'Bateria
                Me.txtTEW_C.Text = Format(45, "#0.0")
                If Me.cmbCalculoAgua.SelectedValue = "temp" Then
                    Me.txtTSW_C.Text = Format(35, "#0.0")
                Else
                    Me.txtVW_C.Text = Format(0, "#0")
                End If
            End If
        Catch exSch As datos.Excepcion.clsError
            msgError(exSch)
        Catch ex As Exception
            Me.objError.MsgAnexo = "CNV"
            Me.objError.Excepcion = ex
            msgError(Me.objError)
        End Try
    End Sub

#End Region


#Region " MODELOS "

    ''' <summary>
    ''' Each IniCmb method hands a code list and the code to preselect to IniCombo. Their empty
    ''' Catch blocks leave the combo as it was if that fails.
    ''' </summary>
    Public Sub IniCmbTipo()
        Try
            Dim l As New List(Of cmbItems)
            l.Add(New cmbItems("PIANO", ""))
            controles.frmBaseA.IniCombo(cmbTipo, l, "PIANO")

        Catch ex As Exception

        End Try
    End Sub

    Public Sub IniCmbEjecucion()
        Try
            Dim l As New List(Of cmbItems)
            l.Add(New cmbItems("K", ""))
            l.Add(New cmbItems("S", ""))
            controles.frmBaseA.IniCombo(cmbEjecucion, l, "K")

        Catch ex As Exception

        End Try
    End Sub

    Public Sub IniCmbTam()
        Try
            Dim l As New List(Of cmbItems)
            l.Add(New cmbItems("0", ""))
            l.Add(New cmbItems("10", ""))
            l.Add(New cmbItems("20", ""))
            l.Add(New cmbItems("30", ""))
            l.Add(New cmbItems("40", ""))
            l.Add(New cmbItems("50", ""))
            l.Add(New cmbItems("60", ""))
            l.Add(New cmbItems("70", ""))
            l.Add(New cmbItems("80", ""))

            controles.frmBaseA.IniCombo(cmbNW, l, "0")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A user pick raises both SelectionChangeCommitted and SelectedIndexChanged, so IniMotores and
    ''' limitesForm can run twice for one change.
    ''' </summary>
    Private Sub txt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles cmbNW.SelectionChangeCommitted, _
        cmbNW.SelectedIndexChanged

        IniMotores()
        limitesForm()
    End Sub

    ''' <summary>
    ''' Each click advances the comparator and wraps to the first item after the last one. For
    ''' example, with 3 items, index 2 goes to 0.
    ''' </summary>
    Private Sub lst_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lstNW.Click
        If sender.SelectedIndex + 1 = sender.Items.Count Then
            sender.SelectedIndex = 0
        Else
            sender.SelectedIndex += 1
        End If

        IniMotores()
        limitesForm()
    End Sub


    ''' <summary>
    ''' Non-numeric size text is sent as NW 0. Each returned motor becomes an item with its Id and
    ''' Texto, and the first Id is preselected. An empty result leaves no selection, and any failure
    ''' is swallowed with cmbMotor unchanged.
    ''' </summary>
    Public Sub IniMotores()
        Try
            Dim l As New List(Of cmbItems)

            Me.iModel.MotoresNew.sacaMotores(New Motores.DTOs.MotoresParamsDTO(Of ModelosPIANODTO) With
                                   {
                                    .NW = IIf(IsNumeric(Me.cmbNW.Text),
                                             Me.cmbNW.Text, 0),
                                    .ComparadorNW = lstNW.SelectedItem(),
                                    .Modelos = iModel.Modelos
                                   }
                                  ).ForEach(Sub(obj As ZenvaLio.Reguladores.Motores.DTOs.MotoresPIANODTO)
                                                l.Add(New cmbItems(obj.Id, obj.Texto))
                                            End Sub)

            controles.frmBaseA.IniCombo(cmbMotor, l,
                                        If(l.Count > 0, l.First().ID, String.Empty))

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' SelectedIndexChanged can fire while the list is rebound with no value, so the damper list is
    ''' rebuilt only once a motor value exists.
    ''' </summary>
    Private Sub cmbMotor_Changed(sender As Object, e As EventArgs) Handles cmbMotor.SelectedIndexChanged
        If Not IsNothing(CType(sender, ComboBox).SelectedValue) Then
            IniCmbCompuerta()
            limitesForm()
        End If
    End Sub

    Public Sub IniCmbAire()
        Try
            Dim l As New List(Of cmbItems)
            l.Add(New cmbItems("Z", IdiomaObj("btnImpulsion", idiomaForm.getListadoDT)))
            l.Add(New cmbItems("A", IdiomaObj("btnRetorno", idiomaForm.getListadoDT)))
            controles.frmBaseA.IniCombo(cmbAire, l, "Z")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A change of air direction rebuilds the battery list, which resets the battery to H0.
    ''' </summary>
    Private Sub cmbAire_Changed(sender As Object, e As EventArgs) Handles cmbAire.SelectedIndexChanged
        IniCmbBateria()
    End Sub

    Public Sub IniCmbDS()
        Try
            Dim l As New List(Of cmbItems)
            l.Add(New cmbItems("DS0", ""))
            l.Add(New cmbItems("FD1", ""))

            controles.frmBaseA.IniCombo(cmbDS, l, "DS0")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' H0 is always offered. H2 and H4 are added only when the air combo holds "Z"; for any other
    ''' value only H0 remains.
    ''' </summary>
    Public Sub IniCmbBateria()
        Try
            Dim l As New List(Of cmbItems)
            l.Add(New cmbItems("H0", ""))
            If cmbAire.SelectedValue.Equals("Z") Then
                l.Add(New cmbItems("H2", ""))
            End If
            If cmbAire.SelectedValue.Equals("Z") Then
                l.Add(New cmbItems("H4", ""))
            End If

            controles.frmBaseA.IniCombo(cmbBateria, l, "H0")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' H0 both hides and disables the water panel. The water defaults are then applied before
    ''' limitesForm runs.
    ''' </summary>
    Private Sub cmbBateria_Changed(sender As Object, e As EventArgs) Handles cmbBateria.SelectedIndexChanged
        If Me.cmbBateria.SelectedValue.Equals("H0") Then
            Me.pnBateria.Enabled = False
            Me.pnBateria.Visible = False
        Else
            Me.pnBateria.Enabled = True
            Me.pnBateria.Visible = True
        End If
        iniValuesAgua()
        limitesForm()
    End Sub

    Public Sub IniCmbMaterial()
        Try
            Dim l As New List(Of cmbItems)
            l.Add(New cmbItems("SV", ""))
            l.Add(New cmbItems("DD", ""))
            controles.frmBaseA.IniCombo(cmbMaterial, l, "SV")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The default here is "2", the second entry, not the first.
    ''' </summary>
    Public Sub IniCmbModo()
        Try
            Dim l As New List(Of cmbItems)
            l.Add(New cmbItems("0", ""))
            l.Add(New cmbItems("2", ""))
            controles.frmBaseA.IniCombo(cmbModo, l, "2")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The test is a substring search of the literal "A149,A157" and is ordinal, so Option Compare
    ''' Text does not apply. For example, "A157" matches, and so would a shorter code such as "A15".
    ''' A match adds NO and NC to the always-present NA.
    ''' </summary>
    Public Sub IniCmbCompuerta()
        Try
            Dim l As New List(Of cmbItems)
            l.Add(New cmbItems("NA", ""))

            If ("A149,A157").Contains(Me.cmbMotor.SelectedValue) Then
                l.Add(New cmbItems("NO", ""))
                l.Add(New cmbItems("NC", ""))
            End If

            controles.frmBaseA.IniCombo(cmbCompuerta, l, "NA")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other combo initializers, a failure here is reported through objError.
    ''' </summary>
    Public Sub IniCmbCaudal()
        Try
            Dim l As New List(Of cmbItems)
            l.Add(New cmbItems("C", IdiomaObj("btnConstante", idiomaForm.getListadoDT)))
            l.Add(New cmbItems("V", IdiomaObj("btnVariable", idiomaForm.getListadoDT)))
            controles.frmBaseA.IniCombo(Me.cmbCaudal, l, "C")
        Catch ex As Exception
            objError.MsgAnexo = "PIANO"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#End Region


End Class
