' Sets up the CTT form on load: it creates the filter and the CTT service, loads the form's
' language texts, lays out the panels and tab order, shows the image and help page, and runs any
' pending start data. The other methods fill the usage and unit combos, reset the input text boxes
' from a calculation-values object, and move the splitter when the image panel is shown or hidden.
' Option Compare Text makes string comparisons here, such as the panel Tag and Name checks,
' case-insensitive.
Option Compare Text

Imports belvovia.controles
Imports belvovia.controles.comun
Imports belvovia.datos.Excepcion
Imports belvovia.datos.Aplicacion.Grupos
Imports SelroLix.CTT
Imports SelroLix.CTT.DTOs

Partial Public Class frmCTT
    Inherits belvovia.controles.frmBaseA

#Region " Metodos "
    Private Sub frmCTT_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Passes "Linear" if the linear BIM flag is set, otherwise "Trimble" if the Trimble
            ' flag is set, otherwise an empty string.
            tsMenuBIMCheck(If(superFrm.withBIMLinear, "Linear", If(superFrm.withBIMTrimble, "Trimble", "")))
            Name = "frmCTT"
            ' Turns off the runtime check that throws when a control is accessed from a thread
            ' other than the one that created it.
            CheckForIllegalCrossThreadCalls = False
            _CTTFilter = New CttDTO

            ' The service is given the form's language so its results match the interface.
            _iModel = New CTTService With {.Idioma = _idioma}

            spcGrande.Panel2MinSize = 240

            'Idioma
            idiomaForm = New clsIdiomas(_idioma, Name)
            ' Must run after idiomaForm is created, because it reads that object's text list.
            CargarIdiomas()

            ' Places only the direct child panels of the left splitter pane.
            iniciaCapas(spcGrande.Panel1)

            Botonera.VB_Load()
            Tabulame()
            ReseteaCh()
            picCTT.Image = rm.GetObject("CTT")
            Navegar(superFrm.rutaGaleria & "HELP\CTT.mht")

            ' Start data is handed to lanzame once and then deleted.
            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch ex As clsError
            ' clsError exceptions are shown as they are; any other exception is wrapped in
            ' objError with "CTT" as its annex.
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "CTT"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)

            Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub iniciaCapas(pnl As Control)
        Dim ctl As Control

        For Each ctl In pnl.Controls
            If TypeOf ctl Is Windows.Forms.Panel Then
                ' Only panels with a non-empty Tag are treated as layers; they all go to (4,22)
                ' and are 980 wide.
                If CType(ctl, Panel).Tag <> "" Then
                    CType(ctl, Panel).Location = New Point(4, 22)

                    ' The image panel is 552 high; every other layer panel is 350 high.
                    If CType(ctl, Panel).Name = "spnImg" Then
                        CType(ctl, Panel).Size = New Size(980, 552)
                    Else
                        CType(ctl, Panel).Size = New Size(980, 350)
                    End If
                End If
            End If
        Next
    End Sub

    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            ' The minimum size is lowered before the splitter moves to 572, so the move is not
            ' limited by the 240 minimum set at load.
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            spcGrande.SplitterDistance = 375
            ' Locks the right pane to the width that is left: a 1000-wide splitter with distance
            ' 375 gives a minimum of 625.
            spcGrande.Panel2MinSize = spcGrande.Width - spcGrande.SplitterDistance
        End If
    End Sub

    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles spnInicio.Paint, picCTT.Paint, spnResultado.Paint
        Using pen As New Pen(Color.DarkGray, 2)
            ' Draws a 2-pixel dark gray border inset by 1 pixel. Width and Height are read from
            ' sender through late binding.
            e.Graphics.DrawRectangle(pen, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    Public Overrides Sub control_Enter(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then Calcula()
    End Sub
    Public Sub Tabulame()
        Dim StrCelda As String = ""

        ' Each non-empty name in the order array gets TabIndex equal to its position plus one. If
        ' a lookup fails, that control is skipped and the loop goes on.
        For nCelda As Integer = 0 To (kOrdenTabControles.Length - 1)
            StrCelda = kOrdenTabControles(nCelda)

            Try
                If StrCelda <> "" Then FormCtrlByName(StrCelda).TabIndex = nCelda + 1
            Catch
            End Try
        Next
    End Sub
    Public Sub iniValues()
        Try
            Dim _Valores_Calculo As New CttValuesCalc

            ' Every field is converted with CInt or CDbl, so non-numeric text throws and goes to
            ' the generic catch before any box is rewritten.
            _Valores_Calculo.fill(CInt(txtVr.Text), CDbl(txtTEW_F.Text), CDbl(txtTSW_F.Text), CDbl(txtTR_F.Text), CDbl(txtHR_F.Text), CDbl(txtCW_F.Text), CDbl(txtTEW_C.Text), CDbl(txtTSW_C.Text), CDbl(txtTR_C.Text), CDbl(txtHR_C.Text), CDbl(txtCW_C.Text), CInt(txtVpr.Text), CDbl(txtTPR_F.Text), CDbl(txtHRP_F.Text), CDbl(txtTPR_C.Text), CDbl(txtHRP_C.Text))

            _Valores_Calculo.initialize(cmbUso.SelectedValue)
            ' Altitude is reset to 0, and the Vr box is refilled from the service using the
            ' selected range.
            txtAltitud.Text = Format(0, "#0")
            txtVr.Text = _iModel.VzuVal(cmbGama.SelectedValue)

            txtTEW_F.Text = _Valores_Calculo.Tewf.ToString("#0.0")
            txtTSW_F.Text = _Valores_Calculo.Tswf.ToString("#0.0")
            txtTR_F.Text = _Valores_Calculo.Trf.ToString("#0.0")
            txtHR_F.Text = _Valores_Calculo.Hrf.ToString("#0")
            txtCW_F.Text = _Valores_Calculo.Cwf.ToString("#0")
            txtTEW_C.Text = _Valores_Calculo.Tewc.ToString("#0.0")
            txtTSW_C.Text = _Valores_Calculo.Tswc.ToString("#0.0")
            txtTR_C.Text = _Valores_Calculo.Trc.ToString("#0.0")
            txtHR_C.Text = _Valores_Calculo.Hrc.ToString("#0")
            txtCW_C.Text = _Valores_Calculo.Cwc.ToString("#0")
            txtVpr.Text = _Valores_Calculo.Vpr.ToString("#0.0")
            txtTPR_F.Text = _Valores_Calculo.Tprf.ToString("#0.0")
            txtTPR_C.Text = _Valores_Calculo.Tprc.ToString("#0.0")
            txtHRP_F.Text = _Valores_Calculo.Hrf.ToString("#0")
            txtHRP_C.Text = _Valores_Calculo.Hrc.ToString("#0")
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "CTT"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbUso()
        Try
            Dim lstDatos As New List(Of cmbItems)

            lstDatos.Add(New cmbItems("R", IdiomaObj("U01", idiomaForm.getListadoDT)))
            lstDatos.Add(New cmbItems("C", IdiomaObj("U02", idiomaForm.getListadoDT)))
            lstDatos.Add(New cmbItems("AC", IdiomaObj("U03", idiomaForm.getListadoDT)))
            lstDatos.Add(New cmbItems("AV", IdiomaObj("U04", idiomaForm.getListadoDT)))

            ' The four usage codes get localized labels, and "R" is selected by default.
            IniCombo(cmbUso, lstDatos, "R")
        Catch ex As Exception
            objError.MsgAnexo = "CTT"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub cmbUso_Changed(sender As Object, e As EventArgs) Handles cmbUso.SelectedValueChanged

        ' A usage change updates the picture, the heating/cooling fields and then the primary-air
        ' fields, in that order.
        SacaPic()
        Calor_Frio()
        aireprimario()
    End Sub

    Public Sub IniCmbVrVar()
        Try
            Dim lstDatos As New List(Of cmbItems)

            lstDatos.Add(New cmbItems("vmh", "m³/h"))
            lstDatos.Add(New cmbItems("vls", "l/s"))
            lstDatos.Add(New cmbItems("volt", "V"))
            lstDatos.Add(New cmbItems("tpc", "%"))

            ' The combo offers m³/h, l/s, V and %, and "vmh" (m³/h) is selected by default.
            IniCombo(cmbVrVar, lstDatos, "vmh")
        Catch ex As Exception
            objError.MsgAnexo = "CTT"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#End Region

End Class
