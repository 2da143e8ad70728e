' Drives one calculation screen, pairing a clsVMPdim dimensions object with a clsVMP model. On
' load it creates both objects, loads the language texts, places the tagged overlay panels, shows
' the help page and applies any pending startup data. Option Compare Text makes string comparisons
' here case-insensitive. The combo initialisers fill diameter, material, connection and DS
' choices, and any diameter change runs limitesForm. Pressing Enter runs Calcula, and the four
' handled panels get a grey border when painted.
Option Compare Text

Imports system.Configuration
Imports ZenvaLio.Reguladores
Imports belvovia.datos.Aplicacion.Grupos

Partial Public Class frmVMPR
    Inherits controles.frmBaseA

    Private Sub frmVMPRO_Load(sender As System.Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Linear takes priority: if both flags are set, "Linear" is passed, and if neither is
            ' set, an empty string is passed.
            tsMenuBIMCheck(If(withBIMLinear, "Linear", If(withBIMTrimble, "Trimble", "")))
            Me.Name = "frmVMP"
            ' IniCmbDiametros reads iMedidas, so it can only run after this assignment.
            iMedidas = New clsVMPdim

            iModel = New clsVMP

            spcGrande.SplitterDistance = 250

            idiomaForm = New clsIdiomas(idioma, Me.Name)
            CargarIdiomas()
            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()
            Me.Tabulame(kOrdenTabControles)
            ReseteaCh()
            Navegar(rutaGaleria & "HELP\VMPR.mht")

            ' The startup data is applied once and then deleted, so it is not reused afterwards.
            If Not datosIni Is Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If
            ' When llamado is set, tsSD is disabled for this instance.
            If Not IsNothing(llamado) Then tsSD.Enabled = False
        Catch ex_B As datos.Excepcion.clsError
            Me.msgError(ex_B)
        Catch ex As Exception
            objError.MsgAnexo = "VMP"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = "VMPR"
            miTitulo.Text = miTitulo.Text.Replace("[T]", "VMPR")
            ' The attenuation label takes its text from textosTB under key "VDI2081", not from the
            ' form's language list.
            lblAtenuacion.Text = SacaError("VDI2081", textosTB)
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub iniciaCapas(pnl As Control)
        ' Only direct children of pnl are visited. In VB, a Nothing Tag compares equal to "", so
        ' untagged panels keep their designer layout.
        For Each myControl As Control In pnl.Controls
            If TypeOf myControl Is Panel Then
                If CType(myControl, Panel).Tag <> "" Then
                    CType(myControl, Panel).Location = New System.Drawing.Point(4, 22)
                    If CType(myControl, Panel).Name = "spnImg" Then
                        ' The image panel is given double the height (490 against 225), matching
                        ' the larger splitter distance set in siFoco.
                        CType(myControl, Panel).Size = New System.Drawing.Size(775, 490)
                    Else
                        CType(myControl, Panel).Size = New System.Drawing.Size(775, 225)
                    End If
                End If
            End If
        Next
    End Sub

    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            ' Panel2's minimum size is cleared before the distance grows to 500, so that minimum
            ' cannot block the move.
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 500
        Else
            ' The distance goes back to 250 before Panel2MinSize returns to the designer's
            ' default of 25.
            spcGrande.SplitterDistance = 250
            spcGrande.Panel2MinSize = 25
        End If
    End Sub

    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles spnInicio.Paint, picVMP.Paint, spnResultado.Paint, spnImg.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            ' Width and Height are late-bound on sender. Insetting by 1 pixel and shrinking by 2
            ' keeps the 2-pixel pen inside the control's bounds.
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    Public Overrides Sub control_Enter(sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Keys other than Enter are ignored.
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub

    Public Sub clear_txtFiltro()
        Try
            ' Each box is reset to zero through its display format. For example, both "{0:#,##0}"
            ' and "{0:#0.#}" applied to 0 give "0".
            txtVzu.Text = String.Format("{0:#,##0}", 0)
            txtRs.Text = String.Format("{0:#0.#}", 0)
            txtApt.Text = String.Format("{0:#0}", 0)
            txtLwaST.Text = String.Format("{0:#0}", 0)
            txtLwaAB.Text = String.Format("{0:#0}", 0)
        Catch ex_B As datos.Excepcion.clsError
            Me.msgError(ex_B)
        Catch ex As Exception
            objError.MsgAnexo = "VMP"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbDiametros()
        Try
            Me.cmbNW.Items.Clear()
            Dim lstDiametros As ArrayList = iMedidas.dameDiametros()
            Me.cmbNW.Items.AddRange(lstDiametros.ToArray)
            ' This throws if dameDiametros returns an empty list, and the handler below catches
            ' it. Selecting index 0 also raises SelectedIndexChanged, which runs limitesForm.
            Me.cmbNW.SelectedIndex = 0
        Catch ex As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Both events are handled, so a single user selection can run limitesForm twice.
    ''' </summary>
    Private Sub txt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNW.SelectionChangeCommitted, cmbNW.SelectedIndexChanged
        limitesForm()
    End Sub

    Public Sub IniCmbMaterial()
        Try
            Dim lso As New List(Of Controles.comun.cmbItems)
            lso.Add(New controles.comun.cmbItems("SV", ""))
            lso.Add(New controles.comun.cmbItems("V2", ""))
            lso.Add(New controles.comun.cmbItems("V4", ""))
            lso.Add(New controles.comun.cmbItems("DD", ""))
            ' All items carry empty second values, and "SV" is passed as the default.
            IniCombo(Me.cmbMaterial, lso, "SV")
        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbConexion()
        Try
            Dim lso As New List(Of Controles.comun.cmbItems)
            lso.Add(New controles.comun.cmbItems("KA0", ""))
            lso.Add(New controles.comun.cmbItems("GD1", ""))
            lso.Add(New controles.comun.cmbItems("FF1", ""))
            lso.Add(New controles.comun.cmbItems("MF1", ""))
            ' The default is "GD1", the second item, not the first.
            IniCombo(Me.cmbConexion, lso, "GD1")
        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub InicmbDS()
        Try
            Dim lso As New List(Of Controles.comun.cmbItems)
            lso.Add(New controles.comun.cmbItems("DS0", ""))
            lso.Add(New controles.comun.cmbItems("DS2", ""))
            lso.Add(New controles.comun.cmbItems("FD1", ""))
            IniCombo(Me.cmbDS, lso, "DS0")
        Catch ex As Exception
            objError.MsgAnexo = "VMP"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
End Class
