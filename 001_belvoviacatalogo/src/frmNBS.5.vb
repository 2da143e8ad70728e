' Runs a product calculation from the form's selections, shows the resulting NBSDTO rows in a grid
' and acts on a chosen row: it can open a detail sheet, save it as a project line, send a BIM
' export or open another form. Calcula fills the shared _NBS list and records withCurve from
' btnCurva. InformaNBS reads both, so it needs a prior Calcula. Option Compare Text makes the
' string comparisons with = and <> below case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports belvovia.datos.Excepcion
Imports belvovia.controles
Imports belvovia.datos
Imports SelroLix.NBS.DTOs
Imports SelroLix.NBS.Services
Imports AutoMapper

Partial Public Class frmNBS
    Inherits belvovia.controles.frmBaseA

    Private Sub InformaNBS()
        Try
            ' Assumes a current row bound to an NBSDTO. With no current row this throws and is
            ' reported through the generic handler.
            Dim agt = DirectCast(dgModelsNBS.CurrentRow.DataBoundItem, NBSDTO)
            ' Cleared first so the sheet gets no curve when withCurve is False.
            NBSCurveList = Nothing

            If withCurve Then
                ' The curve is every calculated row sharing the selected CODIGO, sorted by
                ' VELOCIDAD, then VZU. For example (speed 2, VZU 300), (1, 500) and (1, 200)
                ' become (1, 200), (1, 500), (2, 300).
                NBSCurveList = _NBS.Where(Function(x) x.CODIGO = agt.CODIGO).OrderBy(Function(x) x.VELOCIDAD).ThenBy(
                    Function(x) x.VZU).ToList()
            End If

            Dim fb As Control
            fb = New frmFichaNBS(agt, "NBS", NBSCurveList)

            fb.Show()
            fb.BringToFront()
            fb.Focus()

        Catch ex As clsError
            msgError(ex)
        Catch ex As System.Exception
            ' Unexpected exceptions are wrapped in the shared objError with a context tag so that
            ' msgError always gets a clsError.
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub GrabarLinea(l As NBSDTO)
        Dim FilaXML As DataRow
        FilaXML = ObjToRow(l)

        Try
            ' A project id that fails the check is reset to 0, so the user is warned and asked to
            ' open a project.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim av As Form = New frmAvisoNw(SacaError("202", textosTB), "", 0, 1, Nothing)
                av.ShowDialog()
                av.Dispose()
                cosas.abreProDia(Me)
                ' If the project dialog still leaves no project selected, nothing is saved.
                If frmContainer.ProActID = 0 Then Exit Sub
            End If

            ' The line is locked before editing. The Finally below releases the lock even if the
            ' dialog or the save throws.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                Dim art As String = l.CODIGO
                Dim txt As String = l.TEXTO
                ' An existing line (linProyecto not 0) keeps its price; otherwise the dialog
                ' starts at 0.
                Dim pre As Double = IIf(linProyecto <> 0, CDbl(precio), 0)
                Dim f As New frmProyectoLinea(Pos1, Pos2, art, txt, Observa, Unidades, pre, False, "CTT", FilaXML)
                f.ShowDialog()

                If f.estado Then
                    If linProyecto <> 0 Then
                        ' When the user answers Yes, the existing line is unlocked and linProyecto
                        ' becomes 0, so the FichaLin call below receives 0 rather than the old
                        ' line number.
                        Dim av As Form = New frmAvisoNw(SacaError("5211", textosTB) & "?", "", 3, 1, Nothing)
                        av.ShowDialog()
                        If av.DialogResult = Windows.Forms.DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        av.Dispose()
                    End If
                    ' Values come from the dialog's text boxes, not from l, so the user's edits
                    ' are what get stored, along with FilaXML serialized by varios.filaXML.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, f.txtPos1.Text, f.txtPos2.Text, f.txtArticulo.Text, f.txtDescripcion.Text, f.txtUnidades.Text, f.txtPrecio.Text, "NBS", f.txtObservaciones.Text, "", varios.filaXML(FilaXML), "", f.comercialXML)
                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If
                f.Dispose()
                Finally
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", textosTB))
            End If
        Catch ex As clsError
            ' Unlike the UI handlers, this method rethrows to its caller, wrapping unexpected
            ' exceptions in objError.
            Throw ex
        Catch ex As System.Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Private Sub reLanza()

        Try

            Dim f As Control
            f = New frmComfort()
            f.Show()
            f.Focus()

        Catch ex As clsError
            msgError(ex)
        Catch ex As System.Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub
    Private Sub Calcula()
        Try

            ' Records the curve choice now, so InformaNBS follows the state at calculation time.
            withCurve = btnCurva.Checked
            msjTotal.Text = SacaError("5205", textosTB)
            ' Refresh lets the "calculating" message paint before the long calculation runs.
            Refresh()

            fichaRevisada()

            _iModel = New NBSService() With {
                .Idioma = _idioma
            }

            _iModel.Familia = "NBS"
            ' Takes the text after the first hyphen of the type value, for example "A-B" gives
            ' "B". A value without a hyphen throws and is reported below.
            _iModel.Gama = cmbTipo.SelectedValue.ToString().Split("-"c)(1)
            _iModel.Nw = cmbModelo.SelectedValue
            _iModel.Instalacion = cmbInstalacion.SelectedValue
            _iModel.PosCnxHidra = cmbPosCnxW.SelectedValue
            _iModel.MarcoBoca = cmbMarcoBoca.SelectedValue
            _iModel.Filtro = cmbFiltros.SelectedValue
            _iModel.ExtraccionFiltro = cmbExtraccionFiltro.SelectedValue
            _iModel.Separador = cmbSeparador.SelectedValue
            _iModel.Mezcla = cmbMezcla.SelectedValue
            _iModel.Uso = cmbUso.SelectedValue
            _iModel.AlturaMar = CInt(txtAltitud.Text)
            _iModel.CalculoPor = cmbCalculo.SelectedValue
            _iModel.Systemkurve = btnCurva.Checked
            _iModel.Entra = cmbEntra.SelectedValue
            _iModel.Velocidad = CInt(cmbVelocidad.SelectedValue)
            ' Only the input chosen in cmbEntra is read from its text box; the other one is set to
            ' 0. CInt rounds the parsed VZU to an integer.
            _iModel.Vzu = CInt(If(cmbEntra.SelectedValue.Equals("VZU"), CDbl(txtVzu.Text), 0))
            _iModel.Ps = If(cmbEntra.SelectedValue.Equals("PS"), CDbl(txtPs.Text), 0)
            ' Uso "C" skips the _K fields and "R" skips the _H fields. Any other value fills both
            ' sets.
            If cmbUso.SelectedValue <> "C" Then
                _iModel.Tw1_K = txtTEW_F.Text
                _iModel.Tw2_K = txtTSW_F.Text
                _iModel.Tr_K = txtTEA_F.Text
                ' The text may hold decimals; CDbl then CInt rounds, so "45.6" becomes 46.
                _iModel.Hr_K = CInt(CDbl(txtHR_F.Text))
                _iModel.Vw_K = CInt(CDbl(txtCW_F.Text))
            End If
            If cmbUso.SelectedValue <> "R" Then
                _iModel.Tw1_H = txtTEW_C.Text
                _iModel.Tw2_H = txtTSW_C.Text
                _iModel.Tr_H = txtTEA_C.Text
                _iModel.Hr_H = CInt(CDbl(txtHR_C.Text))
                _iModel.Vw_H = CInt(CDbl(txtCW_C.Text))
            End If

            ' llenaModelos must run before GetNBSList is read.
            _iModel.llenaModelos()
            _NBS = New List(Of NBSDTO)
            _NBS = _iModel.GetNBSList
            msjTotal.Text = SacaError("5203", textosTB) & ":" & _NBS.Count
            ' An empty result is raised as an exception, so the message is shown and the grid is
            ' not rebound.
            If _NBS.Count <= 0 Then
                Throw New System.Exception(SacaError("5204", textosTB))
            End If
            ' This warning is only informational; the grid is still filled.
            If _iModel.Tl2Alta Then
                msgError(SacaError("8806", textosTB))
            End If

            actDatos(dgModelsNBS, _NBS)

        Catch ex As clsError
            msgError(ex)
        Catch ex As System.Exception
            objError.MsgAnexo = "NBS"
            objError.Excepcion = ex
            msgError(objError)
        End Try


    End Sub
    Private Sub shootNBS(l As NBSDTO)
        Try

            ' Copies the row into the export DTO: VZU goes to VR, the _K values to the _F fields
            ' and the _H values to the _C fields.
            Dim dataPointDTO As New SelteTra.DTOs.DataPointsDTOs.NBSDataPointDTO With {.Type = l.CODIGO}
            With dataPointDTO
                .CODIGO = l.CODIGO
                .TEXTO = l.TEXTO
                .USO = l.USO
                .VR = l.VZU
                .LWA = l.LWA
                .CW_F = l.VW_K
                .QTT_F = l.QT_K
                .APW_F = l.PAW_K
                .CW_C = l.VW_H
                .QTT_C = l.QT_H
                .APW_C = l.PAW_H
            End With

            Dim nbs As New SelteTra.Services.BimServices.NBSBimService() With {
                .withBIMTrimble = withBIMTrimble,
                .idioma = idioma,
                .dPoint = dataPointDTO
            }

            ' An export is attempted only when the service reports geometry lines for the product.
            If nbs.HasGEOLines() Then

                Try
                    Dim dataNbs As String = nbs.CreateExport(nbs.dPoint.Type)
                    ' The export text is written to the temp folder before it is sent.
                    ServicioGlobal.saveBIMtest(nbs.dPoint.Type, dataNbs, rutaTemp)
                    ServicioGlobal.OutBIM(dataNbs, withBIMLinear)
                Catch ex As System.Exception
                    ' Failures are told apart only by whether the message contains "BIM". Anything
                    ' else is reported as a communication problem.
                    If ex.Message.Contains("BIM") Then
                        MsgBox("Data BIM problems for this product")
                    Else
                        MsgBox("Net PIPE Communication problems")
                    End If
                End Try
            Else
                MsgBox("Not available BIM data for this product")
            End If

        Catch ex As clsError
            msgError(ex)
        Catch ex As System.Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub lanzaSD(l As NBSDTO)

        Try
            Dim mf As Form
            ' The row is converted to a DataRow and duplicated with filaDupli before being passed
            ' on. The new form opens as an MDI child of this form's parent.
            mf = New frmMWSK(varios.filaDupli(ObjToRow(l)), Me, 0, 0, 0, 0, "", "", "", l.CODIGO)
            mf.MdiParent = ParentForm
            mf.Show()
            mf.Focus()
        Catch ex As clsError
            msgError(ex)
        Catch ex As System.Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    ''' <summary>
    ''' The type parameter named NBSDTO shadows the imported DTO type, so any element type can be
    ''' bound.
    ''' </summary>
    Protected Sub actDatos(Of NBSDTO)(dgw As controles.miDGW, data As IList(Of NBSDTO))
        Dim bs As BindingSource

        Try
            Dim bl As BindingList(Of NBSDTO)
            bl = New BindingList(Of NBSDTO)(data)
            bs = New BindingSource()
            ' The binding source wraps the incoming list itself.
            bs.DataSource = data

            Estilo(dgw)
            dgw.DataSource = bs
            dgw.Invalidate()
            ' Column layout is recomputed from the grid width after binding.
            dgw.reCol(dgw.Width)
            For Each col As DataGridViewColumn In dgw.Columns
                col.SortMode = DataGridViewColumnSortMode.Automatic
            Next
        Catch ex As System.Exception
            ' Binding errors are shown in a message box and not rethrown.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
