' Shows catalogue rows in the dgModels grid, fills a detail panel from the selected row, copies a
' row into the Almacen list on double-click, and sends a row's data to a BIM export service.
' actDatos rebuilds the grid columns through Estilo and then binds the data. Moving the current
' cell calls CARGAFICHA with the bound row. shootCULTRASL turns a row into a data point for
' CSLBimService. Option Compare Text makes the = and <> string tests here, including the cmbUso
' checks, ignore case.
Option Compare Text

#Region "Imports"

Imports System.Drawing.Drawing2D
Imports belvovia.controles
Imports belvovia.datos
Imports System.IO
Imports System.ComponentModel
Imports belvovia.datos.Excepcion
Imports SelroLix
Imports BELVOVIA.Reports.Catalogo
Imports BELVOVIA.Reports
Imports SelroLix.CULTRASL
Imports BELVOVIA.Reports.Catalogo.DTO.Lw.Csl
Imports SelteTra.DTOs.DataPointsDTOs
Imports SelteTra.Services.BimServices
Imports BELVOVIA.Reports.Catalogo.DTO.Products.Lw

#End Region

Partial Public Class frmCULTRASL
    Inherits controles.frmBaseA

#Region "Declaraciones"

#End Region

#Region "BIM"
    ''' <summary>
    ''' Builds the data point from the row: both Type and CODIGO take l.CODIGO, the _F fields get
    ''' the row's _K values and the _C fields get its _H values, which matches how CARGAFICHA fills
    ''' its _F and _C boxes.
    ''' </summary>
    Private Sub shootCULTRASL(l As CULTRASLDTO)


        Try
            Dim dPoint As New SelteTra.DTOs.DataPointsDTOs.CSLDataPointDTO
            dPoint.Type = l.CODIGO
            dPoint.H = l.ALTURA
            dPoint.CODIGO = l.CODIGO
            dPoint.TEXTO = l.TEXTO
            dPoint.USO = l.USO

            dPoint.VR = l.VZU
            dPoint.LWA = l.LWA

            dPoint.CW_F = l.VW_K
            dPoint.QTT_F = l.QT_K
            dPoint.APW_F = l.PAW_K

            dPoint.CW_C = l.VW_H
            dPoint.QTT_C = l.QT_H
            dPoint.APW_C = l.PAW_H

            ' The service takes its withBIMTrimble and idioma settings from superFrm, and dPoint
            ' must be assigned before HasGEOLines is read.
            Dim bim As New SelteTra.Services.BimServices.CSLBimService

            bim.withBIMTrimble = superFrm.withBIMTrimble
            bim.idioma = superFrm.idioma

            bim.dPoint = dPoint

            If Not bim.HasGEOLines Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If

            ' This inner catch handles every failure of the export, the saved copy and the output.
            ' The outer handlers therefore only see errors from building the point and the
            ' service.
            Try

                ' The same export string is first saved under rutaTemp with the point's Type and
                ' then passed to OutBIM along with the withBIMLinear flag.
                Dim salida As String = bim.CreateExport(bim.dPoint.Type)
                ServicioGlobal.saveBIMtest(bim.dPoint.Type, salida, rutaTemp)

                ServicioGlobal.OutBIM(salida, superFrm.withBIMLinear)
            Catch ex As Exception

                ' The message is picked by whether the exception text contains "BIM". Any other
                ' failure is reported as a communication problem.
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

#Region "Tabla"

    ''' <summary>
    ''' Wraps the list in a BindingList, rebuilds the columns through Estilo, and only then binds
    ''' the list. Any error shows its message in a box and is not rethrown, so the grid can be left
    ''' without data.
    ''' </summary>
    Protected Sub actDatos(Of T)(dgw As miDGW, data As IList(Of T))

        Dim lista As BindingList(Of T)

        Try
            lista = New BindingList(Of T)(data)

            Estilo(dgw)

            dgw.DataSource = lista
            dgw.Invalidate()

        Catch ex As Exception

            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the grid's columns and restyles it before creating each column, so repeated calls
    ''' start from an empty grid. Each miCol is built with df as its first argument.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)


        df.Columns.Clear()

        df.colorBelvovia = True

        df.miStilo(False, True, misFiltros, False)


        Dim colCodigo As New miCol(df, "CODIGOGRID", "MOD", 30, True, alin.izq, "", True, True)

        Dim colVoltios As New miCol(df, "VOLTIOS", "V", 25, True, alin.cnt, "[V]", True, , , "N1")
        Dim colVzu As New miCol(df, "VZU", "VL", 25, True, alin.cnt, "[m³/h]", True, , , "N0")
        Dim colConsumo As New miCol(df, "CONSUMO", "W", 25, True, alin.cnt, "[W]", True, , , "N0")
        Dim colSfp As New miCol(df, "SFP", "SFP", 25, False, alin.cnt, "[kW/(m³/s)]", True, , , "N3")
        Dim colLwa As New miCol(df, "LWA", "LWA", 25, False, alin.cnt, "[dB(A)]", True, , , "N0")

        ' cmbUso decides which column groups are built. "C" leaves out the six blue _K columns and
        ' "R" leaves out the six red _H columns. Any other value builds both groups.
        If cmbUso.SelectedValue <> "C" Then


            Dim colQttK As New miCol(df, "QTT_K", "QT", 25, False, alin.cnt, "[kW]", True, , Color.Blue, "N2")
        End If


        If cmbUso.SelectedValue <> "C" Then
            Dim colVwK As New miCol(df, "VW_K", "VW", 25, False, alin.cnt, "[l/h]", True, , Color.Blue)
        End If


        If cmbUso.SelectedValue <> "C" Then

            Dim colPawK As New miCol(df, "PAW_K", "∆pW", 25, False, alin.cnt, "[kPa]", True, , Color.Blue, "N1")
        End If

        If cmbUso.SelectedValue <> "C" Then

            Dim colTw2K As New miCol(df, "TW2_K", "TW2", 25, False, alin.cnt, "[°C]", True, , Color.Blue, "N1")

        End If

        If cmbUso.SelectedValue <> "C" Then

            Dim colTl2K As New miCol(df, "TL2_K", "TL2", 25, False, alin.cnt, "[°C]", True, , Color.Blue, "N1")

        End If


        If cmbUso.SelectedValue <> "C" Then

            Dim colHr2K As New miCol(df, "HR2_K", "HR2", 25, False, alin.cnt, "[%]", True, , Color.Blue)

        End If

        If cmbUso.SelectedValue <> "R" Then

            Dim colQttH As New miCol(df, "QTT_H", " QT", 25, False, alin.cnt, "[kW]", True, , Color.Red, "N2")
        End If


        If cmbUso.SelectedValue <> "R" Then
            Dim colVwH As New miCol(df, "VW_H", "VW", 25, False, alin.cnt, "[l/h]", True, , Color.Red)
        End If


        If cmbUso.SelectedValue <> "R" Then

            Dim colPawH As New miCol(df, "PAW_H", "∆pW", 25, False, alin.cnt, "[kPa]", True, , Color.Red, "N1")
        End If


        If cmbUso.SelectedValue <> "R" Then

            Dim colTw2H As New miCol(df, "TW2_H", "tW2", 25, False, alin.cnt, "[°C]", True, , Color.Red, "N1")

        End If

        If cmbUso.SelectedValue <> "R" Then

            Dim colTl2H As New miCol(df, "TL2_H", "tL2", 25, False, alin.cnt, "[°C]", True, , Color.Red, "N1")

        End If


        If cmbUso.SelectedValue <> "R" Then

            Dim colHr2H As New miCol(df, "HR2_H", "HR2", 25, False, alin.cnt, "[%]", True, , Color.Red)
        End If



        ' The width passed to reCol is the grid width less 7 when the grid has 12 or fewer
        ' columns, and less 15 otherwise. For example, with 18 columns and a width of 900, reCol
        ' gets 885.
        df.reCol(dgModels.Width - If(df.Columns.Count <= 12, 7, 15))

    End Sub

    ''' <summary>
    ''' Returns at once when the grid has no rows. Every exception, including those CARGAFICHA
    ''' rethrows, is swallowed here, so a failed load can leave the detail boxes partly filled with
    ''' no message.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged
        Try

            If dgModels.Rows.Count <= 0 Then Exit Sub

            Dim item As CULTRASLDTO = CType(dgModels.CurrentRow.DataBoundItem, CULTRASLDTO)

            CARGAFICHA(item)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs only when superFrm.withBIMLinear is False. Clicks on header cells, where an index is
    ''' -1, are ignored.
    ''' </summary>
    Private Sub DGdView_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        If Not superFrm.withBIMLinear Then
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then

                Dim msg As New controles.frmAvisoNw(SacaError("5206", superFrm.textosTB), "", 1, 1, Nothing)
                msg.ShowDialog()
                If msg.DialogResult = DialogResult.Yes Then
                    Dim s As CULTRASLDTO = CType(dgModels.CurrentRow.DataBoundItem, CULTRASLDTO)

                    ' The current row is mapped to a ListadoCslDTO with AutoMapper before it is
                    ' added to Almacen.
                    Dim newModel As BELVOVIA.Reports.Catalogo.DTO.Lw.Csl.ListadoCslDTO = AutoMapper.Mapper.Map(Of BELVOVIA.Reports.Catalogo.DTO.Lw.Csl.ListadoCslDTO)(s)

                    ' The new ID is the largest existing ID plus one, padded with zeros to four
                    ' characters. For example, a largest ID of 41 gives "0042". PadLeft does not
                    ' shorten values with more than four digits.
                    newModel.ID = (Almacen.Max(Function(item) item.ID) + 1).ToString.PadLeft(4, "0")

                    Almacen.Add(newModel)

                End If
                ' The dialog is disposed whatever answer it returned.
                msg.Dispose()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Each value is converted with CDbl and then formatted. "#0" rounds to a whole number, "#0.##"
    ''' keeps up to two decimals and "#0.00" always shows two. For example, 2.5 becomes "2.50" under
    ''' "#0.00", and 230 becomes "230" under "#0.##".
    ''' </summary>
    Public Sub CARGAFICHA(model As CULTRASLDTO)

        Try
            txtVENTRADA.Text = CDbl(model.VOLTIOS).ToString("#0.##")
            txtVRLSr.Text = CDbl(model.VLS).ToString("#0.#")
            txtVRr.Text = CDbl(model.VZU).ToString("#0")
            txtConsumo.Text = CDbl(model.CONSUMO).ToString("#0")
            txtSpfr.Text = CDbl(model.SFP).ToString("#0.00#")

            txtLWAr.Text = CDbl(model.LWA).ToString("#0")
            txt63st.Text = CDbl(model.F63).ToString("#0")
            txt125st.Text = CDbl(model.F125).ToString("#0")
            txt250st.Text = CDbl(model.F250).ToString("#0")
            txt500st.Text = CDbl(model.F500).ToString("#0")
            txt1000st.Text = CDbl(model.F1000).ToString("#0")
            txt2000st.Text = CDbl(model.F2000).ToString("#0")
            txt4000st.Text = CDbl(model.F4000).ToString("#0")
            txt8000st.Text = CDbl(model.F8000).ToString("#0")

            ' The _F boxes are filled from the row's _K fields.
            txtTEWr_F.Text = CDbl(model.TW1_K).ToString("#0.#")
            txtTSWr_F.Text = CDbl(model.TW2_K).ToString("#0.#")
            txtTRr_F.Text = CDbl(model.TR_K).ToString("#0.#")
            txtHRr_F.Text = CDbl(model.HR_K).ToString("#0")
            txtCWr_F.Text = CDbl(model.VW_K).ToString("#0")
            txtQS_F.Text = CDbl(model.QS_K).ToString("#0.00")
            txtQT_F.Text = CDbl(model.QT_K).ToString("#0.00")
            txtAPWr_F.Text = CDbl(model.PAW_K).ToString("#0.##")
            txtTSAr_F.Text = CDbl(model.TL2_K).ToString("#0.#")
            txtHRSr_F.Text = CDbl(model.HR2_K).ToString("#0")


            ' The _C boxes are filled from the row's _H fields.
            txtTEWr_C.Text = CDbl(model.TW1_H).ToString("#0.#")
            txtTSWr_C.Text = CDbl(model.TW2_H).ToString("#0.#")
            txtTRr_C.Text = CDbl(model.TR_H).ToString("#0.#")
            txtHRr_C.Text = CDbl(model.HR_H).ToString("#0")
            txtCWr_C.Text = CDbl(model.VW_H).ToString("#0")
            txtQT_C.Text = CDbl(model.QT_H).ToString("#0.00")
            txtAPWr_C.Text = CDbl(model.PAW_H).ToString("#0.##")
            txtTSAr_C.Text = CDbl(model.TL2_H).ToString("#0.#")
            txtHRSr_C.Text = CDbl(model.HR2_H).ToString("#0")

            txtVPRLSr.Text = CDbl(model.VPls).ToString("#0.#")
            txtVPRr.Text = CDbl(model.VP).ToString("#0")
            txtTPRr_F.Text = CDbl(model.TP_K).ToString("#0.#")
            txtHRPr_F.Text = CDbl(model.HRP_K).ToString("#0")
            txtTPRr_C.Text = CDbl(model.TP_H).ToString("#0.#")
            txtHRPr_C.Text = CDbl(model.HRP_H).ToString("#0")
            txtQTP_F.Text = CDbl(model.QTP_K).ToString("#0.00")
            txtQTP_C.Text = CDbl(model.QTP_H).ToString("#0.00")

            txtQTT_F.Text = CDbl(model.QTT_K).ToString("#0.00")
            txtQTT_C.Text = CDbl(model.QTT_H).ToString("#0.00")


            ' The two primary panels are shown only when VP is not zero.
            If model.VP <> 0 Then

                pnPrimarioPar.Visible = True
                pnPrimarioRes.Visible = True

            Else
                pnPrimarioPar.Visible = False
                pnPrimarioRes.Visible = False
            End If


            ' Runs after all the boxes are filled and passes spnResultado's Tag to
            ' Botonera.BontonClick.
            Botonera.BontonClick(spnResultado.Tag)

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub
    Private Sub Navegar(file As String)

        Try

            ' If the file does not exist, the viewer is sent to an empty string instead of the
            ' path.
            visorHtml.Navigate(If(System.IO.File.Exists(file), file, ""))

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#End Region


End Class
