' Partial form class that sets up the CNVA selection screen and keeps its inputs consistent. The
' IniCmb methods fill combo boxes with fixed code lists, and iniValues resets the text boxes from
' a CnvaValuesCalc. The change handlers enable or disable the _F and _C field groups, swap
' pictures and convert flow units, and most of them end with iniValues and/or limitesForm, so a
' selection change both resets the defaults and reapplies limits. OldVr and lVpr hold the previous
' unit of txtVr and the previous lstVpr index, so a conversion knows which way to go. Option
' Compare Text makes every SelectedValue string comparison in this file case-insensitive.
Option Compare Text

#Region "Imports"

Imports belvovia.controles.comun
Imports SelroLix.CNVA

#End Region

Partial Public Class frmCNVA
  Inherits controles.frmBaseA
  Implements IFrmProducts
  Implements IFrmCNVA


#Region "Declaraciones"


#End Region

#Region "CargaValoresIni"

  ''' <summary>
  ''' Rebuilds every input default from the current height, NL, tube count and use, and overwrites
  ''' whatever the user had typed.
  ''' </summary>
  Public Sub iniValues()
    Try
      Dim iniSl As New CnvaValuesCalc
      ' Fill receives the current texts before they are overwritten below, so the calculator
      ' starts from the user's values.
      iniSl.Fill(txtVr.Text, txtTEW_F.Text, txtTSW_F.Text, txtTR_F.Text, txtHR_F.Text, txtCW_F.Text, txtTEW_C.Text, txtTSW_C.Text, txtTR_C.Text, txtHR_C.Text, txtCW_C.Text, txtVpr.Text, txtTPR_F.Text, txtHRP_F.Text, txtTPR_C.Text, txtHRP_C.Text)
      ' Tube count is "2" when btnT2 is checked and "4" in any other state.
      iniSl.Initialize(cmbH.SelectedValue, cmbNL.SelectedValue, If(btnT2.Checked, "2", "4"), cmbUso.SelectedValue)
      txtAltitud.Text = Format(0, "#0")
      txtVr.Text = 100.ToString("#0")
      ' Setting the unit to "tpc" raises cmbVr_SelectedIndexChanged only when the value actually
      ' changes, so OldVr is also set on the next line to keep it in step when the combo is empty
      ' or already on "tpc".
      If cmbVrVar.Items.Count > 0 Then cmbVrVar.SelectedValue = "tpc"
      OldVr = "tpc"
      txtTEW_F.Text = iniSl.Tewf.ToString("#0.0")
      txtTSW_F.Text = iniSl.Tswf.ToString("#0.0")
      txtTR_F.Text = iniSl.Trf.ToString("#0.0")
      txtHR_F.Text = iniSl.Hrf.ToString("#0.0")
      txtCW_F.Text = iniSl.Cwf.ToString("#0.0")
      txtTEW_C.Text = iniSl.Tewc.ToString("#0.0")
      txtTSW_C.Text = iniSl.Tswc.ToString("#0.0")
      txtTR_C.Text = iniSl.Trc.ToString("#0.0")
      txtHR_C.Text = iniSl.Hrc.ToString("#0.0")
      txtCW_C.Text = iniSl.Cwc.ToString("#0.0")
      txtVpr.Text = iniSl.Vpr.ToString("#0.0")
      txtTPR_F.Text = iniSl.Tprf.ToString("#0.0")
      txtTPR_C.Text = iniSl.Tprc.ToString("#0.0")
      ' The HRP boxes take the same Hrf and Hrc values as the HR boxes.
      txtHRP_F.Text = iniSl.Hrf.ToString("#0.0")
      txtHRP_C.Text = iniSl.Hrc.ToString("#0.0")
    Catch ex As belvovia.datos.Excepcion.clsError
      msgError(ex)
    Catch ex As Exception
      objError.MsgAnexo = "CNVA"
      objError.Excepcion = ex
      msgError(objError)
    End Try
  End Sub

#End Region

#Region "Inicialización de Comboboxs"

  ''' <summary>
  ''' The codes "tpc", "vmh" and "vls" are the cases that cmbVr_SelectedIndexChanged switches on.
  ''' </summary>
  Public Sub IniCmbVrVar()
    Try
      Dim cmbList As New List(Of cmbItems)()
      cmbList.Add(New cmbItems("tpc", "%"))
      cmbList.Add(New cmbItems("vmh", "m³/h"))
      cmbList.Add(New cmbItems("vls", "l/s"))
      IniCombo(cmbVrVar, cmbList, "")
    Catch ex As Exception
      objError.MsgAnexo = "CNVA"
      objError.Excepcion = ex
      msgError(objError)
    End Try
  End Sub

  ''' <summary>
  ''' The codes "R", "C" and "A" drive Calor_Frio, flowTemp, aireprimario and SacaPic, and the
  ''' display texts come from the form's language table.
  ''' </summary>
  Public Sub IniCmbUso()
    Try
      Dim cmbList As New List(Of cmbItems)()
      cmbList.Add(New cmbItems("R", IdiomaObj("U01", idiomaForm.getListadoDT())))
      cmbList.Add(New cmbItems("C", IdiomaObj("U02", idiomaForm.getListadoDT())))
      cmbList.Add(New cmbItems("A", IdiomaObj("U03", idiomaForm.getListadoDT())))
      IniCombo(cmbUso, cmbList, "")
    Catch ex As Exception
      objError.MsgAnexo = "CNVA"
      objError.Excepcion = ex
      msgError(objError)
    End Try
  End Sub

  ''' <summary>
  ''' flowTemp treats "flow" specially and handles any other value, including "temp", in its else
  ''' branch.
  ''' </summary>
  Public Sub IniCmbCalculo()
    Try
      Dim cmbList As New List(Of cmbItems)()
      cmbList.Add(New cmbItems("flow", IdiomaObj("CA01", idiomaForm.getListadoDT())))
      cmbList.Add(New cmbItems("temp", IdiomaObj("CA02", idiomaForm.getListadoDT())))
      IniCombo(cmbCalculo, cmbList, "")
    Catch ex As Exception
      objError.MsgAnexo = "CNVA"
      objError.Excepcion = ex
      msgError(objError)
    End Try
  End Sub

  Public Sub IniCmbModelos()
    Try
      Dim cmbList As New List(Of cmbItems)
      cmbList.Add(New cmbItems("CNVA", ""))
      IniCombo(cmbModelo, cmbList, "")
    Catch ex As Exception
      objError.MsgAnexo = "CNVA"
      objError.Excepcion = ex
      msgError(objError)
    End Try
  End Sub

  ''' <summary>
  ''' The height code goes into Initialize and VRVal and into the picture name built by SacaPic, and
  ''' "106" also locks cmbUso.
  ''' </summary>
  Public Sub IniCmbAlturas()
    Try
      Dim cmbList As New List(Of cmbItems)()
      cmbList.Add(New cmbItems("106", ""))
      cmbList.Add(New cmbItems("150", ""))
      cmbList.Add(New cmbItems("190", ""))
      IniCombo(cmbH, cmbList, "")
    Catch ex As Exception
      objError.MsgAnexo = "CNVA"
      objError.Excepcion = ex
      msgError(objError)
    End Try
  End Sub

  ''' <summary>
  ''' The NL code is passed to CnvaValuesCalc.Initialize and to iModel.VRVal.
  ''' </summary>
  Public Sub IniCmbNL()
    Try
      Dim cmbList As New List(Of cmbItems)()
      cmbList.Add(New cmbItems("0", ""))
      cmbList.Add(New cmbItems("N1", ""))
      cmbList.Add(New cmbItems("N2", ""))
      cmbList.Add(New cmbItems("N3", ""))
      IniCombo(cmbNL, cmbList, "")
    Catch ex As Exception
      objError.MsgAnexo = "CNVA"
      objError.Excepcion = ex
      msgError(objError)
    End Try
  End Sub

#End Region

#Region "Eventos de Interface"

  ''' <summary>
  ''' Handles cmbH, not cmbModelo. When the height is "106" the use is forced to "C" and locked;
  ''' otherwise it is reset to "R" and unlocked. Setting cmbUso.SelectedValue raises cmbUso_Changed
  ''' when the value changes, so the field groups are updated before iniValues and limitesForm run.
  ''' </summary>
  Private Sub cmbModelo_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles cmbH.SelectedValueChanged
    picCNV.Image = CType(rm.GetObject("CNVA"), System.Drawing.Bitmap)
    If Not (IsNothing(DirectCast(sender, ComboBox).SelectedValue)) Then
      IniCmbBocasDim()
    End If
    ' AndAlso skips the comparison when nothing is selected.
    If Not (IsNothing(DirectCast(sender, ComboBox).SelectedValue)) AndAlso (DirectCast(sender, ComboBox).SelectedValue = "106") Then
      cmbUso.SelectedValue = "C"
      cmbUso.Enabled = False
    Else
      cmbUso.SelectedValue = "R"
      cmbUso.Enabled = True
    End If
    IniCmbBomba()
    SacaPic()
    iniValues()
    limitesForm()
  End Sub

  Private Sub cmbNl_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles cmbNL.SelectedValueChanged
    iniValues()
    limitesForm()
  End Sub

  Private Sub cmbUso_Changed(sender As Object, e As EventArgs) Handles cmbUso.SelectedValueChanged
    Calor_Frio()
    aireprimario()
    SacaPic()
  End Sub

  ''' <summary>
  ''' Both radio buttons raise CheckedChanged when the selection switches, so this handler runs
  ''' twice for one toggle.
  ''' </summary>
  Private Sub cmbTubos_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles btnT2.CheckedChanged, btnT4.CheckedChanged
    flowTemp()
    SacaPic()
    iniValues()
    limitesForm()
  End Sub

  Private Sub cmbCalculo_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles cmbCalculo.SelectedValueChanged
    flowTemp()
  End Sub
#End Region

  ''' <summary>
  ''' "R" enables only the _F group and forces two tubes, "C" enables only the _C group, and "A"
  ''' enables both and selects four tubes while still allowing two. Any other value leaves the
  ''' enabled states unchanged. flowTemp must run last because it overrides the TSW and CW states
  ''' set here.
  ''' </summary>
  Sub Calor_Frio()

    'Cálculo Frio o Calor
    If cmbUso.SelectedValue = "R" Then
      btnT2.Enabled = True
      ' Checking btnT2 raises cmbTubos_Changed, which re-runs iniValues and limitesForm.
      btnT2.Checked = True
      btnT4.Enabled = False
      txtTEW_F.Enabled = True
      txtTSW_F.Enabled = True
      txtTR_F.Enabled = True
      txtHR_F.Enabled = True
      txtCW_F.Enabled = True
      txtTPR_F.Enabled = True
      txtHRP_F.Enabled = True

      txtTEW_C.Enabled = False
      txtTSW_C.Enabled = False
      txtTR_C.Enabled = False
      txtHR_C.Enabled = False
      txtCW_C.Enabled = False
      txtTPR_C.Enabled = False
      txtHRP_C.Enabled = False
    ElseIf cmbUso.SelectedValue = "C" Then
      btnT2.Enabled = True
      btnT2.Checked = True
      btnT4.Enabled = False
      txtTEW_F.Enabled = False
      txtTSW_F.Enabled = False
      txtTR_F.Enabled = False
      txtHR_F.Enabled = False
      txtCW_F.Enabled = False
      txtTPR_F.Enabled = False
      txtHRP_F.Enabled = False

      txtTEW_C.Enabled = True
      txtTSW_C.Enabled = True
      txtTR_C.Enabled = True
      txtHR_C.Enabled = True
      txtCW_C.Enabled = True
      txtTPR_C.Enabled = True
      txtHRP_C.Enabled = True
    ElseIf cmbUso.SelectedValue = "A" Then
      btnT4.Enabled = True
      btnT4.Checked = True
      btnT2.Enabled = True
      txtTEW_F.Enabled = True
      txtTSW_F.Enabled = True
      txtTR_F.Enabled = True
      txtHR_F.Enabled = True
      txtCW_F.Enabled = True
      txtTPR_F.Enabled = True
      txtHRP_F.Enabled = True

      txtTEW_C.Enabled = True
      txtTSW_C.Enabled = True
      txtTR_C.Enabled = True
      txtHR_C.Enabled = True
      txtCW_C.Enabled = True
      txtTPR_C.Enabled = True
      txtHRP_C.Enabled = True
    End If

    flowTemp()
    SacaPic()
  End Sub
  ''' <summary>
  ''' First disables TSW and CW in both groups, then enables one field per active group: CW in
  ''' "flow" mode and TSW otherwise. The _F group is skipped for use "C" and the _C group for use
  ''' "R". Example: "temp" with "A" enables both TSW boxes and leaves both CW boxes disabled.
  ''' </summary>
  Private Sub flowTemp()
    txtTSW_F.Enabled = False
    txtTSW_C.Enabled = False
    txtCW_F.Enabled = False
    txtCW_C.Enabled = False
    If cmbCalculo.SelectedValue = "flow" Then
      If cmbUso.SelectedValue <> "C" Then
        txtCW_F.Enabled = True
      End If
      If cmbUso.SelectedValue <> "R" Then
        txtCW_C.Enabled = True
      End If
    Else
      If cmbUso.SelectedValue <> "C" Then
        txtTSW_F.Enabled = True
      End If
      If cmbUso.SelectedValue <> "R" Then
        txtTSW_C.Enabled = True
      End If

    End If

  End Sub
  ''' <summary>
  ''' Only ever sets Enabled to True, so disabling the TPR boxes is left to Calor_Frio.
  ''' </summary>
  Private Sub aireprimario()
    If pnPrimario.Visible = True Then
      If cmbUso.SelectedValue = "R" OrElse cmbUso.SelectedValue = "A" Then
        txtTPR_F.Enabled = True
      End If
      If cmbUso.SelectedValue = "C" OrElse cmbUso.SelectedValue = "A" Then
        txtTPR_C.Enabled = True
      End If
    End If
    limitesForm()
  End Sub
  Private Sub cmbVr_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbVrVar.SelectedValueChanged
    ' The value is parsed before the unit changes. Non-numeric text in txtVr is read as 0.
    Dim unitario As String = CType(sender, ComboBox).SelectedValue
    Dim valor As Double
    Double.TryParse(txtVr.Text, valor)
    ' From "tpc", the new value comes from iModel.VRVal for the current height and NL instead of
    ' the typed percentage. Between m³/h and l/s the factor is 3.6, so 36 m³/h becomes 10.0 l/s.
    ' Returning to "tpc" always resets the value to 100.
    Select Case unitario
      Case "tpc"
        pnRegulacion.Enabled = True
        txtVr.Text = 100
      Case "vmh"
        ' Leaving the percentage unit clears the rpm radio buttons and disables pnRegulacion.
        btnRpm25u.Checked = False
        btnRpm50u.Checked = False
        btnRpm75u.Checked = False
        btnRpm100u.Checked = False
        pnRegulacion.Enabled = False
        If OldVr = "tpc" Then txtVr.Text = iModel.VRVal(cmbH.SelectedValue, cmbNL.SelectedValue)
        If OldVr = "vls" Then txtVr.Text = (valor * 3.6).ToString("#0.0")
      Case "vls"
        btnRpm25u.Checked = False
        btnRpm50u.Checked = False
        btnRpm75u.Checked = False
        btnRpm100u.Checked = False
        pnRegulacion.Enabled = False
        If OldVr = "tpc" Then txtVr.Text = (iModel.VRVal(cmbH.SelectedValue, cmbNL.SelectedValue) / 3.6).ToString("#0.0")
        If OldVr = "vmh" Then txtVr.Text = (valor / 3.6).ToString("#0.0")
    End Select
    ' Updated after the conversion so the next change knows the source unit.
    OldVr = unitario
    limitesForm()
  End Sub

#Region "Parametros Tubular"

  ''' <summary>
  ''' Converts txtVpr only when the index really changes: index 0 multiplies by 3.6 and any other
  ''' index divides by it. For example, 10 becomes 36.0 on a move to index 0.
  ''' </summary>
  Private Sub lstVpr_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstVpr.SelectedValueChanged
    Dim Valor As Double = CType(txtVpr.Text, Double)
    If lVpr <> sender.SelectedIndex Then
      If sender.SelectedIndex = 0 Then
        txtVpr.Text = (Valor * 3.6).ToString("#0.0")
      Else
        txtVpr.Text = (Valor / 3.6).ToString("#0.0")
      End If
    End If
    lVpr = sender.SelectedIndex
    limitesForm()
  End Sub

#End Region

#Region "Pictrure"

  ''' <summary>
  ''' The resource name is "CNVA", then the height, then a suffix: "2F" for "R", "2C" for "C", and
  ''' otherwise "2FC" or "4FC" depending on btnT2. Example: height 150, use "A" and four tubes give
  ''' "CNVA1504FC".
  ''' </summary>
  Private Sub SacaPic()
    Dim nomFoto As String
    nomFoto = "CNVA" & cmbH.SelectedValue

    If cmbUso.SelectedValue = "R" Or cmbUso.SelectedValue = "C" Then
      nomFoto = nomFoto & IIf(cmbUso.SelectedValue = "R", "2F", "2C")
    Else
      nomFoto = nomFoto & IIf(btnT2.Checked, "2FC", "4FC")
    End If
    picDibu.Image = CType(rm.GetObject(nomFoto), System.Drawing.Bitmap)
  End Sub

#End Region

#Region "Aire Primario"

  ''' <summary>
  ''' "P0" hides the primary-air panel and zeroes txtVpr, so aireprimario then leaves the TPR boxes
  ''' as they are.
  ''' </summary>
  Private Sub cmbBoca_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles cmbBocas.SelectedValueChanged
    pnPrimario.Visible = Not (cmbBocas.SelectedValue = "P0")
    If cmbBocas.SelectedValue = "P0" Then
      txtVpr.Text = 0.ToString("#0.0")
    End If
    aireprimario()
  End Sub
#End Region

  ''' <summary>
  ''' The same combo is also handled on SelectedValueChanged by cmbBoca_Changed, and this handler
  ''' only rebuilds the connection dimensions.
  ''' </summary>
  Private Sub cmbConexPrincipal_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBocas.SelectedIndexChanged
    If Not (IsNothing(DirectCast(sender, ComboBox).SelectedValue)) Then
      IniCmbBocasDim()
    End If
  End Sub

#Region "Remates, Rejillas y Aíslamiento"
  ''' <summary>
  ''' "E2" is passed as IniCombo's third argument, where the combos above pass an empty string.
  ''' </summary>
  Public Sub IniCmbRemates()
    Try
      Dim cmbList As New List(Of cmbItems)()
      cmbList.Add(New cmbItems("E0", ""))
      cmbList.Add(New cmbItems("ER", ""))
      cmbList.Add(New cmbItems("EL", ""))
      cmbList.Add(New cmbItems("E2", ""))
      IniCombo(cmbRemate, cmbList, "E2")
    Catch ex As Exception
      objError.MsgAnexo = "CNVA"
      objError.Excepcion = ex
      msgError(objError)
    End Try
  End Sub
    ''' <summary>
    ''' The grille-support list passes "G0" to IniCombo.
    ''' </summary>
    Public Sub InicmbRejSop()
        Try
            Dim cmbList As New List(Of cmbItems)()
            cmbList.Add(New cmbItems("G0", ""))
            cmbList.Add(New cmbItems("G1", ""))
            cmbList.Add(New cmbItems("G5", ""))
            cmbList.Add(New cmbItems("G8", ""))
            cmbList.Add(New cmbItems("G9", ""))
            IniCombo(cmbRejSop, cmbList, "G0")
        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Codes starting with L and R, plus "00", are listed, and "00" is passed to IniCombo.
    ''' </summary>
    Public Sub InicmbRej()
        Try

            Dim cmbList As New List(Of cmbItems)()
            cmbList.Add(New cmbItems("00", ""))
            cmbList.Add(New cmbItems("L0", ""))
            cmbList.Add(New cmbItems("L1", ""))
            cmbList.Add(New cmbItems("L5", ""))
            cmbList.Add(New cmbItems("L8", ""))
            cmbList.Add(New cmbItems("L9", ""))
            cmbList.Add(New cmbItems("R0", ""))
            cmbList.Add(New cmbItems("R1", ""))
            cmbList.Add(New cmbItems("R5", ""))
            cmbList.Add(New cmbItems("R8", ""))
            cmbList.Add(New cmbItems("R9", ""))
            IniCombo(cmbRej, cmbList, "00")
        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


    ''' <summary>
    ''' Insulation codes are "0", "1", "R" and "T", with "1" passed to IniCombo.
    ''' </summary>
    Public Sub IniCmbAislamiento()
        Try
            Dim cmbList As New List(Of cmbItems)()
            cmbList.Add(New cmbItems("0", ""))
            cmbList.Add(New cmbItems("1", ""))
            cmbList.Add(New cmbItems("R", ""))
            cmbList.Add(New cmbItems("T", ""))
            IniCombo(cmbAisla, cmbList, "1")
        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#End Region

End Class
