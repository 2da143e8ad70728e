' Sets up the selection side of the VPEX regulator form: it fills the option combos, keeps the
' four flow text boxes consistent with the chosen flow type and calculation mode, and dispatches
' toolbar commands. Calcula reads the combos and boxes into a ZenvaLio.Reguladores.ClsVPEX model,
' replaces dtReguladores with the models it returns and binds them to dgSeleccion. Most other
' commands act on the dtReguladores row at the grid's current position. Option Compare Text makes
' every string comparison here with = or Select Case case-insensitive, including the checks on
' combo values.
Option Compare Text

Imports BELVOVIA.Calculators.BraleTec.DTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Reguladores
Imports BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs

Partial Public Class frmVPEX
  Inherits controles.frmBaseA

  Sub IniCmbModo()
    Try
      Dim dt As New List(Of controles.comun.cmbItems)
      dt.Add(New controles.comun.cmbItems("0", ""))
      dt.Add(New controles.comun.cmbItems("2", ""))
      IniCombo(Me.cmbModo, dt, "2")
    Catch ex As Exception
      objError.MsgAnexo = "VPEX"
      objError.Excepcion = ex
      msgError(objError)
    End Try
  End Sub

  Sub IniCmbCompuerta()
    Try
      Dim dt As New List(Of controles.comun.cmbItems)
      dt.Add(New controles.comun.cmbItems("NA", ""))
      ' The NO and NC items are offered only when motor A100 is selected, so this list matches
      ' cmbMotor at the moment of the call; ReseteaCh calls it after IniMotores for that reason.
      If Me.cmbMotor.SelectedValue = "A100" Then
        dt.Add(New controles.comun.cmbItems("NO", ""))
        dt.Add(New controles.comun.cmbItems("NC", ""))
      End If
      IniCombo(Me.cmbCompuerta, dt, "NA")
    Catch ex As Exception
      objError.MsgAnexo = "CNVA"
      objError.Excepcion = ex
      msgError(objError)
    End Try
  End Sub

  Sub IniCmbConexion()
    Try
      Dim dt As New List(Of controles.comun.cmbItems)
      dt.Add(New controles.comun.cmbItems("KA0", ""))
      dt.Add(New controles.comun.cmbItems("FF4", ""))
      IniCombo(Me.cmbConexion, dt, "KA0")
    Catch ex As Exception
      objError.MsgAnexo = "CNVA"
      objError.Excepcion = ex
      msgError(objError)
    End Try
  End Sub

  Sub IniCmbCaudal()
    Try
      Dim li As New List(Of controles.comun.cmbItems)
      li.Add(New controles.comun.cmbItems("C", IdiomaObj("btnConstante", idiomaForm.getListadoDT)))
      li.Add(New controles.comun.cmbItems("V", IdiomaObj("btnVariable", idiomaForm.getListadoDT)))
      IniCombo(Me.cmbCaudal, li, "C")
    Catch ex As Exception
      objError.MsgAnexo = "VPEX"
      objError.Excepcion = ex
      msgError(objError)
    End Try
  End Sub

  ''' <summary>
  ''' Constant flow switches the calculation to VZU and variable flow to VS. Setting
  ''' cmbCalculo.SelectedValue may raise cmbCalculo_Changed, which resets the boxes too; the call
  ''' below runs once both combos hold their new values.
  ''' </summary>
  Private Sub cmbCaudal_Changed(sender As Object, e As EventArgs) Handles cmbCaudal.SelectedIndexChanged
    If Me.cmbCaudal.SelectedValue = "C" Then
      Me.cmbCalculo.SelectedValue = "VZU"
    Else
      Me.cmbCalculo.SelectedValue = "VS"
    End If
    revisaCalculoCaudal()
  End Sub

  Sub IniCmbCalculo()
    Try
      Dim dt As New List(Of controles.comun.cmbItems)
      dt.Add(New controles.comun.cmbItems("VZU", "V (m³/h)"))
      dt.Add(New controles.comun.cmbItems("VS", "vk (m/s)"))
      IniCombo(Me.cmbCalculo, dt, "VZU")
    Catch ex As Exception
      objError.MsgAnexo = "VPEX"
      objError.Excepcion = ex
      msgError(objError)
    End Try
  End Sub

  Private Sub cmbCalculo_Changed(sender As Object, e As EventArgs) Handles cmbCalculo.SelectedIndexChanged
    revisaCalculoCaudal()
  End Sub

  ''' <summary>
  ''' Enables all four boxes, zeroes them, then disables the quantity not being calculated and, for
  ''' constant flow, disables and hides the Bis boxes and the min/max labels. Example: variable flow
  ''' with VS leaves txtVs and txtVsBis enabled and visible with both labels, and disables txtVzu
  ''' and txtVzuBis.
  ''' </summary>
  Sub revisaCalculoCaudal()
    Me.txtVzu.Enabled = True : Me.txtVzuBis.Enabled = True : Me.txtVs.Enabled = True : Me.txtVsBis.Enabled = True
    ' Zero rather than empty keeps every box convertible by the CInt and CDbl calls in Calcula,
    ' including disabled ones.
    Me.txtVzu.Text = 0 : Me.txtVzuBis.Text = 0 : Me.txtVs.Text = 0 : Me.txtVsBis.Text = 0
    If Me.cmbCalculo.SelectedValue = "VZU" Then
      'NO HAY VS => NO LO DEJO TOCAR
      Me.txtVs.Enabled = False : Me.txtVsBis.Enabled = False
    Else
      'NO HAY VZU => NO LO DEJO TOCAR
      Me.txtVzu.Enabled = False : Me.txtVzuBis.Enabled = False
    End If
    If Me.cmbCaudal.SelectedValue = "C" Then
      'CONSTANTE, NO ME SIRVEN LOS VALORES BIS
      Me.txtVsBis.Enabled = False : Me.txtVzuBis.Enabled = False
      Me.txtVzuBis.Visible = False : Me.txtVsBis.Visible = False
      Me.lblMin.Visible = False : Me.lblMax.Visible = False
    Else
      'VARIABLE DEVUELVO EL VALOR A LA VARIABLE DEBIDA
      Me.txtVzuBis.Visible = True : Me.txtVsBis.Visible = True
      Me.lblMin.Visible = True : Me.lblMax.Visible = True
    End If
  End Sub

  ''' <summary>
  ''' Linear shows the BIM button and hides SD, project, store and documents. Trimble only shows BIM
  ''' and leaves the other buttons as they are. Any other value, including the empty default, hides
  ''' BIM.
  ''' </summary>
  Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")
    Select Case TipoBIM.ToUpper
      Case "Linear".ToUpper : Me.tsBIM.Visible = True : Me.tsSD.Visible = False : Me.tsProyecto.Visible = False : Me.tsAlmacen.Visible = False : Me.tsDocumentos.Visible = False
      Case "Trimble".ToUpper : Me.tsBIM.Visible = True
      Case Else : Me.tsBIM.Visible = False
    End Select
  End Sub

  Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
    Try
      Select Case e.ClickedItem.Name
        Case "tsBIM"
          ' The grid position is looked up in DefaultView, the filtered and sorted view, rather
          ' than in Rows. The guard skips the command when the table is empty or no grid row is
          ' current.
          If dtReguladores.Rows.Count > 0 AndAlso Me.dgSeleccion.CurrentRow IsNot Nothing Then Me.shootVPEX(Me.dtReguladores.DefaultView(Me.dgSeleccion.CurrentRow.Index).Row)
        Case "tsCalculo"
          Calcula()
        Case "tsReset"
          ReseteaCh()
        Case "tsFiltroSi"
          FiltroSi()
        Case "tsFiltroNo"
          FILTRO("", "")
        Case "tsSD"
          If Me.dtReguladores.Rows.Count > 0 AndAlso Me.dgSeleccion.CurrentRow IsNot Nothing Then reLanza(Me.dtReguladores.DefaultView(Me.dgSeleccion.CurrentRow.Index).Row)
        Case "tsProyecto"
          If Me.dtReguladores.Rows.Count > 0 AndAlso Me.dgSeleccion.CurrentRow IsNot Nothing Then GrabarLinea(Me.dtReguladores.DefaultView(Me.dgSeleccion.CurrentRow.Index).Row)
        Case "tsFicha"
          If Me.dtReguladores.Rows.Count > 0 Then InformaVPEX()
        Case "tsAlmacen"
          If Me.almacenVPEX.getAlmacen.Rows.Count > 0 Then miAlmacen()
        Case "tsDocumentos"
          Dim f As New frmDocumentos("VPEX") : f.Show()
        Case "tsSalir"
          Me.Close()
      End Select
    Catch exE As datos.Excepcion.clsError
      msgError(exE)
    Catch ex As Exception
      objError.MsgAnexo = "DISA"
      objError.Excepcion = ex
      msgError(objError)
    End Try
  End Sub


  ''' <summary>
  ''' Returns the form to its initial state: results cleared, detail button hidden, combos rebuilt
  ''' and filters emptied. IniMotores must run before IniCmbCompuerta because the gate list depends
  ''' on the selected motor.
  ''' </summary>
  Private Sub ReseteaCh()
    Try
      Me.tsFicha.Visible = False
      Me.dtReguladores.Clear() : Me.dgSeleccion.Refresh()
      Me.msjTotal.Text = "" : Me.msjFiltro.Text = ""
      Me.lstNW.SelectedItem = "="
      IniCmbTipo()
      IniMotores()
      IniCmbTam()
      IniCmbCalculo()
      IniCmbCaudal()
      IniCmbModo()
      Me.IniCmbCompuerta()
      Me.IniCmbConexion()
      clear_txtFiltro()
      limitesForm()
      Botonera.BontonClick(CStr(spnInicio.Tag))
      'MODELO SELECCIONADO 
      actDatos(Me.dgSeleccion, Nothing)
      Me.txtVzu.Focus()
    Catch exE As datos.Excepcion.clsError
      Throw exE
    Catch ex As Exception
      objError.Excepcion = ex
      Throw objError
    End Try
  End Sub

  Private Sub InformaVPEX()
    Try
      Dim CambiarA As DataRow = Me.dtReguladores.DefaultView(Me.dgSeleccion.CurrentRow.Index).Row
      Dim c As Control
      c = New frmFichaREGnew(CambiarA, "VPEX")
      c.Show() : c.BringToFront() : c.Focus()
    Catch exE As datos.Excepcion.clsError
      msgError(exE)
    Catch ex As Exception
      objError.MsgAnexo = "Configurador" : objError.Excepcion = ex
      msgError(objError)
    End Try
  End Sub

  ''' <summary>
  ''' A missing or invalid active project is reset to 0. The user sees notice 202 and may open a
  ''' project, and nothing is saved if none is active afterwards. Otherwise the line linProyecto is
  ''' locked; if locking fails, message 930 is shown.
  ''' </summary>
  Private Sub GrabarLinea(ByVal Lin As DataRow)
    Try
      If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
      If frmContainer.ProActID = 0 Then
        Dim f1 As controles.frmAvisoNw = New controles.frmAvisoNw(SacaError("202", controles.superFrm.textosTB)) : f1.ShowDialog() : f1.Dispose()
        Me.cosas.abreProDia(Me)
        If frmContainer.ProActID = 0 Then Exit Sub
      End If
      If modLineas.lockLinea(frmContainer.ProActID, Me.linProyecto) Then
        Try
        Dim poD1 As String = CStr(Lin("CODIGO")) : Dim poD2 As String = CStr(Lin("TEXTO"))
        ' The stored price is offered only when an existing line is being edited; a new line
        ' starts at 0.
        Dim precioUnit As Double = IIf(Me.linProyecto <> 0, Me.precio, 0)
        Using f1 As New frmProyectoLinea(Me.Pos1, Me.Pos2, poD1, poD2, Me.Observa, Me.Unidades, precioUnit, False, "VPEX", Lin) : f1.ShowDialog()
        If f1.estado Then
          ' When editing an existing line, answering Yes to question 5211 unlocks that line and
          ' sets linProyecto to 0. The FichaLin call below then receives 0 instead of the existing
          ' line number.
          If Me.linProyecto <> 0 Then
            Dim f As Form = New controles.frmAvisoNw(SacaError("5211", controles.superFrm.textosTB) & "?", "", 3) : f.ShowDialog()
            If f.DialogResult = Windows.Forms.DialogResult.Yes Then
              modLineas.unlockLinea(frmContainer.ProActID, Me.linProyecto) : Me.linProyecto = 0
            End If
            f.Dispose()
          End If
          ' Units and price are converted from the dialog text with CDbl, and the selected row is
          ' stored through filaXML. setLinea and revisaLP follow with the resulting line number.
          modLineas.FichaLin(Me.linProyecto, frmContainer.ProActID, f1.txtPos1.Text, f1.txtPos2.Text, f1.txtArticulo.Text, f1.txtDescripcion.Text, CDbl(f1.txtUnidades.Text), CDbl(f1.txtPrecio.Text), "VPEX", f1.txtObservaciones.Text, "", varios.filaXML(Lin), "", f1.comercialXML)
          modLineas.setLinea(Me.linProyecto)
          Me.cosas.revisaLP(Me, Me.llamado)
        End If
        End Using
        Finally
        ' Runs on save, cancel or exception, and unlocks whatever linProyecto holds at that point.
        modLineas.unlockLinea(frmContainer.ProActID, Me.linProyecto)
        End Try
      Else
        msgError(SacaError("930", controles.superFrm.textosTB))
      End If
    Catch exE As datos.Excepcion.clsError
      Throw exE
    Catch ex As Exception
      objError.Excepcion = ex
      Throw objError
    End Try
  End Sub

  ''' <summary>
  ''' Dialog 6000 offers two targets. Yes opens frmRSNM and No opens frmMWSK, each with a duplicate
  ''' of the row from filaDupli and the trimmed code, as a child of this form's MDI parent. Any
  ''' other result opens nothing.
  ''' </summary>
  Private Sub reLanza(ByVal l As DataRow)
    Try
      Dim codigo As String = l("CODIGO").ToString.Trim
      Dim myCad() As String = {SacaError("6002", controles.superFrm.textosTB), SacaError("6001", controles.superFrm.textosTB)}
      Dim f As New controles.frmAvisoNw(SacaError("6000", controles.superFrm.textosTB), "SD", 11, 1, myCad)
      f.ShowDialog()
      If f.DialogResult = Windows.Forms.DialogResult.Yes Then
        Dim fmaster As New frmRSNM(varios.filaDupli(l), Me, 0, 0, 0, 0, "", "", "", codigo) : fmaster.MdiParent = Me.ParentForm : fmaster.Show() : fmaster.Focus()
      ElseIf f.DialogResult = Windows.Forms.DialogResult.No Then
        Dim fmaster As New frmMWSK(varios.filaDupli(l), Me, 0, 0, 0, 0, "", "", "", codigo) : fmaster.MdiParent = Me.ParentForm : fmaster.Show() : fmaster.Focus()
      End If
      f.Dispose()
    Catch exE As datos.Excepcion.clsError
      msgError(exE)
    Catch ex As Exception
      objError.MsgAnexo = "Configurador" : objError.Excepcion = ex
      msgError(objError)
    End Try
  End Sub

  Private Sub Calcula()
    Try
      Me.dtReguladores.Clear()
      ' Refresh paints the "calculating" message 5205 before the model work blocks the UI thread.
      Me.msjTotal.Text = SacaError("5205", controles.superFrm.textosTB) : Me.Refresh()
      fichaRevisada()
      'DEFINO EL MODELO
      iModel = New ZenvaLio.Reguladores.ClsVPEX
      iModel.Idioma = controles.superFrm.idioma
      iModel.Modelo = Me.cmbModelo.SelectedValue
      iModel.Motor = Me.cmbMotor.SelectedValue
      iModel.MotorTexto = DirectCast(Me.cmbMotor.SelectedItem, controles.comun.cmbItems).Text
      iModel.Modo = Me.cmbModo.SelectedValue
      iModel.Conexion = Me.cmbConexion.SelectedValue
      iModel.Compuerta = Me.cmbCompuerta.SelectedValue
      ' Flow values are parsed as integers and velocities as Double. Non-numeric text throws and
      ' is reported by the general handler tagged "VPEX".
      iModel.VZUbis = CInt(Me.txtVzuBis.Text)
      iModel.VZU = CInt(Me.txtVzu.Text)
      iModel.VSbis = CDbl(Me.txtVsBis.Text)
      iModel.VS = CDbl(Me.txtVs.Text)
      iModel.AP = CDbl(Me.txtApt.Text)
      iModel.NW = Me.cmbNW.SelectedValue
      ' No selection in lstNW gives index -1, which is sent as 0.
      iModel.NWX = CInt(IIf(Me.lstNW.SelectedIndex < 0, 0, Me.lstNW.SelectedIndex))
      ' A sound limit of 0 or less means no limit, so the box's limiteMaximo is used. Example:
      ' txtLwaST "0" with limiteMaximo 60 sends 60.
      iModel.LwaST = CDbl(IIf(CDbl(Me.txtLwaST.Text) > 0, Me.txtLwaST.Text, Me.txtLwaST.limiteMaximo))
      iModel.LwaAB = CDbl(IIf(CDbl(Me.txtLwaAB.Text) > 0, Me.txtLwaAB.Text, Me.txtLwaAB.limiteMaximo))
      iModel.limitesVS = {CInt(Me.txtVs.limiteMinimo), CInt(Me.txtVs.limiteMaximo)}
      'CREO LOS MODELOS
      iModel.Iniciame()
      iModel.llenaModelos()
      ' The filter is saved before the table is replaced, because the new table's DefaultView
      ' starts without it. When rFiltro returns False, the filter and its message are cleared.
      Dim filtro As String = Me.dtReguladores.DefaultView.RowFilter
      Me.dtReguladores = iModel.getModelos 'MODELOS SACADOS COMO CORRESPONDE
      If Not rFiltro(filtro, Me.dtReguladores) Then Me.msjFiltro.Text = "" : Me.FILTRO("", "")
      ' The minimum-pressure warning 5271 is shown but does not stop the calculation.
      If iModel.PresionMinima Then
        msgError(SacaError("5271", controles.superFrm.textosTB))
      End If
      ' The total counts the filtered view, while the empty check below uses all rows. An empty
      ' result throws message 5204, so actDatos is skipped.
      Me.msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", controles.superFrm.textosTB), Me.dtReguladores.DefaultView.Count)
      If Me.dtReguladores.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", controles.superFrm.textosTB))
      actDatos(Me.dgSeleccion, Me.dtReguladores)
    Catch exe As datos.Excepcion.clsError
      msgError(exe)
    Catch ex As Exception
      objError.MsgAnexo = "VPEX" : objError.Excepcion = ex
      msgError(objError)
    End Try
  End Sub

  'TRIMBLE
  Private Sub shootVPEX(l As DataRow)
    Try
      Dim Datapoint As New VPEXDataPointDTO
      Datapoint.Type = CStr(l("CODIGO"))
      Datapoint.AirThrow = "intake"
      Datapoint.Motor = CStr(l("MOTOR"))
      Datapoint.MotorText = CStr(l("MOTORTEXTO"))
      Datapoint.Mode = CStr(l("MODO"))
      Datapoint.Ductconnection = CStr(l("CONEXION"))
      Datapoint.Damper = CStr(l("COMPUERTA"))
      Datapoint.NW = CInt(l("NW"))
      Datapoint.AirFlow = CInt(l("VZU"))
      Datapoint.PressureLoss = CInt(l("AP"))
      Datapoint.SoundLevel = CInt(l("LWAst"))
      With New VPEXBimService With {.withBIMTrimble = controles.superFrm.withBIMTrimble,
                                    .idioma = controles.superFrm.idioma,
                                    .dPoint = Datapoint}
        ' Or evaluates both checks; missing geometry lines or missing limits each end the command
        ' with a message.
        If Not .HasGEOLines Or Not .HasLimits Then
          MsgBox("Not available BIM data for this product")
          Exit Sub
        End If

        Try
          ' The export is saved to rutaTemp and then sent through OutBIM. Failures are sorted by
          ' whether their message mentions "BIM" and never reach the outer handlers.
          Dim Data As String = .CreateExport(.dPoint.Type)
          ServicioGlobal.saveBIMtest(.dPoint.Type, Data, rutaTemp)
          ServicioGlobal.OutBIM(Data, controles.superFrm.withBIMLinear)
        Catch exc As Exception
          If exc.Message.Contains("BIM") Then
            MsgBox("Data BIM problems for this product")
          Else
            MsgBox("Net PIPE Communication problems")
          End If
        End Try
      End With
    Catch exE As datos.Excepcion.clsError
      msgError(exE)
    Catch ex As Exception
      objError.MsgAnexo = "Configurador" : objError.Excepcion = ex
      msgError(objError)
    End Try
  End Sub

End Class
