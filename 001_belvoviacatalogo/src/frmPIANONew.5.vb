' Shows product calculation results in a grid and sends a selected row to a BIM export. actDatos
' binds a table to the grid. It calls Estilo first, so the columns are rebuilt before the data
' arrives, and it sorts the view by the same misFiltros list that Estilo passes to the grid style.
' Estilo shows either one column per value or min/max pairs, depending on txtVsBis and txtVzuBis.
' shootPIANO copies one result row into a PIANO data point and hands it to the BIM service. Option
' Compare Text makes the string = tests below ignore case, so a "z" selection still counts as "Z".
Option Compare Text

Imports belvovia.datos.Excepcion
Imports belvovia.controles
Imports System.Math

Partial Public Class frmPIANONew
    Inherits belvovia.controles.frmBaseA

#Region "Declaracion Variables Locales"
#End Region

#Region "Métodos Generales "
    Private Sub shootPIANO(ByVal l As DataRow)
        Try
            ' When ReglerEnd returns False for the row, the method ends here and builds or exports
            ' nothing.
            If Not ReglerEnd(l) Then Exit Sub

            Dim dataPoint As New BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.PIANODataPointDTO
            ' These properties belong to the DataPointDTO base type, so they are set through a
            ' cast, while the PIANO-specific fields below are set directly; AirThrow is always
            ' "intake", whatever the row holds.
            CType(dataPoint, BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.DataPointDTO).Type = l("CODIGO")
            CType(dataPoint, BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.DataPointDTO).Model = l("EJECUCION")
            CType(dataPoint, BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.DataPointDTO).AirThrow = "intake"
            CType(dataPoint, BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.DataPointDTO).AirFlow = l("VZU")
            CType(dataPoint, BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.DataPointDTO).PressureLoss = l("AP")
            CType(dataPoint, BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.DataPointDTO).SoundLevel = l("LWAst")
            dataPoint.NW = l("NW")
            dataPoint.Material = l("MATERIAL")
            ' Variabel is True only when the row's lower airflow is positive, so a row with
            ' VZU_bis 0 is treated as fixed airflow.
            dataPoint.Variabel = CInt(l("VZU_bis")) > 0
            dataPoint.Motor = l("MOTOR")
            dataPoint.MotorText = l("MOTORTEXTO")
            dataPoint.Mode = l("MODO")
            dataPoint.DS = l("FDS")
            dataPoint.HeatingRegister = l("BATERIA")
            dataPoint.DamperPosition = l("COMPUERTA")
            dataPoint.Altitud = l("ALTITUD")
            dataPoint.TEW = l("TEW")
            dataPoint.TRAUM = l("TRAUM")
            ' VW goes through CDbl and then CInt, so a fractional value is rounded to the nearest
            ' integer, for example 12.6 becomes 13.
            dataPoint.VW = CInt(CDbl(l("VW")))


            Dim bl As New BELVOVIA.Calculators.BraleTec.Services.BIMServices.Reguladores.PIANOBimService
            bl.withBIMTrimble = withBIMTrimble
            bl.idioma = idioma
            bl.dPoint = dataPoint
            ' Or evaluates both checks, and missing either geometry lines or limits blocks the
            ' export.
            If Not bl.HasGEOLines() Or Not bl.HasLimits() Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If
            Try
                ' The file name returned by CreateExport is used first to save the test copy into
                ' rutaTemp and then for the BIM output.
                Dim fName As String = bl.CreateExport(bl.dPoint.Type)
                ServicioGlobal.saveBIMtest(bl.dPoint.Type, fName, rutaTemp)
                ServicioGlobal.OutBIM(fName, withBIMLinear)
            Catch ex As Exception
                ' Only messages containing "BIM" are reported as data problems, and any other
                ' failure is reported as a communication problem; this inner handler keeps export
                ' errors away from the outer catches.
                If ex.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If
            End Try
        Catch ex As clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' The toolstrip is visible only when a table is given, and Estilo runs even for a null table.
    ''' The sort is applied only to tables with rows: misFiltros {"MODELO","NW"} gives "MODELO,NW".
    ''' Any error, including a non-numeric range textbox in Estilo, ends in a message box.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As miDGW, ByVal tabla As DataTable)
        Try
            Me.tsFicha.Visible = Not IsNothing(tabla)
            Estilo(dgw)
            If Not IsNothing(tabla) Then
                If tabla.Rows.Count > 0 Then
                    tabla.DefaultView.Sort = String.Join(",", misFiltros)
                End If
            End If
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub Estilo(ByRef df As miDGW)
        Dim col As miCol
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)

        col = New miCol(df, "MODELO", "", 20, True, alin.Izquierda, "", True, True)
        col = New miCol(df, "NW", "NW", 20, True, alin.Izquierda, "", True, True)
        col = New miCol(df, "AREA", "S", 20, False, alin.Derecha, "[m²]")
        ' Range mode applies when either txtVsBis or txtVzuBis is nonzero, for example "0" and
        ' "200". Airflow then appears as VZU_BIS "Vzu -" and VZU "Vzu +" when cmbAire is "Z", and
        ' as Vab otherwise. Empty or non-numeric text makes CType throw.
        If CType(txtVsBis.Text, Double) = 0 And CType(txtVzuBis.Text, Integer) = 0 Then
            col = New miCol(df, "VZU", IIf(cmbAire.SelectedValue = "Z", "Vzu", "Vab"), 20, False, alin.Derecha, IIf(cmbAire.SelectedValue = "Z", "Vzu", "Vab") & " [m³/h]")
        Else
            col = New miCol(df, "VZU_BIS", IIf(cmbAire.SelectedValue = "Z", "Vzu -", "Vab -"), 20, False, alin.Derecha, IIf(cmbAire.SelectedValue = "Z", "Vzu", "Vab") & " min [m³/h]")
            col = New miCol(df, "VZU", IIf(cmbAire.SelectedValue = "Z", "Vzu +", "Vab +"), 20, False, alin.Derecha, IIf(cmbAire.SelectedValue = "Z", "Vzu", "Vab") & " max [m³/h]")
        End If
        If CType(txtVsBis.Text, Double) = 0 And CType(txtVzuBis.Text, Integer) = 0 Then
            col = New miCol(df, "VK", "Vs", 20, False, alin.Derecha, "[m/s]")
        Else
            col = New miCol(df, "VK_BIS", "Vs -", 20, False, alin.Derecha, "Vs min [m/s]")
            col = New miCol(df, "VK", "Vs +", 20, False, alin.Derecha, "Vs max [m/s]")
        End If

        col = New miCol(df, "AP", "Δpt", 20, False, alin.Derecha, "[Pa]")
        ' Sound columns follow the same single-or-range test; in range mode the _bis fields supply
        ' the minimums and the plain fields the maximums.
        If CType(txtVsBis.Text, Double) = 0 And CType(txtVzuBis.Text, Integer) = 0 Then
            col = New miCol(df, "LWAst", "Lwa[ST]", 25, False, alin.Derecha, "Lwa ST [dB(A)]", True)
            col = New miCol(df, "LWAab", "Lwa[AB]", 25, False, alin.Derecha, "Lwa AB [dB(A)]", True)
        Else
            col = New miCol(df, "LWAst_bis", "Lwa[ST] -", 25, False, alin.Derecha, "Lwa ST min [dB(A)]", True)
            col = New miCol(df, "LWAst", "Lwa[ST] +", 25, False, alin.Derecha, "Lwa ST max [dB(A)]", True)
            col = New miCol(df, "LWAab_bis", "Lwa[AB] -", 25, False, alin.Derecha, "Lwa AB min [dB(A)]", True)
            col = New miCol(df, "LWAab", "Lwa[AB] +", 25, False, alin.Derecha, "Lwa AB max [dB(A)]", True)
        End If
        ' Coil columns appear only while pnBateria is enabled. cmbCalculoAgua "flow" adds the
        ' water temperature difference, "temp" adds the water flow, and any other value adds
        ' neither.
        If pnBateria.Enabled Then
            If CType(txtVsBis.Text, Double) = 0 And CType(txtVzuBis.Text, Integer) = 0 Then
                If cmbCalculoAgua.SelectedValue = "flow" Then col = New miCol(df, "Atw", "Δtw", 15, False, alin.Derecha, "[°C]", True)
                If cmbCalculoAgua.SelectedValue = "temp" Then col = New miCol(df, "Vw", "Vw", 15, False, alin.Derecha, "[l/h]", True)

                col = New miCol(df, "Qk", "Qt", 15, False, alin.Derecha, "[kW]", True)
                col = New miCol(df, "Apw", "Δpw", 15, False, alin.Derecha, "[kPa]", True)
                col = New miCol(df, "ApL", "Δpl", 15, False, alin.Derecha, "[Pa]", True)
            Else

                If cmbCalculoAgua.SelectedValue = "flow" Then col = New miCol(df, "Atw_bis", "Δtw-", 15, False, alin.Derecha, "Δtw min [°C]", True)
                If cmbCalculoAgua.SelectedValue = "flow" Then col = New miCol(df, "Atw", "Δtw+", 15, False, alin.Derecha, "Δtw max [°C]", True)
                If cmbCalculoAgua.SelectedValue = "temp" Then col = New miCol(df, "Vw_bis", "Vw-", 15, False, alin.Derecha, "Vw min [l/h]", True)
                If cmbCalculoAgua.SelectedValue = "temp" Then col = New miCol(df, "Vw", "Vw+", 15, False, alin.Derecha, "Vw max [l/h]", True)

                col = New miCol(df, "Qk_bis", "Qt-", 15, False, alin.Derecha, "Qt min [kW]", True)
                col = New miCol(df, "Qk", "Qt+", 15, False, alin.Derecha, "Qt max [kW]", True)
                col = New miCol(df, "Apw_bis", "Δpw-", 15, False, alin.Derecha, "Δpw min [kPa]", True)
                col = New miCol(df, "Apw", "Δpw+", 15, False, alin.Derecha, "Δpw max [kPa]", True)
                col = New miCol(df, "Apl_bis", "Δpl-", 15, False, alin.Derecha, "Δpl min [Pa]", True)
                col = New miCol(df, "ApL", "Δpl+", 15, False, alin.Derecha, "Δpl max [Pa]", True)
            End If
        End If
        ' Column widths are recomputed from the grid panel's width only after every column has
        ' been defined.
        df.reCol(pnGrid.Width)
    End Sub
#End Region
End Class
