' Fills a grid of CttDTO records and a detail sheet for the selected row, all within one partial
' form class. Estilo rebuilds the grid columns, and cmbUso decides whether the blue _K group, the
' red _H group or both are added. Moving the current cell passes the bound record to CARGAFICHA,
' which writes its values into the text boxes and sets the primary panels. A confirmed
' double-click maps the row into Almacen under the next free ID. Option Compare Text makes string
' comparisons in this file, such as the cmbUso checks, ignore case.
Option Compare Text

Imports belvovia.controles
Imports System.ComponentModel
Imports AutoMapper
Imports BELVOVIA.Reports.Catalogo.Calculadora.SingleCalculator
Imports BELVOVIA.Reports.Catalogo.DTO.Lw
Imports BELVOVIA.Reports.Catalogo.DTO.Lw.Ctt
Imports BELVOVIA.Reports.Catalogo.Report
Imports BELVOVIA.Reports.Catalogo.Report.Ctt

Imports BELVOVIA.PIM.API.Client
Imports BELVOVIA.PIM.API.Client.Models
Imports BELVOVIA.Reports.Catalogo.Common
Imports BELVOVIA.Reports.Extensions
Imports BELVOVIA.Reports.Parser

Partial Public Class frmCTT
    Inherits belvovia.controles.frmBaseA


    ''' <summary>
    ''' Clears and rebuilds every column, so it must run again whenever cmbUso changes. Each miCol
    ''' is built with df and queCol is only overwritten, so the variable holds nothing afterwards.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)
        Dim queCol As miCol
        With df
            queCol = New miCol(df, "Familia", "", 20, True, alin.izquierda, "", True, True, Nothing, "", False)
            queCol = New miCol(df, "Gama", "", 10, True, alin.centro, "", True, True, Nothing, "", False)
            ' The eight base columns are always added; SFP and LWA get False in the fifth
            ' argument, unlike the six before them.
            queCol = New miCol(df, "Velocidad", "V", 25, True, alin.derecha, "[V]", True, False, Nothing, "N1", False)
            queCol = New miCol(df, "VZUtpc", "%VL", 25, True, alin.derecha, "[%]", True, False, Nothing, "N0", False)
            queCol = New miCol(df, "VZU", "VL", 25, True, alin.derecha, "[m³/h]", True, False, Nothing, "N0", False)
            queCol = New miCol(df, "Consumo", "W", 25, True, alin.derecha, "[W]", True, False, Nothing, "N0", False)
            queCol = New miCol(df, "SFP", "SFP", 25, False, alin.derecha, "[kW/(m³/s)]", True, False, Nothing, "N3", False)
            queCol = New miCol(df, "LWA", "LWA", 25, False, alin.derecha, "[dB(A)]", True, False, Nothing, "N0", False)

            'Caudal multicaudal
            If cmbUso.SelectedValue <> "C" Then queCol = New miCol(df, "QTT_K", "QT", 25, False, alin.derecha, "[kW]", True, False, Color.Blue, "N2", False)
            ' With the line above, the six _K columns appear unless cmbUso is "C", and the six _H
            ' columns below appear unless it is "R". Any other value shows both groups.
            If cmbUso.SelectedValue <> "C" Then queCol = New miCol(df, "VW_K", "VW", 25, False, alin.derecha, "[l/h]", True, False, Color.Blue, "", False)
            If cmbUso.SelectedValue <> "C" Then queCol = New miCol(df, "PAW_K", "∆pW", 25, False, alin.derecha, "[kPa]", True, False, Color.Blue, "N1", False)
            If cmbUso.SelectedValue <> "C" Then queCol = New miCol(df, "TW2_K", "tW2", 25, False, alin.derecha, "[°C]", True, False, Color.Blue, "N1", False)
            If cmbUso.SelectedValue <> "C" Then queCol = New miCol(df, "TL2_K", "tL2", 25, False, alin.derecha, "[°C]", True, False, Color.Blue, "N1", False)
            If cmbUso.SelectedValue <> "C" Then queCol = New miCol(df, "HR2_K", "HR2", 25, False, alin.derecha, "[%]", True, False, Color.Blue, "", False)
            'Caudal multicaudal
            If cmbUso.SelectedValue <> "R" Then queCol = New miCol(df, "QTT_H", " QT", 25, False, alin.derecha, "[kW]", True, False, Color.Red, "N2", False)
            If cmbUso.SelectedValue <> "R" Then queCol = New miCol(df, "VW_H", "VW", 25, False, alin.derecha, "[l/h]", True, False, Color.Red, "", False)
            If cmbUso.SelectedValue <> "R" Then queCol = New miCol(df, "PAW_H", "∆pW", 25, False, alin.derecha, "[kPa]", True, False, Color.Red, "N1", False)
            If cmbUso.SelectedValue <> "R" Then queCol = New miCol(df, "TW2_H", "tW2", 25, False, alin.derecha, "[°C]", True, False, Color.Red, "N1", False)
            If cmbUso.SelectedValue <> "R" Then queCol = New miCol(df, "TL2_H", "tL2", 25, False, alin.derecha, "[°C]", True, False, Color.Red, "N1", False)
            If cmbUso.SelectedValue <> "R" Then queCol = New miCol(df, "HR2_H", "HR2", 25, False, alin.derecha, "[%]", True, False, Color.Red, "", False)

            ' The width passed depends on the column count. With "C" or "R" there are 8 + 6 = 14
            ' columns, so the width is dgModels.Width − 1. With both groups there are 20 columns,
            ' so it is dgModels.Width − 15.
            .reCol(dgModels.Width - If(df.Columns.Count <= 14, 1, 15))
        End With
    End Sub

    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged
        ' Any exception while loading the sheet is reported here, including the clsError that
        ' CARGAFICHA throws. The labels keep whatever values they held when the failure happened.
        Try
            ' An empty grid has no row to show, so the sheet keeps its previous values.
            If dgModels.Rows.Count <= 0 Then Return

            ' The bound item is taken to be a CttDTO. Any other object fails here and reaches the
            ' general handler.
            Dim selected As SelroLix.CTT.DTOs.CttDTO = dgModels.CurrentRow.DataBoundItem

            CARGAFICHA(selected)
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub DGdView_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        ' While withBIMLinear is set, double-clicks add nothing to Almacen.
        If withBIMLinear Then Return
        ' Header clicks report a negative row or column index and are ignored.
        If e.RowIndex >= 0 Then
            If e.ColumnIndex >= 0 Then
                ' Asks for confirmation with message 5206 from textosTB. Only a Yes answer copies
                ' the row.
                Dim ValRes As New frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)
                ValRes.ShowDialog()
                If ValRes.DialogResult = DialogResult.Yes Then
                    ' Maps the grid's current row into the listing DTO, not the row index from the
                    ' event.
                    Dim LW = Mapper.Map(Of ListadoCttDTO)(CType(dgModels.CurrentRow.DataBoundItem, SelroLix.CTT.DTOs.CttDTO))
                    ' The new ID is the highest existing ID plus one, padded to four digits. For
                    ' example, a maximum of "0041" gives 42, which becomes "0042".
                    LW.ID = (Almacen.Max(Function(item) item.ID) + 1).ToString.PadLeft(4, "0")
                    Almacen.Add(LW)
                End If
                ' A form shown with ShowDialog is not disposed when it closes, so it is released
                ' here.
                ValRes.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every field goes through CDbl and a format string, so the text boxes show rounded values.
    ''' Throws clsError on any failure, which Gd_move reports.
    ''' </summary>
    Public Sub CARGAFICHA(model As SelroLix.CTT.DTOs.CttDTO)
        Try
            ' "#0" rounds to a whole number, so 45.6 shows as "46".
            txtTPC.Text = CDbl(model.VZUtpc).ToString("#0")
            ' "#0.##" keeps up to two decimals, so 12.345 shows as "12.35" and 12 shows as "12".
            txtVENTRADA.Text = CDbl(model.Velocidad).ToString("#0.##") ' V 
            txtVRLSr.Text = CDbl(model.VLS).ToString("#0.#")

            txtVRr.Text = CDbl(model.VZU).ToString("#0")

            txtConsumo.Text = CDbl(model.Consumo).ToString("#0") 'P
            ' "#0.00#" always shows two decimals and at most three, so 0.5 gives "0.50" and 1.2345
            ' gives "1.235".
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


            'CaudalMulti


            txtTEWr_F.Text = CDbl(model.TW1_K).ToString("#0.#")
            ' The _K block shares its layout with the _H block below, which has no QS field.
            txtTSWr_F.Text = CDbl(model.TW2_K).ToString("#0.#")
            txtTRr_F.Text = CDbl(model.TR_K).ToString("#0.#")
            txtHRr_F.Text = CDbl(model.HR_K).ToString("#0")
            txtCWr_F.Text = CDbl(model.VW_K).ToString("#0")

            txtQS_F.Text = CDbl(model.QS_K).ToString("#0.00")
            txtQT_F.Text = CDbl(model.QT_K).ToString("#0.00")

            txtAPWr_F.Text = CDbl(model.PAW_K).ToString("#0.##")
            txtTSAr_F.Text = CDbl(model.TL2_K).ToString("#0.#")
            txtHRSr_F.Text = CDbl(model.HR2_K).ToString("#0")

            txtTEWr_C.Text = CDbl(model.TW1_H).ToString("#0.#")
            txtTSWr_C.Text = CDbl(model.TW2_H).ToString("#0.#")
            txtTRr_C.Text = CDbl(model.TR_H).ToString("#0.#")
            txtHRr_C.Text = CDbl(model.HR_H).ToString("#0")
            txtCWr_C.Text = CDbl(model.VW_H).ToString("#0")

            txtQT_C.Text = CDbl(model.QT_H).ToString("#0.00")
            txtAPWr_C.Text = CDbl(model.PAW_H).ToString("#0.##")
            txtTSAr_C.Text = CDbl(model.TL2_H).ToString("#0.#")
            txtHRSr_C.Text = CDbl(model.HR2_H).ToString("#0")

            'Primario
            txtVPRLSr.Text = CDbl(model.VPls).ToString("#0.#")
            txtVPRr.Text = CDbl(model.VP).ToString("#0")

            txtTPRr_F.Text = CDbl(model.TP_K).ToString("#0.#")
            txtHRPr_F.Text = CDbl(model.HRP_K).ToString("#0")

            txtTPRr_C.Text = CDbl(model.TP_H).ToString("#0.#")
            txtHRPr_C.Text = CDbl(model.HRP_H).ToString("#0")

            txtQTP_F.Text = CDbl(model.QTP_K).ToString("#0.00")
            txtQTP_C.Text = CDbl(model.QTP_H).ToString("#0.00")

            'Resumen
            txtQTT_F.Text = CDbl(model.QTT_K).ToString("#0.00")
            txtQTT_C.Text = CDbl(model.QTT_H).ToString("#0.00")


            ' Both primary panels are shown only when VP is non-zero; a VP of 0 hides them.
            If model.VP <> 0 Then
                pnPrimarioPar.Visible = True
                pnPrimarioRes.Visible = True
            Else
                pnPrimarioPar.Visible = False
                pnPrimarioRes.Visible = False
            End If

            ' Runs last, after every text box is filled, so whatever it shows reflects the new
            ' row.
            Botonera.BontonClick(spnResultado.Tag)
        Catch ex As datos.Excepcion.clsError
            ' A clsError is passed up as it is, so its message is kept for the caller's msgError.
            Throw ex
        Catch ez As Exception
            ' Any other exception is placed in the shared objError and thrown as that object.
            objError.Excepcion = ez
            Throw objError
        End Try
    End Sub

    Private Sub Navegar(file As String)
        Try
            ' A path that does not exist is replaced by an empty string before navigating.
            visorHtml.Navigate(If(System.IO.File.Exists(file), file, ""))
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            ' Only this handler sets MsgAnexo on objError before reporting.
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

End Class
