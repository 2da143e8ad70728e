' Code for the regulator results screen. It binds the regulator table to a grid, fills a detail
' sheet for the selected row, narrows the rows when the user filters on a cell value, and exports
' BIM data for one row. All of these share dtReguladores through its DefaultView. That view holds
' the sort built from misFiltros and the RowFilter built up by FILTRO, and grid row indexes are
' resolved through it. Option Compare Text makes the = and <> string comparisons below
' case-insensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports System.IO
Imports BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices
Imports BELVOVIA.Reports.Products
Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports belvovia.controles
Imports BELVOVIA.Calculators.Enums
Imports SLDTO = BELVOVIA.Calculators.BraleTec.DTOs
Imports SLServices = BELVOVIA.Calculators.BraleTec.Services
Imports BraleTec = BELVOVIA.Calculators.BraleTec

Partial Public Class frmVREX
    Inherits frmBaseA
#Region "lanzar datos al cliente"

    ''' <summary>
    ''' Builds a VREX data point from one result row and hands it to the BIM service for export.
    ''' Variabel is true only when VZU_bis is above zero. A DBNull or non-numeric VZU_bis makes CInt
    ''' throw, and the outer handler catches that.
    ''' </summary>
    Private Sub shootVREX(l As DataRow)
        Try
            Dim dPoint As New SLDTO.DataPointsDTOs.VREXDataPointDTO() With {
                                   .Type = l("CODIGO"),
                                   .AirThrow = "intake",
                                   .Motor = l("MOTOR"),
                                   .MotorText = l("MOTORTEXTO"),
                                   .Mode = l("MODO"),
                                   .Ductconnection = l("CONEXION"),
                                   .Damper = l("COMPUERTA"),
                                    .DS = l("DS"),
                                    .Material = l("MATERIAL"),
                                     .Variabel = CInt(l("VZU_bis")) > 0,
                                    .NW = l("NW"),
                                .AirFlow = l("VZU"),
                                    .PressureLoss = l("AP"),
                                    .SoundLevel = l("LWAst")
                                    }
            Dim BimService As New SLServices.BIMServices.Reguladores.VREXBimService With {
                   .withBIMTrimble = superFrm.withBIMTrimble,
                    .idioma = superFrm.idioma,
                   .dPoint = dPoint
               }
            ' Or does not short-circuit, so HasGEOLines and HasLimits are both evaluated. If
            ' either returns False, the user gets a message and nothing is exported.
            If Not BimService.HasGEOLines() Or Not BimService.HasLimits() Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If
            Try
                ' The export response is saved under rutaTemp before it is sent on by OutBIM. Any
                ' failure in these three calls is handled by the inner Catch and never reaches the
                ' outer handlers.
                Dim response As String = BimService.CreateExport(BimService.dPoint.Type)
                ServicioGlobal.saveBIMtest(BimService.dPoint.Type, response, rutaTemp)
                ServicioGlobal.OutBIM(response, superFrm.withBIMLinear)
            Catch ex As Exception
                ' The message is classified by text: String.Contains is ordinal and
                ' case-sensitive, and Option Compare Text does not change it. Every other failure
                ' is reported as a communication problem.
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

#End Region

    ''' <summary>
    ''' Rebinds a grid to a new table. The detail toolbar is hidden when tabla is Nothing. Estilo
    ''' rebuilds the columns before DataSource is set, so the bound fields find matching columns.
    ''' Exceptions only produce a message box.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As miDGW, ByVal tabla As DataTable)
        Try
            tsFicha.Visible = Not IsNothing(tabla)
            Estilo(dgw)


            If Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then

                ' The sort is set only on a non-empty table. For example, misFiltros {"NW","VZU"}
                ' gives "NW,VZU", which sorts ascending on NW and then VZU.
                tabla.DefaultView.Sort = String.Join(",", misFiltros)

            End If
            ' DataSource is assigned even when tabla is Nothing, which empties the grid.
            dgw.DataSource = tabla
            dgw.Invalidate()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Clears and recreates every column of the grid. Each miCol is constructed against df and is
    ''' not kept in a variable afterwards.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()

        df.colorBelvovia = True

        df.miStilo(False, True, misFiltros, False)

        With df
            Dim xcol As New miCol(df, "MODELO", "", 40, True, alin.center, "", True, True, Nothing, "", False)

            Dim colNW As New miCol(df, "NW", "NW", 35, True, alin.center, "", True, True, Nothing, "", False)

            ' The same test decides three column groups. When both bis text boxes are zero,
            ' single-value columns are used; otherwise each quantity gets a "-" column bound to
            ' the _bis field and a "+" column bound to the plain field. And converts both boxes,
            ' so empty or non-numeric text throws, and actDatos catches it.
            If CDbl(txtVsBis.Text) = 0 And CInt(txtVzuBis.Text) = 0 Then
                Dim colVZU As New miCol(df, "VZU", "V", 35, False, alin.left, "[m³/h]", True, False, Nothing, "", False)
            Else
                Dim colVZUmin As New miCol(df, "VZU_BIS", "V -", 35, False, alin.left, "Vzu min [m³/h]", True, False, Nothing, "", False)
                Dim colVZUmax As New miCol(df, "VZU", "V +", 35, False, alin.left, "Vzu max [m³/h]", True, False, Nothing, "", False)
            End If

            If CDbl(txtVsBis.Text) = 0 And CInt(txtVzuBis.Text) = 0 Then
                Dim colVK As New miCol(df, "VK", "vk", 35, False, alin.left, "[m/s]", True, False, Nothing, "", False)
            Else
                Dim colVKmin As New miCol(df, "VK_BIS", "vk -", 35, False, alin.left, "Vs min [m/s]", True, False, Nothing, "", False)
                Dim colVKmax As New miCol(df, "VK", "vk +", 35, False, alin.left, "Vs max [m/s]", True, False, Nothing, "", False)
            End If

            Dim colAP As New miCol(df, "AP", "Δpt", 35, False, alin.left, "[Pa]", True, False, Nothing, "", False)

            If CDbl(txtVsBis.Text) = 0 And CInt(txtVzuBis.Text) = 0 Then
                Dim colLWAst As New miCol(df, "LWAst", "Lwa[st]", 35, False, alin.left, "[dB(A)]", True, False, Nothing, "", False)
                Dim colLWAab As New miCol(df, "LWAab", "Lwa[ab]", 35, False, alin.left, "[dB(A)]", True, False, Nothing, "", False)
            Else
                Dim colLWAstMin As New miCol(df, "LWAst_bis", "Lwa[st] -", 35, False, alin.left, "[dB(A)]", True, False, Nothing, "", False)
                Dim colLWAstMax As New miCol(df, "LWAst", "Lwa[st] +", 35, False, alin.left, "[dB(A)]", True, False, Nothing, "", False)
                Dim colLWAabMin As New miCol(df, "LWAab_bis", "Lwa[ab] -", 35, False, alin.left, "[dB(A)]", True, False, Nothing, "", False)
                Dim colLWAabMax As New miCol(df, "LWAab", "Lwa[ab] +", 35, False, alin.left, "[dB(A)]", True, False, Nothing, "", False)
            End If

            ' Column widths are fitted to the grid panel minus 15 pixels.
            df.reCol(pnGrid.Width - 15)

        End With
    End Sub


#Region "Ficha"

    ''' <summary>
    ''' Shows the detail sheet whenever the current cell moves. The grid index is mapped through
    ''' DefaultView so it follows the sorted, filtered order. Errors are swallowed, for example when
    ''' CurrentRow is Nothing during rebinding.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgSeleccion.CurrentCellChanged

        Dim fila As DataRow
        Try
            If dtReguladores.Rows.Count <= 0 Then Exit Sub

            fila = dtReguladores.DefaultView(dgSeleccion.CurrentRow.Index).Row

            CARGAFICHA(fila)
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Double-clicking a data cell asks for confirmation with text 5206, and only when
    ''' withBIMLinear is off. Header clicks give an index of -1 and are ignored.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgSeleccion.CellMouseDoubleClick

        If Not superFrm.withBIMLinear Then

            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then

                Dim xfrm As New frmAvisoNw(SacaError("5206", superFrm.textosTB), "", 1, 1, Nothing)
                xfrm.ShowDialog()

                If xfrm.DialogResult = DialogResult.Yes Then

                    ' Loads the grid's current row, resolved through DefaultView, not e.RowIndex.
                    almacenVREX.cargaUno(dtReguladores.DefaultView(dgSeleccion.CurrentRow.Index).Row)

                End If
                ' The modal dialog is disposed explicitly, because ShowDialog does not dispose the
                ' form on close.
                xfrm.Dispose()


            End If

        End If


    End Sub




    ''' <summary>
    ''' Fills the detail sheet from one result row, then refreshes the regulation data and the
    ''' active result view. A clsError is rethrown; anything else is wrapped in objError and thrown
    ''' to the caller.
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try


            ' The string from ToString is compared with the number 0 by late conversion. "0" hides
            ' the minimum panel's controls and shrinks both panels; any other number shows them at
            ' full size. Non-numeric text throws and is wrapped below.
            If Lin("VZU_bis").ToString = 0 Then
                For Each c As Control In pnMinimo.Controls
                    c.Visible = False
                Next


                pnMaximo.tamano = tamano.minimo
                pnMinimo.tamano = tamano.minimo
            Else

                For Each c As Control In pnMinimo.Controls
                    c.Visible = True
                Next

                pnMinimo.tamano = tamano.maximo
                pnMaximo.tamano = tamano.maximo
            End If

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


            ' Eight band columns, F63 to F8000, are filled for the st side, then for st_bis, ab
            ' and ab_bis.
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


            ' These are the row's VZUmin and VZUmax values.
            txtVZUmin.Text = String.Format("{0:#,##0}", Lin("VZUmin").ToString)
            txtVZUMax.Text = String.Format("{0:#,##0}", Lin("VZUmax").ToString)


            pnEIK.Visible = True
            sacaRegulacion(Lin)

            ' Re-triggers the result button whose key is stored in spnResultado.Tag, so the shown
            ' result view follows the new row.
            Botonera.BontonClick(CStr(spnResultado.Tag))

        Catch ex As clsError
            Throw ex

        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
#End Region

#Region "FILTROS"
    ''' <summary>
    ''' Adds one clause to the view's RowFilter, or clears it when Valor is empty (Nothing also
    ''' compares equal to "" here). For example, RowFilter "NW=200" plus Valor "VZU=500" becomes
    ''' "NW=200 AND VZU=500", and Texto is appended to msjFiltro in the same way.
    ''' </summary>
    Public Sub FILTRO(ByVal Valor As String, ByVal Texto As String)

        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtReguladores.DefaultView.RowFilter = ""
            Else
                If dtReguladores.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                dtReguladores.DefaultView.RowFilter &= Valor
                msjFiltro.Text &= Texto
            End If
            ' The total shows how many rows remain visible through the filtered view, after label
            ' text 5203.
            msjTotal.Text = SacaError("5203", superFrm.textosTB) & ":" & dtReguladores.DefaultView.Count
        Catch ex As Exception
            Me.msgError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Turns the current cell into a filter clause and passes it to FILTRO. Nothing happens when
    ''' the view is empty.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            If dtReguladores.DefaultView.Count < 1 Then Exit Sub
            Dim valor As String = ""
            Dim textofiltro As String = ""
            Dim c As DataGridViewCell = dgSeleccion.CurrentCell

            Dim columna As String = c.DataGridView.Columns(c.ColumnIndex).Name
            Dim htext As String = c.DataGridView.Columns(c.ColumnIndex).HeaderText
            ' Only columns listed in misFiltros can be filtered. The "already filtered" check looks
            ' for the column's clause (name followed by =), so "VZU" is not present once only
            ' "VZU_BIS=..." is set.
            If Array.Exists(misFiltros, Function(f) f = columna) AndAlso Not (" AND " & dtReguladores.DefaultView.RowFilter).Contains(" AND " & columna & "=") Then

                ' Text values are quoted, with embedded quotes doubled, so O'Neil becomes
                ' 'O''Neil'.
                If c.ValueType.Name = "String" Then

                    valor = String.Format("{0}='{1}'", columna, Convert.ToString(c.Value).Replace("'", "''"))
                Else
                    ' Invariant culture keeps a decimal point, so 2,5 in a comma-decimal culture
                    ' is written as 2.5, which DataView expressions can parse.
                    valor = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", columna, c.Value)
                End If
                ' The label text uses the header caption and the value in the current culture, not
                ' the field name.
                textofiltro = String.Format("{0}={1} ", htext, c.Value)
            End If

            ' valor stays empty when the column is not filterable or already filtered, so no
            ' clause is added then.
            If valor <> "" Then FILTRO(valor, textofiltro)
        Catch ex As Exception
            Me.msgError(ex.Message)
        End Try


    End Sub


#End Region

    ''' <summary>
    ''' Shows a local file in the HTML viewer when it exists; otherwise it navigates to an empty
    ''' address instead of the missing path.
    ''' </summary>
    Private Sub Navegar(ByVal file As String)
        Try
            If IO.File.Exists(file) Then
                visorHtml.Navigate(file)
            Else
                visorHtml.Navigate("")
            End If


        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


End Class
