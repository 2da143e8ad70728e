' Builds a CNVA.clsCNVA model from the form's controls, runs it and binds the resulting CnvaDTO
' list to dgModels. Calcula fills the model, then actDatos binds the list and Estilo rebuilds the
' columns. Estilo shows or hides the blue and red column groups according to cmbUso. When the
' current cell moves, Gd_move passes the row's DTO to CargaFicha, and shootCNVA sends one DTO to a
' BIM export. _LG and _CARCASA are shared state that Calcula uses once and then resets. Option
' Compare Text makes the string comparisons with cmbUso case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports belvovia.controles
Imports belvovia.datos
Imports SelroLix
Imports SelroLix.CNVA
Imports SelroLix.CNVA.DTOs
Imports SelteTra.Services.BimServices
Imports SelteTra.DTOs.DataPointsDTOs

Partial Public Class frmCNVA
    Inherits frmBaseA

#Region "Calcula"
    ''' <summary>
    ''' Exceptions of type Excepcion.clsError are shown as they are. Any other exception is wrapped
    ''' in objError with the annex "CNVA".
    ''' </summary>
    Private Sub Calcula()
        Try
            btnCarcasa.Enabled = False
            Almacen.Clear()
            msjTotal.Text = SacaError("5205", superFrm.textosTB)
            ' Refresh repaints the form so the 5205 text is visible before the calculation starts.
            Refresh()

            fichaRevisada()

            iModel = New CNVA.clsCNVA
            iModel.Idioma = _idioma
            iModel.Grupo = "CNVA"
            iModel.Modelo = cmbH.SelectedValue
            iModel.NL = cmbNL.SelectedValue
            ' _LG and _CARCASA are read once and then cleared, so each value applies only to this
            ' calculation. An empty _CARCASA defaults PosicionCarcasa to "S".
            iModel.LG = _LG : _LG = Nothing
            iModel.PosicionCarcasa = If(String.IsNullOrEmpty(_CARCASA), "S", _CARCASA) : _CARCASA = ""
            iModel.Altitud = txtAltitud.Text
            iModel.Uso = cmbUso.SelectedValue

            ' Bateria is "2" when btnT2 is checked and "4" otherwise.
            iModel.Bateria = If(btnT2.Checked, "2", "4")
            ' Vuso collects the percentages to evaluate. The typed txtVr value is added first, but
            ' only when it is not 0, 25, 50, 75 or 100. Each standard step is then added if its
            ' button is checked or txtVr equals it. For example, txtVr=60 with btnRpm50u checked
            ' gives [60, 50]. txtVr=50 with btnRpm50u checked adds 50 once, because both
            ' conditions share one Or. txtVr=0 with no button checked gives an empty list.
            ' Non-numeric text makes CDbl throw.
            If pnRegulacion.Enabled Then
                Dim lista As List(Of Integer) = New List(Of Integer)
                If Not CDbl(txtVr.Text) = 0 And
                    Not CDbl(txtVr.Text) = 25 And
                    Not CDbl(txtVr.Text) = 50 And
                    Not CDbl(txtVr.Text) = 75 And
                    Not CDbl(txtVr.Text) = 100 Then
                    lista.Add(txtVr.Text)
                End If
                If btnRpm25u.Checked Or
                        CDbl(txtVr.Text) = 25 Then
                    lista.Add(25)
                End If
                If btnRpm50u.Checked Or
                        CDbl(txtVr.Text) = 50 Then
                    lista.Add(50)
                End If
                If btnRpm75u.Checked Or
                        CDbl(txtVr.Text) = 75 Then
                    lista.Add(75)
                End If
                If btnRpm100u.Checked Or
                        CDbl(txtVr.Text) = 100 Then
                    lista.Add(100)
                End If
                iModel.Vuso = lista
            End If

            If pnVr.Enabled Then
                ' With "vmh", Vr takes the value through CDbl and then CInt, so "12.6" becomes 13.
                ' With "vls", Vrls takes CInt of the text. Any other selection sets neither
                ' property.
                Select Case cmbVrVar.SelectedValue
                    Case "vmh"
                        iModel.Vr = CInt(CDbl(txtVr.Text))
                    Case "vls"
                        iModel.Vrls = CInt(txtVr.Text)
                End Select
            End If

            ' calculoPor receives the index of the selection, while Parse below receives
            ' cmbCalculo's SelectedValue.
            iModel.calculoPor = cmbCalculo.SelectedIndex

            Dim valCalc As New CnvaValuesCalc
            ' Fill takes the raw text of sixteen boxes. Parse interprets it using the usage, the
            ' calculation mode and the outlet diameter, and its results are copied into the model.
            valCalc.Fill(txtVr.Text,
                         txtTEW_F.Text,
                         txtTSW_F.Text,
                         txtTR_F.Text,
                         txtHR_F.Text,
                         txtCW_F.Text,
                         txtTEW_C.Text,
                         txtTSW_C.Text,
                         txtTR_C.Text,
                         txtHR_C.Text,
                         txtCW_C.Text,
                         txtVpr.Text,
                         txtTPR_F.Text,
                         txtHRP_F.Text,
                         txtTPR_C.Text,
                         txtHRP_C.Text)
            valCalc.Parse(cmbUso.SelectedValue, cmbCalculo.SelectedValue, cmbBocasDia.SelectedValue)

            iModel.TEW_F = valCalc.Tewf
            iModel.TSW_F = valCalc.Tswf
            iModel.TR_F = valCalc.Trf
            iModel.HR_F = valCalc.Hrf
            iModel.CW_F = valCalc.Cwf
            iModel.TEW_C = valCalc.Tewc
            iModel.TSW_C = valCalc.Tswc
            iModel.TR_C = valCalc.Trc
            iModel.HR_C = valCalc.Hrc
            iModel.CW_C = valCalc.Cwc
            ' Selecting index 1 sets Vprls from a Double and index 0 sets Vpr from an Integer; the
            ' other property gets 0. IIf evaluates both branches, so txtVpr must hold a number
            ' whichever index is selected.
            iModel.Vprls = IIf(lstVpr.SelectedIndex = 1, CDbl(txtVpr.Text), 0)
            iModel.Vpr = IIf(lstVpr.SelectedIndex = 0, CInt(txtVpr.Text), 0)
            iModel.TPR_F = valCalc.Tprf
            iModel.TPR_C = valCalc.Tprc
            iModel.HRP_F = valCalc.Hrpf
            iModel.HRP_C = valCalc.HrpC

            iModel.PosicionConexiones = cmbPosCnxW.SelectedValue
            iModel.Ejecucion = cmbRemate.SelectedValue
            iModel.SoporteRejilla = cmbRejSop.SelectedValue
            iModel.Rejilla = cmbRej.SelectedValue
            iModel.Patas = cmbPatas.SelectedValue
            iModel.CnxHidraulica = cmbCnxW.SelectedValue
            ' RegHidraulica is the valve value and the actuator value joined into one string.
            iModel.RegHidraulica = cmbValW.SelectedValue & cmbActW.SelectedValue

            iModel.Control = cmbControl.SelectedValue
            iModel.Bomba = cmbBomba.SelectedValue

            iModel.Boca = cmbBocas.SelectedValue
            iModel.BocaDiametro = cmbBocasDia.SelectedValue

            iModel.Aislamiento = cmbAisla.SelectedValue
            iModel.Tapa = cmbTapa.SelectedValue

            ' The model is used in this order: Iniciame, then llenaModelos, then getCNVA.
            iModel.Iniciame()

            iModel.llenaModelos()
            _listCnva = iModel.getCNVA
            msjTotal.Text = $"{SacaError("5203", superFrm.textosTB)}:{_listCnva.Count}"

            ' An empty result is raised as the 5204 message and handled by the generic catch.
            ' actDatos is then skipped, so the grid is not rebound.
            If _listCnva.Count <= 0 Then
                Throw New Exception(SacaError("5204", superFrm.textosTB))
            End If
            actDatos(dgModels, _listCnva)

        Catch ex As Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region

#Region "Envia CNVA BIM"

    ''' <summary>
    ''' Copies the export fields of a CnvaDTO into a data point, with CODIGO used both as Type and
    ''' as CODIGO. A product whose service reports no GEO lines only gets a message.
    ''' </summary>
    Private Sub shootCNVA(ByVal l As CnvaDTO)
        Try
            Dim dataPoint As New CNVADataPointDTO() With {
                .Type = l.CODIGO,
                .CODIGO = l.CODIGO,
                .TEXTO = l.TEXTO,
                .LG = l.LG,
                .USO = l.USO,
                .VR = l.VR,
                .LWA = l.LWA,
                .CW_F = l.CW_F,
                .QTT_F = l.QTT_F,
                .APW_F = l.APW_F,
                .CW_C = l.CW_C,
                .QTT_C = l.QTT_C,
                .APW_C = l.APW_C
            }
            Dim bimService As New CNVABimService With {
                .withBIMTrimble = withBIMTrimble,
                .idioma = idioma,
                .dPoint = dataPoint
            }
            If Not bimService.HasGEOLines() Then
                MsgBox("Not available BIM data for this product")
                Return
            End If
            Try
                ' The export string is first saved under rutaTemp and then sent through OutBIM. A
                ' failure here is handled by the inner catch, which shows a data message when the
                ' error text contains "BIM" and a communication message otherwise. These failures
                ' never reach the outer handler.
                Dim x As String = bimService.CreateExport(bimService.dPoint.Type)
                ServicioGlobal.saveBIMtest(bimService.dPoint.Type, x, rutaTemp)
                ServicioGlobal.OutBIM(x, withBIMLinear)
            Catch ex As Exception
                If ex.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If
            End Try
        Catch ex As Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#End Region

#Region "actData"
    ''' <summary>
    ''' Estilo runs before DataSource is assigned, so the columns exist when the binding happens.
    ''' The BindingSource wraps the list that was passed in. Automatic sorting is set on every
    ''' column after binding. Any error is shown as a MsgBox.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As miDGW, ByVal data As IList(Of CnvaDTO))
        Try
            Dim fichas As New BindingList(Of CnvaDTO)(data)
            Dim origen As New BindingSource
            origen.DataSource = data
            Estilo(dgw)
            dgw.DataSource = origen
            dgw.Invalidate()
            For Each col As DataGridViewColumn In dgw.Columns
                col.SortMode = DataGridViewColumnSortMode.Automatic
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Estilo"
    ''' <summary>
    ''' The columns are rebuilt from scratch on each call. The eight general columns always appear.
    ''' The six blue "_F" columns are added unless cmbUso is "C", and the six red "_C" columns are
    ''' added unless it is "R". Any other usage value shows both groups. The format strings "N3" and
    ''' "N1" give three and one decimals.
    ''' </summary>
    Sub Estilo(ByRef df As miDGW)
        Dim col As miCol
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(0, 1, misFiltros, 0)

        col = New miCol(df, "MODELO", "MOD", 35, True, alin.Izq, "", True, True, Nothing, "", False)

        col = New miCol(df, "NL", "NL", 25, True, alin.Der, "", True, True, Nothing, "", False)

        col = New miCol(df, "VENTRADA", "V", 30, False, alin.Cen, "[V]", True, False, Nothing, "", False)

        col = New miCol(df, "RPM", "% rpm", 40, True, alin.Cen, "[%]", True, False, Nothing, "", False)

        col = New miCol(df, "VR", "VL", 40, True, alin.Cen, "[m³/h]", True, False, Nothing, "", False)

        col = New miCol(df, "CONSUMO", "W", 30, False, alin.Cen, "[W]", True, False, Nothing, "", False)

        col = New miCol(df, "SFP", "SFP", 30, False, alin.Cen, "[kW/(m³/s)]", True, False, Nothing, "N3", False)

        col = New miCol(df, "LWA", "LWA", 35, True, alin.Cen, "[dB(A)]", True, False, Nothing, "", False)

        If cmbUso.SelectedValue <> "C" Then

            col = New miCol(df, "QTT_F", "QT", 45, False, alin.Cen, "[kW]", True, False, Drawing.Color.Blue, "", False)

        End If

        If cmbUso.SelectedValue <> "C" Then

            col = New miCol(df, "CW_F", "VW", 40, False, alin.Cen, "[l/h]", True, False, Drawing.Color.Blue, "", False)

        End If

        If cmbUso.SelectedValue <> "C" Then

            col = New miCol(df, "APW_F", "ΔpW", 40, False, alin.Cen, "[kPa]", True, False, Drawing.Color.Blue, "N1", False)

        End If

        If cmbUso.SelectedValue <> "C" Then

            col = New miCol(df, "TSW_F", "tW2", 40, False, alin.Cen, "[ºC]", True, False, Drawing.Color.Blue, "N1", False)

        End If

        If cmbUso.SelectedValue <> "C" Then

            col = New miCol(df, "TSA_F", "tL2", 40, False, alin.Cen, "[ºC]", True, False, Drawing.Color.Blue, "N1", False)

        End If

        If cmbUso.SelectedValue <> "C" Then

            col = New miCol(df, "HRS_F", "HR", 35, False, alin.Cen, "[%]", True, False, Drawing.Color.Blue, "", False)

        End If

        If cmbUso.SelectedValue <> "R" Then

            col = New miCol(df, "QTT_C", "QT", 45, False, alin.Cen, "[kW]", True, False, Drawing.Color.Red, "", False)

        End If

        If cmbUso.SelectedValue <> "R" Then

            col = New miCol(df, "CW_C", "VW", 40, False, alin.Cen, "[l/h]", True, False, Drawing.Color.Red, "", False)

        End If

        If cmbUso.SelectedValue <> "R" Then

            col = New miCol(df, "APW_C", "ΔpW", 40, False, alin.Cen, "[kPa]", True, False, Drawing.Color.Red, "N1", False)

        End If

        If cmbUso.SelectedValue <> "R" Then

            col = New miCol(df, "TSW_C", "tW2", 40, False, alin.Cen, "[ºC]", True, False, Drawing.Color.Red, "N1", False)

        End If

        If cmbUso.SelectedValue <> "R" Then

            col = New miCol(df, "TSA_C", "tL2", 40, False, alin.Cen, "[ºC]", True, False, Drawing.Color.Red, "N1", False)

        End If

        If cmbUso.SelectedValue <> "R" Then

            col = New miCol(df, "HRS_C", "HR", 35, False, alin.Cen, "[%]", True, False, Drawing.Color.Red, "", False)

        End If

        ' Column widths are refitted to the grid panel's width minus 15.
        df.reCol(spcGrande.Panel2.Width - 15)

    End Sub
#End Region

    ''' <summary>
    ''' Runs on every current-cell change. An empty grid is skipped, and any exception from reading
    ''' the row or from CargaFicha is silently discarded.
    ''' </summary>
    Private Sub Gd_move(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles dgModels.CurrentCellChanged
        Try

            If dgModels.Rows.Count > 0 Then

                Dim ficha As CnvaDTO = dgModels.CurrentRow.DataBoundItem
                CargaFicha(ficha)

            End If

        Catch ex As Exception

        End Try

    End Sub

End Class
