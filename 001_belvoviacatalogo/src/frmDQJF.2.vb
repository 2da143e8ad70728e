' Drives a diffuser selection screen: values from the combo boxes and text boxes on the
' calculation panel are loaded into a model object, and the model's results fill a DataTable that
' is bound to the grid. Menu items then act on the grid's current row to export BIM data, open a
' data sheet or write a project line. miNW, miNwCode, _SK and _SKTexto are one-shot inputs:
' Calcula passes each one to the model and then clears it. Calcula must fill dtModels before any
' row action can do anything, and those actions read dtModels, so it must not be Nothing. Option
' Compare Text makes every "=" string comparison in this file ignore case.
Option Compare Text

Imports System.Resources
Imports belvovia.controles

Partial Public Class frmDQJF
    Inherits controles.frmBaseA
    Protected cosas As cosas.clsCosas
    ''' <summary>
    ''' Warehouse source; the tsAlmacen item only opens the warehouse view when getAlmacen returns
    ''' at least one row.
    ''' </summary>
    Dim almacenDQJ As clsDIFalmacen
    ''' <summary>
    ''' Calcula replaces this with a new model on every run, so no inputs carry over from an earlier
    ''' calculation.
    ''' </summary>
    Protected iModel As ZenlaTo.Difusores.IDQJF
    Dim dtModels As DataTable
    ''' <summary>
    ''' miNW and miNwCode are used once by Calcula and then reset to 0 and "". _nwCode is passed to
    ''' codeRefresh before any action on a row.
    ''' </summary>
    Dim miNW As Integer, miNwCode As String, _nwCode As Boolean
    Dim _SK As String, _SKTexto As String
    Protected modProyecto As clsProyecto, modLineas As clsLineas
    Dim Pos1 As String, Pos2 As String, Observa As String
    ''' <summary>
    ''' linProyecto holds the project line being edited. CBool turns any nonzero value into True,
    ''' and that switches GrabarLinea into existing-line mode, the only mode in which precio is
    ''' used.
    ''' </summary>
    Dim linProyecto As Integer, Unidades As Integer, precio As Integer
    Dim llamado As Form
    Protected rm As ResourceManager
    ''' <summary>
    ''' Joined with commas to form the grid view's sort expression; for example, two entries A and B
    ''' give "A,B".
    ''' </summary>
    Dim misFiltros() As String
    Dim _idioma As String


    ''' <summary>
    ''' Only Aire "Z" with Vena "A" or "V" shows a plain image: "F" for A and "D" for V, with the
    ''' other two images keeping their "x" variants. Aire "Z" with any other Vena leaves the images
    ''' unchanged. Any other Aire sets all three images to their "x" variants.
    ''' </summary>
    Sub checkPic()
        If cmbAire.SelectedValue = "Z" Then
            If cmbVena.SelectedValue = "A" Then
                picD.Image = CType(rm.GetObject("Dx"), Bitmap)
                picF.Image = CType(rm.GetObject("F"), Bitmap)
                picI.Image = CType(rm.GetObject("Ix"), Bitmap)
            ElseIf cmbVena.SelectedValue = "V" Then
                picD.Image = CType(rm.GetObject("D"), Bitmap)
                picF.Image = CType(rm.GetObject("Fx"), Bitmap)
                picI.Image = CType(rm.GetObject("Ix"), Bitmap)
            End If
        Else
            picD.Image = CType(rm.GetObject("Dx"), Bitmap)
            picF.Image = CType(rm.GetObject("Fx"), Bitmap)
            picI.Image = CType(rm.GetObject("Ix"), Bitmap)

        End If
    End Sub

    ''' <summary>
    ''' Switches the flow label between "Vzu" and "Vab", and enables the Vena and Techo combos only
    ''' when zu is True.
    ''' </summary>
    Sub controlAire(zu As Boolean)
        If zu Then
            lblVzu.Text = "Vzu"
        Else
            lblVzu.Text = "Vab"
        End If
        cmbVena.Enabled = zu
        cmbTecho.Enabled = zu
    End Sub

    ''' <summary>
    ''' The "Linear" type shows BIM and hides the configuration, project, warehouse and document
    ''' items. The "Trimble" type shows BIM but leaves those items as they are. The default "" and
    ''' any other value hide BIM and its label.
    ''' </summary>
    Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")
        Dim TipoBIMString As String = TipoBIM.ToUpper()

        If TipoBIMString = "Linear".ToUpper() Then
            tsBIM.Visible = True
            tsConfor.Visible = False
            tsProyecto.Visible = False
            tsAlmacen.Visible = False
            tsDocumentos.Visible = False
            lblBIMPlenum.Visible = True
            lblBIMPlenum.Text = SacaError("992", controles.superFrm.textosTB)
        ElseIf TipoBIMString = "Trimble".ToUpper() Then
            tsBIM.Visible = True
            lblBIMPlenum.Visible = True
            lblBIMPlenum.Text = SacaError("992", controles.superFrm.textosTB)
        Else
            tsBIM.Visible = False
            lblBIMPlenum.Visible = False
        End If
    End Sub

#Region "menu"
    ''' <summary>
    ''' Dispatches on the clicked item's name. Errors of type clsError are shown as they are, and
    ''' any other exception is wrapped in objError with the tag "DISA".
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    ' CurrentRow.Index counts rows of the sorted and filtered DefaultView, not
                    ' dtModels.Rows, so the row is taken through the view to match what the grid
                    ' shows.
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then shootDQJF(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                Case "tsInfo"
                    showlimits()
                Case "tsCalculo"
                    Calcula()
                Case "tsReset"
                    resetForm()
                Case "tsFiltroSi"
                    FiltroSi()
                Case "tsFiltroNo"
                    FILTRO()
                Case "tsConfor"
                    reLanza()
                Case "tsProyecto"
                    ' GrabarLinea rethrows its errors, so they are displayed by the catch blocks
                    ' below.
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then GrabarLinea(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                Case "tsFicha"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then InformaDQJF(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                Case "tsAlmacen"
                    If almacenDQJ.getAlmacen.Rows.Count > 0 Then miAlmacen()
                Case "tsDocumentos"
                    Dim elDQJF As New frmDocumentos("DQJF")
                    elDQJF.Show()
                Case "tsSalir" : Me.Close()
            End Select
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Collects only the mCaja controls whose names start with "txt" and that sit directly on
    ''' pnCalculo. Nested controls are not searched.
    ''' </summary>
    Sub showlimits()
        Dim txt As New List(Of controles.mCaja)
        For Each co As Control In pnCalculo.Controls
            If TypeOf co Is controles.mCaja AndAlso co.Name.StartsWith("txt") Then txt.Add(CType(co, controles.mCaja))
        Next
        Dim limites As New frmLimitesNew(txt, "DQJF", "Z")
        limites.MdiParent = ParentForm
        limites.Show()
    End Sub

    ''' <summary>
    ''' Clears the results and filter, resets miNW, reinitialises every combo and then binds Nothing
    ''' to the grid. actDatos skips sorting when the table is Nothing.
    ''' </summary>
    Sub resetForm()
        dtModels.Clear()
        dgModels.Refresh()
        msjTotal.Text = ""
        msjFiltro.Text = ""
        FILTRO()
        miNW = 0
        picDQJF.Image = CType(rm.GetObject("DQJF"), Bitmap)
        iniValues()
        IniCmbTipo()
        IniCmbEjecucion()
        IniCmbLamasDis()
        IniCmbCompuerta()
        IniCmbAire()
        IniCmbTecho()
        Botonera.BontonClick(spnInicio.Tag)
        actDatos(dgModels, Nothing)
        limitesForm()
    End Sub

#End Region
#Region "datosFicha"
    ''' <summary>
    ''' Opens the full data sheet only when codeRefresh accepts the row; otherwise it silently does
    ''' nothing.
    ''' </summary>
    Private Sub InformaDQJF(ByVal l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub
            Dim miniDocumentacion As Control = New frmFichaDifusorCompleta(l, "DQJF")
            miniDocumentacion.Show()
            miniDocumentacion.BringToFront()
            miniDocumentacion.Focus()
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try
            ' A project id that okProyecto rejects is treated as no project. The user is warned,
            ' the project dialog is opened, and the method stops if there is still no active
            ' project.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim aviso As New frmAvisoNw(SacaError("202", controles.superFrm.textosTB))
                aviso.ShowDialog()
                aviso.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            Dim l As DataRow = dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            Dim codigo As String, Texto As String, dblPrecio As Double
            ' The line is locked before editing, and the Finally block unlocks it on every path,
            ' including exceptions. If locking fails, message 930 is shown instead.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) = True Then
                Try
                codigo = Lin.Item("CODIGO")
                Texto = Lin.Item("TEXTO")
                ' For example, linProyecto 0 gives a price of 0, while linProyecto 17 with precio
                ' 120 gives 120.0.
                dblPrecio = IIf(CBool(linProyecto), CDbl(precio), 0)

                Using fichaLin As frmProyectoLinea = New frmProyectoLinea(Pos1, Pos2, codigo, Texto, Observa, Unidades, dblPrecio, False, "DQJF", Lin)
                fichaLin.ShowDialog()

                If fichaLin.estado Then
                    If CBool(linProyecto) Then
                        Using aviso As New frmAvisoNw(SacaError("5211", controles.superFrm.textosTB) + "?", "", 3)
                            aviso.ShowDialog()
                            ' Confirming message 5211 releases the existing line and sets
                            ' linProyecto to 0, so FichaLin receives 0 instead of the previous
                            ' line id.
                            If aviso.DialogResult = DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                                linProyecto = 0
                            End If
                        End Using

                    End If
                    ' CDbl throws on non-numeric quantity or price text. The outer catch then
                    ' rethrows the error to the menu handler.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, fichaLin.txtPos1.Text, fichaLin.txtPos2.Text, fichaLin.txtArticulo.Text, fichaLin.txtDescripcion.Text, CDbl(fichaLin.txtUnidades.Text), CDbl(fichaLin.txtPrecio.Text), Lin.Item("TIPO").ToString.Trim(), fichaLin.txtObservaciones.Text, "", varios.filaXML(Lin), "", fichaLin.comercialXML)
                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If
                End Using
                Finally
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", controles.superFrm.textosTB))
            End If
        Catch ex As datos.Excepcion.clsError
            ' Errors are rethrown rather than displayed, so the caller must handle them; other
            ' exceptions are wrapped in objError first.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub


#End Region
#Region "disa"

    Private Sub reLanza()
        Try
            Dim conf As Control = New frmComfort
            conf.Show()
            conf.Focus()
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub Calcula()
        Try
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", controles.superFrm.textosTB)
            ' Repaints the form so the "calculating" message appears before the model does its
            ' work.
            Refresh()
            fichaRevisada()
            iModel = New ZenlaTo.Difusores.clsDQJF()
            iModel.Idioma = _idioma
            ' The type code joins three combo values with hyphens; for example, A, B and C give
            ' "A-B-C".
            iModel.TIPO = String.Format("{0}-{1}-{2}", cmbTipo.SelectedValue, cmbEjecucion.SelectedValue, cmbLamasDis.SelectedValue)
            iModel.NW = miNW
            miNW = 0
            iModel.NWx = 0
            iModel.Compuerta = cmbCompuerta.SelectedValue
            iModel.Aire = cmbAire.SelectedValue
            iModel.Lama = cmbVena.SelectedValue
            iModel.Techo = cmbTecho.SelectedValue
            iModel.Vena = cmbVena.SelectedValue
            iModel.VZU = txtVZU.Text
            iModel.LWA = txtLWA.Text
            iModel.APT = txtAPT.Text
            iModel.X = txtX.Text
            iModel.Y = txtY.Text
            iModel.Vmax = txtVMAX.Text
            iModel.Atoh = txtATH.Text
            iModel.Yh = txtYH.Text
            iModel.I = txtI.Text
            iModel.Tv = txtTV.Text
            ' An empty miNwCode falls back to codigoOn().
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            miNwCode = ""
            iModel.SK = _SK
            _SK = ""
            iModel.SKTexto = _SKTexto
            _SKTexto = ""
            iModel.misModelos()
            ' The old view's RowFilter is saved before dtModels is replaced and then reapplied to
            ' the new table. If rFiltro fails, the filter is cleared.
            Dim f As String = dtModels.DefaultView.RowFilter
            dtModels = iModel.getModelos
            Dim modificadores = iModel.getDifusores
            If Not rFiltro(f, dtModels) Then
                msjFiltro.Text = ""
                FILTRO()
            End If
            ' The total counts rows visible through the filter, but the empty check below uses all
            ' rows. It throws only when the model returned nothing, and that error is shown with
            ' the tag "DQJF".
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", controles.superFrm.textosTB), dtModels.DefaultView.Count)
            If dtModels.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", controles.superFrm.textosTB))
            actDatos(dgModels, dtModels)
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DQJF"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a data-point object from the chosen row's columns. AIRE "Z" maps to "intake" and
    ''' anything else to "outtake", and Heat is True only when LAMAS is "V".
    ''' </summary>
    Private Sub shootDQJF(l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            Dim myDif As New BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.DQJFDataPointDTO()
            myDif.Type = l("CODIGO")
            ' For now the export/shooot through web service will be optimal.
            myDif.NW = l("NW")
            myDif.AirThrow = If(l("AIRE") = "Z", "intake", "outtake")
            myDif.OpenDamper = l("COMPUERTA")
            myDif.AirJet = l("LAMAS")

            myDif.CeilingInfluence = l("TECHO")
            myDif.Heat = If(l("LAMAS") = "V", True, False)
            myDif.AirFlow = l("VZU")
            myDif.PressureLoss = l("APT")
            myDif.SoundLevel = l("LWA")
            myDif.Accesory = l("SK_CODIGO")
            ' Call de service
            Dim DQJFDQJFService As New BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores.DQJFBimService
            DQJFDQJFService.withBIMTrimble = superFrm.withBIMTrimble
            DQJFDQJFService.idioma = superFrm.idioma
            DQJFDQJFService.dPoint = myDif
            With DQJFDQJFService
                ' Or does not short-circuit, so both checks always run. The export is cancelled
                ' when either the geometry lines or the limits are missing.
                If Not .HasGEOLines Or Not .HasLimits() Then
                    MsgBox("Not available BIM data for this product")
                    Exit Sub
                End If
                Try
                    ' The export path is saved with saveBIMtest before OutBIM receives it along
                    ' with the Linear flag.
                    Dim rPath As String = .CreateExport(.dPoint.Type)
                    saveBIMtest(.dPoint.Type, rPath, rutaTemp)
                    OutBIM(rPath, superFrm.withBIMLinear)
                Catch ex As Exception
                    ' Export errors are handled here and never reach the outer handler. Messages
                    ' containing "BIM" are reported as data problems; all others are reported as
                    ' communication problems.
                    If ex.Message.Contains("BIM") Then
                        MsgBox("Data BIM problems for this product")
                    Else
                        MsgBox("Net PIPE Communication problems")
                    End If

                End Try
            End With

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Sorts only a non-empty table, applies the grid style before binding, and reports any error
    ''' only in a message box.
    ''' </summary>
    Protected Sub actDatos(dgw As controles.miDGW, tabla As DataTable)
        Try
            If Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then
                tabla.DefaultView.Sort = String.Join(",", misFiltros)
            End If
            Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
