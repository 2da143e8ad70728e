' Shows the regulator rows of dtReguladores in a grid and fills a detail sheet from the selected
' row. It narrows the grid through filter conditions appended to the view's RowFilter, and exports
' a selected row as a BIM data point. actDatos binds a table after Estilo rebuilds the columns.
' Moving the current cell calls CARGAFICHA, and clicks on filter columns go through FiltroSi into
' FILTRO. The grid column layout depends on whether txtVsBis and txtVzuBis hold zero. Option
' Compare Text makes the string = and <> comparisons here case-insensitive.
Option Compare Text

Imports BELVOVIA.Calculators.Enums
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Reguladores
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs

Imports System.IO
Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs


Partial Public Class frmVLV
    Inherits belvovia.controles.frmBaseA
#Region "BIM"
    ''' <summary>
    ''' Exports one regulator row to BIM and stops silently when ReglerEnd rejects the row. Errors
    ''' thrown while building the export are reported by the inner handler. Errors from building the
    ''' data point end up in the outer handlers.
    ''' </summary>
    Private Sub shootVLV(l As DataRow)
        Try
            If ReglerEnd(l) = False Then Exit Sub
            ' Variabel is true only when VZU_bis converts to an integer above zero, so a row with
            ' a 0 minimum flow is treated as a fixed unit. AirThrow is always "intake" here.
            Dim buenVLV As New VLVDataPointDTO() With {
                .Type = l!CODIGO,
                .AirThrow = "intake",
                .Motor = l!MOTOR,
                .MotorText = l!MOTORTEXTO,
                .Mode = l!MODO,
                .Ductconnection = l!CONEXION,
                .Material = l!MATERIAL,
                .Variabel = (CInt(l!VZU_bis) > 0),
                .NW = l!NW,
                .AirFlow = l!VZU,
                .PressureLoss = l!AP,
                .SoundLevel = l!LWAst
            }

            Dim objBim As New VLVBimService() With {
                .withBIMTrimble = controles.superFrm.withBIMTrimble,
                .idioma = controles.superFrm.idioma,
                .dPoint = buenVLV
            }

            ' Or evaluates both checks, so HasLimits runs even when there are no GEO lines.
            ' Missing either one stops the export.
            If objBim.HasGEOLines() = False Or objBim.HasLimits() = False Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If

            Try
                Dim buffer As String = objBim.CreateExport(objBim.dPoint.Type)

                ' The buffer is saved under the product type in rutaTemp before it is sent, so a
                ' saved copy exists even when OutBIM fails.
                ServicioGlobal.saveBIMtest(objBim.dPoint.Type, buffer, rutaTemp)
                Call ServicioGlobal.OutBIM(buffer, controles.superFrm.withBIMLinear)
            Catch ex As Exception
                ' Contains is an ordinal, case-sensitive match that Option Compare Text does not
                ' affect. Only messages with "BIM" in upper case get the data message, and every
                ' other failure is shown as a pipe communication problem.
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
            Call msgError(objError)
        End Try
    End Sub

#End Region
#Region "visualizar datos de Reguladores"
    ''' <summary>
    ''' tsFicha is shown only when a table is given. Estilo still rebuilds the columns for a Nothing
    ''' table, and errors from either step end in a message box.
    ''' </summary>
    Protected Sub actDatos(dgw As controles.miDGW, tabla As DataTable)
        Try
            tsFicha.Visible = Not IsNothing(tabla)
            Estilo(dgw)
            If (Not IsNothing(tabla)) AndAlso (tabla.Rows.Count > 0) Then
                ' The sort is the misFiltros column names joined by commas, for example
                ' {"MODELO","NW"} gives "MODELO,NW". It is set only when rows exist.
                tabla.DefaultView.Sort = String.Join(",", misFiltros)
            End If
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Rebuilds every column from scratch, and each miCol is constructed against df. The layout is
    ''' chosen from the two text boxes, so a non-numeric text makes CDbl or CInt throw out of this
    ''' method.
    ''' </summary>
    Public Sub Estilo(ByRef df As controles.miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)
        Dim colModelo As New controles.miCol(df, "MODELO", "", 40, True, controles.alin.Centro, "", True, True, Nothing, "", False)
        Dim colNW As New controles.miCol(df, "NW", "NW", 35, True, controles.alin.Centro, "", True, True, Nothing, "", False)

        ' Both values zero gives one flow column bound to VZU. Otherwise there is a pair: with
        ' txtVsBis "0" and txtVzuBis "150", the grid gets "V -" on VZU_BIS and "V +" on VZU.
        If CDbl(txtVsBis.Text) = 0 And CInt(txtVzuBis.Text) = 0 Then
            Dim colVzu As New controles.miCol(df, "VZU", "V", 35, False, controles.alin.Derecha, "[m³/h]", True, False, Nothing, "", False)
        Else
            Dim colVzuBis As New controles.miCol(df, "VZU_BIS", "V -", 35, False, controles.alin.Derecha, "Vzu min [m³/h]", True, False, Nothing, "", False)
            Dim colVzuMax As New controles.miCol(df, "VZU", "V +", 35, False, controles.alin.Derecha, "Vzu max [m³/h]", True, False, Nothing, "", False)
        End If

        If CDbl(txtVsBis.Text) = 0 And CInt(txtVzuBis.Text) = 0 Then
            Dim colVk As New controles.miCol(df, "VK", "vk", 35, False, controles.alin.Derecha, "[m/s]", True, False, Nothing, "", False)
        Else
            Dim colVkBis As New controles.miCol(df, "VK_BIS", "vk -", 35, False, controles.alin.Derecha, "Vs min [m/s]", True, False, Nothing, "", False)
            Dim colVkMax As New controles.miCol(df, "VK", "vk +", 35, False, controles.alin.Derecha, "Vs max [m/s]", True, False, Nothing, "", False)
        End If


        ' Pressure loss is always a single column, whatever the layout.
        Dim colAp As New controles.miCol(df, "AP", "Δpt", 35, False, controles.alin.Derecha, "[Pa]", True, False, Nothing, "", False)

        ' The same zero test repeats for each group, so the flow, velocity and sound columns
        ' always switch together.
        If CDbl(txtVsBis.Text) = 0 And CInt(txtVzuBis.Text) = 0 Then
            Dim colLwaSt As New controles.miCol(df, "LWAst", "Lwa[st]", 35, False, controles.alin.Derecha, "[dB(A)]", True, False, Nothing, "", False)
            Dim colLwaAb As New controles.miCol(df, "LWAab", "Lwa[ab]", 35, False, controles.alin.Derecha, "[dB(A)]", True, False, Nothing, "", False)
        Else
            Dim colLwaStBis As New controles.miCol(df, "LWAst_bis", "Lwa[st] -", 35, False, controles.alin.Derecha, "[dB(A)]", True, False, Nothing, "", False)
            Dim colLwaStMax As New controles.miCol(df, "LWAst", "Lwa[st] +", 35, False, controles.alin.Derecha, "[dB(A)]", True, False, Nothing, "", False)
            Dim colLwaAbBis As New controles.miCol(df, "LWAab_bis", "Lwa[ab] -", 35, False, controles.alin.Derecha, "[dB(A)]", True, False, Nothing, "", False)
            Dim colLwaAbMax As New controles.miCol(df, "LWAab", "Lwa[ab] +", 35, False, controles.alin.Derecha, "[dB(A)]", True, False, Nothing, "", False)
        End If
        ' Column widths are spread over the panel width less 15.
        df.reCol(pnGrid.Width - 15)
    End Sub

    ''' <summary>
    ''' Runs on every current-cell change to refresh the detail sheet. Any exception here, including
    ''' those rethrown by CARGAFICHA, is dropped without a message.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgSeleccion.CurrentCellChanged
        Try
            If dtReguladores.Rows.Count <= 0 Then Exit Sub
            ' The grid index is mapped through DefaultView, so the sorted and filtered order picks
            ' the right underlying row.
            Dim row As DataRow = dtReguladores.DefaultView(dgSeleccion.CurrentRow.Index).Row
            CARGAFICHA(row)

        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Double-click loading applies only when withBIMLinear is off. Header or row-header clicks
    ''' have index -1 and are ignored.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgSeleccion.CellMouseDoubleClick
        If Not controles.superFrm.withBIMLinear Then
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then
                Exit Sub
            Else

                Dim frm As New controles.frmAvisoNw(SacaError("5206", controles.superFrm.textosTB), "", 1, 1, Nothing)
                frm.ShowDialog()
                If frm.DialogResult = DialogResult.Yes Then
                    ' The row is loaded only on a Yes answer, and the dialog is disposed after its
                    ' result has been read.
                    Call almacenVLV.cargaUno(dtReguladores.DefaultView(dgSeleccion.CurrentRow.Index).Row)
                End If
                frm.Dispose()
            End If
        End If
    End Sub
#End Region
#Region "filtros de datos"

    ''' <summary>
    ''' Copies one row into the detail labels: St and Ab values, with the _bis columns going to the
    ''' Bis labels. Errors are rethrown as clsError to the caller.
    ''' </summary>
    Public Sub CARGAFICHA(Lin As DataRow)
        Try
            ' The string is compared with the integer 0 numerically, so "0" counts as zero. A zero
            ' minimum hides the minimum panel's controls and shrinks both panels.
            If Lin.Item("VZU_bis").ToString() = 0 Then
                For Each Label As Control In pnMinimo.Controls
                    Label.Visible = False
                Next
                pnMaximo.tamano = controles.tamano.Pequeno
                pnMinimo.tamano = controles.tamano.Pequeno
            Else
                For Each Label As Control In pnMinimo.Controls
                    Label.Visible = True
                Next
                pnMinimo.tamano = controles.tamano.Grande
                pnMaximo.tamano = controles.tamano.Grande

            End If


            rVZU.Text = String.Format("{0:#,##0}", Lin.Item("VZU").ToString())
            rVZUbis.Text = String.Format("{0:#,##0}", Lin.Item("VZU_bis").ToString())
            rVS.Text = String.Format("{0:0#.#0}", Lin.Item("VK").ToString())
            rVSbis.Text = String.Format("{0:0#.#0}", Lin.Item("VK_bis").ToString())
            rAPT.Text = String.Format("{0:#0}", Lin.Item("AP").ToString())
            rAPTbis.Text = String.Format("{0:#0}", Lin.Item("AP").ToString())

            rLPSt.Text = String.Format("{0:#0}", Lin.Item("LPst").ToString())
            rLPStBis.Text = String.Format("{0:#0}", Lin.Item("LPst_bis").ToString())
            rLPAb.Text = String.Format("{0:#0}", Lin.Item("LPab").ToString())
            rLPAbBis.Text = String.Format("{0:#0}", Lin.Item("LPab_bis").ToString())
            rLWASt.Text = String.Format("{0:#0}", Lin.Item("LWAst").ToString())
            rLwaStBis.Text = String.Format("{0:#0}", Lin.Item("LWAst_bis").ToString())
            rLWAAb.Text = String.Format("{0:#0}", Lin.Item("LWAab").ToString())
            rLwaAbBis.Text = String.Format("{0:#0}", Lin.Item("LWAab_bis").ToString())

            r63St.Text = String.Format("{0:#0}", Lin.Item("F63str").ToString())
            r125St.Text = String.Format("{0:#0}", Lin.Item("F125str").ToString())
            r250St.Text = String.Format("{0:#0}", Lin.Item("F250str").ToString())
            r500St.Text = String.Format("{0:#0}", Lin.Item("F500str").ToString())
            r1000St.Text = String.Format("{0:#0}", Lin.Item("F1000str").ToString())
            r2000St.Text = String.Format("{0:#0}", Lin.Item("F2000str").ToString())
            r4000St.Text = String.Format("{0:#0}", Lin.Item("F4000str").ToString())
            r8000St.Text = String.Format("{0:#0}", Lin.Item("F8000str").ToString())

            r63StBis.Text = String.Format("{0:#0}", Lin.Item("F63str_bis").ToString())
            r125StBis.Text = String.Format("{0:#0}", Lin.Item("F125str_bis").ToString())
            r250StBis.Text = String.Format("{0:#0}", Lin.Item("F250str_bis").ToString())
            r500StBis.Text = String.Format("{0:#0}", Lin.Item("F500str_bis").ToString())
            r1000StBis.Text = String.Format("{0:#0}", Lin.Item("F1000str_bis").ToString())
            r2000StBis.Text = String.Format("{0:#0}", Lin.Item("F2000str_bis").ToString())
            r4000StBis.Text = String.Format("{0:#0}", Lin.Item("F4000str_bis").ToString())
            r8000StBis.Text = String.Format("{0:#0}", Lin.Item("F8000str_bis").ToString())

            r63Ab.Text = String.Format("{0:#0}", Lin.Item("F63ab").ToString())
            r125Ab.Text = String.Format("{0:#0}", Lin.Item("F125ab").ToString())
            r250Ab.Text = String.Format("{0:#0}", Lin.Item("F250ab").ToString())
            r500Ab.Text = String.Format("{0:#0}", Lin.Item("F500ab").ToString())
            r1000Ab.Text = String.Format("{0:#0}", Lin.Item("F1000ab").ToString())
            r2000Ab.Text = String.Format("{0:#0}", Lin.Item("F2000ab").ToString())
            r4000Ab.Text = String.Format("{0:#0}", Lin.Item("F4000ab").ToString())
            r8000Ab.Text = String.Format("{0:#0}", Lin.Item("F8000ab").ToString())

            r63AbBis.Text = String.Format("{0:#0}", Lin.Item("F63ab_bis").ToString())
            r125AbBis.Text = String.Format("{0:#0}", Lin.Item("F125ab_bis").ToString())
            r250AbBis.Text = String.Format("{0:#0}", Lin.Item("F250ab_bis").ToString())
            r500AbBis.Text = String.Format("{0:#0}", Lin.Item("F500ab_bis").ToString())
            r1000AbBis.Text = String.Format("{0:#0}", Lin.Item("F1000ab_bis").ToString())
            r2000AbBis.Text = String.Format("{0:#0}", Lin.Item("F2000ab_bis").ToString())
            r4000AbBis.Text = String.Format("{0:#0}", Lin.Item("F4000ab_bis").ToString())
            r8000AbBis.Text = String.Format("{0:#0}", Lin.Item("F8000ab_bis").ToString())


            ' The allowed flow range comes from VZUmin and VZUmax in the same row.
            txtVZUmin.Text = String.Format("{0:#,##0}", Lin.Item("VZUmin").ToString())
            txtVZUMax.Text = String.Format("{0:#,##0}", Lin.Item("VZUmax").ToString())


            pnEIK.Visible = True
            ' sacaRegulacion receives the same row after the sheet is filled.
            sacaRegulacion(Lin)

            Botonera.BontonClick(spnResultado.Tag)

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            ' Non-clsError exceptions are wrapped in objError so callers only ever see clsError
            ' from here.
            objError.Excepcion = ex
            Throw objError
        End Try


    End Sub

    ''' <summary>
    ''' An empty Valor clears both the filter and its text. Any other value is ANDed onto the
    ''' existing filter: "NW=100" then "MODELO='X'" gives "NW=100 AND MODELO='X'". Texto is appended
    ''' to msjFiltro the same way.
    ''' </summary>
    Public Sub FILTRO(Valor As String, Texto As String)
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtReguladores.DefaultView.RowFilter = ""
            Else
                If dtReguladores.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                dtReguladores.DefaultView.RowFilter &= Valor
                msjFiltro.Text &= Texto
            End If
            ' The total label is refreshed on every call, so it always shows the row count after
            ' filtering.
            msjTotal.Text = SacaError("5203", controles.superFrm.textosTB) & ":" & dtReguladores.DefaultView.Count
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Turns the current cell into a filter condition. It only does so when the cell's column is
    ''' listed in misFiltros and that column has no condition yet.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            Dim columna As New ColumnaFiltro
            If dtReguladores.DefaultView.Count < 1 Then Exit Sub
            Dim aFiltro As String = "", Elfiltro As String = ""
            Dim dgCelda As DataGridViewCell = dgSeleccion.CurrentCell
            columna.nombre = dgCelda.DataGridView.Columns(dgCelda.ColumnIndex).Name
            Dim Hfiltro As String = dgCelda.DataGridView.Columns(dgCelda.ColumnIndex).HeaderText
            ' The leading " AND " lets the first condition match too. The filter "NW=100" becomes
            ' " AND NW=100", which contains " AND NW=", so NW is not filtered twice.
            If Array.Exists(misFiltros, AddressOf columna.esColumna) AndAlso (Not (" AND " & dtReguladores.DefaultView.RowFilter).Contains(" AND " & columna.nombre & "=")) Then
                If dgCelda.ValueType.Name = "String" Then
                    ' Quotes in string values are doubled so the RowFilter expression stays valid.
                    aFiltro = String.Format("{0}='{1}'", columna.nombre, Convert.ToString(dgCelda.Value).Replace("'", "''"))
                Else
                    ' Invariant culture keeps decimal points as dots in the expression. The
                    ' display text on the next line uses the header and the current culture
                    ' instead.
                    aFiltro = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", columna.nombre, dgCelda.Value)
                End If
                Elfiltro = String.Format("{0}={1} ", Hfiltro, dgCelda.Value)
            End If
            If aFiltro <> "" Then
                FILTRO(aFiltro, Elfiltro)
            End If

        Catch ex As Exception
            msgError(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' A path that does not exist is never passed to the browser.
    ''' </summary>
    Private Sub Navegar(file As String)
        Try
            visorHtml.Navigate(If(IO.File.Exists(file), file, ""))
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Call msgError(objError)
        End Try
    End Sub

#End Region
End Class
