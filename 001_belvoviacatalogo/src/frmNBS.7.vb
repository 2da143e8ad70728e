' Checks and loads the NBS input controls of this form. fichaRevisada puts "0" into empty numeric
' boxes and calls limitesForm, which reads minimum and maximum pairs from _iModel for the current
' combo selections into each box. It then tests only the boxes that apply to the chosen use, input
' mode and calculation type, focusing and throwing on the first one that fails. lanzame copies a
' DataRow into the combos and boxes and then runs Calcula. ObjToRow builds a row with the column
' names that lanzame reads, filled from an NBSDTO. Option Compare Text makes every string test
' here case-insensitive, so "vzu" matches "VZU".
Option Compare Text

Imports belvovia.datos.Excepcion
Imports SelroLix

Partial Public Class frmNBS
    Inherits belvovia.controles.frmBaseA

#Region "ControlFicha"
    Private Sub fichaRevisada()
        Try
            ' The limits are refreshed before any check, so LimitesMira compares against bounds
            ' for the model, installation, filter, use and speed selected at this moment, not
            ' those of an earlier selection.
            limitesForm()
            'Revisamos la ficha
            If txtAltitud.Text = "" Then txtAltitud.Text = 0
            ' An empty box would make the later numeric comparisons and CDbl calls fail with a
            ' conversion error. Assigning the integer 0 to Text stores the string "0", which
            ' converts cleanly.
            If txtPs.Text = "" Then txtPs.Text = 0
            If txtVzu.Text = "" Then txtVzu.Text = 0

            'Comprobación Frio
            If txtTEW_F.Text = "" Then txtTEW_F.Text = 0
            ' Both the cold (_F) and heat (_C) boxes are defaulted whatever cmbUso holds, although
            ' only the side that applies is range-checked below.
            If txtTSW_F.Text = "" Then txtTSW_F.Text = 0
            If txtTEA_F.Text = "" Then txtTEA_F.Text = 0
            If txtHR_F.Text = "" Then txtHR_F.Text = 0
            If txtCW_F.Text = "" Then txtCW_F.Text = 0

            'Comprobación Calor
            If txtTEW_C.Text = "" Then txtTEW_C.Text = 0
            If txtTSW_C.Text = "" Then txtTSW_C.Text = 0
            If txtTEA_C.Text = "" Then txtTEA_C.Text = 0
            If txtHR_C.Text = "" Then txtHR_C.Text = 0
            If txtCW_C.Text = "" Then txtCW_C.Text = 0

            'Comprobamos todos los limites de cada control
            If txtAltitud.Text <> 0 Then
                ' Reached only when the altitude converts to a nonzero number. The outer test
                ' converts the text to Double, so "0", "0.0" or a box that was empty and defaulted
                ' skips the range check even if the minimum limit is above zero.
                If txtAltitud.LimitesMira(0, 0, False) = False Then
                    txtAltitud.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " " & SacaError("ALTITUD", textosTB) & " " & vbCrLf & vbCrLf & txtAltitud.limiteText)
                End If
            End If
            ' Only one of the two inputs is validated, chosen by cmbEntra. With "VZU" selected,
            ' txtVzu is checked and txtPs is ignored. Any other value checks txtPs and leaves
            ' txtVzu unchecked.
            If cmbEntra.SelectedValue = "VZU" Then
                If txtVzu.LimitesMira(0, 0, False) = False Then
                    txtVzu.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " V " & vbCrLf & vbCrLf & txtVzu.limiteText)
                End If
            Else
                If txtPs.LimitesMira(0, 0, False) = False Then
                    txtPs.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Ps " & vbCrLf & vbCrLf & txtPs.limiteText)
                End If
            End If

            ' Cold-side checks run for every cmbUso value except "C", and heat-side checks for
            ' every value except "R". A value such as "AC" therefore passes through both blocks.
            If cmbUso.SelectedValue <> "C" Then
                ' "flow" validates the CW box. Any other calculation value, including "temp",
                ' validates the TSW box instead, so exactly one of the two is checked per side.
                If cmbCalculo.SelectedValue = "flow" Then
                    If txtCW_F.LimitesMira(0, 0, False) = False Then
                        txtCW_F.Focus()
                        Throw New Exception(SacaError("5201", textosTB) & " CW " & vbCrLf & vbCrLf & txtCW_F.limiteText)
                    End If
                Else
                    If txtTSW_F.LimitesMira(0, 0, False) = False Then
                        txtTSW_F.Focus()
                        Throw New Exception(SacaError("5201", textosTB) & " TSW " & vbCrLf & vbCrLf & txtTSW_F.limiteText)
                    End If
                End If

                If txtTEW_F.LimitesMira(0, 0, False) = False Then
                    txtTEW_F.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " TEA " & vbCrLf & vbCrLf & txtTEW_F.limiteText)
                End If
                If txtTEA_F.LimitesMira(0, 0, False) = False Then
                    txtTEA_F.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " TEA " & vbCrLf & vbCrLf & txtTEA_F.limiteText)
                End If
                If txtHR_F.LimitesMira(0, 0, False) = False Then
                    txtHR_F.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " " & SacaError("HR", textosTB) & " " & vbCrLf & vbCrLf & txtHR_F.limiteText)
                End If

                If cmbCalculo.SelectedValue = "temp" Then
                    ' For a "temp" calculation the cold side requires TEW_F to be strictly below
                    ' TSW_F. For example, 7 and 12 pass, while 12 and 12 or 12 and 7 throw the
                    ' REFRI message. CDbl parses with the current culture's decimal separator.
                    If CDbl(txtTEW_F.Text) >= CDbl(txtTSW_F.Text) Then
                        txtTEW_F.Focus()
                        Throw New Exception(SacaError("REFRI", textosTB) & ":  TW1 >= TW2 ")
                    End If
                End If
            End If

            If cmbUso.SelectedValue <> "R" Then
                ' With cmbUso "AC" the heat side skips both the CW and TSW checks but still checks
                ' TEW, TEA and HR below.
                If Not cmbUso.SelectedValue = "AC" Then
                    If cmbCalculo.SelectedValue = "flow" Then
                        If txtCW_C.LimitesMira(0, 0, False) = False Then
                            txtCW_C.Focus()
                            Throw New Exception(SacaError("5201", textosTB) & " CW " & vbCrLf & vbCrLf & txtCW_C.limiteText)
                        End If
                    Else
                        If txtTSW_C.LimitesMira(0, 0, False) = False Then
                            txtTSW_C.Focus()
                            Throw New Exception(SacaError("5201", textosTB) & " TSW " & vbCrLf & vbCrLf & txtTSW_C.limiteText)
                        End If
                    End If
                End If

                If txtTEW_C.LimitesMira(0, 0, False) = False Then
                    txtTEW_C.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " TEA " & vbCrLf & vbCrLf & txtTEW_C.limiteText)
                End If
                If txtTEA_C.LimitesMira(0, 0, False) = False Then
                    txtTEA_C.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " TEA " & vbCrLf & vbCrLf & txtTEA_C.limiteText)
                End If
                If txtHR_C.LimitesMira(0, 0, False) = False Then
                    txtHR_C.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " " & SacaError("HR", textosTB) & " " & vbCrLf & vbCrLf & txtHR_C.limiteText)
                End If

                If cmbCalculo.SelectedValue = "temp" Then
                    ' The heat side uses the opposite order to the cold side: TSW_C must be
                    ' strictly below TEW_C. For example, TEW_C = 45 and TSW_C = 40 pass, and 40
                    ' and 45 throw the CALE message.
                    If CDbl(txtTSW_C.Text) >= CDbl(txtTEW_C.Text) Then
                        txtTEW_C.Focus()
                        Throw New Exception(SacaError("CALE", textosTB) & ":  TW2 >= TW1 ")
                    End If
                End If
            End If

        Catch ex As clsError
            ' A clsError raised further down is passed up unchanged rather than wrapped a second
            ' time.
            Throw ex
        Catch ex As Exception
            ' Every other exception, including the validation messages built above, is stored in
            ' the shared objError and thrown as that object, so callers catch one error type. The
            ' message text and the focused control show which check failed.
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Copies per-field bounds from _iModel onto the text boxes as limiteMinimo and limiteMaximo.
    ''' Each ...Lim member is read with index 0 as the lower bound and index 1 as the upper bound.
    ''' Any exception in this method is discarded, so the caller goes on with whatever limits the
    ''' boxes already hold.
    ''' </summary>
    Private Sub limitesForm()
        Try
            Dim infAltitud, supAltitud As Integer
            Dim infVzu, supVzu As Integer
            Dim infVelocidad, supVelocidad As Integer
            Dim infPs, supPs As Integer
            Dim infTW1_K, supTW1_K As Double
            Dim infTW2_K, supTW2_K As Double
            Dim infTR_K, supTR_K As Double
            Dim infHR_K, supHR_K As Double
            Dim infVW_K, supVW_K As Double
            Dim infTW1_H, supTW1_H As Double
            Dim infTW2_H, supTW2_H As Double
            Dim infTR_H, supTR_H As Double
            Dim infHR_H, supHR_H As Double
            Dim infVW_H, supVW_H As Double

            'Actualizamos limites por Instalación TipoAparato Modelo Tipo
            Try
                ' The two calls depend on different selections: the Vzu/Ps limits use the filter,
                ' and the water-flow limits use the use combo. Both also use type, model,
                ' installation and speed, so these combos must be set before this runs. A failure
                ' in either call is ignored, and the code reads the Lim members as they stand.
                _iModel.LimitesVzuPs(cmbTipo.SelectedValue, cmbModelo.SelectedValue, cmbInstalacion.SelectedValue, cmbFiltros.SelectedValue, cmbVelocidad.SelectedValue)
                _iModel.LimitesVw(cmbTipo.SelectedValue, cmbModelo.SelectedValue, cmbInstalacion.SelectedValue, cmbUso.SelectedValue, cmbVelocidad.SelectedValue)
            Catch ex As Exception

            End Try

            ' CInt rounds a fractional value to the nearest integer with ties going to even, so
            ' 1000.5 becomes 1000 and 1001.5 becomes 1002.
            infAltitud = CInt(_iModel.AltitudLim(0))
            supAltitud = CInt(_iModel.AltitudLim(1))
            infVzu = _iModel.VzuLim(0)
            supVzu = _iModel.VzuLim(1)
            infVelocidad = _iModel.VelocidadLim(0)
            supVelocidad = _iModel.VelocidadLim(1)
            infPs = _iModel.PsLim(0)
            supPs = _iModel.PsLim(1)
            infTW1_K = _iModel.TW1_KLim(0)
            supTW1_K = _iModel.TW1_KLim(1)
            infTW2_K = _iModel.TW2_KLim(0)
            supTW2_K = _iModel.TW2_KLim(1)
            infTR_K = _iModel.TR_KLim(0)
            supTR_K = _iModel.TR_KLim(1)
            infHR_K = _iModel.HR_KLim(0)
            supHR_K = _iModel.HR_KLim(1)
            infVW_K = _iModel.VW_KLim(0)
            supVW_K = _iModel.VW_KLim(1)
            infTW1_H = _iModel.TW1_HLim(0)
            supTW1_H = _iModel.TW1_HLim(1)
            infTW2_H = _iModel.TW2_HLim(0)
            supTW2_H = _iModel.TW2_HLim(1)
            infTR_H = _iModel.TR_HLim(0)
            supTR_H = _iModel.TR_HLim(1)
            infHR_H = _iModel.HR_HLim(0)
            supHR_H = _iModel.HR_HLim(1)
            infVW_H = _iModel.VW_HLim(0)
            supVW_H = _iModel.VW_HLim(1)

            'Actualizar Limites
            txtAltitud.limiteMinimo = infAltitud
            txtAltitud.limiteMaximo = supAltitud
            txtPs.limiteMinimo = infPs
            txtPs.limiteMaximo = supPs
            txtVzu.limiteMinimo = infVzu
            txtVzu.limiteMaximo = supVzu
            ' _K bounds go to the cold (_F) boxes and _H bounds to the heat (_C) boxes. The
            ' mapping is TW1 to TEW, TW2 to TSW, TR to TEA, VW to CW and HR to HR. The Vzu/Ps and
            ' altitude bounds apply to both sides.
            txtTEW_F.limiteMinimo = infTW1_K
            txtTEW_F.limiteMaximo = supTW1_K
            txtTSW_F.limiteMinimo = infTW2_K
            txtTSW_F.limiteMaximo = supTW2_K
            txtTEA_F.limiteMinimo = infTR_K
            txtTEA_F.limiteMaximo = supTR_K
            txtCW_F.limiteMinimo = infVW_K
            txtCW_F.limiteMaximo = supVW_K
            txtHR_F.limiteMinimo = infHR_K
            txtHR_F.limiteMaximo = supHR_K
            txtTEW_C.limiteMinimo = infTW1_H
            txtTEW_C.limiteMaximo = supTW1_H
            txtTSW_C.limiteMinimo = infTW2_H
            txtTSW_C.limiteMaximo = supTW2_H
            txtTEA_C.limiteMinimo = infTR_H
            txtTEA_C.limiteMaximo = supTR_H
            txtCW_C.limiteMinimo = infVW_H
            txtCW_C.limiteMaximo = supVW_H
            txtHR_C.limiteMinimo = infHR_H
            txtHR_C.limiteMaximo = supHR_H
        Catch ex As Exception

        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Loads a saved record into the controls, using the column names that ObjToRow creates, and
    ''' recalculates. Nothing happens unless the form stored in llamado is named "frmProyecto".
    ''' Errors are shown through msgError rather than thrown, and any controls set before the
    ''' failing line keep their new values.
    ''' </summary>
    Public Sub lanzame(l As DataRow)
        Try
            If llamado.Name = "frmProyecto" Then
                ' The type combo's key joins two columns with a hyphen, so FAMILIA "A" and GAMA
                ' "B" select "A-B".
                cmbTipo.SelectedValue = l("FAMILIA").ToString & "-" & l("GAMA").ToString
                cmbModelo.SelectedValue = l("MODELO").ToString
                ' Installation is matched by its displayed text rather than by SelectedValue,
                ' unlike the other combos.
                cmbInstalacion.Text = l("INSTALACION").ToString()
                ' The use must be set before the temperature blocks below, because they branch on
                ' cmbUso.SelectedValue.
                cmbUso.SelectedValue = l("USO").ToString()
                cmbFiltros.SelectedValue = l("FILTRO")
                txtAltitud.Text = l("ALTITUD").ToString
                cmbVelocidad.SelectedValue = l("VELOCIDAD").ToString

                ' CInt drops any fraction before formatting, so "#0.#" never shows a decimal here.
                ' For example, 1200 gives "1200". Forcing cmbEntra to "VZU" makes fichaRevisada
                ' validate txtVzu, and the row's PS value is not loaded.
                txtVzu.Text = Format(CInt(l("VZU").ToString()), "#0.#")
                cmbEntra.SelectedValue = "VZU"

                cmbPosCnxW.SelectedValue = l("POSCNXHIDRA")
                cmbMarcoBoca.SelectedValue = l("MARCOBOCA")
                cmbExtraccionFiltro.SelectedValue = l("EXTRACCIONFILTRO")
                cmbSeparador.SelectedValue = l("SEPARADOR")
                cmbMezcla.SelectedValue = l("MEZCLA")
                ' The calculation type decides whether fichaRevisada checks the CW or the TSW box
                ' and whether it applies the temperature-order test.
                cmbCalculo.SelectedValue = l("CALCULOPOR")

                If cmbUso.SelectedValue <> "C" Then
                    ' "#0.#" keeps at most one decimal and drops a trailing zero, so 7.0 shows as
                    ' "7" and 12.5 as "12.5". A blank or DBNull cell makes CDbl throw, and the
                    ' exception ends up in msgError.
                    txtTEW_F.Text = Format(CDbl(l("TW1_K").ToString()), "#0.#")
                    txtTSW_F.Text = Format(CDbl(l("TW2_K").ToString()), "#0.#")
                    txtTEA_F.Text = Format(CDbl(l("TR_K").ToString()), "#0.#")
                    ' Humidity and flow are shown as whole numbers. CInt rounds first, so 55.5
                    ' becomes 56, and "#0" prints the result.
                    txtHR_F.Text = Format(CInt(l("HR_K").ToString()), "#0")
                    txtCW_F.Text = Format(CInt(l("VW_K").ToString()), "#0")
                End If

                ' Uses the same gating as fichaRevisada: heat values load for every use except
                ' "R", and cold values for every use except "C".
                If cmbUso.SelectedValue <> "R" Then
                    txtTEW_C.Text = Format(CDbl(l("TW1_H").ToString()), "#0.#")
                    txtTSW_C.Text = Format(CDbl(l("TW2_H").ToString()), "#0.#")
                    txtTEA_C.Text = Format(CDbl(l("TR_H").ToString()), "#0.#")
                    txtHR_C.Text = Format(CInt(l("HR_H").ToString()), "#0")
                    txtCW_C.Text = Format(CInt(l("VW_H").ToString()), "#0")
                End If

                ' Runs only after every control has been loaded, so Calcula works from the full
                ' record rather than a partly filled form.
                Me.BringToFront()
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Each call builds a new "NBS" table holding the full column schema and returns a row created
    ''' from it. The row is never added to dt.Rows, so it stays detached and callers read it only by
    ''' column name, as lanzame does. Columns that are never assigned, such as MONTAJE, the d/a/r/ar
    ''' sound bands, and the PI_, PR_ and F_ groups, stay DBNull.
    ''' </summary>
    Public Function ObjToRow(o As SelroLix.NBS.DTOs.NBSDTO) As DataRow
        Dim dt As New DataTable() With {.TableName = "NBS"}
        dt.Columns.Add("FAMILIA", GetType(String))
        dt.Columns.Add("GAMA", GetType(String))
        dt.Columns.Add("MODELO", GetType(String))
        dt.Columns.Add("INSTALACION", GetType(String))
        dt.Columns.Add("MONTAJE", GetType(String))
        dt.Columns.Add("POSCNXHIDRA", GetType(String))
        dt.Columns.Add("MARCOBOCA", GetType(String))
        dt.Columns.Add("FILTRO", GetType(String))
        dt.Columns.Add("EXTRACCIONFILTRO", GetType(String))
        dt.Columns.Add("SEPARADOR", GetType(String))
        dt.Columns.Add("MEZCLA", GetType(String))
        dt.Columns.Add("BSD", GetType(Integer))
        dt.Columns.Add("HSD", GetType(Integer))
        dt.Columns.Add("MEDIDAS", GetType(String))
        dt.Columns.Add("ALTITUD", GetType(Integer))
        dt.Columns.Add("USO", GetType(String))
        dt.Columns.Add("VELOCIDAD", GetType(Double))
        dt.Columns.Add("PS", GetType(Integer))
        dt.Columns.Add("VZU", GetType(Integer))
        dt.Columns.Add("VOLTIOS", GetType(Integer))
        dt.Columns.Add("POTENCIA", GetType(Integer))
        dt.Columns.Add("SFP", GetType(Double))
        dt.Columns.Add("CALCULOPOR", GetType(String))
        dt.Columns.Add("TW1_K", GetType(Double))
        dt.Columns.Add("TW2_K", GetType(Double))
        dt.Columns.Add("TR_K", GetType(Double))
        dt.Columns.Add("TL2_K", GetType(Double))
        dt.Columns.Add("HR_K", GetType(Integer))
        dt.Columns.Add("HR2_K", GetType(Integer))
        dt.Columns.Add("VW_K", GetType(Integer))
        dt.Columns.Add("QT_K", GetType(Double))
        dt.Columns.Add("QS_K", GetType(Double))
        dt.Columns.Add("PAW_K", GetType(Double))
        dt.Columns.Add("TW1_H", GetType(Double))
        dt.Columns.Add("TW2_H", GetType(Double))
        dt.Columns.Add("TR_H", GetType(Double))
        dt.Columns.Add("TL2_H", GetType(Double))
        dt.Columns.Add("HR_H", GetType(Integer))
        dt.Columns.Add("HR2_H", GetType(Integer))
        dt.Columns.Add("VW_H", GetType(Integer))
        dt.Columns.Add("QT_H", GetType(Double))
        dt.Columns.Add("QS_H", GetType(Double))
        dt.Columns.Add("PAW_H", GetType(Double))
        dt.Columns.Add("F63", GetType(Integer))
        dt.Columns.Add("F125", GetType(Integer))
        dt.Columns.Add("F250", GetType(Integer))
        dt.Columns.Add("F500", GetType(Integer))
        dt.Columns.Add("F1000", GetType(Integer))
        dt.Columns.Add("F2000", GetType(Integer))
        dt.Columns.Add("F4000", GetType(Integer))
        dt.Columns.Add("F8000", GetType(Integer))
        dt.Columns.Add("LWA", GetType(Integer))
        dt.Columns.Add("F63d", GetType(Integer))
        dt.Columns.Add("F125d", GetType(Integer))
        dt.Columns.Add("F250d", GetType(Integer))
        dt.Columns.Add("F500d", GetType(Integer))
        dt.Columns.Add("F1000d", GetType(Integer))
        dt.Columns.Add("F2000d", GetType(Integer))
        dt.Columns.Add("F4000d", GetType(Integer))
        dt.Columns.Add("F8000d", GetType(Integer))
        dt.Columns.Add("LWAd", GetType(Integer))
        dt.Columns.Add("F63a", GetType(Integer))
        dt.Columns.Add("F125a", GetType(Integer))
        dt.Columns.Add("F250a", GetType(Integer))
        dt.Columns.Add("F500a", GetType(Integer))
        dt.Columns.Add("F1000a", GetType(Integer))
        dt.Columns.Add("F2000a", GetType(Integer))
        dt.Columns.Add("F4000a", GetType(Integer))
        dt.Columns.Add("F8000a", GetType(Integer))
        dt.Columns.Add("LWAa", GetType(Integer))
        dt.Columns.Add("F63r", GetType(Integer))
        dt.Columns.Add("F125r", GetType(Integer))
        dt.Columns.Add("F250r", GetType(Integer))
        dt.Columns.Add("F500r", GetType(Integer))
        dt.Columns.Add("F1000r", GetType(Integer))
        dt.Columns.Add("F2000r", GetType(Integer))
        dt.Columns.Add("F4000r", GetType(Integer))
        dt.Columns.Add("F8000r", GetType(Integer))
        dt.Columns.Add("LWAr", GetType(Integer))
        dt.Columns.Add("F63ar", GetType(Integer))
        dt.Columns.Add("F125ar", GetType(Integer))
        dt.Columns.Add("F250ar", GetType(Integer))
        dt.Columns.Add("F500ar", GetType(Integer))
        dt.Columns.Add("F1000ar", GetType(Integer))
        dt.Columns.Add("F2000ar", GetType(Integer))
        dt.Columns.Add("F4000ar", GetType(Integer))
        dt.Columns.Add("F8000ar", GetType(Integer))
        dt.Columns.Add("LWAar", GetType(Integer))
        dt.Columns.Add("PI_CODIGO", GetType(String))
        dt.Columns.Add("PI_TEXTO", GetType(String))
        dt.Columns.Add("PI_F63", GetType(Double))
        dt.Columns.Add("PI_F125", GetType(Double))
        dt.Columns.Add("PI_F250", GetType(Double))
        dt.Columns.Add("PI_F500", GetType(Double))
        dt.Columns.Add("PI_F1000", GetType(Double))
        dt.Columns.Add("PI_F2000", GetType(Double))
        dt.Columns.Add("PI_F4000", GetType(Double))
        dt.Columns.Add("PI_F8000", GetType(Double))
        dt.Columns.Add("PI_APT", GetType(Integer))
        dt.Columns.Add("PR_CODIGO", GetType(String))
        dt.Columns.Add("PR_TEXTO", GetType(String))
        dt.Columns.Add("PR_F63", GetType(Double))
        dt.Columns.Add("PR_F125", GetType(Double))
        dt.Columns.Add("PR_F250", GetType(Double))
        dt.Columns.Add("PR_F500", GetType(Double))
        dt.Columns.Add("PR_F1000", GetType(Double))
        dt.Columns.Add("PR_F2000", GetType(Double))
        dt.Columns.Add("PR_F4000", GetType(Double))
        dt.Columns.Add("PR_F8000", GetType(Double))
        dt.Columns.Add("PR_APT", GetType(Integer))
        dt.Columns.Add("F_f63I", GetType(Integer))
        dt.Columns.Add("F_f125I", GetType(Integer))
        dt.Columns.Add("F_f250I", GetType(Integer))
        dt.Columns.Add("F_f500I", GetType(Integer))
        dt.Columns.Add("F_f1000I", GetType(Integer))
        dt.Columns.Add("F_f2000I", GetType(Integer))
        dt.Columns.Add("F_f4000I", GetType(Integer))
        dt.Columns.Add("F_f8000I", GetType(Integer))
        dt.Columns.Add("F_LWAI", GetType(Integer))
        dt.Columns.Add("F_f63R", GetType(Integer))
        dt.Columns.Add("F_f125R", GetType(Integer))
        dt.Columns.Add("F_f250R", GetType(Integer))
        dt.Columns.Add("F_f500R", GetType(Integer))
        dt.Columns.Add("F_f1000R", GetType(Integer))
        dt.Columns.Add("F_f2000R", GetType(Integer))
        dt.Columns.Add("F_f4000R", GetType(Integer))
        dt.Columns.Add("F_f8000R", GetType(Integer))
        dt.Columns.Add("F_LWAR", GetType(Integer))
        dt.Columns.Add("CODIGOGRID", GetType(String))
        dt.Columns.Add("CODIGO", GetType(String))
        dt.Columns.Add("TEXTO", GetType(String))
        dt.Columns.Add("DLLVERSION", GetType(String))
        dt.AcceptChanges()
        ' NewRow gives the row the table's columns and types but leaves dt.Rows empty. Each
        ' assignment below is converted to the column's declared type, so a value that cannot
        ' convert, such as text into an Integer column, throws at that line.
        Dim r As DataRow = dt.NewRow()
        r("FAMILIA") = o.FAMILIA
        r("GAMA") = o.GAMA
        ' The MODELO column is filled from o.NW, and lanzame later reads it back into cmbModelo.
        r("MODELO") = o.NW
        r("INSTALACION") = o.INSTALACION
        r("POSCNXHIDRA") = o.POSCNXHIDRA
        r("MARCOBOCA") = o.MARCOBOCA
        r("FILTRO") = o.FILTRO
        r("EXTRACCIONFILTRO") = o.EXTRACCIONFILTRO
        r("SEPARADOR") = o.SEPARADOR
        r("MEZCLA") = o.MEZCLA
        r("BSD") = o.BSD
        r("HSD") = o.HSD
        r("MEDIDAS") = o.MEDIDAS
        r("ALTITUD") = o.ALTITUD
        r("USO") = o.USO
        r("VELOCIDAD") = o.VELOCIDAD
        ' PS is stored in the row, but lanzame does not read it back: it loads VZU and switches
        ' the input mode to VZU.
        r("PS") = o.PS
        r("VZU") = o.VZU
        r("VOLTIOS") = o.VOLTIOS
        r("POTENCIA") = o.POTENCIA
        r("SFP") = o.SFP
        r("CALCULOPOR") = o.CALCULOPOR
        r("TW1_K") = o.TW1_K
        r("TW2_K") = o.TW2_K
        r("TR_K") = o.TR_K
        r("TL2_K") = o.TL2_K
        r("HR_K") = o.HR_K
        r("HR2_K") = o.HR2_K
        r("VW_K") = o.VW_K
        r("QT_K") = o.QT_K
        r("QS_K") = o.QS_K
        r("PAW_K") = o.PAW_K
        r("TW1_H") = o.TW1_H
        r("TW2_H") = o.TW2_H
        r("TR_H") = o.TR_H
        r("TL2_H") = o.TL2_H
        r("HR_H") = o.HR_H
        r("HR2_H") = o.HR2_H
        r("VW_H") = o.VW_H
        r("QT_H") = o.QT_H
        r("QS_H") = o.QS_H
        r("PAW_H") = o.PAW_H
        r("F63") = o.F63
        r("F125") = o.F125
        r("F250") = o.F250
        r("F500") = o.F500
        r("F1000") = o.F1000
        r("F2000") = o.F2000
        r("F4000") = o.F4000
        r("F8000") = o.F8000
        r("LWA") = o.LWA
        r("CODIGOGRID") = o.CODIGOGRID
        r("CODIGO") = o.CODIGO
        r("TEXTO") = o.TEXTO
        r("DLLVERSION") = o.DLLVERSION

        Return r
    End Function
    Private Sub pnRuido_Paint(sender As Object, e As PaintEventArgs) Handles pnRuido.Paint

    End Sub
End Class
