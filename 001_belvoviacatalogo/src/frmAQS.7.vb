' Fills the result boxes of the frmAQS form from a calculated model, and checks the input boxes
' against limits before a calculation. CARGAFICHA clears every result box and then writes
' formatted model values. The cooling (_F) and heating (_C) columns are filled according to USO,
' and the noise, plenum and line sections are then refreshed. fichaRevisada first calls
' limitesForm, which pushes min/max values from _iModel into the input boxes, then validates the
' boxes in a fixed order and stops at the first failure. Option Compare Text makes string tests
' such as USO = "C" case-insensitive.
Option Compare Text

Imports BELVOVIA.Calculators.Extensions
Imports BELVOVIA.Calculators.Enums
Imports BELVOVIA.Calculators.SLDTO
Imports BELVOVIA.Luft.Documentation.API.Models
Imports System.IO
Imports BELVOVIA.Reports

Partial Public Class frmAQS
    Inherits controles.frmBaseA

#Region "Auxiliares"

#Region "Pinta Formulario"
    ''' <summary>
    ''' Clearing every box first means that a column skipped for the current USO shows blank, not
    ''' values left from an earlier model.
    ''' </summary>
    Public Sub CARGAFICHA(Model As SelroLix.AQS.AquarisDTO)
        Try
            txtVmotor.Text = ""
            txtPSr.Text = ""
            txtVMHr.Text = ""
            txtVLSr.Text = ""
            txtALTITUDr.Text = ""
            txtTEWr_F.Text = ""
            txtTSWr_F.Text = ""
            txtTEAr_F.Text = ""
            txtTSAr_F.Text = ""
            txtHRr_F.Text = ""
            txtHRSr_F.Text = ""
            txtCWr_F.Text = ""
            txtQS_F.Text = ""
            txtQT_F.Text = ""
            txtAPWr_F.Text = ""
            txtTEWr_C.Text = ""
            txtTSWr_C.Text = ""
            txtTEAr_C.Text = ""
            txtTSAr_C.Text = ""
            txtHRr_C.Text = ""
            txtHRSr_C.Text = ""
            txtCWr_C.Text = ""
            txtQT_C.Text = ""
            txtAPWr_C.Text = ""
            txtPowr.Text = ""
            txtSpfr.Text = ""


            txtVmotor.Text = Model.VELOCIDAD.ToString("#0.0")
            txtPSr.Text = Model.PS.ToString("#0")
            txtVMHr.Text = Model.VZU.ToString("#0")
            ' VZU is divided by 3.6 and rounded to one decimal, so a VZU of 1000 is shown as
            ' 277.8.
            txtVLSr.Text = Math.Round(Model.VZU / 3.6, 1).ToString("#0.0")
            txtALTITUDr.Text = Model.ALTITUD.ToString("#0")
            ' The cooling column is filled for every USO except "C", so with Option Compare Text
            ' "c" also leaves it blank.
            If Not (Model.USO = "C") Then txtTEWr_F.Text = Model.TW1_K.ToString("#0.0")
            If Not (Model.USO = "C") Then txtTSWr_F.Text = Model.TW2_K.ToString("#0.0")
            If Not (Model.USO = "C") Then txtTEAr_F.Text = Model.TR_K.ToString("#0.0")
            If Not (Model.USO = "C") Then txtTSAr_F.Text = Model.TL2_K.ToString("#0.0")
            If Not (Model.USO = "C") Then txtHRr_F.Text = Model.HR_K.ToString("#0")
            If Not (Model.USO = "C") Then txtHRSr_F.Text = Model.HR2_K.ToString("#0")
            If Not (Model.USO = "C") Then txtCWr_F.Text = Model.VW_K.ToString("#0")
            If Not (Model.USO = "C") Then txtQS_F.Text = Model.QS_K.ToString("#0.00")
            If Not (Model.USO = "C") Then txtQT_F.Text = Model.QT_K.ToString("#0.00")
            If Not (Model.USO = "C") Then txtAPWr_F.Text = Model.PAW_K.ToString("#0.0")

            ' The heating column is filled for every USO except "R", so a USO that is neither
            ' fills both columns.
            If Not (Model.USO = "R") Then txtTEWr_C.Text = Model.TW1_H.ToString("#0.0")
            If Not (Model.USO = "R") Then txtTSWr_C.Text = Model.TW2_H.ToString("#0.0")
            If Not (Model.USO = "R") Then txtTEAr_C.Text = Model.TR_H.ToString("#0.0")
            If Not (Model.USO = "R") Then txtTSAr_C.Text = Model.TL2_H.ToString("#0.0")
            If Not (Model.USO = "R") Then txtHRr_C.Text = Model.HR_H.ToString("#0")
            If Not (Model.USO = "R") Then txtHRSr_C.Text = Model.HR2_H.ToString("#0")
            If Not (Model.USO = "R") Then txtCWr_C.Text = Model.VW_H.ToString("#0")
            If Not (Model.USO = "R") Then txtQT_C.Text = Model.QT_H.ToString("#0.00")
            If Not (Model.USO = "R") Then txtAPWr_C.Text = Model.PAW_H.ToString("#0.0")
            txtPowr.Text = CDbl(Model.POTENCIA).ToString("#0")
            ' POTENCIA and SFP go through CDbl before formatting. "#0.00#" shows two or three
            ' decimals: 1.5 becomes "1.50" and 1.234 stays "1.234".
            txtSpfr.Text = CDbl(Model.SFP).ToString("#0.00#")
            ' TablaRuidos runs here and again after fichaPlenum and reLinea, so the noise table is
            ' rebuilt last.
            TablaRuidos(Model)
            fichaPlenum(Model)
            reLinea(Model)
            TablaRuidos(Model)
            ' The button bar is driven with the result panel's Tag once all result values are in
            ' place.
            Botonera.BontonClick(spnResultado.Tag)

        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
#End Region

#Region "VISOR .PDF"
    Private Sub Navegar(archivo As String)
        Try
            ' A path that does not exist becomes an empty address, so the viewer is cleared
            ' instead of pointed at a missing file.
            visorHtml.Navigate(If(File.Exists(archivo), archivo, ""))
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            ' Unlike the other methods, errors here are shown with msgError under the
            ' "Configurador" label and not rethrown.
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#End Region

#Region "FICHA SELFC"
    ''' <summary>
    ''' Validation runs in a fixed order, and the first box that fails gets focus and raises an
    ''' exception. Callers must therefore catch it to stop the calculation.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            ' Limits are refreshed from the current size, installation and filter choices first,
            ' so the checks below use values that match the selection.
            limitesForm()
            ' Empty boxes become "0", so the numeric comparisons and CDbl calls further down never
            ' see empty text.
            If txtAltitud.Text = "" Then txtAltitud.Text = 0
            If txtVolt.Text = "" Then txtVolt.Text = 0
            If txtPs.Text = "" Then txtPs.Text = 0
            If txtVzu.Text = "" Then txtVzu.Text = 0

            If txtTEW_F.Text = "" Then txtTEW_F.Text = 0
            If txtTSW_F.Text = "" Then txtTSW_F.Text = 0
            If txtTEA_F.Text = "" Then txtTEA_F.Text = 0
            If txtHR_F.Text = "" Then txtHR_F.Text = 0
            If txtCW_F.Text = "" Then txtCW_F.Text = 0
            If txtTEW_C.Text = "" Then txtTEW_C.Text = 0
            If txtTSW_C.Text = "" Then txtTSW_C.Text = 0
            If txtTEA_C.Text = "" Then txtTEA_C.Text = 0
            If txtHR_C.Text = "" Then txtHR_C.Text = 0
            If txtCW_C.Text = "" Then txtCW_C.Text = 0


            ' An altitude of 0 skips the range check, so zero is always accepted even if it lies
            ' outside the altitude limits.
            If (txtAltitud.Text <> 0) AndAlso Not txtAltitud.LimitesMira(0, 0, False) Then
                txtAltitud.Focus()
                Throw New Exception(SacaError("5201", controles.superFrm.textosTB) & " " & SacaError("ALTITUD", controles.superFrm.textosTB) & " " & vbCrLf & vbCrLf & txtAltitud.limiteText)
            End If

            If Not txtVolt.LimitesMira(0, 0, False) Then
                txtVolt.Focus()
                Throw New Exception(SacaError("5201", controles.superFrm.textosTB) + " Volt " + vbCrLf & vbCrLf & txtVolt.limiteText)
            End If

            If Not txtPs.LimitesMira(0, 0, False) Then
                txtPs.Focus()
                Throw New Exception(SacaError("5201", controles.superFrm.textosTB) + " Ps " + vbCrLf & vbCrLf & txtPs.limiteText)
            End If

            If Not txtVzu.LimitesMira(0, 0, False) Then
                txtVzu.Focus()
                Throw New Exception(SacaError("5201", controles.superFrm.textosTB) + " V " + vbCrLf & vbCrLf & txtVzu.limiteText)
            End If

            ' The cooling inputs are checked unless USO is "C". In "flow" mode the CW box is
            ' checked; in any other mode the TSW box is checked.
            If cmbUso.SelectedValue <> "C" Then
                If (cmbCalculo.SelectedValue = "flow") Then
                    If Not txtCW_F.LimitesMira(0, 0, False) Then
                        txtCW_F.Focus()
                        Throw New Exception(SacaError("5201", controles.superFrm.textosTB) + " CW " + vbCrLf & vbCrLf & txtCW_F.limiteText)
                    End If
                Else
                    If Not txtTSW_F.LimitesMira(0, 0, False) Then
                        txtTSW_F.Focus()
                        Throw New Exception(SacaError("5201", controles.superFrm.textosTB) + " TSW " + vbCrLf & vbCrLf & txtTSW_F.limiteText)
                    End If
                End If
                If Not txtTEW_F.LimitesMira(0, 0, False) Then
                    txtTEW_F.Focus()
                    Throw New Exception(SacaError("5201", controles.superFrm.textosTB) + " TEA " + vbCrLf & vbCrLf & txtTEW_F.limiteText)
                End If
                If Not txtTEA_F.LimitesMira(0, 0, False) Then
                    txtTEA_F.Focus()
                    Throw New Exception(SacaError("5201", controles.superFrm.textosTB) + " TEA " + vbCrLf & vbCrLf & txtTEA_F.limiteText)
                End If
                If Not txtHR_F.LimitesMira(0, 0, False) Then
                    txtHR_F.Focus()
                    Throw New Exception(SacaError("5201", controles.superFrm.textosTB) + " " + SacaError("HR", controles.superFrm.textosTB) + " " + vbCrLf & vbCrLf & txtHR_F.limiteText)
                End If
                ' In "temp" mode the cooling entry value must be below the exit value. TEW 7 with
                ' TSW 12 passes, while TEW 12 with TSW 7 throws.
                If cmbCalculo.SelectedValue = "temp" Then
                    If CDbl(txtTEW_F.Text) >= CDbl(txtTSW_F.Text) Then
                        txtTEW_F.Focus()
                        Throw New Exception(SacaError("REFRI", controles.superFrm.textosTB) & ":  TW1 >= TW2 ")
                    End If
                End If

            End If
            ' The heating inputs are checked unless USO is "R". For "AC" the CW/TSW check is
            ' skipped, but TEW, TEA and HR are still checked.
            If cmbUso.SelectedValue <> "R" Then
                If Not ((cmbUso.SelectedValue = "AC")) Then

                    If (cmbCalculo.SelectedValue = "flow") Then
                        If Not txtCW_C.LimitesMira(0, 0, False) Then
                            txtCW_C.Focus()
                            Throw New Exception(SacaError("5201", controles.superFrm.textosTB) + " CW " + vbCrLf & vbCrLf & txtCW_C.limiteText)
                        End If
                    Else
                        If Not txtTSW_C.LimitesMira(0, 0, False) Then
                            txtTSW_C.Focus()
                            Throw New Exception(SacaError("5201", controles.superFrm.textosTB) + " TSW " + vbCrLf & vbCrLf & txtTSW_C.limiteText)
                        End If

                    End If
                End If
                If Not txtTEW_C.LimitesMira(0, 0, False) Then
                    txtTEW_C.Focus()
                    Throw New Exception(SacaError("5201", controles.superFrm.textosTB) + " TEA " + vbCrLf & vbCrLf & txtTEW_C.limiteText)
                End If
                If Not txtTEA_C.LimitesMira(0, 0, False) Then
                    txtTEA_C.Focus()
                    Throw New Exception(SacaError("5201", controles.superFrm.textosTB) + " TEA " + vbCrLf & vbCrLf & txtTEA_C.limiteText)
                End If
                If Not txtHR_C.LimitesMira(0, 0, False) Then
                    txtHR_C.Focus()
                    Throw New Exception(SacaError("5201", controles.superFrm.textosTB) + " " + SacaError("HR", controles.superFrm.textosTB) + " " + vbCrLf & vbCrLf & txtHR_C.limiteText)
                End If
                ' For heating the order is reversed: TEW 45 with TSW 40 passes, while TEW 40 with
                ' TSW 45 throws because TSW >= TEW.
                If cmbCalculo.SelectedValue = "temp" Then
                    If CDbl(txtTSW_C.Text) >= CDbl(txtTEW_C.Text) Then
                        txtTEW_C.Focus()
                        Throw New Exception(SacaError("CALE", controles.superFrm.textosTB) & ":  TW2 >= TW1 ")
                    End If
                End If

            End If
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Copies min/max pairs from _iModel into the limiteMinimo/limiteMaximo of each input box. Most
    ''' pairs are fixed arrays, but the Vzu range and Ps maximum depend on the size, installation
    ''' and filter combos.
    ''' </summary>
    Private Sub limitesForm()
        Try
            ' For each *Lim array, index 0 holds the minimum and index 1 the maximum.
            Dim AltitudMin As Integer = CInt(_iModel.AltitudLim(0))
            Dim AltitudMax As Integer = CInt(_iModel.AltitudLim(1))
            Dim VzuMin As Integer = CInt(_iModel.VzuMin(cmbTamano.SelectedValue, cmbInstalacion.SelectedValue.ToString.ToInstalacionAQSNumber, cmbFiltros.SelectedValue))
            ' The curve key is built as "AQS-EC-" + size + "-" + installation number (from
            ' ToInstalacionAQSNumber) + "-" + filter. The same key is used for PsMaxDatosCurva
            ' below.
            Dim VzuMax As Integer = CInt(_iModel.VzuMaxGradoRegresion("AQS-EC-" & cmbTamano.SelectedValue & "-" & cmbInstalacion.SelectedValue.ToString.ToInstalacionAQSNumber & "-" & cmbFiltros.SelectedValue, 0))
            Dim VoltMin As Integer = CInt(_iModel.VoltLim(0))
            Dim VoltMax As Integer = CInt(_iModel.VoltLim(1))
            Dim PsMin As Integer = CInt(_iModel.PsLim(0))
            Dim PsMax As Integer = CInt(_iModel.PsMaxDatosCurva("AQS-EC-" & cmbTamano.SelectedValue & "-" & cmbInstalacion.SelectedValue.ToString.ToInstalacionAQSNumber & "-" & cmbFiltros.SelectedValue, 0))
            '//  FLUJO: FRIO
            Dim TW1_K_Min As Double = _iModel.TW1_KLim(0)
            Dim TW1_K_Max As Double = _iModel.TW1_KLim(1)
            Dim TW2_K_Min As Double = _iModel.TW2_KLim(0)
            Dim TW2_K_Max As Double = _iModel.TW2_KLim(1)
            ' The TEA boxes take their limits from the TR arrays, not from TL2 arrays, despite the
            ' TL2 local names.
            Dim TL2_K_Min As Double = _iModel.TR_KLim(0)
            Dim TL2_K_Max As Double = _iModel.TR_KLim(1)
            Dim HR_K_Min As Double = _iModel.HR_KLim(0)
            Dim HR_K_Max As Double = _iModel.HR_KLim(1)
            Dim VW_Min As Double = _iModel.VW_KLim(0)
            Dim VW_Max As Double = _iModel.VW_KLim(1)

            '//  FLUJO: CALOR
            Dim TW1_H_Min As Double = _iModel.TW1_HLim(0)
            Dim TW1_H_Max As Double = _iModel.TW1_HLim(1)
            Dim TW2_H_Min As Double = _iModel.TW2_HLim(0)
            Dim TW2_H_Max As Double = _iModel.TW2_HLim(1)
            Dim TL2_H_Min As Double = _iModel.TR_HLim(0)
            Dim TL2_H_Max As Double = _iModel.TR_HLim(1)
            Dim HR_H_Min As Double = _iModel.HR_HLim(0)
            Dim HR_H_Max As Double = _iModel.HR_HLim(1)
            Dim VW_H_Min As Double = _iModel.VW_HLim(0)
            Dim VW_H_Max As Double = _iModel.VW_HLim(1)


            txtAltitud.limiteMinimo = AltitudMin
            txtAltitud.limiteMaximo = AltitudMax

            txtVolt.limiteMinimo = VoltMin
            txtVolt.limiteMaximo = VoltMax

            txtPs.limiteMinimo = PsMin
            txtPs.limiteMaximo = PsMax

            txtVzu.limiteMinimo = VzuMin
            txtVzu.limiteMaximo = VzuMax


            txtTEW_F.limiteMinimo = TW1_K_Min
            txtTEW_F.limiteMaximo = TW1_K_Max


            txtTSW_F.limiteMinimo = TW2_K_Min
            txtTSW_F.limiteMaximo = TW2_K_Max


            txtTEA_F.limiteMinimo = TL2_K_Min
            txtTEA_F.limiteMaximo = TL2_K_Max

            txtCW_F.limiteMinimo = VW_Min
            txtCW_F.limiteMaximo = VW_Max

            txtHR_F.limiteMinimo = HR_K_Min
            txtHR_F.limiteMaximo = HR_K_Max


            txtTEW_C.limiteMinimo = TW1_H_Min
            txtTEW_C.limiteMaximo = TW1_H_Max


            txtTSW_C.limiteMinimo = TW2_H_Min
            txtTSW_C.limiteMaximo = TW2_H_Max


            txtTEA_C.limiteMinimo = TL2_H_Min
            txtTEA_C.limiteMaximo = TL2_H_Max


            txtCW_C.limiteMinimo = VW_H_Min
            txtCW_C.limiteMaximo = VW_H_Max

            txtHR_C.limiteMinimo = HR_H_Min
            txtHR_C.limiteMaximo = HR_H_Max

        Catch ex As Exception
            Dim err = ex.Message
        End Try

    End Sub
#End Region

#End Region

#Region "Controles formulario"
#End Region

End Class
