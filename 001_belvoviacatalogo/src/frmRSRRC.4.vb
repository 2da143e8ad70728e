' Computes the selection results for three ductwork elements on the form: a damper (BK), a
' regulator (VR), and either an RS-RR component or an RR element. For BK and VR, form inputs are
' loaded into a calculation model, Iniciame is run and then the model calculation, and a single
' result row is required. The rounded results go into text boxes, and eight octave-band levels (63
' to 8000 Hz) go into dbBK or dbVR. The RS-RR calculation takes the sum of those two band sets as
' its starting spectrum, so every BK or VR recalculation clears the RS results through limpiaRS.
' The flags cBK, cVR and cRS record which sections are complete before repasaDatos runs. With
' Option Compare Text, the string tests such as SelectedItem = "---" ignore case.
Option Compare Text

Imports BELVOVIA.Calculators.SoldeVo
Imports PelnoNia.Silenciadores
Imports belvovia.datos

Partial Public Class frmRSRRC
    Inherits belvovia.controles.frmBase

    ''' <summary>
    ''' fichaRevisada runs first, so a failed check throws before any model is built. The order
    ''' Iniciame, misModelos, getModelos must be kept, because the table is only filled by the
    ''' calculation step.
    ''' </summary>
    Public Sub calculaBK()
        Try
            'Funcion comprueba si la ficha ha sido revisada
            fichaRevisada()

            modBK = New Compuertas.clsBK 'BELVOVIA.Calculators.SoldeVo/Compuertas, Load model 
            modBK.Modelo = "BSK-RPR"
            ' The model is never run below a speed of 2. For example, miVs 1.5 is sent as 2, and
            ' the results are scaled down further on to compensate.
            modBK.VS = IIf(miVs < 2, 2, miVs)
            ' Only the first two values returned by VzuLim for the chosen diameter are used, as
            ' the lower and upper limits.
            Dim mi As Integer() = modBK.VzuLim("BSK-RPR", txtNW.SelectedItem, 0)
            modBK.limitesVZU = {mi(0), mi(1)}
            modBK.limitesVS = {1, 5}
            modBK.limitesAP = {modBK.AptLim("BSK-RPR")(0), modBK.AptLim("BSK-RPR")(1)}
            modBK.limitesLWA = {-80, 80}
            modBK.EJECUTA = cmbEjecuta.SelectedValue
            modBK.ACTUADOR = "M"
            modBK.ASG = ""
            modBK.largo = Me.txtL_BK.Text
            modBK.Diametro = txtNW.Text
            modBK.DiametroX = 0
            modBK.Iniciame() 'check data
            modBK.misModelos() 'calculate
            Dim dt As DataTable = modBK.getModelos 'get models
            ' With zero rows or more than one row, only a message is shown: no fields or band data
            ' are written and cBK is left as it was.
            If dt.Rows.Count = 0 Then '1: check
                MsgBox("ninguno")
            ElseIf dt.Rows.Count > 1 Then
                MsgBox("varios")
            Else
                ' When the model ran at the forced speed 2 instead of miVs, pressure is scaled by
                ' 0.33 and sound levels by 0.94. For example, AP 30 becomes 9.9 and shows as 10,
                ' and LWA 40 becomes 37.6 and shows as 38.
                Dim ampli As Double = IIf(miVs < 2, 0.33, 1)
                Dim ampli2 As Double = IIf(miVs < 2, 0.94, 1)
                Dim fila As DataRow = dt.Rows(0)
                txtLwa_BK.Text = Math.Round(fila("LWAstr") * ampli2)
                txtApt_BK.Text = Math.Round(fila("AP") * ampli)
                ' Stores the eight scaled octave bands in order 63, 125, 250, 500, 1000, 2000,
                ' 4000 and 8000 Hz; calculaRS later reads them through sumaruidos.
                dbBK.add(fila("f63str") * ampli2,
                fila("f125str") * ampli2,
                fila("f250str") * ampli2,
                fila("f500str") * ampli2,
                fila("f1000str") * ampli2,
                fila("f2000str") * ampli2,
                fila("f4000str") * ampli2,
                fila("f8000str") * ampli2)
                cBK = True
                repasaDatos()
            End If
            ' Runs whatever the row count, because any RS result was based on the earlier BK
            ' spectrum and is now stale.
            limpiaRS()
            picFondo.Refresh()
        Catch e As Excepcion.clsError
            msgError(e)
        Catch exs As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = exs
            msgError(objError)
        End Try

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnBK.Click
        calculaBK()
    End Sub

    ''' <summary>
    ''' Fills the VR model list and then registers the APT limits; errors are passed to the caller
    ''' instead of being shown.
    ''' </summary>
    Private Sub ReseteaVR()
        Try
            IniModelosVR()
            limitesFormVR()
        Catch ex As Excepcion.clsError
            Throw ex
        Catch exs As Exception
            objError.Excepcion = exs
            Throw objError
        End Try
    End Sub


    Public Sub IniModelosVR()
        Try
            cmbModelosVR.Items.Clear()
            ' Index 0, "---", means no regulator; the picture handler maps index 1 to the "VR"
            ' image and any other index to "DK".
            Dim uneE As String() = {"---", "VRA-R-E", "DKG-MKA"}
            cmbModelosVR.Items.AddRange(uneE)
            ' After Clear the index is -1, so setting it to 0 raises SelectedIndexChanged and
            ' therefore runs revisaVR.
            cmbModelosVR.SelectedIndex = 0
        Catch ex As Exception
            objError.MsgAnexo = "RRS-RR-C"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


    Private Sub cmbModelosVR_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbModelosVR.SelectedIndexChanged
        Me.picVR.Image = If(Me.cmbModelosVR.SelectedIndex = 0, Nothing, If(Me.cmbModelosVR.SelectedIndex = 1, CType(rm.GetObject("VR"), System.Drawing.Bitmap), CType(rm.GetObject("DK"), System.Drawing.Bitmap)))
        revisaVR()
    End Sub

    ''' <summary>
    ''' Clears both VR and RS results first. Choosing "---" counts the regulator section as complete
    ''' (cVR True) with its inputs disabled. A real model enables the inputs, with a default APT of
    ''' 100 and a length taken from largoVR by diameter index.
    ''' </summary>
    Public Sub revisaVR()
        limpiaVR()
        limpiaRS()

        If cmbModelosVR.SelectedItem = "---" Then
            Me.txtL_VR.Enabled = False
            Me.txtApt_VR.Enabled = False
            btnVR.Enabled = False
            Me.cVR = True
        Else
            Me.txtL_VR.Enabled = True
            Me.txtApt_VR.Enabled = True
            btnVR.Enabled = True
            Me.txtApt_VR.Text = 100.ToString("#0")
            Me.txtL_VR.Text = largoVR(txtNW.SelectedIndex)
        End If

        repasaDatos()
        picFondo.Refresh()
    End Sub

    Public Sub limpiaVR()
        Me.cVR = False
        Me.txtL_VR.Text = 0.ToString("#0")
        Me.txtApt_VR.Text = 0.ToString("#0")
        txtLwaST_VR.Text = 0.ToString("#0")
        txtLwaAB_VR.Text = 0.ToString("#0")
        If Me.cmbModelosVR.SelectedItem <> "---" Then
            Me.txtApt_VR.Text = 100.ToString("#0")
            Me.txtL_VR.Text = largoVR(txtNW.SelectedIndex)
        End If
        ' Clears the stored VR bands so that sumaruidos does not reuse stale values.
        dbVR.del()
    End Sub

    ''' <summary>
    ''' Unlike BK, here the APT typed by the user is an input, so frVR checks it before the model is
    ''' built and throws if it is zero or out of range.
    ''' </summary>
    Public Sub calculaVR()
        Try
            'Funcion comprueba si la ficha ha sido revisada
            fichaRevisada()
            frVR()
            modVR = New ZenvaLio.Reguladores.clsVRAOLD
            modVR.Modelo = "VRA"
            modVR.Forma = "R"
            modVR.Construccion = "STANDARD"
            modVR.Motor = "1" 'no soportada en 3-9
            ' The air direction is "Z" when btnImpulsion is checked and "A" otherwise.
            modVR.Aire = IIf(Me.btnImpulsion.Checked = True, "Z", "A")
            modVR.Vs = IIf(miVs < 2, 2, miVs)
            modVR.Ap = CDbl(txtApt_VR.Text)
            ' Diameter 224 is sent as 225; every other diameter is passed through unchanged.
            modVR.Diametro = IIf(txtNW.Text = 224, 225, txtNW.Text)
            modVR.DiametroX = 0
            modVR.LwaSt = 100
            modVR.LwaAb = 100
            modVR.LimitesVs = {2, 12}
            modVR.Iniciame() 'check data
            modVR.LlenaModelos() 'calculate
            Dim dt As DataTable = modVR.GetModelos  'get modelos
            If dt.Rows.Count = 0 Then '1: check
                MsgBox("ninguno")
            ElseIf dt.Rows.Count > 1 Then
                MsgBox("varios")
            Else
                ' Uses the same compensation as BK: pressure times 0.33 and levels times 0.94 when
                ' miVs is below 2.
                Dim ampli As Double = IIf(miVs < 2, 0.33, 1)
                Dim ampli2 As Double = IIf(miVs < 2, 0.94, 1)
                Dim fila As DataRow = dt.Rows(0)
                txtLwaAB_VR.Text = Math.Round(fila("LWAab") * ampli2, 0)
                txtLwaST_VR.Text = Math.Round(fila("LWAst") * ampli2, 0)
                txtApt_VR.Text = Math.Round(fila("AP") * ampli, 0)
                dbVR.add(fila("f63str") * ampli2,
                fila("f125str") * ampli2,
                fila("f250str") * ampli2,
                fila("f500str") * ampli2,
                fila("f1000str") * ampli2,
                fila("f2000str") * ampli2,
                fila("f4000str") * ampli2,
                fila("f8000str") * ampli2)
                cVR = True
                repasaDatos()
            End If
            limpiaRS()
            picFondo.Refresh()
        Catch e As Excepcion.clsError
            msgError(e)
        Catch exs As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = exs
            msgError(objError)
        End Try
    End Sub
    Private Sub btnVR_Click(sender As Object, e As System.EventArgs) Handles btnVR.Click
        calculaVR()
    End Sub

    ''' <summary>
    ''' Each Throw New Exception inside this Try is caught by the second Catch and rethrown as
    ''' objError, so the caller always receives a clsError. An empty field counts as 0, which raises
    ''' error 5210. A value outside the registered limits raises 5201 with the limit text added.
    ''' </summary>
    Private Sub frVR()
        Try
            Me.limitesFormVR()
            If Me.txtApt_VR.Text = "" Then Me.txtApt_VR.Text = 0
            If CDbl(txtApt_VR.Text) <> 0 Then
                If Not LimitesMira("txtApt_VR", txtApt_VR.Text) Then
                    txtApt_VR.Focus()
                    Throw (New Exception(Me.SacaError("5201", controles.superFrm.textosTB) + " APT VR " + vbCrLf + vbCrLf + Me.LimTex("txtApt_VR")))
                End If
            Else
                txtApt_VR.Focus()
                Throw (New Exception(Me.SacaError("5210", controles.superFrm.textosTB)))
            End If
        Catch ex As Excepcion.clsError
            Throw (ex)
        Catch exs As Exception
            objError.Excepcion = exs
            Throw (objError)
        End Try
    End Sub


    Private Sub limitesFormVR()
        Try
            ' Registers APT limits of 50 to 1000 for txtApt_VR and shows the same range in its
            ' tooltip.
            Dim limitesApt As Integer() = {50, 1000}
            LimitesAdd("txtApt_VR", limitesApt(0), limitesApt(1), ttLim(limitesApt(0).ToString, limitesApt(1).ToString))
            Me.ttForm.SetToolTip(txtApt_VR, LimTex("txtApt_VR"))
        Catch ex As Excepcion.clsError
            Throw ex
        Catch exs As Exception
            objError.Excepcion = exs
            Throw objError
        End Try
    End Sub

    Private Sub ReseteaRS()
        Try
            IniModelosRS()
        Catch ex As Excepcion.clsError
            Throw ex
        Catch exs As Exception
            objError.Excepcion = exs
            Throw objError
        End Try
    End Sub

    Public Sub IniModelosRS()
        Try
            cmbModelosRS.Items.Clear()
            ' "RR" leads to the formula in calculaRC, and "RS-RR" leads to the model in calculaRS.
            Dim uneE As String() = {"---", "RR", "RS-RR"}
            cmbModelosRS.Items.AddRange(uneE)
            cmbModelosRS.SelectedIndex = 0
        Catch ex As Exception
            objError.MsgAnexo = "RRS-RR-C"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Setting SelectedIndex here raises txtL_RS_SelectedIndexChanged. A model change therefore
    ''' runs in the order model, then length list, then revisaRS. "---" offers only the length "0".
    ''' </summary>
    Public Sub IniCmbL_RS()
        Try
            txtL_RS.Items.Clear()
            If cmbModelosRS.SelectedItem = "---" Then
                Dim Ls1() As String = {"0"}
                txtL_RS.Items.AddRange(Ls1)
                txtL_RS.SelectedIndex = 0
            Else
                Dim Ls1() As String = {"500", "750", "1000", "1500", "1750", "2000"}
                txtL_RS.Items.AddRange(Ls1)
                txtL_RS.SelectedIndex = 0
            End If
        Catch ex As Exception
            objError.MsgAnexo = "RRS-RR-C"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub cmbModelosRS_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbModelosRS.SelectedIndexChanged
        IniCmbL_RS()
    End Sub

    Private Sub txtL_RS_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles txtL_RS.SelectedIndexChanged
        revisaRS()
    End Sub

    ''' <summary>
    ''' "---" hides the sound fields, disables the button and marks the RS section complete. "RR"
    ''' shows only APT, because calculaRC computes nothing else. "RS-RR" shows every result field.
    ''' </summary>
    Public Sub revisaRS()
        limpiaRS()

        If cmbModelosRS.SelectedItem = "---" Then
            Me.picRS.Image = Nothing
            txtLwa_RS.Visible = False
            lblLwa_RS.Visible = False
            lblLWA_U.Visible = False
            txtLwaST_RS.Visible = False
            lblLwaST_RS.Visible = False
            lblLwaST_RSdb.Visible = False
            btnRS.Enabled = False
            Me.cRS = True
        ElseIf cmbModelosRS.SelectedItem = "RS-RR" Then
            Me.picRS.Image = CType(rm.GetObject("RS"), System.Drawing.Bitmap)
            Me.txtLwa_RS.Visible = True
            lblLwa_RS.Visible = True
            lblLWA_U.Visible = True
            Me.txtLwaST_RS.Visible = True
            lblLwaST_RS.Visible = True
            lblLwaST_RSdb.Visible = True
            btnRS.Enabled = True
        ElseIf cmbModelosRS.SelectedItem = "RR" Then
            Me.picRS.Image = CType(rm.GetObject("CC"), System.Drawing.Bitmap)
            Me.txtLwa_RS.Visible = False
            lblLwa_RS.Visible = False
            lblLWA_U.Visible = False
            Me.txtLwaST_RS.Visible = False
            lblLwaST_RS.Visible = False
            lblLwaST_RSdb.Visible = False
            btnRS.Enabled = True
        End If
        repasaDatos()

        picFondo.Refresh()
    End Sub

    ''' <summary>
    ''' APT = 0.0135 × (L/1000) / (D/1000)^1.22 × Vs^1.82, since ^ binds tighter than / and ×. For
    ''' example, L 1000, D 500 and Vs 10 give 0.0135 × 1 / 0.429 × 66.1 ≈ 2.08, rounded to 2.
    ''' </summary>
    Public Sub calculaRC()
        Try
            txtApt_RS.Text = Math.Round((0.0135 * (CInt(txtL_RS.Text) / 1000 / (CInt(txtNW.Text) / 1000) ^ 1.22) * (miVs ^ 1.82)), 0)
            Me.cRS = True
            repasaDatos()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The element dimensions come from the dimRS and pRS tables by diameter index, and VC, VS, APT
    ''' and LWA are set to the second entry of their model limits. The starting spectrum is the
    ''' combined BK and VR bands, each converted to Integer with CInt rounding.
    ''' </summary>
    Public Sub calculaRS()
        Try
            modRS = New clsRS
            modRS.Modelo = "RS-RR"
            modRS.DiametroX = 0
            modRS.LongitudX = 0
            modRS.ParedX = 0
            modRS.Diametro = dimRS(txtNW.SelectedIndex)
            modRS.Longitud = Me.txtL_RS.Text
            modRS.Pared = pRS(txtNW.SelectedIndex)
            modRS.VZU = miVzu
            modRS.VC = modRS.VcLim(1)
            modRS.VS = modRS.VsLim(1)
            modRS.APT = modRS.AptLim(1)
            modRS.LWA = modRS.LwaLim(1)

            Dim adico As dba = sumaruidos(dbBK, dbVR)
            Dim puntero As Integer() = {CInt(adico.f63), CInt(adico.f125), CInt(adico.f250), CInt(adico.f500), CInt(adico.f1000), CInt(adico.f2000), CInt(adico.f4000), CInt(adico.f8000)}
            modRS.Inicial = puntero
            modRS.Calculo = 1
            modRS.Iniciame() 'check data
            modRS.llenaModelos() 'calculate
            Dim dt As DataTable = modRS.getModelos 'get models
            If dt.Rows.Count = 0 Then '1: check
                MsgBox("ninguno")
            ElseIf dt.Rows.Count > 1 Then
                MsgBox("varios")
            Else
                ' Lwa and DBA are written as returned; only APT is corrected, by the cRSapt factor
                ' for the current diameter index.
                txtLwaST_RS.Text = dt.Rows(0)("Lwa")
                txtLwa_RS.Text = dt.Rows(0)("DBA")
                txtApt_RS.Text = Math.Round(dt.Rows(0)("APT") * cRSapt(txtNW.SelectedIndex), 0)
                cRS = True
                repasaDatos()
            End If
        Catch e As Excepcion.clsError
            msgError(e)
        Catch ex As Exception
            objError.MsgAnexo = "RRS-RR-C"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' The button is disabled for "---", so the Else branch handles "RR". fichaRevisada runs before
    ''' either calculation.
    ''' </summary>
    Private Sub btnRS_Click(sender As Object, e As System.EventArgs) Handles btnRS.Click
        Try
            'Funcion comprueba si la ficha ha sido revisada
            fichaRevisada()

            If cmbModelosRS.SelectedItem = "RS-RR" Then
                calculaRS()
            Else
                calculaRC()
            End If

            picFondo.Refresh()
        Catch ex As Excepcion.clsError
            msgError(ex)
        Catch exs As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = exs
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Called after every BK, VR or RS-model change. It sets cRS False so that repasaDatos treats
    ''' the RS section as not yet calculated.
    ''' </summary>
    Public Sub limpiaRS()
        Me.cRS = False
        Me.txtApt_RS.Text = 0.ToString("#0")
        Me.txtLwa_RS.Text = 0.ToString("#0")
        Me.txtLwaST_RS.Text = 0.ToString("#0")
    End Sub

    ''' <summary>
    ''' Loads the DBB picture from the form resources; any failure is passed to the caller as a
    ''' clsError.
    ''' </summary>
    Private Sub ReseteaDBB()
        Try
            picDBB.Image = CType(rm.GetObject("DBB"), System.Drawing.Bitmap)
        Catch ex As Excepcion.clsError
            Throw ex
        Catch exs As Exception
            objError.Excepcion = exs
            Throw objError
        End Try
    End Sub
End Class
