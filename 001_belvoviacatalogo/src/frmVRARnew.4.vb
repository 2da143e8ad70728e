' Manages the regulator results grid on this form: binding and styling the table, showing the
' detail sheet of the selected row, filtering by clicked cells, and exporting a row's BIM data.
' actDatos builds the columns through Estilo and then binds dtReguladores; each change of the
' current cell sends the matching DefaultView row to CARGAFICHA. FiltroSi turns the current cell
' into a clause that FILTRO appends to the shared RowFilter. Option Compare Text makes the "=" and
' "<>" string tests here case-insensitive, but not String.Contains, which stays case-sensitive.
Option Compare Text

Imports BELVOVIA.Calculators.Enums
Imports BELVOVIA.Calculators.ImgAirThrow
Imports BELVOVIA.Calculators.BraleTec.Services
Imports BELVOVIA.Calculators.BraleTec.DTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Reguladores
Imports BELVOVIA.Reports.Products
Imports BELVOVIA.Calculators.SLDTO.Demo
Imports BELVOVIA.Calculators.SLDTO.DTOs
Imports BELVOVIA.Calculators.SLDTO.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.SLDTO.DTOs.UnitsDTOs
Imports BELVOVIA.Calculators.SLDTO.DTOs.CalculationsDTOs
Imports BELVOVIA.Calculators.SLDTO.DTOs.LimitsDTOs
Imports BELVOVIA.Calculators.SLDTO.DTOs.VariablesGeoDTOs
Imports BELVOVIA.Calculators.SLDTO.DTOs.DataArraysDTOs
Imports BELVOVIA.Calculators.SLDTO.DTOs.ParametersDTOs
Imports BELVOVIA.Calculators.SLDTO.Services.REGULADORES
Imports BELVOVIA.Calculators.Extensions
Imports BELVOVIA.PIM.API.Client
Imports BELVOVIA.PIM.API.Models

Partial Public Class frmVRARnew
    Inherits controles.frmBaseA

    ''' <summary>
    '''Juego el central con la creacion del dibujo 
    ''' </summary>
    ''' <param name="l">linea</param>
    ''' <remarks></remarks>
    Private Sub shootVRAR(ByVal l As DataRow)
        ' Rows rejected by ReglerEnd end quietly before any DTO is built; the DTO is then filled
        ' straight from the row's columns, with the air throw fixed to intake.
        Try
            'Si no hay regla hasta final falta
            If Not ReglerEnd(l) Then Exit Sub
            Dim dPoint As New VRARDataPointDTO
            dPoint.Type = l("CODIGO")
            dPoint.AirThrow = "intake"
            dPoint.Motor = l("MOTOR")
            dPoint.MotorText = l("MOTORTEXTO")
            dPoint.Mode = l("MODO")
            dPoint.Ductconnection = l("CONEXION")
            dPoint.Damper = l("COMPUERTA")
            dPoint.DS = l("DS")
            dPoint.Material = l("MATERIAL")
            ' Marks the point as variable when the VZU_bis column is positive; CInt fails on
            ' DBNull or non-numeric values, and the outer handler reports that.
            dPoint.Variabel = CInt(l("VZU_bis")) > 0
            dPoint.NW = CInt(l("NW"))

            dPoint.AirFlow = CInt(l("VZU"))
            dPoint.PressureLoss = CInt(l("AP"))
            dPoint.SoundLevel = CInt(l("LWAst"))

            Dim myBimService = New VRARBimService
            myBimService.withBIMTrimble = withBIMTrimble
            myBimService.idioma = idioma
            myBimService.dPoint = dPoint
            ' Or is not short-circuiting, so both checks always run; the export goes ahead only
            ' when both geometry lines and limits exist.
            If Not myBimService.HasGEOLines() Or Not myBimService.HasLimits() Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If
            ' Failures while creating, saving or sending the export are only shown as messages;
            ' the case-sensitive Contains test on the message picks the BIM text, and any other
            ' message gets the communication text.
            Try
                Dim archivo As String = myBimService.CreateExport(myBimService.dPoint.Type)
                ServicioGlobal.saveBIMtest(myBimService.dPoint.Type, archivo, rutaTemp)
                ServicioGlobal.OutBIM(archivo, withBIMLinear)

            Catch ex As Exception
                If ex.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If


            End Try

        Catch ex As belvovia.datos.Excepcion.clsError
            ' Application errors of type clsError are shown as they are; any other exception is
            ' wrapped in the shared objError, tagged "Configurador".
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Protected Sub actDatos(ByVal dgw As belvovia.controles.miDGW, ByVal tabla As DataTable)
        Try
            ' The sheet toolbar is visible only when there is a table with at least one row.
            tsFicha.Visible = Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0

            'aplicamos estilo
            Estilo(dgw)

            ' The view is sorted by the misFiltros fields joined with commas, so fields
            ' {"MODELO","NW"} give the sort "MODELO,NW"; a null table skips sorting and clears the
            ' grid through DataSource.
            If Not IsNothing(tabla) Then
                'hacemos ordenacion
                If tabla.Rows.Count > 0 Then tabla.DefaultView.Sort = String.Join(",", misFiltros)
            End If
            dgw.DataSource = tabla
            dgw.Invalidate()


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Estilo del datagridview de los datos
    ''' </summary>
    ''' <param name="df"></param>
    ''' <remarks></remarks>
    Public Sub Estilo(ByRef df As belvovia.controles.miDGW)
        ' Columns are cleared and rebuilt each time, so calling this again does not duplicate
        ' them; each miCol receives the grid, and hh keeps only the last one.
        df.Columns.Clear()
        'marcamos estilo
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)
        'Datos estaticos
        Dim hh As belvovia.controles.miCol
        hh = New controles.miCol(df, "MODELO", "", 40, True, controles.alin.centro)
        hh = New controles.miCol(df, "NW", "NW", 35, True, controles.alin.centro)

        ' When both the Vs and Vzu variant boxes read zero, single columns are shown; otherwise
        ' each value gets a min column from the _BIS field and a max column. Non-numeric box text
        ' makes CType throw.
        If CType(txtVsBis.Text, Double) = 0 And CType(txtVzuBis.Text, Integer) = 0 Then
            hh = New controles.miCol(df, "VZU", "V", 35, False, controles.alin.izquierda, "[m³/h]", True, False)
        Else
            'datos variantes
            hh = New controles.miCol(df, "VZU_BIS", "V -", 35, False, controles.alin.izquierda, "Vzu min [m³/h]", True, False)
            hh = New controles.miCol(df, "VZU", "V +", 35, False, controles.alin.izquierda, "Vzu max [m³/h]", True, False)
        End If

        If CType(txtVsBis.Text, Double) = 0 And CType(txtVzuBis.Text, Integer) = 0 Then
            hh = New controles.miCol(df, "VK", "vk", 35, False, controles.alin.izquierda, "[m/s]", True, False)
        Else
            'datos variantes
            hh = New controles.miCol(df, "VK_BIS", "vk -", 35, False, controles.alin.izquierda, "Vs min [m/s]", True, False)
            hh = New controles.miCol(df, "VK", "vk +", 35, False, controles.alin.izquierda, "Vs max [m/s]", True, False)
        End If
        hh = New controles.miCol(df, "AP", "Δpt", 35, False, controles.alin.izquierda, "[Pa]", True, False)


        If CType(txtVsBis.Text, Double) = 0 And CType(txtVzuBis.Text, Integer) = 0 Then
            hh = New controles.miCol(df, "LWAst", "Lwa[st]", 35, False, controles.alin.izquierda, "[dB(A)]", True, False)
            hh = New controles.miCol(df, "LWAab", "Lwa[ab]", 35, False, controles.alin.izquierda, "[dB(A)]", True, False)
        Else
            'datos variantes
            hh = New controles.miCol(df, "LWAst_bis", "Lwa[st] -", 35, False, controles.alin.izquierda, "[dB(A)]", True, False)
            hh = New controles.miCol(df, "LWAst", "Lwa[st] +", 35, False, controles.alin.izquierda, "[dB(A)]", True, False)
            hh = New controles.miCol(df, "LWAab_bis", "Lwa[ab] -", 35, False, controles.alin.izquierda, "[dB(A)]", True, False)
            hh = New controles.miCol(df, "LWAab", "Lwa[ab] +", 35, False, controles.alin.izquierda, "[dB(A)]", True, False)
        End If

        ' Column widths are fitted to the panel width less 15.
        df.reCol(pnGrid.Width - 15)


    End Sub
    Private Sub Gd_move(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgSeleccion.CurrentCellChanged
        Try
            ' Grid row indexes are mapped through DefaultView because the grid shows the sorted
            ' and filtered view, not the raw table order; any error here, including those rethrown
            ' by CARGAFICHA, is swallowed.
            If dtReguladores.Rows.Count <= 0 Then Exit Sub
            Dim drv As DataRow = dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row
            CARGAFICHA(drv)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub DataGridView1_CellMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgSeleccion.CellMouseDoubleClick
        ' In linear BIM mode double clicks do nothing; header cells have index -1 and are excluded
        ' by the next test.
        If withBIMLinear Then Exit Sub
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            ' Message 5206 asks for confirmation, and only a Yes answer loads the current view row
            ' into almacenVRAR; the dialog is disposed explicitly because ShowDialog does not
            ' dispose it.
            Dim frm As New controles.frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)
            frm.ShowDialog()
            If frm.DialogResult = System.Windows.Forms.DialogResult.Yes Then almacenVRAR.cargaUno(dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row)
            frm.Dispose()
        End If
    End Sub
    Sub CARGAFICHA(ByVal Lin As DataRow)

        Try


            ' A VZU_bis of zero means the row has no min/max range: the minimum panel's controls
            ' are hidden and both panels are made small; otherwise they are shown at medium size.
            If (Lin("VZU_bis").ToString() = 0) Then
                For Each ctl In pnMinimo.Controls
                    CType(ctl, Control).Visible = False
                Next
                pnMaximo.tamano = belvovia.controles.tamano.pequeno
                pnMinimo.tamano = belvovia.controles.tamano.pequeno
            Else
                For Each ctl In pnMinimo.Controls
                    CType(ctl, Control).Visible = True
                Next
                pnMinimo.tamano = belvovia.controles.tamano.mediano
                pnMaximo.tamano = belvovia.controles.tamano.mediano
            End If

            rVZU.Text = String.Format("{0:#,##0}", Lin("VZU").ToString())

            rVZUbis.Text = String.Format("{0:#,##0}", Lin("VZU_bis").ToString())

            rVS.Text = String.Format("{0:0#.#0}", Lin("VK").ToString())
            rVSbis.Text = String.Format("{0:0#.#0}", Lin("VK_bis").ToString())
            rAPT.Text = String.Format("{0:#0}", Lin("AP").ToString())

            rAPTbis.Text = String.Format("{0:#0}", Lin("AP").ToString())
            rLPSt.Text = String.Format("{0:#0}", Lin("LPst").ToString())
            rLPStBis.Text = String.Format("{0:#0}", Lin("LPst_bis").ToString())
            rLPAb.Text = String.Format("{0:#0}", Lin("LPab").ToString())
            rLPAbBis.Text = String.Format("{0:#0}", Lin("LPab_bis").ToString())
            rLWASt.Text = String.Format("{0:#0}", Lin("LWAst").ToString())
            rLwaStBis.Text = String.Format("{0:#0}", Lin("LWAst_bis").ToString())
            rLWAAb.Text = String.Format("{0:#0}", Lin("LWAab").ToString())
            rLwaAbBis.Text = String.Format("{0:#0}", Lin("LWAab_bis").ToString())
            'GRAFICO
            'Estructura
            r63St.Text = String.Format("{0:#0}", Lin("F63str").ToString())
            r125St.Text = String.Format("{0:#0}", Lin("F125str").ToString())
            r250St.Text = String.Format("{0:#0}", Lin("F250str").ToString())
            r500St.Text = String.Format("{0:#0}", Lin("F500str").ToString())
            r1000St.Text = String.Format("{0:#0}", Lin("F1000str").ToString())
            r2000St.Text = String.Format("{0:#0}", Lin("F2000str").ToString())
            r4000St.Text = String.Format("{0:#0}", Lin("F4000str").ToString())
            r8000St.Text = String.Format("{0:#0}", Lin("F8000str").ToString())

            r63StBis.Text = String.Format("{0:#0}", Lin("F63str_bis").ToString())
            r125StBis.Text = String.Format("{0:#0}", Lin("F125str_bis").ToString())
            r250StBis.Text = String.Format("{0:#0}", Lin("F250str_bis").ToString())
            r500StBis.Text = String.Format("{0:#0}", Lin("F500str_bis").ToString())
            r1000StBis.Text = String.Format("{0:#0}", Lin("F1000str_bis").ToString())
            r2000StBis.Text = String.Format("{0:#0}", Lin("F2000str_bis").ToString())
            r4000StBis.Text = String.Format("{0:#0}", Lin("F4000str_bis").ToString())
            r8000StBis.Text = String.Format("{0:#0}", Lin("F8000str_bis").ToString())

            'Espacio
            r63Ab.Text = String.Format("{0:#0}", Lin("F63ab").ToString())
            r125Ab.Text = String.Format("{0:#0}", Lin("F125ab").ToString())
            r250Ab.Text = String.Format("{0:#0}", Lin("F250ab").ToString())
            r500Ab.Text = String.Format("{0:#0}", Lin("F500ab").ToString())
            r1000Ab.Text = String.Format("{0:#0}", Lin("F1000ab").ToString())
            r2000Ab.Text = String.Format("{0:#0}", Lin("F2000ab").ToString())
            r4000Ab.Text = String.Format("{0:#0}", Lin("F4000ab").ToString())
            r8000Ab.Text = String.Format("{0:#0}", Lin("F8000ab").ToString())

            r63AbBis.Text = String.Format("{0:#0}", Lin("F63ab_bis").ToString())
            r125AbBis.Text = String.Format("{0:#0}", Lin("F125ab_bis").ToString())
            r250AbBis.Text = String.Format("{0:#0}", Lin("F250ab_bis").ToString())
            r500AbBis.Text = String.Format("{0:#0}", Lin("F500ab_bis").ToString())
            r1000AbBis.Text = String.Format("{0:#0}", Lin("F1000ab_bis").ToString())
            r2000AbBis.Text = String.Format("{0:#0}", Lin("F2000ab_bis").ToString())
            r4000AbBis.Text = String.Format("{0:#0}", Lin("F4000ab_bis").ToString())
            r8000AbBis.Text = String.Format("{0:#0}", Lin("F8000ab_bis").ToString())


            txtVZUmin.Text = String.Format("{0:#,##0}", Lin("VZUmin").ToString())
            txtVZUMax.Text = String.Format("{0:#,##0}", Lin("VZUmax").ToString())

            'regulacion
            sacaRegulacion(Lin)


            ' After the fields are filled, the button whose tag is stored in spnResultado.Tag is
            ' clicked again through Botonera.
            Botonera.BontonClick(spnResultado.Tag)
        Catch ex As belvovia.datos.Excepcion.clsError
            ' clsError is rethrown unchanged and other exceptions are wrapped in objError, so
            ' callers see only that error type.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try


    End Sub

    Public Sub FILTRO(ByVal Valor As String, ByVal Texto As String)

        Try
            ' An empty value clears every clause and the filter message at once; VB also treats
            ' Nothing as equal to "".
            If Valor = "" Then
                msjFiltro.Text = ""
                dtReguladores.DefaultView.RowFilter = ""
            Else

                ' Clauses accumulate: with RowFilter "NW=100" and Valor "MODELO='A'" the result is
                ' "NW=100 AND MODELO='A'", and Texto is appended to the message the same way.
                If dtReguladores.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                dtReguladores.DefaultView.RowFilter &= Valor
                msjFiltro.Text &= Texto
            End If
            ' The total is taken after the filter changes, so it counts only rows that pass the
            ' combined filter.
            msjTotal.Text = SacaError("5203", textosTB) & ":" & CType(dtReguladores.DefaultView.Count, String)
        Catch ex As Exception
            msgError(ex.Message)
        End Try

    End Sub

    Private Sub FiltroSi()
        Try
            ' An empty view leaves the filter unchanged.
            If dtReguladores.DefaultView.Count < 1 Then Exit Sub
            Dim miFiltro As String = ""
            Dim Text As String = ""
            Dim Cell As DataGridViewCell = dgSeleccion.CurrentCell
            Dim ColField As String = Cell.DataGridView.Columns(Cell.ColumnIndex).Name
            Dim ColName As String = Cell.DataGridView.Columns(Cell.ColumnIndex).HeaderText
            ' Only columns listed in misFiltros can be filtered; the name match ignores case
            ' because of Option Compare Text.
            If Array.Exists(misFiltros, Function(f) f = ColField) Then
                ' The test looks for the field's clause (name followed by =), so VZU does not
                ' count as filtered once VZU_bis is.
                If Not (" AND " & dtReguladores.DefaultView.RowFilter).Contains(" AND " & ColField & "=") Then

                    ' String values are quoted with embedded quotes doubled, so O'Neil becomes
                    ' MODELO='O''Neil'.
                    If Cell.ValueType.Name = "String" Then
                        miFiltro = String.Format("{0}='{1}'", ColField, Convert.ToString(Cell.Value).Replace("'", "''"))
                    Else
                        ' The invariant culture writes numbers as the RowFilter syntax expects,
                        ' for example 1.5 rather than 1,5.
                        miFiltro = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", ColField, Cell.Value)
                    End If
                    ' The display text uses the header caption and the trailing space separates
                    ' entries appended to msjFiltro.
                    Text = String.Format("{0}={1} ", ColName, Cell.Value)
                End If
            End If
            ' Nothing is applied when the column is not filterable or already has a clause.
            If miFiltro <> "" Then FILTRO(miFiltro, Text)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    Private Sub Navegar(ByVal file As String)
        Try
            ' A path that does not exist is replaced by an empty address instead of being passed
            ' on.
            visorHtml.Navigate(If(IO.File.Exists(file), file, ""))
        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


End Class
