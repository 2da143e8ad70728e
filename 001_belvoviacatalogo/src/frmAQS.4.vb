' Fills and links the selection combo boxes of a unit-configuration form, sets default input
' values, lays out panels and draws borders. Each IniCmb method builds a list of cmbItems and
' passes it to IniCombo, often with a default ID. Change handlers then cascade through the lists:
' installation rebuilds the usage list, usage rebuilds both valve lists, valves rebuild the
' actuator list, and mounting plus hydraulic position rebuild the electrical positions. The
' withBIM flag removes some options and locks the plenum buttons, and several methods discard
' exceptions while others report them through the shared objError. Option Compare Text makes = and
' <> string tests case-insensitive, but it does not affect String.Contains or Equals.
Option Compare Text

Imports belvovia.datos
Imports belvovia.controles
Imports belvovia.controles.comun


Partial Public Class frmAQS
    Inherits frmBaseA

#Region " Cargar Idiomas "
    ''' <summary>
    ''' Translates control captions and tooltips from the same language table, then copies two
    ''' translated texts. Any failure is reported through objError tagged "Tecnico".
    ''' </summary>
    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = miTitulo.Text
            lblLWAPLr.Text = lblLWAr.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)

        End Try
    End Sub
#End Region

#Region " INICIOS DE CAJAS : BATERIA, CONFIGURACION, FILTROS, MONTAJE, ASPIRACION, MARCOBOCA, VALFR, "

    ''' <summary>
    ''' Visits only the direct children of pnl. Each Panel with a non-empty Tag is moved to (4,22);
    ''' spnImg gets the tall 980x552 size and every other such panel gets 980x290.
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each contablePanel As Control In pnl.Controls
            If TypeOf contablePanel Is Panel Then
                If CType(contablePanel, Panel).Tag <> "" Then
                    CType(contablePanel, Panel).Location = New Point(4, 22)

                    If CType(contablePanel, Panel).Name = "spnImg" Then
                        CType(contablePanel, Panel).Size = New Size(980, 552)
                    Else
                        CType(contablePanel, Panel).Size = New Size(980, 290)
                    End If
                End If
            End If
        Next
    End Sub
    Private Sub siFoco(ByVal sender As Object, ByVal e As System.EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            ' The minimum is lowered before the splitter moves, so the larger distance of 572 is
            ' not rejected by the panel-2 minimum size.
            spcGrande.Panel2MinSize = 0    'minimo tamaño del panel 2
            spcGrande.SplitterDistance = 572 ' aparecerá la imagen
        Else
            spcGrande.SplitterDistance = 314    'no aparecerá la imagen
            ' After the splitter moves, the minimum goes back to the 240 set on load.
            spcGrande.Panel2MinSize = 240
        End If
    End Sub

    ''' <summary>
    ''' Shared by five controls. sender is late-bound, so any control with Width and Height works;
    ''' the 2-pixel border is inset by 1 so it stays inside the client area.
    ''' </summary>
    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picDibu.Paint, spnInicio.Paint, spnPlenum.Paint, spnResultado.Paint, picAquaris.Paint
        Using lapiz As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(lapiz, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    ''' <summary>
    ''' Only the Enter key triggers a calculation; every other key is ignored here.
    ''' </summary>
    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub


#End Region

#Region " TABULADOR "
    ''' <summary>
    ''' TabIndex is the array position plus one. An empty name still uses up its index, so
    ''' {"a","","b"} gives a=1 and b=3. A name that FormCtrlByName cannot resolve is skipped
    ''' silently.
    ''' </summary>
    Public Sub Tabulame()
        Dim nombreC As String = ""
        For orden As Integer = 0 To kOrdenTabControles.Length - 1
            nombreC = kOrdenTabControles(orden)
            Try
                If nombreC <> "" Then FormCtrlByName(nombreC).TabIndex = orden + 1
            Catch ex As Exception
            End Try
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Resets the two input groups (suffix _F and suffix _C) and the altitude. "#0.0" keeps one
    ''' decimal, so 7 becomes "7.0" in the current culture's separator, while "#0" shows whole
    ''' numbers.
    ''' </summary>
    Public Sub clear_txtFiltro()
        Try
            txtTEW_F.Text = Format(7, "#0.0")
            txtTSW_F.Text = Format(12, "#0.0")
            txtTEA_F.Text = Format(27, "#0.0")
            txtHR_F.Text = Format(47, "#0")
            txtCW_F.Text = Format(500, "#0")
            txtTEW_C.Text = Format(45, "#0.0")
            txtTSW_C.Text = Format(40, "#0.0")
            txtTEA_C.Text = Format(20, "#0.0")
            txtHR_C.Text = Format(50, "#0")
            txtCW_C.Text = Format(600, "#0")
            txtAltitud.Text = Format(0, "#0")
        Catch ds As datos.Excepcion.clsError
            msgError(ds)
        Catch ex As Exception
            objError.MsgAnexo = "AQUARIS"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Offers a single model and passes no default ID to IniCombo.
    ''' </summary>
    Public Sub IniCmbModelos()
        Try
            Dim modelos As New List(Of cmbItems)


            modelos.Add(New cmbItems("AQS-EC"))

            IniCombo(cmbTipo, modelos)

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Sizes 0 to 5 are added from integers, with "0" selected by default.
    ''' </summary>
    Public Sub IniCmbTamano()
        Try
            Dim tamano As New List(Of cmbItems)

            For i As Integer = 0 To 5
                tamano.Add(New cmbItems(i))
            Next

            IniCombo(cmbTamano, tamano, "0")

        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmbModelo_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipo.SelectedValueChanged
        ' The image and help page are the same whatever model is selected.
        picAquaris.Image = CType(rm.GetObject("AQUARIS"), Bitmap)
        Navegar(superFrm.rutaGaleria & "HELP\AQUARIS.mht")

    End Sub

    ''' <summary>
    ''' Selecting a value here raises three handlers: cmbTubos_Changed, cmbPS_Changed and
    ''' cmbPOS_Changed.
    ''' </summary>
    Public Sub IniCmbBateria()
        Try
            Dim bateria As New List(Of cmbItems)
            bateria.Add(New cmbItems("R1"))
            bateria.Add(New cmbItems("R3"))
            bateria.Add(New cmbItems("L4"))
            IniCombo(cmbInstalacion, bateria, "R3")

        Catch ex As Exception

        End Try
    End Sub

    Public Sub IniCmbConfiguracion()
        Try
            Dim configuracion As New List(Of cmbItems)
            configuracion.Add(New cmbItems("DL", IdiomaObj("D01", idiomaForm.getListadoDT)))
            configuracion.Add(New cmbItems("DC", IdiomaObj("D02", idiomaForm.getListadoDT)))
            configuracion.Add(New cmbItems("CC", IdiomaObj("D03", idiomaForm.getListadoDT)))
            IniCombo(cmbConfiguracion, configuracion, "DC")

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbConfiguracion_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbConfiguracion.SelectedIndexChanged
        Try
            ' False keeps the plenum data; only the button states are refreshed before Entrada
            ' runs.
            resvisaConfiguracion(False)
            Entrada()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub IniCmbFiltro()
        Try
            Dim filtro As New List(Of cmbItems)
            filtro.Add(New cmbItems("C1"))
            filtro.Add(New cmbItems("C4"))
            IniCombo(cmbFiltros, filtro, "C1")

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbTubos_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbInstalacion.SelectedIndexChanged
        IniCmbUso()

    End Sub

    ''' <summary>
    ''' Installation, filter and size changes all lead to limitesForm.
    ''' </summary>
    Private Sub cmbPS_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbInstalacion.SelectedValueChanged, cmbFiltros.SelectedValueChanged, cmbTamano.SelectedValueChanged
        limitesForm()
    End Sub

    Public Sub IniCmbMontaje()
        Try
            Dim montaje As New List(Of cmbItems)
            montaje.Add(New cmbItems("V"))
            montaje.Add(New cmbItems("H"))
            montaje.Add(New cmbItems("B"))
            IniCombo(cmbMontaje, montaje, "H")

        Catch ex As Exception

        End Try
    End Sub
    Private Sub cmbMontaje_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMontaje.SelectedValueChanged
        Try
            ' The current hydraulic position is kept if it is still valid. The electrical list is
            ' then rebuilt using the mounting value taken from sender.
            IniCmbPosConexW(CStr(If(cmbPosCnxW.SelectedValue, String.Empty)))
            IniCmbPosCnxElec(CStr(cmbPosCnxW.SelectedValue), CStr(If(TryCast(sender, belvovia.controles.FlatComboBox).SelectedValue, String.Empty)), CStr(If(cmbPosCnxElec.SelectedValue, String.Empty)))
        Catch ex As Exception

        End Try
    End Sub

    Public Sub IniCmbPosConexW(Optional ByVal valor As String = "W1")
        Try
            Dim PosCnxW As New List(Of cmbItems)
            PosCnxW.Add(New cmbItems("W1"))
            PosCnxW.Add(New cmbItems("W2"))

            ' An unknown or empty valor falls back to the first item, so "" gives W1.
            If PosCnxW.Where(Function(p) p.ID = valor).Count.Equals(0) Then valor = PosCnxW.First.ID

            IniCombo(cmbPosCnxW, PosCnxW, valor)

        Catch ex As Exception

        End Try
    End Sub
    Private Sub cmbPOS_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbInstalacion.SelectedValueChanged, cmbPosCnxW.SelectedValueChanged
        Try
            ' The hydraulic position is always read from cmbPosCnxW, whichever combo raised the
            ' event.
            IniCmbPosCnxElec(CStr(If(cmbPosCnxW.SelectedValue, String.Empty)), CStr(If(cmbMontaje.SelectedValue, String.Empty)), CStr(If(cmbPosCnxElec.SelectedValue, String.Empty)))
            ' The picture is refreshed after the electrical position list changes.
            SacaPic()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Both plenum buttons start disabled. withBIM keeps them that way, "DC" enables PI only, "CC"
    ''' enables both, and "DL" or any other value leaves both off. limpiaPlenum first clicks both
    ''' reset buttons.
    ''' </summary>
    Private Sub resvisaConfiguracion(Optional ByVal limpiaPlenum As Boolean = False)
        If limpiaPlenum Then btnPIReset.PerformClick() : btnPRreset.PerformClick()
        btnPI.Enabled = False
        btnPR.Enabled = False
        If withBIM Then Exit Sub
        If cmbConfiguracion.SelectedValue = "DC" Then
            btnPI.Enabled = True
            btnPR.Enabled = False
        ElseIf cmbConfiguracion.SelectedValue = "CC" Then
            btnPI.Enabled = True
            btnPR.Enabled = True
        End If

    End Sub

    Public Sub IniCmbAspiracion()
        Try
            Dim aspiracion As New List(Of cmbItems)
            aspiracion.Add(New cmbItems("1"))
            IniCombo(cmbAspiracion, aspiracion, "1")

        Catch ex As Exception

        End Try

    End Sub

    Public Sub IniCmbMarcoBoca()
        Dim marcobocas As New List(Of cmbItems)

        marcobocas.Add(New cmbItems("F0"))
        marcobocas.Add(New cmbItems("FZ"))
        IniCombo(cmbMarcoBoca, marcobocas, "F0")

    End Sub

    ''' <summary>
    ''' String.Contains is an ordinal substring test. W1 adds S2, plus S4 when montaje is not "V".
    ''' W2 adds S1, plus S3 when montaje is not "V". For example, W2 with mounting H gives S1 and
    ''' S3, so the default S2 falls back to S1. montaje.Equals is case-sensitive.
    ''' </summary>
    Public Sub IniCmbPosCnxElec(ByVal posicionConexionHidraulica As String, ByVal montaje As String, Optional ByVal valor As String = "S2")
        Dim item As String = valor
        Dim PosCnxElec As New List(Of cmbItems)


        If Not "W1".Contains(posicionConexionHidraulica) Then
            PosCnxElec.Add(New cmbItems("S1"))
        End If
        If Not "W2".Contains(posicionConexionHidraulica) Then
            PosCnxElec.Add(New cmbItems("S2"))
        End If
        If Not "W1".Contains(posicionConexionHidraulica) AndAlso Not montaje.Equals("V") Then
            PosCnxElec.Add(New cmbItems("S3"))
        End If
        If Not "W2".Contains(posicionConexionHidraulica) AndAlso Not montaje.Equals("V") Then
            PosCnxElec.Add(New cmbItems("S4"))
        End If


        If PosCnxElec.Where(Function(p) p.ID = item).Count.Equals(0) Then item = PosCnxElec.First.ID

        IniCombo(cmbPosCnxElec, PosCnxElec, item)

    End Sub

    Public Sub IniCmbVALFR()
        Try
            Dim valfr As New List(Of cmbItems)
            ' Or evaluates both sides. A failure while reading either selection drops to the
            ' Catch, which also leaves only "00".
            If cmbUso.SelectedValue.Equals("C") Or Not cmbVALCL.SelectedValue.ToString.Equals("00") Then
                valfr.Add(New cmbItems("00"))
            Else
                valfr.Add(New cmbItems("00"))
                valfr.Add(New cmbItems("01"))
                valfr.Add(New cmbItems("02"))
                valfr.Add(New cmbItems("03"))
                valfr.Add(New cmbItems("04"))
                ' Options 05 and 31 are omitted when withBIM is set, in this list and the VALCL
                ' list alike.
                If Not withBIM Then valfr.Add(New cmbItems("05"))
                valfr.Add(New cmbItems("25"))
                valfr.Add(New cmbItems("26"))
                valfr.Add(New cmbItems("27"))
                If Not withBIM Then valfr.Add(New cmbItems("31"))
            End If

            IniCombo(cmbVALFR, valfr, "00")

        Catch ex As Exception
            Dim valfr As New List(Of cmbItems)
            valfr.Add(New cmbItems("00"))
            IniCombo(cmbVALFR, valfr, "00")
        End Try
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only on user changes, so the programmatic rebuild inside
    ''' IniCmbVALCL does not loop back here.
    ''' </summary>
    Private Sub cmbVAFR_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVALFR.SelectionChangeCommitted
        IniCmbVALCL()
    End Sub

    Public Sub IniCmbVALCL()
        Try
            Dim valcl As New List(Of cmbItems)
            ' And binds tighter than Or, so the test reads: R, or (AC or AV with a VALFR other
            ' than "00"). Usage AC with VALFR "01" gives only "00"; usage C always gets the full
            ' list.
            If cmbUso.SelectedValue.Equals("R") Or (cmbUso.SelectedValue.Equals("AC") Or cmbUso.SelectedValue.Equals("AV")) And Not cmbVALFR.SelectedValue.ToString.Equals("00") Then
                valcl.Add(New cmbItems("00"))
            Else
                valcl.Add(New cmbItems("00"))
                valcl.Add(New cmbItems("01"))
                valcl.Add(New cmbItems("02"))
                valcl.Add(New cmbItems("03"))
                valcl.Add(New cmbItems("04"))
                If Not withBIM Then valcl.Add(New cmbItems("05"))
                valcl.Add(New cmbItems("25"))
                valcl.Add(New cmbItems("26"))
                valcl.Add(New cmbItems("27"))
                If Not withBIM Then valcl.Add(New cmbItems("31"))
            End If

            IniCombo(cmbVALCL, valcl, "00")

        Catch ex As Exception
            Dim valcl As New List(Of cmbItems)
            valcl.Add(New cmbItems("00"))
            IniCombo(cmbVALCL, valcl, "00")
        End Try
    End Sub
    Private Sub cmbVACL_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVALCL.SelectionChangeCommitted
        ' Under usage AA the VALFR list is not rebuilt after a VALCL choice.
        If Not cmbUso.SelectedValue.Equals("AA") Then IniCmbVALFR()
    End Sub
    Private Sub cmbVAL_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVALCL.SelectedValueChanged, cmbVALFR.SelectedValueChanged
        ' Any value change in either valve list, whether by the user or in code, rebuilds the
        ' actuator list.
        IniCmbActuador()
    End Sub

    Public Sub IniCmbActuador()
        Try
            Dim actuador As New List(Of cmbItems)
            ' Actuators are offered only when at least one valve is chosen. The default is the
            ' first item, so the selection always returns to "000".
            If cmbVALFR.SelectedValue.ToString.Equals("00") AndAlso cmbVALCL.SelectedValue.ToString.Equals("00") Then
                actuador.Add(New cmbItems("000"))
            Else
                actuador.Add(New cmbItems("000"))
                actuador.Add(New cmbItems("T01"))
                actuador.Add(New cmbItems("T02"))
                actuador.Add(New cmbItems("T03"))
                actuador.Add(New cmbItems("T04"))
                actuador.Add(New cmbItems("T05"))
                actuador.Add(New cmbItems("M01"))
                actuador.Add(New cmbItems("M02"))
                actuador.Add(New cmbItems("M03"))

            End If
            IniCombo(cmbActuador, actuador, actuador.First.ID)

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Two fixed options, with "0" preselected; no exception handling here.
    ''' </summary>
    Public Sub IniCmbRegulacion()
        Dim regulacion As New List(Of cmbItems)

        regulacion.Add(New cmbItems("0"))
        regulacion.Add(New cmbItems("1"))
        IniCombo(cmbRegulacion, regulacion, "0")

    End Sub
    Public Sub IniCmbBandeja()
        Dim bandeja As New List(Of cmbItems)

        bandeja.Add(New cmbItems("K0"))
        bandeja.Add(New cmbItems("KH"))
        IniCombo(cmbBandeja, bandeja, "K0")

    End Sub

    Public Sub IniCmbBomba()
        Dim bomba As New List(Of cmbItems)

        bomba.Add(New cmbItems("0"))
        bomba.Add(New cmbItems("1"))
        IniCombo(cmbBomba, bomba, "0")

    End Sub

    Public Sub IniCmbUso()
        Try
            Dim uso As New List(Of cmbItems)

            ' Contains is a substring test: R3 yields R, C, AC and AV; R1 matches only "R1,R3" and
            ' yields C; L4 yields AA alone through the case-insensitive = test.
            If "R3".Contains(cmbInstalacion.SelectedValue) Then
                uso.Add(New cmbItems("R", IdiomaObj("U01", idiomaForm.getListadoDT)))
            End If

            If "R1,R3".Contains(cmbInstalacion.SelectedValue) Then
                uso.Add(New cmbItems("C", IdiomaObj("U02", idiomaForm.getListadoDT)))
            End If

            If "R3".Contains(cmbInstalacion.SelectedValue) Then
                uso.Add(New cmbItems("AC", IdiomaObj("U03", idiomaForm.getListadoDT)))
            End If

            If "R3".Contains(cmbInstalacion.SelectedValue) Then
                uso.Add(New cmbItems("AV", IdiomaObj("U04", idiomaForm.getListadoDT)))
            End If

            If cmbInstalacion.SelectedValue = "L4" Then
                uso.Add(New cmbItems("AA", IdiomaObj("U05", idiomaForm.getListadoDT)))
            End If
            ' No default ID is passed, so the selection is whatever IniCombo picks for this list.
            IniCombo(cmbUso, uso)

        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    Private Sub cmbUso_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbUso.SelectedValueChanged
        ' VALCL is rebuilt first, so the VALFR rule then reads the freshly rebuilt VALCL
        ' selection. Calor_Frio and SacaPic follow with the final valve state.
        IniCmbVALCL()
        IniCmbVALFR()
        Calor_Frio()
        SacaPic()
    End Sub

    ''' <summary>
    ''' Three input-mode pairs with fixed display texts; changing the selection calls Entrada.
    ''' </summary>
    Public Sub IniCmbEntra()
        Try
            Dim ent As New List(Of cmbItems)
            ent.Add(New cmbItems("VZUPS", "VL + ps"))
            ent.Add(New cmbItems("VZUV", "VL + V"))
            ent.Add(New cmbItems("PSV", "ps  + V"))
            IniCombo(cmbEntra, ent)

        Catch ex As Exception
            objError.MsgAnexo = "AQUARIS"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub cmbEntra_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEntra.SelectedValueChanged
        Entrada()
    End Sub

    ''' <summary>
    ''' The two calculation modes take their display texts from the language table.
    ''' </summary>
    Public Sub IniCmbCalculo()
        Try
            Dim cal As New List(Of cmbItems)
            cal.Add(New cmbItems("flow", IdiomaObj("CA01", idiomaForm.getListadoDT)))
            cal.Add(New cmbItems("temp", IdiomaObj("CA02", idiomaForm.getListadoDT)))
            IniCombo(cmbCalculo, cal)

        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

End Class
