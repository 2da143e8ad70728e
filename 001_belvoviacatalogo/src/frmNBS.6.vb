' Option Compare Text makes every string comparison here case-insensitive, so a use code of "c" or
' "r" counts the same as "C" or "R". The code lists fan-coil models in a grid and shows the
' selected one in a detail sheet. Estilo rebuilds the grid columns and drops the cooling (K, blue)
' or heating (H, red) set according to the chosen use. When the current cell changes, CARGAFICHA
' clears and refills the detail text boxes from the row's NBSDTO. A confirmed double-click copies
' the row into AlmacenNBS, and Navegar shows a file in the HTML viewer.
Option Compare Text

Imports BELVOVIA.Calculators.ImgLuft
Imports System.IO
Imports belvovia.controles
Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports SelroLix.NBS.DTOs
Imports BELVOVIA.Reports.Catalogo.DTO.Lw.Nbs

Partial Public Class frmNBS
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Clears the existing columns first, so calling this again after cmbUso changes rebuilds the
    ''' grid instead of adding to it. A use of "C" leaves out the seven blue cooling columns and "R"
    ''' leaves out the six red heating columns. Any other value keeps both sets.
    ''' </summary>
    Sub Estilo(ByRef df As miDGW)

        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)

        Dim colCodigo As New miCol(df, "CODIGOGRID", "MOD", 70, True, alin.centro, "", True, True, Nothing, "", False)
        Dim colVelocidad As New miCol(df, "VELOCIDAD", "v", 15, False, alin.izquierda, "", True, False, Nothing, "", False)
        Dim colVzu As New miCol(df, "VZU", "VL", 25, False, alin.izquierda, "[m³/h]", True, False, Nothing, "", False)
        Dim colPs As New miCol(df, "PS", "ps", 20, False, alin.izquierda, "[Pa]", True, False, Nothing, "", False)
        Dim colPotencia As New miCol(df, "POTENCIA", "W", 25, False, alin.izquierda, "[W]", True, False, Nothing, "", False)
        Dim colSfp As New miCol(df, "SFP", "SFP", 30, False, alin.izquierda, "[kW/(m³/s)]", True, False, Nothing, "N3", False)

        Dim colLwa As New miCol(df, "LWA", "LWA", 25, False, alin.izquierda, "[dB(A)]", True, False, Nothing, "", False)

        ' Each cooling column below is created only when cmbUso is not "C", so selecting "C"
        ' leaves the grid without QT_K, QS_K, VW_K, PAW_K, TW2_K, TL2_K and HR2_K.
        If cmbUso.SelectedValue <> "C" Then
            Dim colQtK As New miCol(df, "QT_K", " QT", 30, False, alin.izquierda, "[kW]", True, False, Color.Blue, "N2", False)
        End If
        If cmbUso.SelectedValue <> "C" Then
            Dim colQsK As New miCol(df, "QS_K", " QS", 30, False, alin.izquierda, "[kW]", True, False, Color.Blue, "N2", False)
        End If

        If cmbUso.SelectedValue <> "C" Then
            Dim colVwK As New miCol(df, "VW_K", "VW", 30, False, alin.izquierda, "[l/h]", True, False, Color.Blue, "", False)
        End If

        If cmbUso.SelectedValue <> "C" Then
            Dim colPawK As New miCol(df, "PAW_K", "∆pW", 30, False, alin.izquierda, "[kPa]", True, False, Color.Blue, "N1", False)
        End If

        If cmbUso.SelectedValue <> "C" Then
            Dim colTw2K As New miCol(df, "TW2_K", "tW2", 30, False, alin.izquierda, "[°C]", True, False, Color.Blue, "N1", False)
        End If
        If cmbUso.SelectedValue <> "C" Then
            Dim colTl2K As New miCol(df, "TL2_K", "tL2", 30, False, alin.izquierda, "[°C]", True, False, Color.Blue, "N1", False)
        End If

        If cmbUso.SelectedValue <> "C" Then
            Dim colHr2K As New miCol(df, "HR2_K", "HR2", 23, False, alin.izquierda, "[%]", True, False, Color.Blue, "", False)
        End If

        ' Each heating column from here on is skipped when cmbUso is "R". The heating set has no
        ' QS column, so it has one column fewer than the cooling set.
        If cmbUso.SelectedValue <> "R" Then
            Dim colQtH As New miCol(df, "QT_H", " QT", 30, False, alin.izquierda, "[kW]", True, False, Color.Red, "N2", False)
        End If

        If cmbUso.SelectedValue <> "R" Then
            Dim colVwH As New miCol(df, "VW_H", "VW", 30, False, alin.izquierda, "[l/h]", True, False, Color.Red, "", False)
        End If

        If cmbUso.SelectedValue <> "R" Then
            Dim colPawH As New miCol(df, "PAW_H", "∆pW", 30, False, alin.izquierda, "[kPa]", True, False, Color.Red, "N1", False)
        End If

        If cmbUso.SelectedValue <> "R" Then
            Dim colTw2H As New miCol(df, "TW2_H", "tW2", 30, False, alin.izquierda, "[°C]", True, False, Color.Red, "N1", False)
        End If
        If cmbUso.SelectedValue <> "R" Then
            Dim colTl2H As New miCol(df, "TL2_H", "tL2", 30, False, alin.izquierda, "[°C]", True, False, Color.Red, "N1", False)
        End If

        If cmbUso.SelectedValue <> "R" Then
            Dim colHr2H As New miCol(df, "HR2_H", "HR2", 23, False, alin.izquierda, "[%]", True, False, Color.Red, "", False)
        End If


        ' Runs after every column has been created, so reCol sees the final column set for the
        ' current use.
        df.reCol(df.Width - 1)


    End Sub

    'GRID****************************************************************************************************************
    Private Sub DGdView_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModelsNBS.CellMouseDoubleClick
        '**************************
        'SELECCIONDA LA FORMA DE CONTROL CON LA QUE SE DA ALTA EL PRODUCTO EN LOS DOCUMENTOS
        If Not withBIMLinear Then

            ' A double-click on a row or column header reports an index of -1, and that must not
            ' add anything.
            If e.ColumnIndex < 0 Then Exit Sub
            If e.RowIndex < 0 Then Exit Sub

            ' Asks for confirmation first, and only a Yes answer adds the model. Any other result
            ' leaves AlmacenNBS unchanged.
            Dim aviso As New frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)
            aviso.ShowDialog()

            If aviso.DialogResult = DialogResult.Yes Then
                ' AutoMapper copies the NBSDTO bound to the current row into a new ListadoNbsDTO,
                ' so later edits to the stored entry do not touch the grid's data.
                Dim modeloDTO As ListadoNbsDTO = AutoMapper.Mapper.Map(Of ListadoNbsDTO)(CType(dgModelsNBS.CurrentRow.DataBoundItem, NBSDTO))
                ' The new ID is the highest existing ID plus one, padded with zeros to four
                ' digits. For example, a maximum of "0012" gives "0013". Fixed-width text keeps
                ' the string order the same as the numeric order up to 9999.
                modeloDTO.ID = (AlmacenNBS.Max(Function(item) item.ID) + 1).ToString.PadLeft(4, "0"c)
                AlmacenNBS.Add(modeloDTO)
            End If
            ' Disposed only after DialogResult has been read, because the form object is still
            ' needed for that check.
            aviso.Dispose()
        End If

    End Sub
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModelsNBS.CurrentCellChanged
        Try

            ' An empty grid has no current row, so the detail sheet is not touched.
            If dgModelsNBS.Rows.Count <= 0 Then Exit Sub

            Dim md As NBSDTO
            ' The grid rows are bound to NBSDTO objects, and DataBoundItem is converted to that
            ' type implicitly.
            md = dgModelsNBS.CurrentRow.DataBoundItem

            CARGAFICHA(md)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Every box is blanked first. Fields that do not apply to the model's use then show nothing
    ''' instead of the previous model's values. For example, the heating boxes stay empty for USO
    ''' "R".
    ''' </summary>
    Sub CARGAFICHA(ByVal Model As NBSDTO)

        Try

            txtVelocidadr.Text = ""
            txtPSr.Text = ""
            txtVMHr.Text = ""
            txtVLSr.Text = ""

            txtLWAr.Text = ""
            txt63st.Text = ""
            txt125st.Text = ""
            txt250st.Text = ""
            txt500st.Text = ""
            txt1000st.Text = ""
            txt2000st.Text = ""
            txt4000st.Text = ""
            txt8000st.Text = ""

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

            txtVelocidadr.Text = Model.VELOCIDAD.ToString("#0")
            txtPSr.Text = Model.PS.ToString("#0")
            txtVMHr.Text = Model.VZU.ToString("#0")
            ' Converts the air flow from m³/h to l/s by dividing by 3.6. For example, 720 m³/h
            ' shows as "200.0".
            txtVLSr.Text = Math.Round((Model.VZU / 3.6), 1).ToString("#0.0")

            txtLWAr.Text = Model.LWA.ToString("#0")
            ' The octave-band levels go through CDbl before formatting, so fields that are not
            ' Double still format the same way as "#0".
            txt63st.Text = CDbl(Model.F63).ToString("#0")
            txt125st.Text = CDbl(Model.F125).ToString("#0")
            txt250st.Text = CDbl(Model.F250).ToString("#0")
            txt500st.Text = CDbl(Model.F500).ToString("#0")
            txt1000st.Text = CDbl(Model.F1000).ToString("#0")
            txt2000st.Text = CDbl(Model.F2000).ToString("#0")
            txt4000st.Text = CDbl(Model.F4000).ToString("#0")
            txt8000st.Text = CDbl(Model.F8000).ToString("#0")

            ' The cooling fields (_K) fill the _F boxes only when USO is not "C". Each condition
            ' is checked separately, but they all give the same result.
            If Model.USO <> "C" Then
                txtTEWr_F.Text = Model.TW1_K.ToString("#0.0")
            End If

            If Model.USO <> "C" Then
                txtTSWr_F.Text = Model.TW2_K.ToString("#0.0")
            End If
            If Model.USO <> "C" Then
                txtTEAr_F.Text = Model.TR_K.ToString("#0.0")
            End If
            If Model.USO <> "C" Then
                txtTSAr_F.Text = Model.TL2_K.ToString("#0.0")
            End If
            If Model.USO <> "C" Then
                txtHRr_F.Text = Model.HR_K.ToString("#0")
            End If
            If Model.USO <> "C" Then
                txtHRSr_F.Text = Model.HR2_K.ToString("#0")
            End If
            If Model.USO <> "C" Then
                txtCWr_F.Text = Model.VW_K.ToString("#0")
            End If
            If Model.USO <> "C" Then
                txtQS_F.Text = Model.QS_K.ToString("#0.00")
            End If
            If Model.USO <> "C" Then
                txtQT_F.Text = Model.QT_K.ToString("#0.00")
            End If
            If Model.USO <> "C" Then
                txtAPWr_F.Text = Model.PAW_K.ToString("#0.0")
            End If


            ' The heating fields (_H) fill the _C boxes only when USO is not "R". There is no QS
            ' box for heating.
            If Model.USO <> "R" Then
                txtTEWr_C.Text = Model.TW1_H.ToString("#0.0")
            End If
            If Model.USO <> "R" Then
                txtTSWr_C.Text = Model.TW2_H.ToString("#0.0")
            End If
            If Model.USO <> "R" Then
                txtTEAr_C.Text = Model.TR_H.ToString("#0.0")
            End If
            If Model.USO <> "R" Then
                txtTSAr_C.Text = Model.TL2_H.ToString("#0.0")
            End If
            If Model.USO <> "R" Then
                txtHRr_C.Text = Model.HR_H.ToString("#0")
            End If
            If Model.USO <> "R" Then
                txtHRSr_C.Text = Model.HR2_H.ToString("#0")
            End If
            If Model.USO <> "R" Then
                txtCWr_C.Text = Model.VW_H.ToString("#0")
            End If
            If Model.USO <> "R" Then
                txtQT_C.Text = Model.QT_H.ToString("#0.00")
            End If
            If Model.USO <> "R" Then
                txtAPWr_C.Text = Model.PAW_H.ToString("#0.0")
            End If


            txtPowr.Text = CDbl(Model.POTENCIA).ToString("#0")
            ' The format "#0.00#" shows two or three decimals. For example, 0.5 shows as "0.50"
            ' and 1.234 as "1.234".
            txtSpfr.Text = CDbl(Model.SFP).ToString("#0.00#")

            ' Reached only if every field above formatted without an exception. It passes the
            ' result panel's Tag to Botonera.
            Botonera.BontonClick(spnResultado.Tag)

        Catch ex As clsError
            ' A clsError passes up unchanged. Any other exception is wrapped in the shared
            ' objError before it is thrown, so callers only see clsError.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub

    ''' <summary>
    ''' A path that does not exist is replaced by an empty string before it is passed to the viewer.
    ''' </summary>
    Private Sub Navegar(ByVal archivo As String)
        Try

            visorHtml.Navigate(If(System.IO.File.Exists(archivo), archivo, ""))

        Catch ex As datos.Excepcion.clsError
            ' A clsError is shown directly. Other exceptions are attached to objError with
            ' "Configurador" as the annex text and shown through the same msgError.
            msgError(ex)

        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try


    End Sub


End Class
