' Runs a product selection for the CTT family: Calcula copies the form's inputs into a new CTT
' service, asks it for matching units and binds them to dgModels. The results are kept in _CTTs.
' FiltroSi and FILTRO then narrow that grid using criteria gathered in _CTTFilter, and shootCTT
' sends one result to the BIM export. Calcula must run before filtering, because FiltroSi falls
' back to _CTTs when nothing matches. Option Compare Text makes the "=" string tests here
' case-insensitive, such as the Select Case keys and the filter column check.
Option Compare Text

Imports System.Reflection
Imports SelroLix
Imports belvovia.controles
Imports belvovia.datos.Excepcion
Imports BELVOVIA.WSSAPI.Services

Partial Public Class frmCTT
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Clears the grid and shows a status text before the lengthy calculation, so old results are
    ''' never shown beside new inputs. A fresh service is built on every run, so no settings carry
    ''' over from the previous one.
    ''' </summary>
    Private Sub Calcula()
        Try
            dgModels.DataSource = Nothing
            dgModels.Refresh()
            msjTotal.Text = SacaError("5205", superFrm.textosTB)
            Refresh()
            '//chequeos 'ini
            Me.fichaRevisada()
            '//instances
            _iModel = New CTT.CTTService
            _iModel.Idioma = _idioma
            _iModel.Familia = "CTT"
            _iModel.Gama = cmbGama.SelectedValue
            _iModel.Alto = cmbAltura.Text
            '//calculo altitud 'ini
            _iModel.Altidud = txtAltitud.Text
            '//calculo altitud 'fin

            _iModel.Uso = cmbUso.SelectedValue
            _iModel.CalculoPor = cmbCalculo.SelectedValue

            Dim presets As New SelroLix.CTT.CttValuesCalc

            ' Every textbox is converted with CInt or CDbl, so any non-numeric entry throws here
            ' and is reported through the general catch.
            presets.fill(CInt(txtVr.Text),
                       CDbl(txtTEW_F.Text), CDbl(txtTSW_F.Text), CDbl(txtTR_F.Text), CDbl(txtHR_F.Text), CDbl(txtCW_F.Text),
                       CDbl(txtTEW_C.Text), CDbl(txtTSW_C.Text), CDbl(txtTR_C.Text), CDbl(txtHR_C.Text), CDbl(txtCW_C.Text),
                       CInt(txtVpr.Text),
                       CDbl(txtTPR_F.Text), CDbl(txtHRP_F.Text),
                       CDbl(txtTPR_C.Text), CDbl(txtHRP_C.Text))

            ' parse must follow fill, because the values read below come from presets only after
            ' it has adjusted them for the chosen use, calculation mode and outlet type.
            presets.parse(cmbUso.SelectedValue, cmbCalculo.SelectedValue, cmbBocasTipo.SelectedValue)

            ' The ...f preset values feed the _K properties, and the ...c values below feed the _H
            ' ones.
            _iModel.Tw1_K = presets.Tewf
            _iModel.Tw2_K = presets.Tswf
            _iModel.Tr_K = presets.Trf
            _iModel.Hr_K = presets.Hrf
            _iModel.Vw_K = presets.Cwf

            _iModel.Tw1_H = presets.Tewc
            _iModel.Tw2_H = presets.Tswc
            _iModel.Tr_H = presets.Trc
            _iModel.Hr_H = presets.Hrc
            _iModel.Vw_H = presets.Cwc

            ' Each branch zeroes the other two flow fields, so only one of Vzu, Velocidad or
            ' VzuTpc is non-zero.
            Select Case cmbVrVar.SelectedValue
                Case "vmh"
                    _iModel.Velocidad = 0
                    _iModel.VzuTpc = 0
                    _iModel.Vzu = txtVr.Text
                Case "vls"
                    _iModel.Velocidad = 0
                    _iModel.VzuTpc = 0
                    ' The entry is scaled by 3.6 before being stored in Vzu, so 100 becomes 360.
                    _iModel.Vzu = CDbl(txtVr.Text) * 3.6
                Case "volt"
                    _iModel.Vzu = 0
                    _iModel.VzuTpc = 0
                    _iModel.Velocidad = CDbl(txtVr.Text)
                Case "tpc"
                    _iModel.Vzu = 0
                    _iModel.Velocidad = 0
                    _iModel.VzuTpc = CInt(txtVr.Text)
                    If pnRegulacion.Enabled Then
                        Dim vVro As New List(Of Integer)
                        ' A typed percentage outside the fixed steps is added first. A typed 25,
                        ' 50, 75 or 100 is added only by its step test below, so it appears once.
                        ' Typing 60 with the 50 step checked gives [60, 50], while typing 50 with
                        ' it checked gives [50]. When pnRegulacion is disabled, Vuso is not
                        ' assigned.
                        If CDbl(txtVr.Text) <> 0 And CDbl(txtVr.Text) <> 25 And CDbl(txtVr.Text) <> 50 And CDbl(txtVr.Text) <> 75 And CDbl(txtVr.Text) <> 100 Then
                            vVro.Add(CInt(txtVr.Text))
                        End If
                        If btnRpm25u.Checked Or CDbl(txtVr.Text) = 25 Then
                            vVro.Add(25)
                        End If
                        If btnRpm50u.Checked Or CDbl(txtVr.Text) = 50 Then
                            vVro.Add(50)
                        End If
                        If btnRpm75u.Checked Or CDbl(txtVr.Text) = 75 Then
                            vVro.Add(75)
                        End If
                        If btnRpm100u.Checked Or CDbl(txtVr.Text) = 100 Then
                            vVro.Add(100)
                        End If
                        _iModel.Vuso = vVro
                    End If
            End Select
            ' Index 1 fills VPls and index 0 fills VP, while any other index leaves both at zero.
            ' IIf evaluates both branches, so the conversion runs even when its result is
            ' discarded.
            _iModel.VPls = IIf(lstVpr.SelectedIndex = 1, CDbl(txtVpr.Text), 0)
            _iModel.VP = IIf(lstVpr.SelectedIndex = 0, CInt(txtVpr.Text), 0)
            _iModel.TP_K = presets.Tprf
            _iModel.HRP_K = presets.Hrpf
            _iModel.TP_H = presets.Tprc
            _iModel.HRP_H = presets.HrpC

            _iModel.BocaAirePosicion = cmbBocasPos.SelectedValue
            _iModel.BocaAireDiametro = cmbBocasTipo.SelectedValue
            _iModel.Montaje = cmbMontaje.SelectedValue
            _iModel.Posicion = cmbPosicion.SelectedValue
            _iModel.DifusorZu = cmbDifZu.SelectedValue
            _iModel.DifusorZuColor = cmbDifZuColor.SelectedValue
            _iModel.DifusorAb = cmbDifAb.SelectedValue
            _iModel.DifusorAbColor = cmbDifAbColor.SelectedValue
            _iModel.CnxHidraulica = cmbCnxW.SelectedValue
            _iModel.CnxHidraulicaPos = cmbPosCnxW.SelectedValue
            _iModel.CnxElectrica = cmbCnxElectrica.SelectedValue
            _iModel.Control = cmbControl.SelectedValue
            _iModel.Bandeja = cmbBandeja.SelectedValue
            _iModel.Filtro = cmbFiltro.SelectedValue

            '//Mis objetos
            _iModel.llenaModelos()
            ' The empty list is replaced at once by the service result.
            _CTTs = New List(Of SelroLix.CTT.DTOs.CttDTO)
            _CTTs = _iModel.GetCttList

            ' The count is shown before the check. An empty result is raised as an exception, so
            ' its message goes through the general catch path.
            msjTotal.Text = SacaError("5203", superFrm.textosTB) & ":" & _CTTs.Count
            If _CTTs.Count <= 0 Then
                Throw New Exception(SacaError("5204", superFrm.textosTB))
            Else
                actDatos(dgModels, _CTTs)
                ' Passing False reapplies the stored _CTTFilter to the new rows without reading
                ' the current cell.
                FiltroSi(False)
            End If
        Catch excpError As clsError
            msgError(excpError)
        Catch ex As Exception
            objError.MsgAnexo = "CTT"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a data point from the chosen result and, if BIM geometry exists, exports it, saves a
    ''' test copy under rutaTemp and outputs it.
    ''' </summary>
    Private Sub shootCTT(l As CTT.DTOs.CttDTO)
        Try


            ' A height of "0000" is replaced with "3000" before export.
            Dim dPoint As New SelteTra.DTOs.DataPointsDTOs.CTTDataPointDTO With {.Type = l.CODIGO, _
                                                                          .H = If(l.Alto = "0000", "3000", l.Alto), _
                                                                          .CODIGO = l.CODIGO, _
                                                                             .TEXTO = l.TEXTO, _
                                                                              .USO = l.USO, _
                                                                              .VR = l.VZU, _
                                                                              .LWA = l.LWA, _
                                                                               .CW_F = l.VW_K, _
                                                                              .QTT_F = l.QTT_K, _
                                                                              .APW_F = l.PAW_K, _
                                                                              .CW_C = l.VW_H, _
                                                                              .QTT_C = l.QTT_H, _
                                                                              .APW_C = l.PAW_H}

            Dim bimService As New SelteTra.Services.BimServices.CTTBimService With {.withBIMTrimble = superFrm.withBIMTrimble, .idioma = superFrm.idioma, .dPoint = dPoint}

            ' Products without geometry lines stop here with a message, so no export is attempted.
            If Not bimService.HasGEOLines Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If

            Try
                Dim ex As String = bimService.CreateExport(bimService.dPoint.Type)
                ServicioGlobal.saveBIMtest(bimService.dPoint.Type, ex, rutaTemp)
                ServicioGlobal.OutBIM(ex, superFrm.withBIMLinear)
            Catch ex As Exception
                ' String.Contains is a method call, so Option Compare Text does not apply and this
                ' match is case-sensitive.
                If ex.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If
            End Try
        Catch excpError As clsError
            msgError(excpError)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' An empty or whitespace Texto resets _CTTFilter, so calling FILTRO(_CTTs, "") clears every
    ''' accumulated criterion as well as showing the full list.
    ''' </summary>
    Public Sub FILTRO(Valor As List(Of SelroLix.CTT.DTOs.CttDTO), Optional ByVal Texto As String = "")
        Try
            If String.IsNullOrEmpty(Texto) Or String.IsNullOrWhiteSpace(Texto) Then _CTTFilter = New SelroLix.CTT.DTOs.CttDTO
            dgModels.DataSource = Valor
            msjFiltro.Text = Texto
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", superFrm.textosTB), Valor.Count)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' With completo True, the clicked cell adds a criterion. Its column must be listed in
    ''' misFiltros, and its value is written into the same-named _CTTFilter property by reflection,
    ''' converted to that property's type. Clicking a Gama cell holding 3 sets _CTTFilter.Gama to 3
    ''' and appends "header=3 " to the filter text.
    ''' </summary>
    Private Sub FiltroSi(Optional completo As Boolean = True)
        Try
            ' An empty grid leaves everything as it is.
            If dgModels.DataSource.Count < 1 Then Exit Sub
            Dim _data As List(Of SelroLix.CTT.DTOs.CttDTO) = dgModels.DataSource
            Dim textoFiltro As String = msjFiltro.Text
            If completo Then
                With dgModels.CurrentCell
                    Dim sName As String = .DataGridView.Columns(.ColumnIndex).Name
                    Dim _header As String = .DataGridView.Columns(.ColumnIndex).HeaderText
                    If Not Array.Exists(misFiltros, Function(x) x = sName) Then Exit Sub
                    Dim propInfo As PropertyInfo = _CTTFilter.GetType().GetProperty(sName)
                    propInfo.SetValue(_CTTFilter, Convert.ChangeType(.Value, propInfo.PropertyType), Nothing)
                    textoFiltro &= String.Format("{0}={1} ", _header, .Value)
                End With
            End If
            ' Only the Gama criterion narrows the rows here, and a Gama of zero means no filter.
            If Not _CTTFilter.Gama.Equals(0) Then
                _data = _data.Where(Function(y) y.Gama.Equals(_CTTFilter.Gama)).ToList
            End If
            ' When no rows remain, the full _CTTs list is restored with empty text, which also
            ' resets the filter.
            If _data.Count > 0 Then
                FILTRO(_data, textoFiltro)
            Else
                FILTRO(_CTTs, "")
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Styles the grid, binds the data, redraws it and resizes the columns to the grid width, then
    ''' makes every column sortable by header click. Errors go to a plain message box instead of
    ''' msgError.
    ''' </summary>
    Protected Sub actDatos(Of T)(ByVal dgw As miDGW, ByVal data As IList(Of T))
        Try
            Estilo(dgw)
            dgw.DataSource = data
            dgw.Invalidate()
            dgw.reCol(dgw.Width)
            For Each dgwColumn As DataGridViewColumn In dgw.Columns
                dgwColumn.SortMode = DataGridViewColumnSortMode.Automatic
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
End Class
