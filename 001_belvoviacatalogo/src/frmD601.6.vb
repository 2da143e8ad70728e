' Gathers the D601 selection inputs from the form's controls, runs the calculation, and shows the
' results in a grid. It can also send one result row to a BIM export. CalculaD601 builds a new
' D601Service from the combo boxes and text boxes, calls llenaModelos, and appends getD601List to
' the shared _D601 list. actDatos and Estilo turn a result list into a DataTable and rebuild the
' grid columns. Which columns appear depends on the same Uso and Calculo choices that drove the
' calculation. shootD601 maps one result to a data point and exports it through D601BimService.
' Option Compare Text makes the string comparisons below case-insensitive, including the Select
' Case on cmbEntra and the tests against "C", "R", "flow" and "temp".
Option Compare Text
Imports System.Windows.Forms
Imports SelroLix.D601
Imports SelroLix.D601.Services
Imports SelteTra.Services.BimServices
Imports belvovia.controles
Imports belvovia.datos
Imports belvovia.datos.Excepcion

Partial Public Class frmD601
    Inherits belvovia.controles.frmBaseA

    Private Sub CalculaD601()

        Try
            ' A new service is created on every call, so no settings from a previous run are
            ' carried over.
            _iModelD601 = New D601Service With {.Idioma = _idioma}
            _iModelD601.Gama = "D601"
            _iModelD601.Modelo = "A"

            _iModelD601.Vias = CInt(cmbViasImpulsion.SelectedValue)
            ' Only the first character of the installation value is sent. An empty value makes
            ' Substring throw, and so does a missing one.
            _iModelD601.Instalacion = cmbInstalacion.SelectedValue.ToString.Substring(0, 1)
            _iModelD601.Tobera = CStr(cmbModeloTobera.SelectedValue)
            _iModelD601.Uso = CStr(cmbUso.SelectedValue)

            _iModelD601.ComparadorLongitud = CStr(lstL.SelectedItem)
            _iModelD601.NL = CStr(If(cmbNL.SelectedValue.Equals("**") = True, "00", cmbNL.SelectedValue))
            ' Longitud is NL times 100, for example "12" becomes 1200. The "**" wildcard gives 0
            ' here and "00" for NL.
            _iModelD601.Longitud = CInt(If(cmbNL.SelectedValue.Equals("**") = True, 0, cmbNL.SelectedValue * 100))
            ' String.Contains is a substring match that ignores Option Compare. "P2" gives "1" and
            ' "P4" gives "2".
            _iModelD601.Bocas = CStr(If("P1,P2,P3".Contains(cmbPosicionBoca.SelectedValue), 1, 2))

            _iModelD601.ComparadorDiametro = CStr(lstD.SelectedItem)
            ' "*".Contains is true only for "*" or an empty value, and both give "0". Any other
            ' value must convert with CInt.
            _iModelD601.BocasDiametro = CStr(If("*".Contains(cmbBocaAire.SelectedValue), 0, CInt(cmbBocaAire.SelectedValue)))

            _iModelD601.Entrada = CStr(cmbEntra.SelectedValue)
            ' The Entrada code decides which of the three inputs are read from text boxes; the
            ' others are set to 0. A code that matches no case leaves all three untouched on the
            ' new service.
            Select Case cmbEntra.SelectedValue
                Case "VP"
                    _iModelD601.Ajustetobera = 0
                    _iModelD601.PS = 0
                    ' CInt and CDbl throw on empty or non-numeric text. The Throw below passes
                    ' that error on unchanged.
                    _iModelD601.VZU = CInt(txtVzu.Text)
                Case "PS"
                    _iModelD601.Ajustetobera = 0
                    _iModelD601.PS = CDbl(txtPs.Text)
                    _iModelD601.VZU = 0
                Case "%"
                    _iModelD601.Ajustetobera = CInt(txtAjusteTobera.Text)
                    _iModelD601.PS = 0
                    _iModelD601.VZU = 0
                Case "VPPS"
                    _iModelD601.Ajustetobera = 0
                    _iModelD601.PS = CDbl(txtPs.Text)
                    _iModelD601.VZU = CInt(txtVzu.Text)
                Case "VP%"
                    _iModelD601.Ajustetobera = CInt(txtAjusteTobera.Text)
                    _iModelD601.PS = 0
                    _iModelD601.VZU = CInt(txtVzu.Text)
                Case "PS%"
                    _iModelD601.Ajustetobera = CInt(txtAjusteTobera.Text)
                    _iModelD601.PS = CDbl(txtPs.Text)
                    _iModelD601.VZU = 0

            End Select
            _iModelD601.CalculoPor = cmbCalculo.SelectedValue

            ' Uso "C" skips the _K block and "R" skips the _H block; any other value fills both.
            ' In "flow" mode VW is entered and TW2 is sent as 0, otherwise the reverse.
            If cmbUso.SelectedValue <> "C" Then
                _iModelD601.TP_K = CDbl(txtTPR_F.Text)
                _iModelD601.TR_K = CDbl(txtTEA_F.Text)
                _iModelD601.TW1_K = CDbl(txtTEW_F.Text)
                If cmbCalculo.SelectedValue = "flow" Then
                    _iModelD601.TW2_K = 0
                    ' The text is parsed as a double and then rounded by CInt, which rounds halves
                    ' to the nearest even number. "12.6" becomes 13 and "12.5" becomes 12.
                    _iModelD601.VW_K = CInt(CDbl(txtCW_F.Text))
                Else
                    _iModelD601.TW2_K = CDbl(txtTSW_F.Text)
                    _iModelD601.VW_K = 0
                End If


            End If
            If cmbUso.SelectedValue <> "R" Then
                _iModelD601.TP_H = CDbl(txtTPR_C.Text)
                _iModelD601.TR_H = CDbl(txtTEA_C.Text)
                _iModelD601.TW1_H = CDbl(txtTEW_C.Text)
                If cmbCalculo.SelectedValue = "flow" Then
                    _iModelD601.TW2_H = 0
                    _iModelD601.VW_H = CInt(CDbl(txtCW_C.Text))
                Else
                    _iModelD601.TW2_H = CDbl(txtTSW_C.Text)
                    _iModelD601.VW_H = 0
                End If
            End If
            ' ALTITUD and the two QT filters are passed as raw text, while HR and LWAfilter are
            ' converted with CInt.
            _iModelD601.ALTITUD = txtAltitud.Text
            _iModelD601.HR = CInt(txtHR_F.Text)
            _iModelD601.QT_Kfilter = txtQT_Ffilter.Text
            _iModelD601.QT_Hfilter = txtQT_Cfilter.Text
            _iModelD601.LWAfilter = CInt(txtLWAfilter.Text)

            ' Every input is assigned before llenaModelos runs, and getD601List is read only after
            ' it.
            _iModelD601.CodigoDTO = CodigoOn()
            _iModelD601.llenaModelos()
            ' Once any run reports VelocidadBoca, VelocidadBocasMixto stays True. Nothing in this
            ' method resets it.
            If _iModelD601.VelocidadBoca Then
                If Not VelocidadBocasMixto Then
                    VelocidadBocasMixto = True
                End If
            End If
            ' Results are appended, and this method never clears the list. A conversion error in
            ' any earlier step is passed on to calcula, which shows it, so that run adds nothing.
            _D601.AddRange(_iModelD601.getD601List)
        Catch ex As Exception
            ' A bare Throw keeps the original stack trace for the caller.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' The D601 result fields are mapped onto data point names. VZU becomes VR, the _K values
    ''' become the _F fields and the _H values become the _C fields. Type and CODIGO both take
    ''' CODIGO.
    ''' </summary>
    Private Sub shootD601(ByVal l As D601DTO)
        Try
            ' When codeRefresh returns False, the method returns with no message.
            If Not codeRefresh(l) Then
                Exit Sub
            End If
            Dim dp As New SelteTra.DTOs.DataPointsDTOs.D601DataPointDTO With {
                .Type = l.CODIGO,
                .CODIGO = l.CODIGO,
                .TEXTO = l.TEXTO,
                .LG = l.CODIGODTO.LG,
                .USO = l.USO,
                .VR = l.VZU,
                .LWA = l.LWA,
                .CW_F = l.VW_K,
                .QTT_F = l.QT_K,
                .APW_F = l.PAW_K,
                .CW_C = l.VW_H,
                .QTT_C = l.QT_H,
                .APW_C = l.PAW_H
            }
            Dim bim As New D601BimService With {
                .withBIMTrimble = superFrm.withBIMTrimble,
                .idioma = superFrm.idioma,
                .dPoint = dp
            }
            ' With no geometry lines, a fixed English message is shown and nothing is exported.
            If Not bim.HasGEOLines Then
                Dim msgBimNoDataTrimble As String = "Not available BIM data for this product"
                MsgBox(msgBimNoDataTrimble)
                Exit Sub
            End If
            Dim ResBIM As String
            ' Any failure in the export, the save or the output is caught here, so it never
            ' reaches the outer handlers. A message containing "BIM" (a case-sensitive match) gets
            ' the data message; any other error gets the communication message.
            Try

                ResBIM = bim.CreateExport(bim.dPoint.Type)
                ' The export text is saved under rutaTemp before it is sent to the output.
                ServicioGlobal.saveBIMtest(bim.dPoint.Type, ResBIM, rutaTemp)
                ServicioGlobal.OutBIM(ResBIM, superFrm.withBIMLinear)
            Catch ex As Exception
                If ex.Message.Contains("BIM") Then
                    Dim msgBimNoDataPIPE As String = "Data BIM problems for this product"
                    MsgBox(msgBimNoDataPIPE)
                Else
                    MsgBox("Net PIPE Communication problems")
                End If

            End Try

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' The list is converted to a DataTable named "D601". Estilo rebuilds the columns before the
    ''' grid is bound to it. On any error a message box shows the text, and the grid keeps its
    ''' previous DataSource.
    ''' </summary>
    Protected Sub actDatos(Of T)(ByVal dgw As miDGW, data As IList(Of T))
        Try

            Dim aux As DataTable
            aux = varios.ConvertToDataTable(data, "D601")
            Estilo(dgw)
            dgw.DataSource = aux
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The columns are cleared first, so every call rebuilds the layout from the current combo
    ''' selections.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        With df
            .Columns.Clear()
            .colorBelvovia = True
            .miStilo(False, True, misFiltros, False)
            Dim c0 = New miCol(df, "CODIGOGRID", "MOD", 50, True, alin.cen, "", True, True, Nothing, "", True)
            Dim c4 = New miCol(df, "MODELOTOBERA", "", 20, True, alin.cen, "", True, True, Nothing, "", True)
            Dim c5 = New miCol(df, "NL", "NL", 25, True, alin.izq, "[mm]", True, True, Nothing, "", True)
            Dim c7 = New miCol(df, "BOCAS", "", 20, True, alin.izq, "", True, True, Nothing, "", True)
            Dim c8 = New miCol(df, "BOCADIAMETRO", "Ø", 25, True, alin.izq, "[mm]", True, True, Nothing, "", True)
            Dim c11 = New miCol(df, "VZU", "VP", 25, False, alin.izq, "[m³/h]", True, False, Nothing, "", False)
            Dim c12 = New miCol(df, "PS", "ps", 20, False, alin.izq, "[Pa]", True, False, Nothing, "", False)

            ' Or evaluates both sides. The % column appears only for nozzle model "*" or "V".
            If cmbModeloTobera.SelectedValue.Equals("*") Or cmbModeloTobera.SelectedValue.Equals("V") Then
                Dim c6 = New miCol(df, "AJUSTETOBERA", "%", 20, False, alin.izq, "[%]", True, False, Nothing, "", False)
            End If
            Dim c13 = New miCol(df, "LWA", "LWA", 25, False, alin.izq, "[dB(A)]", True, False, Nothing, "N0", False)

            ' These conditions mirror CalculaD601. Uso "C" hides the blue _K columns and "R" hides
            ' the red _H columns.
            If cmbUso.SelectedValue <> "C" Then
                Dim c26 = New miCol(df, "QT_K", " QT", 30, False, alin.izq, "[W]", True, False, Color.Blue, "N0", False)
            End If
            If cmbUso.SelectedValue <> "C" Then
                Dim c26 = New miCol(df, "QW_K", " QW", 30, False, alin.izq, "[W]", True, False, Color.Blue, "N0", False)
            End If
            If cmbUso.SelectedValue <> "C" Then
                Dim c26 = New miCol(df, "QL_K", " QL", 30, False, alin.izq, "[W]", True, False, Color.Blue, "N0", False)
            End If
            If cmbUso.SelectedValue <> "C" Then
                Dim c22 = New miCol(df, "PAW_K", "∆pW", 30, False, alin.izq, "[kPa]", True, False, Color.Blue, "N1", False)
            End If
            ' Each mode shows the value that was not entered: VW in "temp" mode and TW2 in "flow"
            ' mode.
            If cmbUso.SelectedValue <> "C" And cmbCalculo.SelectedValue = "temp" Then
                Dim c33 = New miCol(df, "VW_K", "VW", 30, False, alin.izq, "[l/h]", True, False, Color.Blue, "", False)
            End If
            If cmbUso.SelectedValue <> "C" And cmbCalculo.SelectedValue = "flow" Then
                Dim c31 = New miCol(df, "TW2_K", "TW2", 30, False, alin.izq, "[°C]", True, False, Color.Blue, "N1", False)
            End If
            If cmbUso.SelectedValue <> "R" Then
                Dim c27 = New miCol(df, "QT_H", " QT", 30, False, alin.izq, "[W]", True, False, Color.Red, "N0", False)
            End If
            If cmbUso.SelectedValue <> "R" Then
                Dim c28 = New miCol(df, "QW_H", " QW", 30, False, alin.izq, "[W]", True, False, Color.Red, "N0", False)
            End If
            If cmbUso.SelectedValue <> "R" Then
                Dim c29 = New miCol(df, "QL_H", " QL", 30, False, alin.izq, "[W]", True, False, Color.Red, "N0", False)
            End If

            If cmbUso.SelectedValue <> "R" Then
                Dim c22 = New miCol(df, "PAW_H", "∆pW", 30, False, alin.izq, "[kPa]", True, False, Color.Red, "N1", False)
            End If
            If cmbUso.SelectedValue <> "R" And cmbCalculo.SelectedValue = "temp" Then
                Dim c33 = New miCol(df, "VW_H", "VW", 30, False, alin.izq, "[l/h]", True, False, Color.Red, "", False)
            End If
            If cmbUso.SelectedValue <> "R" And cmbCalculo.SelectedValue = "flow" Then
                Dim c31 = New miCol(df, "TW2_H", "TW2", 30, False, alin.izq, "[°C]", True, False, Color.Red, "N1", False)
            End If

            ' The column widths are fitted once all columns have been created, and the language
            ' texts are loaded after the With block.
            .reCol(.Width - 6)
        End With
        CargarIdiomas()
    End Sub

    ''' <summary>
    ''' Only data cells count; header clicks have a negative index.
    ''' </summary>
    Private Sub DGdView_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgD601.CellMouseDoubleClick
        If Not superFrm.withBIMLinear Then
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                ' Text 5206 is taken from textosTB and shown in a modal notice. Nothing is
                ' exported from this handler.
                Dim msgBimNoDataTrimble As String = SacaError("5206", superFrm.textosTB)
                Dim frm2 As New frmAvisoNw(msgBimNoDataTrimble, "", 1, 1, Nothing)
                frm2.ShowDialog()
                Dim ventana As DialogResult = frm2.DialogResult
                ' The dialog result is read into ventana before the form is disposed.
                frm2.Dispose()

            End If
        End If

    End Sub

End Class
