' Sets up the heating and cooling input fields for a unit-selection form, picks the diagram image
' for the chosen layout, and dispatches toolbar commands. Calor_Frio enables the _C and _F field
' groups by use mode, then calls caudal_dif, which zeroes and re-enables the leaving-temperature
' or flow boxes by calculation type, then calls SacaPic to refresh the picture. The toolbar
' handler runs a calculation, a reset, a detail sheet, or the saving of the current grid row as a
' project line. Option Compare Text makes the `=` and `<>` comparisons on combo values ignore
' case, but it does not affect String.Contains.
Option Compare Text
Imports System.ComponentModel
Imports System.Windows.Forms
Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports belvovia.datos.varios
Imports belvovia.calculo.AQS
Imports belvovia.controles.superFrm
Imports belvovia.calculo
Imports System.Runtime.InteropServices
Imports System.Linq
Imports SelroLix.AQS
Imports System.Resources
Imports belvovia.Luft
Imports AutoMapper
Imports BELVOVIA.Reports.Catalogo
Imports BELVOVIA.Reports.Catalogo.DTO.Lw.Aqs
Imports BELVOVIA.Calculators.Extensions
Imports BELVOVIA.Reports.Catalogo.DTO
Imports System.Collections.Generic
Imports belvovia.controles
Partial Public Class frmAQS
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Any change of calculation type re-runs caudal_dif, which overwrites whatever the user typed
    ''' in the TSW and CW boxes with defaults.
    ''' </summary>
    Private Sub cmbCalculo_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCalculo.SelectedValueChanged
        caudal_dif()
    End Sub

    ''' <summary>
    ''' All ten boxes are disabled first, then re-enabled by use. "R" enables only the _F group, "C"
    ''' enables only the _C group, and any other value enables both. caudal_dif must run afterwards,
    ''' because it disables again the TSW and CW boxes enabled here and fills in their defaults.
    ''' </summary>
    Sub Calor_Frio()
        txtTEW_F.Enabled = False
        txtTSW_F.Enabled = False
        txtTEA_F.Enabled = False
        txtHR_F.Enabled = False
        txtCW_F.Enabled = False
        txtTEW_C.Enabled = False
        txtTSW_C.Enabled = False
        txtTEA_C.Enabled = False
        txtHR_C.Enabled = False
        txtCW_C.Enabled = False

        If cmbUso.SelectedValue <> "R" Then
            txtTEW_C.Enabled = True
            txtTSW_C.Enabled = True
            txtTEA_C.Enabled = True
            txtHR_C.Enabled = True
            txtCW_C.Enabled = True
        End If
        If cmbUso.SelectedValue <> "C" Then
            txtTEW_F.Enabled = True
            txtTSW_F.Enabled = True
            txtTEA_F.Enabled = True
            txtHR_F.Enabled = True
            txtCW_F.Enabled = True
        End If
        If cmbUso.SelectedValue = "C" Then
            ' This is a substring test on the literal, so "R3" matches and "R2" does not. When it
            ' matches, TEW_C becomes 45.0; otherwise it becomes 65.0.
            If "R1,R3".Contains(cmbInstalacion.SelectedValue) Then
                txtTEW_C.Text = Format(45, "#0.0")
            Else
                txtTEW_C.Text = Format(65, "#0.0")
            End If
        End If

        caudal_dif()
        SacaPic()

    End Sub
    ''' <summary>
    ''' Starts by disabling and zeroing both TSW and both CW boxes, then enables only the pair that
    ''' the calculation type and use call for. For "flow", the flow boxes get defaults: R gives CW_F
    ''' 500, C gives CW_C 600, AC gives CW_F 500 only, and AV or AA give CW_F 500 and CW_C 300.
    ''' Otherwise the leaving-temperature boxes get defaults instead.
    ''' </summary>
    Private Sub caudal_dif()

        txtTSW_F.Enabled = False
        txtTSW_F.Text = (0).ToString("#0.0")
        txtTSW_C.Enabled = False
        txtTSW_C.Text = (0).ToString("#0.0")
        txtCW_F.Enabled = False
        txtCW_F.Text = (0).ToString("#0")
        txtCW_C.Enabled = False
        txtCW_C.Text = (0).ToString("#0")

        If cmbCalculo.SelectedValue = "flow" Then
            If cmbUso.SelectedValue = "R" Then
                txtCW_F.Enabled = True
                txtCW_F.Text = (500).ToString("#0")
            End If
            If cmbUso.SelectedValue = "C" Then
                txtCW_C.Enabled = True
                txtCW_C.Text = (600).ToString("#0")
            End If
            If cmbUso.SelectedValue = "AC" Then
                txtTEW_C.Text = Format(65, "#0.0")
                txtCW_F.Enabled = True
                txtCW_F.Text = (500).ToString("#0")
                txtCW_C.Enabled = False
                txtCW_C.Text = (0).ToString("#0")
            End If
            If cmbUso.SelectedValue = "AV" Then
                txtTEW_C.Text = Format(65, "#0.0")
                txtCW_F.Enabled = True
                txtCW_F.Text = (500).ToString("#0")
                txtCW_C.Enabled = True
                txtCW_C.Text = (300).ToString("#0")
            End If
            If cmbUso.SelectedValue = "AA" Then
                txtTEW_C.Text = Format(65, "#0.0")
                txtCW_F.Enabled = True
                txtCW_F.Text = (500).ToString("#0")
                txtCW_C.Enabled = True
                txtCW_C.Text = (300).ToString("#0")
                Exit Sub
            End If
        Else
            If cmbUso.SelectedValue = "R" Then
                txtTSW_F.Enabled = True
                txtTSW_F.Text = (12).ToString("#0.0")
            End If
            If cmbUso.SelectedValue = "C" Then
                txtTSW_C.Enabled = True
                txtTSW_C.Text = (40).ToString("#0.0")
            End If
            If cmbUso.SelectedValue = "AC" Then
                txtTEW_C.Text = Format(65, "#0.0")
                txtTSW_F.Enabled = True
                txtTSW_F.Text = (12).ToString("#0.0")
                txtTSW_C.Enabled = False
                txtTSW_C.Text = (0).ToString("#0.0")
            End If
            If cmbUso.SelectedValue = "AV" Then
                txtTEW_C.Text = Format(65, "#0.0")
                txtTSW_F.Enabled = True
                txtTSW_F.Text = (12).ToString("#0.0")
                txtTSW_C.Enabled = True
                txtTSW_C.Text = (55).ToString("#0.0")
            End If
            If cmbUso.SelectedValue = "AA" Then
                txtTEW_C.Text = Format(65, "#0.0")
                txtTSW_F.Enabled = True
                txtTSW_F.Text = (12).ToString("#0.0")
                txtTSW_C.Enabled = True
                txtTSW_C.Text = (55).ToString("#0.0")
            End If

        End If

    End Sub

    ''' <summary>
    ''' All three input boxes are enabled first, and then exactly one is disabled by input mode.
    ''' "VZUPS" disables txtVolt, "VZUV" disables txtPs, and any other value, including none,
    ''' disables txtVzu. limitesForm runs last, after the enabled state is final.
    ''' </summary>
    Private Sub Entrada()
        txtPs.Text = (0).ToString("#20")
        txtVolt.Enabled = True
        txtPs.Enabled = True
        txtVzu.Enabled = True
        Select Case cmbEntra.SelectedValue
            Case "VZUPS"
                txtVolt.Enabled = False
            Case "VZUV"
                txtPs.Enabled = False
            Case Else
                txtVzu.Enabled = False
        End Select
        ' With configuration "DL", txtPs is set to 0 only when it stayed enabled.
        If cmbConfiguracion.SelectedValue = "DL" And txtPs.Enabled Then
            txtPs.Text = (0).ToString("#0")
        End If
        limitesForm()
    End Sub

    ''' <summary>
    ''' Builds a resource key from three parts and loads that bitmap into picDibu. For example,
    ''' mounting "V", connection "W1", installation "R3" and use "C" give "VL2C3". Under R3 with use
    ''' "AA", pic3 is never assigned, so the key ends after pic2. Any exception is swallowed and the
    ''' picture stays as it was.
    ''' </summary>
    Private Sub SacaPic()
        Dim pic2 As String
        Dim pic3 As String
        Try
            Dim pic1 As String = If(cmbMontaje.SelectedValue = "V", cmbMontaje.SelectedValue, "H")
            ' "L" is used when the connection value is a substring of "W1", and "R" otherwise.
            pic2 = If("W1".Contains(cmbPosCnxW.SelectedValue), "L", "R")

            If cmbInstalacion.SelectedValue = "R1" Then
                pic3 = "2C"
            ElseIf cmbInstalacion.SelectedValue = "R3" Then
                If cmbUso.SelectedValue = "R" Then
                    pic3 = "2F"
                ElseIf cmbUso.SelectedValue = "C" Then
                    pic3 = "2C3"
                ElseIf Not (cmbUso.SelectedValue = "AA") Then
                    pic3 = "2FC"
                End If
            Else
                pic3 = "4FC"
            End If

            Dim pepe As String = pic1 & pic2 & pic3
            picDibu.Image = CType(rm.GetObject(pepe), System.Drawing.Bitmap)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Both sides are upper-cased, so the match ignores case. The first literal shows tsBIM and
    ''' hides four other items. The second literal only shows tsBIM and leaves the others as they
    ''' were. Any other value, including the empty default, hides tsBIM.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")
        Dim t As String = TipoBIM.ToUpper

        If t = "Linear".ToUpper Then
            tsBIM.Visible = True
            tsConfor.Visible = False
            tsProyecto.Visible = False
            tsAlmacen.Visible = False
            tsDocumentos.Visible = False
        ElseIf t = "Trimble".ToUpper Then
            tsBIM.Visible = True
        Else
            tsBIM.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked item's Name. The row-based actions run only when the grid has
    ''' rows, and tsAlmacen runs only when Almacen is not empty. ReseteaCh and GrabarLinea rethrow
    ''' their errors, so those errors are reported here. A clsError is shown unchanged, and any
    ''' other exception is wrapped in the shared objError tagged "AQS".
    ''' </summary>
    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Dim itemName As String = e.ClickedItem.Name
            Select Case itemName
                Case "tsBIM"
                    If dgModels.Rows.Count > 0 Then
                        shootAQS(dgModels.CurrentRow.DataBoundItem)
                    End If
                Case "tsCalculo"
                    ' resvisaConfiguracion(True) is called only after Calcula returns without
                    ' throwing.
                    Calcula()
                    resvisaConfiguracion(True)

                Case "tsReset"
                    ReseteaCh()
                Case "tsInfo"

                Case "tsConfor"
                    reLanza()
                Case "tsProyecto"
                    If dgModels.Rows.Count > 0 Then
                        GrabarLinea(dgModels.CurrentRow.DataBoundItem)
                    End If
                Case "tsFicha"
                    If dgModels.Rows.Count > 0 Then
                        InformaAQUARIS()
                    End If
                Case "tsAlmacen"
                    If Me.Almacen.Count > 0 Then
                        miAlmacen()
                    End If
                Case "tsDocumentos"

                    Dim nuevoSC As New frmDocumentos("AQUARIS")
                    nuevoSC.Show()
                Case "tsSalir"
                    Close()
            End Select
        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "AQS"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the result grid by binding an empty list, then rebuilds every combo in a fixed order
    ''' and restores default values of 500, 20 and 5. A clsError is rethrown as is, and any other
    ''' exception is wrapped in objError and rethrown.
    ''' </summary>
    Private Sub ReseteaCh()
        Try
            actDatos(Me.dgModels, New List(Of SelroLix.AQS.AquarisDTO))
            msjTotal.Text = ""
            IniCmbModelos()
            IniCmbTamano()
            IniCmbBateria()
            IniCmbConfiguracion()
            IniCmbFiltro()
            IniCmbMontaje()
            IniCmbAspiracion()
            clear_txtFiltro()

            txtVzu.Text = (500).ToString("#0")
            txtPs.Text = (20).ToString("#0")
            txtVolt.Text = (5).ToString("#0")
            btnCurva.Checked = False
            ' Runs after IniCmbMontaje, so it gets the freshly reset mounting value. Empty
            ' selections are turned into empty strings, and "S2" is passed as the third argument.
            IniCmbPosCnxElec(If(cmbPosCnxW.SelectedValue, String.Empty), If(cmbMontaje.SelectedValue, String.Empty), "S2")
            IniCmbBandeja()
            IniCmbBomba()
            IniCmbMarcoBoca()
            IniCmbRegulacion()
            IniCmbEntra()
            IniCmbCalculo()
            limitesForm()
            Botonera.BontonClick(spnInicio.Tag)

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' The curve list is cleared first so that a list from an earlier call is never passed on. When
    ''' withCurve is set, it collects every _Aquaris entry with the selected MODELO, ordered by
    ''' VELOCIDAD and then VZU. Otherwise the detail form receives Nothing.
    ''' </summary>
    Private Sub InformaAQUARIS()
        Try
            Dim acp As SelroLix.AQS.AquarisDTO = dgModels.CurrentRow.DataBoundItem
            AQSCurveList = Nothing
            If withCurve Then
                AQSCurveList = _Aquaris.Where(Function(x) x.MODELO = acp.MODELO).OrderBy(Function(x) x.VELOCIDAD).ThenBy(Function(x) x.VZU).ToList()
            End If
            Dim nuevo As Control = New frmFichaAQS(acp, "AQS", configurationUsedToCalculate, AQSCurveList)
            nuevo.Show()
            nuevo.BringToFront()
            nuevo.Focus()

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' The selected DTO is converted to a DataRow before the Try, so a failure there is not caught
    ''' by this method's handlers. A project must be active: if okProyecto rejects the current id,
    ''' the id is cleared, a notice is shown, and abreProDia is opened. The method quits if no
    ''' project is chosen.
    ''' </summary>
    Private Sub GrabarLinea(ByVal l As SelroLix.AQS.AquarisDTO)
        Dim str As String
        Dim estructura As String
        Dim r As DataRow = ObjToRow(l)
        Try
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = Nothing

            If frmContainer.ProActID = Nothing Then
                Dim avisos As frmAvisoNw = New frmAvisoNw(SacaError("202", textosTB), "", 0, 1, Nothing)
                avisos.ShowDialog()
                avisos.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            ' Editing goes ahead only if the project line can be locked; otherwise error 930 is
            ' shown.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Dim fichaLinea As frmProyectoLinea = Nothing
                Try
                str = l.CODIGO
                estructura = l.TEXTO

                ' A price is carried into the line form only when an existing line (linProyecto
                ' non-zero) is being edited; otherwise it is 0.
                Dim precioLinea As Double = IIf(linProyecto <> 0, CDbl(precio), 0)
                fichaLinea = New frmProyectoLinea(Pos1, Pos2, str, estructura, Observa, Unidades, precioLinea, False, "CTT", r)
                fichaLinea.ShowDialog()
                If fichaLinea.estado Then

                    ' When an existing line is being edited, the user is asked a question.
                    ' Answering Yes unlocks that line and sets linProyecto to 0, so FichaLin and
                    ' setLinea receive 0 instead of the old line number.
                    If linProyecto <> 0 Then
                        Dim AVISAR As Form = New frmAvisoNw(SacaError("5211", textosTB) & "?", "", 3, 1, Nothing)
                        AVISAR.ShowDialog()
                        If AVISAR.DialogResult = Windows.Forms.DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        AVISAR.Dispose()
                    End If
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, _
                                       fichaLinea.txtPos1.Text, fichaLinea.txtPos2.Text, _
                                       fichaLinea.txtArticulo.Text, _
                                       fichaLinea.txtDescripcion.Text, _
                                       fichaLinea.txtUnidades.Text, _
                                       fichaLinea.txtPrecio.Text, _
                                       "AQS", _
                                       fichaLinea.txtObservaciones.Text, _
                                       "", _
                                       filaXML(r), _
                                        "", fichaLinea.comercialXML)
                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)

                End If
                Finally
                    ' Runs on every path once the lock succeeded. It disposes the line form and
                    ' unlocks using the current linProyecto, which may already have been reset to
                    ' 0 above.
                    If fichaLinea IsNot Nothing Then fichaLinea.Dispose()
                    modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", textosTB))
            End If

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Opens frmComfort as a modeless window. Errors are reported here, tagged "Configurador",
    ''' instead of being rethrown.
    ''' </summary>
    Private Sub reLanza()
        Try
            Dim nuevo As Control = New frmComfort()
            nuevo.Show()
            nuevo.Focus()

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

End Class
