' Builds a list of regulator models from the user's entries, shows it in a grid and lets the user
' export BIM data for a row or store a row. Calcula copies the form's combo, check and text values
' into a new ClsVQEX, runs its calculation, replaces dtReguladores with the result and hands the
' table to actDatos. actDatos has Estilo rebuild the columns, sorts by misFiltros and binds the
' grid. The grid events and the count read rows through dtReguladores.DefaultView, so sorting and
' filtering carry through from the grid index to the row. shootVQEX turns one result row into a
' data point for VQEXBimService.
Imports belvovia.controles
Imports belvovia.controles.comun
Imports BELVOVIA.Calculators.Enums
Imports BELVOVIA.Calculators.Extensions
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Reguladores
Imports belvovia.comun
Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports belvovia.datos.Mensajes
Imports ZenvaLio.Reguladores
Imports TCC.Transversal

Partial Public Class frmVQEX
    Inherits belvovia.controles.frmBaseA

    Private Sub Calcula()
        Try
            ' Clearing removes the old rows but leaves DefaultView.RowFilter in place, so the
            ' active filter can still be read further down.
            dtReguladores.Clear()

            ' The refresh shows the progress message before the calculation starts.
            msjTotal.Text = Me.SacaError("5205", textosTB)
            Me.Refresh()
            fichaRevisada()

            iModel = New ClsVQEX
            iModel.Idioma = idioma

            iModel.Modelo = cmbModelo.SelectedValue
            iModel.Ejecucion = cmbEjecucion.SelectedValue
            iModel.Motor = cmbMotor.SelectedValue
            iModel.MotorTexto = (CType(cmbMotor.SelectedItem, cmbItems)).Text
            iModel.Modo = cmbModo.SelectedValue
            iModel.Compuerta = cmbCompuerta.SelectedValue
            iModel.DS = cmbDS.SelectedValue
            iModel.Material = CType(cmbMaterial.SelectedValue, String)
            ' The flag goes to the model as the text "ZSQ" when checked and as an empty string
            ' otherwise.
            iModel.ZSQ = If(chkZSQ.Checked, "ZSQ", "")
            ' CInt and CDbl throw on non-numeric text, and the generic handler at the end of the
            ' method reports it.
            iModel.VZUbis = CInt(txtVzuBis.Text)
            iModel.VZU = CInt(txtVzu.Text)
            iModel.VSbis = CDbl(txtVsBis.Text)
            iModel.VS = CDbl(txtVs.Text)
            iModel.AP = CDbl(txtApt.Text)
            iModel.Base = cmbB.SelectedItem
            ' An unselected list has index -1, which is sent as 0.
            iModel.BaseX = IIf(lstB.SelectedIndex < 0, 0, lstB.SelectedIndex)
            iModel.Altura = cmbH.SelectedItem
            iModel.AlturaX = IIf(lstH.SelectedIndex < 0, 0, lstH.SelectedIndex)
            ' A sound value of zero or less is replaced by the field's upper limit, so entering 0
            ' sends limiteMaximo.
            iModel.LwaST = IIf(CDbl(txtLwaST.Text) > 0, txtLwaST.Text, txtLwaST.limiteMaximo)
            iModel.LwaAB = IIf(CDbl(txtLwaAB.Text) > 0, txtLwaAB.Text, txtLwaAB.limiteMaximo)
            iModel.limitesVS = {CInt(txtVs.limiteMinimo), CInt(txtVs.limiteMaximo)}
            ' Iniciame runs before llenaModelos, and getModelos is read only after both.
            iModel.Iniciame()
            iModel.llenaModelos()

            'Reviso si hay filtros activos
            Dim filtroActivo = dtReguladores.DefaultView.RowFilter

            ' The filter text was taken from the old table before this replacement. When rFiltro
            ' returns False, the filter message and FILTRO are reset to empty.
            dtReguladores = iModel.getModelos()
            If Not rFiltro(filtroActivo, dtReguladores) Then
                msjFiltro.Text = ""
                Me.FILTRO("", "")
            End If

            ' PresionMinima only raises a warning, and the results are still counted and shown.
            If iModel.PresionMinima Then
                msgError(Me.SacaError("5271", textosTB))
            End If

            ' The count comes from DefaultView, so it reflects the active filter, while the empty
            ' check below counts all rows.
            msjTotal.Text = $"{Me.SacaError("5203", textosTB)}:{dtReguladores.DefaultView.Count}"
            'ERROR SIN PRODUCTOS
            If dtReguladores.Rows.Count <= 0 Then
                ' A plain Exception sends the no-products message through the generic handler,
                ' which tags it with "VQEX".
                Throw New Exception(Me.SacaError("5204", textosTB))
            End If
            actDatos(dgSeleccion, dtReguladores)
        Catch ex As clsError
            ' A clsError is shown as it is, and any other exception is wrapped in objError.
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "VQEX"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Column names read here must exist in the table from getModelos, or the lookup throws and the
    ''' outer handler reports it.
    ''' </summary>
    Private Sub shootVQEX(row As DataRow)

        Try
            Dim dPoint = New VQEXDataPointDTO
            dPoint.Type = CStr(row("CODIGO"))
            dPoint.AirThrow = "intake"
            dPoint.Motor = CStr(row("MOTOR"))
            dPoint.MotorText = CStr(row("MOTORTEXTO"))
            dPoint.Mode = CType(row("MODO"), String)
            dPoint.Damper = CType(row("COMPUERTA"), String)
            dPoint.DS = CStr(row("DS"))
            dPoint.Material = CType(row("MATERIAL"), String)

            ' Variabel is True only when the row's VZU_bis is above zero.
            dPoint.Variabel = CInt(row("VZU_bis")) > 0
            dPoint.B = CInt(row("B"))
            dPoint.H = CInt(row("H"))

            ' CInt uses banker's rounding, so an AP of 12.5 becomes 12.
            dPoint.AirFlow = CInt(row("VZU"))
            dPoint.PressureLoss = CInt(row("AP"))
            dPoint.SoundLevel = CInt(row("LWAst"))

            Dim service = New VQEXBimService
            service.withBIMTrimble = superFrm.withBIMTrimble
            service.idioma = Me.idioma
            service.dPoint = dPoint

            ' If either check fails, Exit Try skips the export and the method ends without an
            ' error.
            If Not service.HasGEOLines() Or Not service.HasLimits() Then
                MsgBox("Not available BIM data for this product")
                Exit Try

            End If
            Try
                Dim exp = service.CreateExport(service.dPoint.Type)
                ServicioGlobal.saveBIMtest(service.dPoint.Type, exp, Me.rutaTemp)
                ServicioGlobal.OutBIM(exp, superFrm.withBIMLinear)

            Catch ex As Exception
                ' Export failures are split by their message: text containing "BIM" is reported as
                ' a data problem, and anything else as a communication problem.
                If ex.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")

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


    Protected Sub actDatos(ByVal dgw As miDGW, ByVal tabla As DataTable)
        Try
            ' The detail strip is hidden when no table is passed.
            tsFicha.Visible = Not IsNothing(tabla)
            Estilo(dgw)
            If Not IsNothing(tabla) Then
                If tabla.Rows.Count > 0 Then
                    ' The sort is set only when the table has rows, using the misFiltros entries
                    ' joined with commas.
                    tabla.DefaultView.Sort = String.Join(",", misFiltros)
                End If
            End If
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Overloads Sub Estilo(ByRef df As miDGW)

        ' Clearing first keeps columns from an earlier call from piling up, since actDatos calls
        ' this on every refresh.
        df.Columns.Clear()
        df.colorBelvovia = True

        df.miStilo(False, True, misFiltros, False)

        Dim colModelo As New miCol(df, "MODELO", "", 25, True, alin.centro, "", True, True, Nothing, "", False)
        Dim colB As New miCol(df, "B", "B", 25, True, alin.centro, "", True, True, Nothing, "", False)
        Dim colH As New miCol(df, "H", "H", 25, True, alin.centro, "", True, True, Nothing, "", False)

        ' The same test is used three times. Only when both txtVsBis and txtVzuBis are zero does
        ' the grid get single columns. For example, VsBis 0 and VzuBis 5 give min/max pairs.
        If CDbl(txtVsBis.Text) = 0 And CInt(txtVzuBis.Text) = 0 Then

            Dim colVzu As New miCol(df, "VZU", "V", 25, False, alin.izquierda, "[m³/h]", True, False, Nothing, "", False)

        Else
            Dim colVzuBis As New miCol(df, "VZU_BIS", "V -", 25, False, alin.izquierda, "Vzu min [m³/h]", True, False, Nothing, "", False)
            Dim colVzu As New miCol(df, "VZU", "V +", 25, False, alin.izquierda, "Vzu max [m³/h]", True, False, Nothing, "", False)
        End If

        If CDbl(txtVsBis.Text) = 0 And CInt(txtVzuBis.Text) = 0 Then

            Dim colVk As New miCol(df, "VK", "vk", 25, False, alin.izquierda, "[m/s]", True, False, Nothing, "", False)

        Else
            Dim colVkBis As New miCol(df, "VK_BIS", "vk -", 25, False, alin.izquierda, "Vs min [m/s]", True, False, Nothing, "", False)
            Dim colVk As New miCol(df, "VK", "vk +", 25, False, alin.izquierda, "Vs max [m/s]", True, False, Nothing, "", False)
        End If

        Dim colAp As New miCol(df, "AP", "Δpt", 25, False, alin.izquierda, "[Pa]", True, False, Nothing, "", False)

        If CDbl(txtVsBis.Text) = 0 And CInt(txtVzuBis.Text) = 0 Then

            Dim colLwaSt As New miCol(df, "LWAst", "Lwa[st]", 25, False, alin.izquierda, "[dB(A)]", True, False, Nothing, "", False)
            Dim colLwaAb As New miCol(df, "LWAab", "Lwa[ab]", 25, False, alin.izquierda, "[dB(A)]", True, False, Nothing, "", False)

        Else
            Dim colLwaStBis As New miCol(df, "LWAst_bis", "Lwa[st] -", 25, False, alin.izquierda, "[dB(A)]", True, False, Nothing, "", False)
            Dim colLwaSt As New miCol(df, "LWAst", "Lwa[st] +", 25, False, alin.izquierda, "[dB(A)]", True, False, Nothing, "", False)
            Dim colLwaAbBis As New miCol(df, "LWAab_bis", "Lwa[ab] -", 25, False, alin.izquierda, "[dB(A)]", True, False, Nothing, "", False)
            Dim colLwaAb As New miCol(df, "LWAab", "Lwa[ab] +", 25, False, alin.izquierda, "[dB(A)]", True, False, Nothing, "", False)

        End If

        df.reCol(pnGrid.Width - 17)
    End Sub


    ''' <summary>
    ''' The row is looked up through DefaultView, so a sorted or filtered grid maps to the right
    ''' data row.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As System.EventArgs) Handles dgSeleccion.CurrentCellChanged

        Try

            If dtReguladores.Rows.Count <= 0 Then
                Exit Try
            End If

            ' With no current row this throws, and the empty Catch silently ignores it.
            Dim r As DataRow = dtReguladores.DefaultView.Item(Me.dgSeleccion.CurrentRow.Index).Row
            CARGAFICHA(r)

        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgSeleccion.CellMouseDoubleClick
        ' Double-click storing is turned off while withBIMLinear is set.
        If superFrm.withBIMLinear Then
            Exit Sub
        End If

        ' Clicks on headers have index -1 and are ignored.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim aviso As New frmAvisoNw(Me.SacaError("5206", textosTB), "", 1, 1, Nothing)
            aviso.ShowDialog()
            If aviso.DialogResult = Windows.Forms.DialogResult.Yes Then
                ' The stored row is taken from CurrentRow, not from e.RowIndex.
                almacenVQEX.cargaUno(dtReguladores.DefaultView.Item(Me.dgSeleccion.CurrentRow.Index).Row)
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            aviso.Dispose()
            Exit Sub
        End If

    End Sub

End Class
