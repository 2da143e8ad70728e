' Runs the AUDIX selection form's toolbar actions: calculating candidate models from the inputs,
' showing them in a grid, opening a model's data sheet, adding a model to the active project and
' exporting its BIM data. Menu clicks are routed by item name, and the grid actions take the DTO
' bound to the current row. Calcula replaces _Audix with results from a new service instance and
' rebinds dgModelsAUDIX through actDatos, so later grid actions work on the last successful
' calculation. Option Compare Text makes the Select Case on item names case-insensitive, but it
' does not affect the .Equals and StartsWith calls below.
Option Compare Text

Imports System.ComponentModel
Imports belvovia.controles
Imports belvovia.datos


Partial Public Class frmAUDIX
    Inherits frmBaseA



#Region "Menu"
    ''' <summary>
    ''' Errors of type clsError are shown as they are; any other exception is wrapped in objError
    ''' with a context tag before it is shown.
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try

            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    ' The row-count check stops an empty grid from being read before any
                    ' calculation has filled it.
                    If dgModelsAUDIX.Rows.Count > 0 Then shootAUDIX(CType(dgModelsAUDIX.CurrentRow.DataBoundItem, TorraTec.Audix.DTOs.AudixDTO))
                Case "tsInfo"
                    showlimits()
                Case "tsCalculo"
                    Calcula()
                Case "tsReset"
                    resetForm()
                Case "tsFiltroSi"
                    FiltroSi(True)
                Case "tsFiltroNo"
                    ' Clearing the filter runs FILTRO over the full _Audix list with an empty
                    ' string, while enabling it goes through FiltroSi(True).
                    FILTRO(_Audix, "")
                Case "tsConfor"
                    reLanza()
                Case "tsProyecto"
                    If dgModelsAUDIX.Rows.Count > 0 Then GrabarLinea(CType(dgModelsAUDIX.CurrentRow.DataBoundItem, TorraTec.Audix.DTOs.AudixDTO))
                Case "tsFicha"

                    If dgModelsAUDIX.Rows.Count > 0 Then InformaAUDIX(CType(dgModelsAUDIX.CurrentRow.DataBoundItem, TorraTec.Audix.DTOs.AudixDTO))
                Case "tsAlmacen"
                    If Almacen.Count > 0 Then miAlmacen()
                Case "tsDocumentos"
                    Dim f As New frmDocumentos("AUDIX")
                    f.Show()
                Case "tsSalir"
                    Me.Close()

            End Select
        Catch ex As Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


    Public Sub showlimits()
        Dim Lista As New List(Of mCaja)
        For Each c As Control In Me.pnCalculo.Controls
            ' Only mCaja inputs whose name starts with "txt" are collected, in pnCalculo's control
            ' order. StartsWith here stays case-sensitive.
            If TypeOf c Is mCaja AndAlso c.Name.StartsWith("txt") Then Lista.Add(c)
        Next
        Dim f As New frmLimitesAudix(Lista, "AUDIX")
        ' Setting MdiParent to this form's parent opens the limits window as a child of the same
        ' MDI container.
        f.MdiParent = Me.ParentForm
        f.Show()
    End Sub

    Public Sub resetForm()
        ' The results list and filter are replaced before the inputs and combos are reinitialized.
        ' An empty list is then bound so the grid is emptied along with the noise grid. The last
        ' step clicks the Botonera button named by spnInicio's Tag.
        _Audix = New List(Of TorraTec.Audix.DTOs.AudixDTO)
        _AudixFilter = New TorraTec.Audix.DTOs.AudixDTO
        msjTotal.Text = ""
        picAUDIX.Image = CType(rm.GetObject("AUDIX"), Bitmap)
        iniValues()
        IniCmbTipo()
        InicmbDifusor()
        IniCmbCompuerta()
        actDatos(Me.dgModelsAUDIX, New List(Of TorraTec.Audix.DTOs.AudixDTO))
        dgRuidosAudix.DataSource = Nothing
        limitesForm()
        Me.Refresh()
        Me.Botonera.BontonClick(CStr(spnInicio.Tag))
    End Sub

#Region "Información"
    Private Sub InformaAUDIX(ByVal L As TorraTec.Audix.DTOs.AudixDTO)
        Try


            ' If codeRefresh returns False, the data sheet is not opened.
            If Not codeRefresh(L, _nwCode) Then Exit Sub

            Dim AX As Control = New frmFichaAudix(L, "AUDIX")
            AX.Show()
            AX.BringToFront()
            AX.Focus()
        Catch ex As Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Añade una fila al proyecto con las caracteristicas del modelo indicado
    ''' </summary>
    Private Sub GrabarLinea(ByVal L As TorraTec.Audix.DTOs.AudixDTO)
        Dim fila As DataRow
        ' The row is built outside the Try, so a failure in ObjToRow reaches the caller without
        ' being wrapped in objError.
        fila = ObjToRow(L)
        Try

            ' A project id that okProyecto rejects is treated as no project. The user is warned
            ' and offered the project dialog, and the method stops if no project is active
            ' afterwards.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then

                Dim fN As New frmAvisoNw(SacaError("202", textosTB), "", 0, 1, Nothing)
                fN.ShowDialog()
                fN.Dispose()

                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            If Not codeRefresh(L, _nwCode) Then Exit Sub
            ' The project line must be locked before editing. If locking fails, message 930 is
            ' shown and nothing is written.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Dim codigo As String = L.CODIGO
                Dim texto As String = L.TEXTO & vbNewLine & L.TEXTO_DIFUSOR
                ' A price is carried over only when an existing line is edited: with linProyecto =
                ' 0 the price is 0, and otherwise it is precio.
                Dim price As Double = CDbl(IIf(linProyecto <> 0, CDbl(precio), 0))
                Dim fProduct As New frmProyectoLinea(Pos1, Pos2, codigo, texto, Observa, Unidades, price, False, "AUDIX", fila)
                Try
                fProduct.ShowDialog()
                If fProduct.estado Then
                    ' If the user answers Yes, the edited line is unlocked and linProyecto is set
                    ' to 0 before FichaLin, so the save is made with line id 0.
                    If linProyecto <> 0 Then
                        Using fN As New frmAvisoNw(SacaError("5211", textosTB) & "?", "", 3, 1, Nothing)
                            fN.ShowDialog()
                            If fN.DialogResult = DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                                linProyecto = 0
                            End If
                        End Using
                    End If
                    ' CDbl on the units and price text throws on non-numeric input. The outer
                    ' Catch wraps that exception and rethrows it.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, fProduct.txtPos1.Text, fProduct.txtPos2.Text, fProduct.txtArticulo.Text,
                       fProduct.txtDescripcion.Text,
                       CDbl(fProduct.txtUnidades.Text), CDbl(fProduct.txtPrecio.Text),
                       fila("TIPO").ToString.Trim, fProduct.txtObservaciones.Text, "", varios.filaXML(fila), "", fProduct.comercialXML)

                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If
                Finally
                ' The Finally block disposes the dialog and unlocks the line on every path once
                ' the lock is held, including cancel and failed saves.
                fProduct.Dispose()
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", textosTB))
            End If
        Catch ex As Excepcion.clsError
            ' Errors are rethrown instead of being shown; menu_ItemClicked catches them and shows
            ' them.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

#End Region



    Private Sub reLanza()
        Try

            Dim CFT As Control = New frmComfort
            CFT.Show()
            CFT.Focus()
        Catch ex As Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region

#Region "Calculos"



    Private Sub Calcula()
        Try
            ' The form is refreshed so the status text appears before the calculation blocks the
            ' UI thread.
            Me.msjTotal.Text = SacaError("5205", textosTB)
            Me.Refresh()
            fichaRevisada()


            iModel = New TorraTec.Audix.Services.Audix() With {.Idioma = _idioma}


            iModel.TIPO = CStr(cmbTipo.SelectedValue)
            ' CInt and CDbl on the text boxes throw on empty or non-numeric input. The message is
            ' then shown and the grid is left unchanged.
            iModel.H = CInt(txtH.Text)
            iModel.L = CInt(txtL.Text)
            iModel.Compuerta = CInt(cmbCompuerta.SelectedValue)
            iModel.Aire = CStr(cmbAire.SelectedValue)
            iModel.DIFUSOR = CStr(cmbDifusor.SelectedValue)
            iModel.VZU = CInt(txtVzu.Text)
            iModel.APTZU = CDbl(txtAptzu.Text)
            iModel.VAB = CInt(txtVab.Text)
            iModel.APTAB = CDbl(txtAptab.Text)

            ' For air class "ZA" only a single LWA value is read from txtLwazu; for any other
            ' class both LWAZU and LWAAB are read.
            If cmbAire.SelectedValue.ToString.Equals("ZA") Then
                iModel.LWA = CDbl(txtLwazu.Text)
            Else
                iModel.LWAZU = CDbl(txtLwazu.Text)
                iModel.LWAAB = CDbl(txtLwaab.Text)
            End If


            ' miNwCode is used once: it overrides codigoOn() for this calculation and is then
            ' cleared.
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            miNwCode = ""
            iModel.misModelos()


            _Audix = New List(Of TorraTec.Audix.DTOs.AudixDTO)
            _Audix = iModel.getAudix
            Me.msjTotal.Text = SacaError("5203", textosTB) & ":" & CStr(_Audix.Count)

            ' With zero results _Audix is already the new empty list, but the grid is not rebound
            ' and still shows earlier rows.
            If _Audix.Count <= 0 Then Throw New Exception(SacaError("5204", textosTB))
            If iModel.VelocidadBocas Then
                msgError(" * " & SacaError("8807", textosTB))
            End If
            actDatos(Me.dgModelsAUDIX, _Audix)
            FiltroSi(False)
        Catch ex As Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "AUDIX"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region


    Private Sub shootAUDIX(ByVal l As TorraTec.Audix.DTOs.AudixDTO)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            ' Air class "Z0" selects the intake fields: AirFlow = VZU, PressureLoss = APTZU and
            ' SoundLevel = LWA. Any other class gives "outtake" with VAB, APTAB and LWAZU.
            Dim dPoint = New Calculators.BraleTec.DTOs.DataPointsDTOs.AUDIXDataPointDTO With {
                       .Model = "AUDIX",
                       .Type = l.CODIGO,
                       .Diffuser = l.DIFUSOR,
                       .L = l.L,
                       .H = l.H,
                       .AirClass = l.AIRE,
                       .AirThrow = If(l.AIRE.Equals("Z0"), "intake", "outtake"),
                       .OpenDamper = l.COMPUERTA,
                       .AirFlow = If(l.AIRE.Equals("Z0"), l.VZU, l.VAB),
                       .PressureLoss = If(l.AIRE.Equals("Z0"), l.APTZU, l.APTAB),
                       .SoundLevel = If(l.AIRE.Equals("Z0"), l.LWA, l.LWAZU),
                       .Accesory = l.CODIGO_DIFUSOR,
                       .AccesoryText = l.TEXTO_DIFUSOR
                       }

            Dim Bim As New Calculators.BraleTec.Services.BIMServices.Difusores.AUDIXBimService With {
                       .withBIMTrimble = superFrm.withBIMTrimble,
                       .idioma = superFrm.idioma,
                       .dPoint = dPoint
                   }
            ' Because Or is not short-circuiting, both checks run. Export goes ahead only when GEO
            ' lines and limits both exist.
            If Not Bim.HasGEOLines() Or Not Bim.HasLimits() Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If

            Try


                ' The export file is created from the model code, and a test copy is saved to
                ' rutaTemp before OutBIM sends the file out.
                Dim fic As String = Bim.CreateExport(Bim.dPoint.Type)
                ServicioGlobal.saveBIMtest(Bim.dPoint.Type, fic, rutaTemp)
                ServicioGlobal.OutBIM(fic, superFrm.withBIMLinear)

            Catch ex As Exception
                ' Exceptions whose message contains "BIM" are reported as data problems; all
                ' others are reported as communication problems.
                If ex.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If
                Exit Sub

            End Try
        Catch ex As Excepcion.clsError
            msgError(ex)
        Catch ex As Exception

            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    ''' <summary>
    ''' Refresca data de un dataGrid
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As miDGW, ByVal data As System.Collections.Generic.IList(Of TorraTec.Audix.DTOs.AudixDTO))
        Try

            ' Styling is applied before binding, column widths are recomputed for the current grid
            ' width, and every bound column then gets automatic sorting.
            Estilo(dgw)
            dgw.DataSource = data
            dgw.Invalidate()
            dgw.reCol(dgw.Width)
            For Each col As DataGridViewColumn In dgw.Columns
                col.SortMode = DataGridViewColumnSortMode.Automatic
            Next
        Catch ex As Exception
            ' Failures here are only shown in a message box and not rethrown, so the caller
            ' carries on.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
