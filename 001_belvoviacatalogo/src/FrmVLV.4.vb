' Code behind part of the frmVLV form: it fills the selection combos with fixed codes, enables or
' hides the flow input boxes to match the chosen flow type and basis, and dispatches the toolbar
' commands. Calcula builds a new clsVLV model from the controls and shows its result table in the
' dgSeleccion grid. iModel and dtReguladores are shared across these methods. IniMotores reads the
' motor list from the current iModel, so a model must exist first. Commands that act on the
' selected row read dtReguladores.DefaultView at the grid's current row index, so the grid must
' show that view. Option Compare Text makes string tests such as = "C" case-insensitive.
Option Compare Text
Option Strict Off

Imports belvovia.controles
Imports belvovia.datos.Aplicacion.Grupos
Imports ZenvaLio.Reguladores.Motores.DTOs
Imports ZenvaLio.Reguladores
Imports ZenvaLio.Reguladores.Frases
Imports belvovia.datos.Fechas
Imports belvovia.datos.DatosCmb
Imports belvovia.datos.Receptores.Catalogo
Imports System.Linq
Imports AutoMapper
Imports belvovia.datos.Excepcion
Imports System.Data.SqlClient
Imports BELVOVIA.PIM.API.Client
Imports BELVOVIA.PIM.API.Models
Imports BELVOVIA.Calculators.Enums
Imports belvovia.datos
Imports belvovia.controles.comun
Imports belvovia.datos.Receptores
Imports BELVOVIA.Calculators.Extensions
Imports System.Runtime.CompilerServices
Imports BELVOVIA.Calculators.SoldeVo
Imports BELVOVIA.Calculators.BraleTec


Partial Public Class frmVLV
  Inherits frmBaseA



  Sub IniMotores()
    Try
      Dim itemsMotor As New List(Of cmbItems)


      ' Each motor's Id becomes a combo value with empty display text.
      For Each motor As MotoresVLVDTO In iModel.MotoresNew.Motores

        itemsMotor.Add(New cmbItems(motor.Id, ""))
      Next
      ' First throws when the model has no motors; the Catch reports it through msgError.
      IniCombo(Me.cmbMotor, itemsMotor, itemsMotor.First.ID)

    Catch exc As Exception
      objError.MsgAnexo = "VRAR"
      objError.Excepcion = exc
      msgError(objError)
    End Try
  End Sub


  Private Sub cmbModeloMotor_Changed(sender As Object, e As EventArgs) Handles cmbMotor.SelectedValueChanged, cmbModelo.SelectedValueChanged
    Try
      ' Any exception from limitesForm is discarded, so changing motor or model never shows an
      ' error.
      limitesForm()
    Catch exc As Exception
    End Try
  End Sub

  Sub IniCmbModo()
    Try
      Dim itemsWK As New List(Of cmbItems)
      itemsWK.Add(New cmbItems("0", ""))
      itemsWK.Add(New cmbItems("2", ""))
      IniCombo(Me.cmbModo, itemsWK, "2")
    Catch exc As Exception
      objError.MsgAnexo = "VLV"
      objError.Excepcion = exc
      msgError(objError)
    End Try
  End Sub


  Sub IniCmbConexion()
    Try
      Dim itemsWK As New List(Of cmbItems)
      itemsWK.Add(New cmbItems("KA0", ""))
      itemsWK.Add(New cmbItems("GD1", ""))
      itemsWK.Add(New cmbItems("FF1", ""))
      itemsWK.Add(New cmbItems("MF1", ""))
      IniCombo(Me.cmbConexion, itemsWK, "GD1")
    Catch exc As Exception
      objError.MsgAnexo = "CNVA"
      objError.Excepcion = exc
      msgError(objError)
    End Try
  End Sub

  Sub IniCmbMaterial()
    Try
      Dim itemsWK As New List(Of cmbItems)
      itemsWK.Add(New cmbItems("SV", ""))
      itemsWK.Add(New cmbItems("DD", ""))
      IniCombo(Me.cmbMaterial, itemsWK, "SV")
    Catch exc As Exception
      objError.MsgAnexo = "CNVA"
      objError.Excepcion = exc
      msgError(objError)
    End Try
  End Sub
  Sub IniCmbCaudal()
    Try
      Dim itemsWK As New List(Of cmbItems)
      ' Display texts come from the language table; the values "C" and "V" are what
      ' cmbCaudal_Changed and revisaCalculoCaudal test.
      itemsWK.Add(New cmbItems("C", IdiomaObj("btnConstante", idiomaForm.getListadoDT)))
      itemsWK.Add(New cmbItems("V", IdiomaObj("btnVariable", idiomaForm.getListadoDT)))
      IniCombo(Me.cmbCaudal, itemsWK, "C")
    Catch exc As Exception
      objError.MsgAnexo = "VLV"
      objError.Excepcion = exc
      msgError(objError)
    End Try
  End Sub

  Private Sub cmbCaudal_Changed(sender As Object, e As EventArgs) Handles cmbCaudal.SelectedIndexChanged
    ' Constant flow ("C") selects the VZU basis and variable flow selects VS. Setting
    ' SelectedValue raises cmbCalculo's event only when the index changes, so the explicit call
    ' below covers the unchanged case.
    Me.cmbCalculo.SelectedValue = If(CBool(Me.cmbCaudal.SelectedValue = "C"), "VZU", "VS")
    revisaCalculoCaudal()
  End Sub

  Sub IniCmbCalculo()
    Try
      Dim itemsWK As New List(Of cmbItems)
      itemsWK.Add(New cmbItems("VZU", "V (m³/h)"))
      itemsWK.Add(New cmbItems("VS", "vk (m/s)"))

      IniCombo(Me.cmbCalculo, itemsWK, "VZU")
    Catch exc As Exception
      objError.MsgAnexo = "VLV"
      objError.Excepcion = exc
      msgError(objError)
    End Try
  End Sub

  Private Sub cmbCalculo_Changed(sender As Object, e As EventArgs) Handles cmbCalculo.SelectedIndexChanged
    revisaCalculoCaudal()
  End Sub
  ''' <summary>
  ''' Re-enables and zeroes all four flow boxes, then disables the pair of the basis not chosen. For
  ''' constant flow it also hides the second ("Bis") boxes and the min/max labels. Example: flow "V"
  ''' with basis "VS" leaves txtVs and txtVsBis enabled and visible, and the VZU pair disabled.
  ''' </summary>
  Sub revisaCalculoCaudal()
    Me.txtVzu.Enabled = True
    Me.txtVzuBis.Enabled = True
    Me.txtVs.Enabled = True
    Me.txtVsBis.Enabled = True
    ' With Option Strict Off the integer 0 is converted to the text "0".
    txtVzu.Text = 0
    txtVzuBis.Text = 0
    txtVs.Text = 0
    txtVsBis.Text = 0


    If Me.cmbCalculo.SelectedValue = "VZU" Then
      Me.txtVs.Enabled = False
      Me.txtVsBis.Enabled = False
    Else
      Me.txtVzu.Enabled = False
      Me.txtVzuBis.Enabled = False
    End If

    If Me.cmbCaudal.SelectedValue = "C" Then
      Me.txtVsBis.Enabled = False
      Me.txtVzuBis.Enabled = False
      Me.txtVzuBis.Visible = False
      Me.txtVsBis.Visible = False
      Me.lblMin.Visible = False
      Me.lblMax.Visible = False
    Else

      Me.txtVzuBis.Visible = True
      Me.txtVsBis.Visible = True
      Me.lblMin.Visible = True
      Me.lblMax.Visible = True
    End If


  End Sub

  ''' <summary>
  ''' Comprueba si se está llamando al venir desde el plugin BIM
  ''' </summary>
  Public Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")
    ' An empty or unknown TipoBIM hides the BIM item. "Linear" also hides the SD, project, store
    ' and documents items, while "Trimble" leaves them as they are.
    Select Case TipoBIM.ToUpper
      Case "Linear".ToUpper
        Me.tsBIM.Visible = True
        Me.tsSD.Visible = False
        Me.tsProyecto.Visible = False
        Me.tsAlmacen.Visible = False
        Me.tsDocumentos.Visible = False
      Case "Trimble".ToUpper
        Me.tsBIM.Visible = True
      Case Else
        Me.tsBIM.Visible = False
    End Select
  End Sub

  Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
    Try
      ' Row commands are guarded only by Rows.Count > 0. clsError exceptions are shown as they
      ' are, and any other exception is wrapped in objError.
      Select Case e.ClickedItem.Name
        Case "tsBIM"
          If dtReguladores.Rows.Count > 0 Then shootVLV(dtReguladores.DefaultView(Me.dgSeleccion.CurrentRow.Index).Row)
        Case "tsCalculo"
          Calcula()
        Case "tsReset"
          ReseteaCh()
        Case "tsFiltroSi"
          FiltroSi()
        Case "tsFiltroNo"
          FILTRO("", "")
        Case "tsSD"
          If dtReguladores.Rows.Count > 0 Then Me.reLanza(dtReguladores.DefaultView(Me.dgSeleccion.CurrentRow.Index).Row)
        Case "tsProyecto"
          If dtReguladores.Rows.Count > 0 Then GrabarLinea(Me.dtReguladores.DefaultView(Me.dgSeleccion.CurrentRow.Index).Row)
        Case "tsFicha"
          If dtReguladores.Rows.Count > 0 Then Me.InformaVLV()
        Case "tsAlmacen"
          If almacenVLV.getAlmacen.Rows.Count > 0 Then Me.miAlmacen()
        Case "tsDocumentos"
          Dim forma As New frmDocumentos("VLV")
          forma.Show()
        Case "tsSalir"
          Me.Close()
      End Select
    Catch exI As datos.Excepcion.clsError
      msgError(exI)
    Catch exc As Exception
      objError.MsgAnexo = "DISA"
      objError.Excepcion = exc
      msgError(objError)
    End Try
  End Sub

  Private Sub ReseteaCh()
    Try
      tsFicha.Visible = False
      dtReguladores.Clear()
      Me.dgSeleccion.Refresh()
      Me.msjTotal.Text = ""
      Me.msjFiltro.Text = ""
      ' The combos are rebuilt in this order; IniMotores still uses the motor list of the last
      ' iModel.
      lstNW.SelectedItem = "="
      IniCmbConstruccion()
      IniMotores()
      IniCmbTam()
      IniCmbCalculo()
      IniCmbCaudal()
      IniCmbModo()
      IniCmbMaterial()
      IniCmbConexion()

      clear_txtFiltro()
      limitesForm()
      Botonera.BontonClick(Me.spnInicio.Tag)
      ' Passing Nothing unbinds the grid from the cleared result table.
      actDatos(Me.dgSeleccion, Nothing)
      Me.txtVzu.Focus()
    Catch exc As datos.Excepcion.clsError
      ' Errors are rethrown, and menu_ItemClicked reports them.
      Throw exc

    Catch exc As Exception
      objError.Excepcion = exc
      Throw objError
    End Try
  End Sub


  Private Sub InformaVLV()
    Try
      Dim regulador As DataRow = Me.dtReguladores.DefaultView(Me.dgSeleccion.CurrentRow.Index).Row
      ' When ReglerEnd returns False the sheet is not opened and no message is shown here.
      If Not ReglerEnd(regulador) Then Exit Sub
      Dim returnVal As Windows.Forms.Form = New frmFichaREGnew(regulador, "VLV")
      returnVal.Show()
      returnVal.BringToFront()
      returnVal.Focus()
    Catch errS As datos.Excepcion.clsError
      msgError(errS)
    Catch exc As Exception
      objError.MsgAnexo = "Configurador"
      objError.Excepcion = exc
      msgError(objError)
    End Try
  End Sub

  Private Sub GrabarLinea(ByVal Lin As DataRow)
    Dim Calculada As Boolean
    Dim precioLin As Double
    Dim returnVal As frmProyectoLinea
    Try

      If Not ReglerEnd(Lin) Then Exit Sub


      ' An active project that fails okProyecto is treated as none. The user is warned and offered
      ' the project dialog, and the line is saved only if a project was chosen there.
      If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
      If (frmContainer.ProActID = 0) Then
        Dim pregunta As New frmAvisoNw(SacaError("202", textosTB), "", 0, 1, Nothing)
        pregunta.ShowDialog()
        pregunta.Dispose()
        cosas.abreProDia(Me)
        If CBool(frmContainer.ProActID = 0) Then
          Exit Sub
        End If
      End If

      ' A failed lock shows message 930 and nothing is saved. A successful lock is always released
      ' in the Finally block.
      If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
        Try
        Dim Articulo As String = Lin("CODIGO")
        Dim Des As String = Lin("TEXTO")
        ' The existing price is carried only when linProyecto points to an existing line;
        ' otherwise it starts at 0.
        precioLin = IIf(linProyecto <> 0, precio, 0)
        returnVal = New frmProyectoLinea(Pos1, Pos2, Articulo, Des, Observa, Unidades, precioLin, False, "VLV", Lin)
        returnVal.ShowDialog()
        ' estado False means the line dialog was cancelled, and nothing is written.
        Calculada = returnVal.estado
        If Calculada Then
          If linProyecto <> 0 Then
            Dim pregunta As Form = New frmAvisoNw(SacaError("5211", textosTB) & "?", "", 3, 1, Nothing)
            pregunta.ShowDialog()
            If pregunta.DialogResult = Windows.Forms.DialogResult.Yes Then
              ' Answering Yes releases the lock on the existing line and sets linProyecto to 0.
              ' FichaLin then receives 0 instead of that line number.
              modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
              linProyecto = 0
            End If
            pregunta.Dispose()
          End If
          modLineas.FichaLin(linProyecto,
                             frmContainer.ProActID,
                             returnVal.txtPos1.Text, 'Pos1
                             returnVal.txtPos2.Text, 'Pos2
                             returnVal.txtArticulo.Text, 'Articulo
                             returnVal.txtDescripcion.Text, 'Descripcion
                             returnVal.txtUnidades.Text,
                             returnVal.txtPrecio.Text, 'precio
                             "VLV",
                             returnVal.txtObservaciones.Text,
                             "", varios.filaXML(Lin), "", returnVal.comercialXML)

          modLineas.setLinea(linProyecto)
          cosas.revisaLP(Me, llamado)
        End If
        Finally
        If returnVal IsNot Nothing Then returnVal.Dispose()
        ' Runs even if the dialog or FichaLin throws. It uses linProyecto as it stands at this
        ' point, which may be 0 after the question above.
        modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
        End Try
      Else
        msgError(SacaError("930", textosTB))
      End If
    Catch errS As datos.Excepcion.clsError
      ' Errors go up to menu_ItemClicked, which reports them.
      Throw errS
    Catch exc As Exception
      objError.Excepcion = exc
      Throw objError
    End Try
  End Sub


#Region "CAJERO"
  Private Sub reLanza(ByVal l As DataRow)
    Try
      If Not ReglerEnd(l) Then Exit Sub
      Dim CODIGO As String
      CODIGO = l("CODIGO").ToString.Trim
      Dim msgAvis(1) As String
      msgAvis(0) = SacaError("6002", textosTB)
      msgAvis(1) = SacaError("6001", textosTB)
      ' Yes opens frmRSNM and No opens frmMWSK, each with a duplicate of the row and its trimmed
      ' CODIGO. Any other answer opens nothing.
      Dim returnVal As New frmAvisoNw(SacaError("6000", textosTB), "SD", 11, 1, msgAvis)
      returnVal.ShowDialog()
      If returnVal.DialogResult = Windows.Forms.DialogResult.Yes Then
        Dim frm As Windows.Forms.Form = New frmRSNM(filaDupli(l), Me, 0, 0, 0, 0, "", "", "", CODIGO)
        ' The new form becomes an MDI child of this form's MDI parent.
        frm.MdiParent = Me.ParentForm
        frm.Show()
        frm.Focus()
      ElseIf returnVal.DialogResult = Windows.Forms.DialogResult.No Then
        Dim frm As Windows.Forms.Form = New frmMWSK(filaDupli(l), Me, 0, 0, 0, 0, "", "", "", CODIGO)
        frm.MdiParent = Me.ParentForm
        frm.Show()
        frm.Focus()
      End If
      returnVal.Dispose()
    Catch errS As datos.Excepcion.clsError
      msgError(errS)
    Catch exc As Exception
      objError.MsgAnexo = "Configurador"
      objError.Excepcion = exc
      msgError(objError)
    End Try
  End Sub
#End Region

  Private Sub Calcula()
    Dim filterWorked As String
    Try
      dtReguladores.Clear()
      ' The refresh paints the progress message before the calculation starts.
      Me.msjTotal.Text = SacaError("5205", textosTB)
      Me.Refresh()
      fichaRevisada()

      ' A new model is made on each run and replaces the one IniMotores reads.
      iModel = New clsVLV
      iModel.Idioma = idioma
      iModel.Modelo = cmbModelo.SelectedValue
      iModel.Motor = cmbMotor.SelectedValue
      iModel.MotorTexto = CType(cmbMotor.SelectedItem, cmbItems).Text
      iModel.Modo = cmbModo.SelectedValue
      iModel.Aire = "Z"
      iModel.Conexion = cmbConexion.SelectedValue
      iModel.Material = cmbMaterial.SelectedValue
      ' Text is converted with CType under Option Strict Off. Non-numeric text throws, and the
      ' Catch reports it, so nothing is calculated.
      iModel.VZUbis = CType(txtVzuBis.Text, Integer)
      iModel.VZU = CType(txtVzu.Text, Integer)
      iModel.VSbis = CType(txtVsBis.Text, Double)
      iModel.VS = CType(txtVs.Text, Double)
      iModel.AP = CType(txtApt.Text, Double)
      iModel.NW = CType(Me.cbmNW.SelectedValue, Integer)
      ' No selection in lstNW (index -1) becomes 0.
      iModel.NWX = CType(IIf(Me.lstNW.SelectedIndex < 0, 0, Me.lstNW.SelectedIndex), Integer)
      ' A level of zero or less is replaced by the box's upper limit; for example, "0" with
      ' limiteMaximo 60 gives 60.
      iModel.LwaST = CType(IIf(CType(txtLwaST.Text, Double) > 0, txtLwaST.Text, txtLwaST.limiteMaximo), Double)
      iModel.LwaAB = CType(IIf(CType(txtLwaAB.Text, Double) > 0, txtLwaAB.Text, txtLwaAB.limiteMaximo), Double)
      iModel.limitesVS = New Double() {Me.txtVs.limiteMinimo, Me.txtVs.limiteMaximo}
      ' Iniciame runs before llenaModelos, and getModelos is read only after both.
      iModel.Iniciame()

      iModel.llenaModelos()


      ' The row filter is saved before dtReguladores is replaced by the new table, so rFiltro can
      ' reapply it. If rFiltro returns False, the filter is cleared.
      filterWorked = dtReguladores.DefaultView.RowFilter
      dtReguladores = iModel.getModelos

      If Not rFiltro(filterWorked, dtReguladores) Then
        msjFiltro.Text = ""
        FILTRO("", "")
      End If

      ' A minimum-pressure warning is shown, but the results are still loaded.
      If iModel.PresionMinima Then
        msgError(SacaError("5271", textosTB))
      End If
      ' The count shown is the filtered view's row count, not the table's full row count.
      Me.msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", textosTB), dtReguladores.DefaultView.Count)
      ' An empty result throws message 5204, which is reported below. The grid is then not rebound
      ' and stays on the table cleared at the start.
      If dtReguladores.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", textosTB))
      actDatos(Me.dgSeleccion, Me.dtReguladores)
    Catch errS As datos.Excepcion.clsError
      msgError(errS)
    Catch exc As Exception
      objError.MsgAnexo = "VLV"
      objError.Excepcion = exc
      msgError(objError)
    End Try
  End Sub


End Class
