' Shows a table of product rows in a grid, with a detail card for the selected row, filters built
' by clicking cells, and a BIM export for one row. actDatos rebuilds the grid columns through
' Estilo, sorts the table by the misFiltros columns and binds it. Moving the current cell passes
' the matching row of dtReguladores' DefaultView to CARGAFICHA, which fills the card. FiltroSi
' turns the current cell into a RowFilter clause that FILTRO appends, so the sort and the filter
' both sit on the same DefaultView that grid indexes are read against. shootVARS maps one row to a
' data point and hands it to the BIM service, and a double-click loads a row into almacenVARS
' after the user confirms.
Option Compare Text

Imports BELVOVIA.datos.Excepcion
Imports BELVOVIA.datos
Imports belvovia.controles
Imports System.IO
Imports Microsoft.Reporting.WinForms
Imports BELVOVIA.Reports.Catalogo
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Reguladores
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs

Partial Public Class frmVARS
    Inherits frmBaseA

    ''' <summary>
    ''' Returns quietly unless ReglerEnd accepts the row. Columns are copied into the data point,
    ''' and Variabel is set when VZU_bis is above zero: VZU_bis 0 gives False and 150 gives True. A
    ''' missing column, or a value that CStr or CInt cannot convert, throws into the outer handlers.
    ''' </summary>
    Private Sub shootVARS(l As DataRow)
        Try
                If Not ReglerEnd(l) Then Exit Sub

                Dim dp = New VARSDataPointDTO() With {
                    .Type = CStr(l("CODIGO")),
                    .AirThrow = "intake",
                    .Motor = CStr(l("MOTOR")),
                    .MotorText = CStr(l("MOTORTEXTO")),
                    .Mode = CStr(l("MODO")),
                    .Ductconnection = CStr(l("CONEXION")),
                    .Damper = CStr(l("COMPUERTA")),
                    .DS = CStr(l("DS")),
                    .Material = CStr(l("MATERIAL")),
                    .Variabel = If(CInt(l("VZU_bis")) > 0, True, False),
                    .NW = CInt(l("NW")),
                    .AirFlow = CInt(l("VZU")),
                    .PressureLoss = CInt(l("AP")),
                    .SoundLevel = CInt(l("LWAst"))
                    }

                ' The service gets the withBIMTrimble and idioma settings from superFrm, along
                ' with the data point just built.
                Dim dm = New VARSBimService() With {
                .withBIMTrimble = superFrm.withBIMTrimble,
                .idioma = superFrm.idioma,
                .dPoint = DirectCast(dp, VARSDataPointDTO)
            }

                ' Or does not short-circuit, so both checks run. If either the GEO lines or the
                ' limits are missing, the user is told and nothing is exported.
                If Not dm.HasGEOLines() Or Not dm.HasLimits Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If
                ' Export errors are handled here rather than in the outer handlers. A message
                ' containing BIM is reported as a data problem, and anything else as a pipe
                ' communication problem.
                Try

                ' The export text is saved under rutaTemp with the type code first, and only then
                ' sent through OutBIM together with the withBIMLinear setting.
                Dim dataOut As String = dm.CreateExport(dm.dPoint.Type)
                    ServicioGlobal.saveBIMtest(dm.dPoint.Type, dataOut, rutaTemp)
                    ServicioGlobal.OutBIM(dataOut, superFrm.withBIMLinear)
                Catch ex As Exception
                    If ex.Message.Contains("BIM") Then
                        MsgBox("Data BIM problems for this product")
                    Else
                        MsgBox("Net PIPE Communication problems")
                    End If

                End Try

            Catch ex As clsError
            ' Errors from ReglerEnd or from building the data point or service end up here. A
            ' clsError is shown as it is; any other exception is wrapped in the shared objError
            ' tagged Configurador.
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' tsFicha is shown only for a non-null table that has rows. Estilo runs before binding so the
    ''' columns exist when the source is set. If Estilo throws, for example on non-numeric min
    ''' fields, the binding is skipped and the error text is shown in a message box.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As controles.miDGW, ByVal tabla As DataTable)
        Try
            tsFicha.Visible = Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0
            Estilo(dgw)
            If Not IsNothing(tabla) Then
                If tabla.Rows.Count > 0 Then
                    ' The view is sorted by the misFiltros names in order, so {"MODELO","NW"}
                    ' gives "MODELO,NW". An empty table keeps its existing sort.
                    tabla.defaultView.sort = String.Join(",", misFiltros)
                End If
            End If
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Columns are rebuilt from scratch on every call. When txtVsBis and txtVzuBis both read zero,
    ''' the flow, speed and sound groups show one value each. Otherwise each group gets a min column
    ''' (_bis, marked -) and a max column (marked +). The same test is repeated for each group, so
    ''' all three groups switch together. col is overwritten on every line, so each column is kept
    ''' only through what the miCol constructor does with df.
    ''' </summary>
    Sub Estilo(ByRef df As controles.miDGW)

        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)

        Dim col As controles.miCol
            col = New controles.miCol(df, "MODELO", "", 40, True, 1, "", True, True, Nothing, "", False)
            col = New controles.miCol(df, "NW", "NW", 35, True, 1, "", True, True, Nothing, "", False)
            col = New controles.miCol(df, "AREA", "S", 35, False, 0, "[m²]", True, False, Nothing, "", False)
        ' CDbl and CInt throw on text that is not a number, which aborts the rebuild. And
        ' evaluates both conversions even when the first is non-zero.
        If CDbl(txtVsBis.Text) = 0 And CInt(txtVzuBis.Text) = 0 Then

                col = New controles.miCol(df, "VZU", "V", 35, False, 0, "[m³/h]", True, False, Nothing, "", False)
            Else
                col = New controles.miCol(df, "VZU_BIS", "V -", 35, False, 0, "Vzu min [m³/h]", True, False, Nothing, "", False)
                col = New controles.miCol(df, "VZU", "V +", 35, False, 0, "Vzu max [m³/h]", True, False, Nothing, "", False)
            End If
        If CDbl(txtVsBis.Text) = 0 And CInt(txtVzuBis.Text) = 0 Then

                col = New controles.miCol(df, "VK", "vk", 35, False, 0, "[m/s]", True, False, Nothing, "", False)
            Else
                col = New controles.miCol(df, "VK_BIS", "vk -", 35, False, 0, "Vs min [m/s]", True, False, Nothing, "", False)
                col = New controles.miCol(df, "VK", "vk +", 35, False, 0, "Vs max [m/s]", True, False, Nothing, "", False)
            End If
            col = New controles.miCol(df, "AP", "Δpt", 35, False, 0, "[Pa]", True, False, Nothing, "", False)
        If CDbl(txtVsBis.Text) = 0 And CInt(txtVzuBis.Text) = 0 Then

                col = New controles.miCol(df, "LWAst", "Lwa[st]", 35, False, 0, "[dB(A)]", True, False, Nothing, "", False)
                col = New controles.miCol(df, "LWAab", "Lwa[ab]", 35, False, 0, "[dB(A)]", True, False, Nothing, "", False)
            Else

                col = New controles.miCol(df, "LWAst_bis", "Lwa[st] -", 35, False, 0, "[dB(A)]", True, False, Nothing, "", False)
                col = New controles.miCol(df, "LWAst", "Lwa[st] +", 35, False, 0, "[dB(A)]", True, False, Nothing, "", False)
                col = New controles.miCol(df, "LWAab_bis", "Lwa[ab] -", 35, False, 0, "[dB(A)]", True, False, Nothing, "", False)
                col = New controles.miCol(df, "LWAab", "Lwa[ab] +", 35, False, 0, "[dB(A)]", True, False, Nothing, "", False)
            End If
            ' Column widths are fitted to the grid panel's width less 15.
            df.reCol(pnGrid.Width - 15)

        End Sub
    ''' <summary>
    ''' The grid row index is read against dtReguladores' DefaultView, so it matches only while the
    ''' grid shows that view with the same sort and filter. Any error is swallowed and the card
    ''' keeps its previous values; this includes having no current row during rebinding and errors
    ''' rethrown by CARGAFICHA.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgSeleccion.CurrentCellChanged

        Try
            If dtReguladores.Rows.Count <= 0 Then Exit Sub
            Dim t = dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row
            CARGAFICHA(t)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Acts only when withBIMLinear is off and a cell was double-clicked; headers report an index
    ''' of -1. The row is loaded into almacenVARS only if the dialog returns Yes, and the dialog is
    ''' disposed either way.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgSeleccion.CellMouseDoubleClick

        If Not superFrm.withBIMLinear Then
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Dim aviso = New frmAvisoNw(SacaError("5206", superFrm.textosTB), "", 1, 1, Nothing)
                aviso.ShowDialog()
                If aviso.DialogResult = DialogResult.Yes Then
                    almacenVARS.cargaUno(dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row)
                End If
                aviso.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Errors are not shown here. A clsError is rethrown unchanged and other exceptions are wrapped
    ''' in objError, so each caller decides how to report them.
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try

                ' VZU_bis is turned into text and compared with the number 0, so VB compares it
                ' numerically. A value of "0" hides the min controls and collapses both panels to
                ' size 0, while "150" shows them at tamano.maximo.
                If Lin("VZU_bis").ToString = 0 Then
                For Each c As Control In pnMinimo.Controls
                    c.Visible = False
                Next
                pnMaximo.tamano = 0
                pnMinimo.tamano = 0
            Else

                    For Each c As Control In pnMinimo.Controls
                        c.Visible = True
                    Next
                    pnMinimo.tamano = tamano.maximo
                    pnMaximo.tamano = tamano.maximo
                End If

                ' Each label takes its matching column: the plain columns feed the + side and the
                ' _bis columns the - side. The F63 to F8000 columns fill the per-band labels for
                ' the st and ab sets.
                rVZU.Text = String.Format("{0:#,##0}", Lin("VZU").ToString)
            rVZUbis.Text = String.Format("{0:#,##0}", Lin("VZU_bis").ToString)
            rVS.Text = String.Format("{0:0#.#0}", Lin("VK").ToString)
            rVSbis.Text = String.Format("{0:0#.#0}", Lin("VK_bis").ToString)
            rAPT.Text = String.Format("{0:#0}", Lin("AP").ToString)
            rAPTbis.Text = String.Format("{0:#0}", Lin("AP").ToString)
            rLPSt.Text = String.Format("{0:#0}", Lin("LPst").ToString)
            rLPStBis.Text = String.Format("{0:#0}", Lin("LPst_bis").ToString)
            rLPAb.Text = String.Format("{0:#0}", Lin("LPab").ToString)
            rLPAbBis.Text = String.Format("{0:#0}", Lin("LPab_bis").ToString)
            rLWASt.Text = String.Format("{0:#0}", Lin("LWAst").ToString)
            rLwaStBis.Text = String.Format("{0:#0}", Lin("LWAst_bis").ToString)
                rLWAAb.Text = String.Format("{0:#0}", Lin("LWAab").ToString)
            rLwaAbBis.Text = String.Format("{0:#0}", Lin("LWAab_bis").ToString)
            r63St.Text = String.Format("{0:#0}", Lin("F63str").ToString)
            r125St.Text = String.Format("{0:#0}", Lin("F125str").ToString)
            r250St.Text = String.Format("{0:#0}", Lin("F250str").ToString)
            r500St.Text = String.Format("{0:#0}", Lin("F500str").ToString)
            r1000St.Text = String.Format("{0:#0}", Lin("F1000str").ToString)
            r2000St.Text = String.Format("{0:#0}", Lin("F2000str").ToString)
            r4000St.Text = String.Format("{0:#0}", Lin("F4000str").ToString)
            r8000St.Text = String.Format("{0:#0}", Lin("F8000str").ToString)
            r63StBis.Text = String.Format("{0:#0}", Lin("F63str_bis").ToString)
                r125StBis.Text = String.Format("{0:#0}", Lin("F125str_bis").ToString)
            r250StBis.Text = String.Format("{0:#0}", Lin("F250str_bis").ToString)
            r500StBis.Text = String.Format("{0:#0}", Lin("F500str_bis").ToString)
            r1000StBis.Text = String.Format("{0:#0}", Lin("F1000str_bis").ToString)
            r2000StBis.Text = String.Format("{0:#0}", Lin("F2000str_bis").ToString)
            r4000StBis.Text = String.Format("{0:#0}", Lin("F4000str_bis").ToString)
            r8000StBis.Text = String.Format("{0:#0}", Lin("F8000str_bis").ToString)
            r63Ab.Text = String.Format("{0:#0}", Lin("F63ab").ToString)
            r125Ab.Text = String.Format("{0:#0}", Lin("F125ab").ToString)
            r250Ab.Text = String.Format("{0:#0}", Lin("F250ab").ToString)
            r500Ab.Text = String.Format("{0:#0}", Lin("F500ab").ToString)
            r1000Ab.Text = String.Format("{0:#0}", Lin("F1000ab").ToString)
            r2000Ab.Text = String.Format("{0:#0}", Lin("F2000ab").ToString)
            r4000Ab.Text = String.Format("{0:#0}", Lin("F4000ab").ToString)
            r8000Ab.Text = String.Format("{0:#0}", Lin("F8000ab").ToString)
            r63AbBis.Text = String.Format("{0:#0}", Lin("F63ab_bis").ToString)
            r125AbBis.Text = String.Format("{0:#0}", Lin("F125ab_bis").ToString)
            r250AbBis.Text = String.Format("{0:#0}", Lin("F250ab_bis").ToString)
            r500AbBis.Text = String.Format("{0:#0}", Lin("F500ab_bis").ToString)
            r1000AbBis.Text = String.Format("{0:#0}", Lin("F1000ab_bis").ToString)
            r2000AbBis.Text = String.Format("{0:#0}", Lin("F2000ab_bis").ToString)
            r4000AbBis.Text = String.Format("{0:#0}", Lin("F4000ab_bis").ToString)
            r8000AbBis.Text = String.Format("{0:#0}", Lin("F8000ab_bis").ToString)
            ' The VZUmin and VZUmax columns fill the range boxes under the card.
            txtVZUmin.Text = String.Format("{0:#,##0}", Lin("VZUmin").ToString)
            txtVZUMax.Text = String.Format("{0:#,##0}", Lin("VZUmax").ToString)
            sacaRegulacion(Lin)

            ' Botonera is handed spnResultado's Tag only after every label and sacaRegulacion have
            ' run, so that step sees the filled card.
            Botonera.BontonClick(spnResultado.Tag)

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub

    ''' <summary>
    ''' An empty Valor clears both the RowFilter and the filter message. Otherwise the clause is
    ''' appended with AND, so a filter of NW=100 plus MODELO='X' becomes NW=100 AND MODELO='X', and
    ''' Texto is added to the message. The total label is rewritten in every case with text 5203 and
    ''' the view's current row count. A clause the view rejects throws before the message changes,
    ''' and the error is shown by msgError.
    ''' </summary>
    Sub FILTRO(ByVal Valor As String, ByVal Texto As String)
        Try

            If Valor = "" Then
                msjFiltro.Text = ""
                dtReguladores.DefaultView.RowFilter = ""
            Else
                If dtReguladores.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                dtReguladores.DefaultView.RowFilter &= Valor
                msjFiltro.Text &= Texto
            End If
            msjTotal.Text = SacaError("5203", superFrm.textosTB) & ":" & dtReguladores.DefaultView.Count
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds one equality clause from the current cell and passes it to FILTRO. Nothing happens
    ''' when the view is empty, when the column is not in misFiltros, or when it already has a
    ''' clause.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            Dim f As New ColumnaFiltro
            If dtReguladores.DefaultView.Count < 1 Then Exit Sub
            Dim a As String = ""
            Dim t As String = ""
            With dgSeleccion.CurrentCell
                f.nombre = .DataGridView.Columns(.ColumnIndex).Name
                Dim l As String = .DataGridView.Columns(.ColumnIndex).HeaderText
                ' Array.Exists passes each name in misFiltros to f.esColumna after nombre has been set
                ' to the clicked column's name. Only those columns can be filtered.
                If Array.Exists(Of String)(misFiltros, AddressOf f.esColumna) Then
                    ' A column already present is not added twice. The test looks for its clause
                    ' (name followed by =), so VK is not taken as present while VK_BIS is.
                    If Not (" AND " & dtReguladores.DefaultView.RowFilter).Contains(" AND " & f.nombre & "=") Then
                        ' String values are quoted with inner quotes doubled, so A'B becomes
                        ' 'A''B'. Other values are formatted with the invariant culture, so 2.5 is
                        ' always written with a dot, as RowFilter expects, whatever the user's
                        ' locale.
                        If .ValueType.Name = "String" Then
                            a = String.Format("{0}='{1}'", f.nombre, Convert.ToString(.Value).Replace("'", "''"))
                        Else
                            a = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", f.nombre, .Value)
                        End If
                        ' The message uses the header text and the value in the current culture,
                        ' unlike the clause itself.
                        t = String.Format("{0}={1} ", l, .Value)
                    End If
                End If
                ' a stays empty on every skipped case above, so only a new, valid clause reaches
                ' FILTRO.
                If a <> "" Then FILTRO(a, t)
            End With
        Catch ex As Exception
            msgError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' A file that does not exist is not passed to visorHtml; an empty path is given instead.
    ''' Errors are reported the same way as in shootVARS.
    ''' </summary>
    Private Sub Navegar(ByVal archivo As String)
        Try
            visorHtml.Navigate(If(File.Exists(archivo), archivo, ""))
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

End Class
