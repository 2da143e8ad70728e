' Manages the CNV form's housing (carcasa) and LG editing and its links to other windows.
' miAlmacen opens or reuses the warehouse form, and lanzame fills the inputs from a project row
' and recalculates. The housing panel works as a sequence: btnCarcasa_Click fills it,
' txtLG_TextChanged rebuilds the housing options while LG is edited, and btnAceptar_Click writes
' the result back to the selected grid DTO. ObjToRow copies a DTO into a detached row so the
' iModel helpers can read and rewrite it. Option Compare Text makes the string comparisons here,
' such as "CNV" and "frmProyecto", case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports BELVOVIA.Reports.Catalogo.DTO.Lw.Cnv
Imports belvovia.controles
Imports SelroLix.DTOs

Partial Public Class frmCNV
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' When Proyecto is 0, at most one CNV warehouse window is kept among the MDI children, and an
    ''' open one is restored instead of creating another. Otherwise a modal copy in mode 9 is shown
    ''' and disposed once it closes.
    ''' </summary>
    Public Sub miAlmacen()
        Dim cC As Form
        Dim miform As Form
        If Proyecto = 0 Then
            For Each cC In MdiParent.MdiChildren
                If TypeOf cC Is frmAlmacenCNV Then
                    If CType(cC, frmAlmacenCNV).miProducto = "CNV" Then
                        cC.Show()
                        cC.Focus()
                        CType(cC, frmAlmacenCNV).WindowState = FormWindowState.Normal
                        Exit Sub
                    End If
                End If
            Next
            miform = New frmAlmacenCNV(Almacen, "CNV", 0)
            miform.MdiParent = Me.ParentForm
            miform.Show()
            miform.Focus()
        Else
            'Si la llamada viene de ProyeccItem, lanzo aquí la mini
            Dim miform2 = New frmAlmacenCNV(Almacen, "CNV", 9)
            miform2.ShowDialog()
            miform2.Focus()
            miform2.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Acts only when the caller form is named frmProyecto; any other caller leaves the form
    ''' untouched.
    ''' </summary>
    Public Sub lanzame(ByVal lin As DataRow)
        Try
            If llamado.Name = "frmProyecto" Then
                cmbModelo.SelectedItem = lin.Item("MODELO").ToString
                txtB.Text = lin.Item("B").ToString
                txtH.Text = lin.Item("H").ToString
                txtL.Text = lin.Item("L").ToString
                ' _LG and _CARCASA go to fields rather than controls, so no LG or housing control
                ' events fire here.
                _LG = lin.Item("LG") 'En este caso. mantenemos el valor
                _CARCASA = lin.Item("CARCASA").ToString
                txtAltitud.Text = lin.Item("ALTITUD").ToString
                cmbCalculo.SelectedValue = "flow"
                ' The temperatures are shown with at most one decimal, e.g. 12.34 becomes "12.3"
                ' and 12 becomes "12".
                txtTEW_C.Text = Format(CDbl(lin.Item("TEW_C").ToString), "#0.#")
                txtTSW_C.Text = Format(CDbl(lin.Item("TSW_C").ToString), "#0.#")
                txtTR_C.Text = Format(CDbl(lin.Item("Traum_C").ToString), "#0.#")
                txtVW_C.Text = Format(CInt(lin.Item("Vw_C").ToString), "#0")
                cmbRemate.SelectedValue = lin.Item("EJECUCION")
                cmbRejSop.SelectedValue = lin.Item("SOPORTEREJILLA")
                cmbRej.SelectedValue = lin.Item("REJILLA")
                cmbAisla.SelectedValue = lin.Item("AISLAMIENTO")
                cmbBocas.SelectedValue = lin.Item("BOCA")
                cmbBocasDia.SelectedValue = lin.Item("BOCADIAMETRO")
                cmbPosCnxW.SelectedValue = lin.Item("POSICIONCONEXIONES")
                cmbCnxW.SelectedValue = lin.Item("CNXHIDRAULICA")
                ' REGHIDRAULICA packs two selections: its first two characters choose the valve
                ' and its third the actuator, e.g. "ABC" gives "AB" and "C". A value shorter than
                ' three characters makes Substring throw, which ends in msgError.
                cmbValW.SelectedValue = lin.Item("REGHIDRAULICA").ToString.Substring(0, 2)
                cmbActW.SelectedValue = lin.Item("REGHIDRAULICA").ToString.Substring(2, 1)
                cmbCnxElectrica.SelectedValue = lin.Item("CONTROL")
                cmbPatas.SelectedValue = lin.Item("PATASNIVELACION")
                cmbTapa.SelectedValue = lin.Item("TAPA")

                ' Calcula runs only after every field is set. Any failure above is shown, and
                ' leaves the remaining fields unset and skips Calcula.
                BringToFront()
                Calcula()
            End If

        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    Private Sub btnCarcasa_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCarcasa.Click
        ' The panel opens only when the current grid row is bound to a DTO. Its L becomes the
        ' minimum allowed LG.
        If Not IsNothing(CType(dgModels.CurrentRow.DataBoundItem, CnvDTO)) Then
            Dim o = CType(dgModels.CurrentRow.DataBoundItem, CnvDTO)
            txtLG.limiteMinimo = o.L
            IniCmbCarcasa(CInt(txtLG.limiteMinimo), o.LG)
            ' Setting the text raises txtLG_TextChanged, which rebuilds the housing list and
            ' resets it to "S". The DTO's housing is therefore selected only after this line.
            txtLG.Text = o.LG
            cmbCarcasa.SelectedValue = o.CARCASA
            pnCarcasa.Visible = True
        End If
    End Sub


    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click

        Try
            ' An empty or zero LG skips the limit check. Any other value outside txtLG's limits
            ' stops the accept with an error that includes the allowed range.
            If txtLG.Text <> "" AndAlso txtLG.Text <> 0 AndAlso txtLG.LimitesMira(0, 0, False) = False Then
                txtLG.Focus()
                Throw New Exception(String.Format("{0} LG {1}{2}", SacaError("5201", textosTB), vbNewLine & vbNewLine, txtLG.limiteText))
            End If

            Dim dr As DataRow
            Dim o = CType(dgModels.CurrentRow.DataBoundItem, CnvDTO)
            dr = ObjToRow(o)
            'Procede
            If If(txtLG.Text <> "", CInt(txtLG.Text), 0) >= iModel.revisaLG(dr) Then

                dr("LG") = txtLG.Text
                dr("CARCASA") = cmbCarcasa.SelectedValue
                ' LG and housing are written before code, measures and text are derived, because
                ' these helpers read them from the same row.
                dr("CODIGO") = iModel.creaCodigo(dr)
                dr("MEDIDAS") = iModel.creaMedidas(dr("BOCADIAMETRO"), dr("H"), dr("LG"), dr("B"))

                dr("TEXTO") = iModel.sacaTexto(dr)

                ' dr belongs to a throwaway table, so the results reach the grid only by being
                ' copied back into the bound DTO.
                o.LG = dr("LG")
                o.CARCASA = dr("CARCASA")
                o.CODIGO = dr("CODIGO")
                o.MEDIDAS = dr("MEDIDAS")
                o.TEXTO = dr("TEXTO")
                dgModels.Refresh()

                pnCarcasa.Visible = False
                btnCancelar.PerformClick()
            End If

        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub txtLG_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtLG.TextChanged
        Try
            ' Runs on every edit of LG. Any exception is ignored and the housing list keeps its
            ' previous items, for example when CInt rejects non-numeric text.
            Dim dr As DataRow = ObjToRow(CType(dgModels.CurrentRow.DataBoundItem, CnvDTO))
            Dim lg As Int32 = If(txtLG.Text <> "", CInt(txtLG.Text), 0)
            IniCmbCarcasa(dr("L"), lg)
        Catch pEx As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sizes M, L and R are offered only when LG exceeds nl. With nl = 1000, an LG of 1000 offers
    ''' only S, while 1200 offers S, M, L and R. "S" is always present and preselected.
    ''' </summary>
    Public Sub IniCmbCarcasa(ByVal nl As Int32, ByVal lg As Int32)
        Try
            Dim lCmbs As New List(Of controles.comun.cmbItems)
            lCmbs.Add(New controles.comun.cmbItems("S", ""))
            If lg > nl Then
                lCmbs.Add(New controles.comun.cmbItems("M", ""))
                lCmbs.Add(New controles.comun.cmbItems("L", ""))
                lCmbs.Add(New controles.comun.cmbItems("R", ""))
            End If
            IniCombo(cmbCarcasa, lCmbs, "S")
        Catch pEx As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = pEx
            msgError(objError)
        End Try
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
        pnCarcasa.Visible = False
    End Sub

    ''' <summary>
    ''' Each call builds a new table whose columns are all strings, then returns a row that is never
    ''' added to it. Later edits to the row leave both the DTO and the table unchanged.
    ''' </summary>
    Public Function ObjToRow(ByVal o As CnvDTO) As DataRow
        Dim dt As New DataTable()
        dt.TableName = "CNV"
        dt.Columns.Add("Modelo", GetType(String))
        dt.Columns.Add("B", GetType(String))
        dt.Columns.Add("H", GetType(String))
        dt.Columns.Add("L", GetType(String))
        dt.Columns.Add("LN", GetType(String))
        dt.Columns.Add("LG", GetType(String))
        dt.Columns.Add("GAMA", GetType(String))
        dt.Columns.Add("ANCHURA", GetType(String))
        dt.Columns.Add("MEDIDAS", GetType(String))
        dt.Columns.Add("CARCASA", GetType(String))
        dt.Columns.Add("SOPORTEREJILLA", GetType(String))
        dt.Columns.Add("REJILLA", GetType(String))
        dt.Columns.Add("BOCA", GetType(String))
        dt.Columns.Add("BOCADIAMETRO", GetType(String))
        dt.Columns.Add("POSICIONCONEXIONES", GetType(String))
        dt.Columns.Add("CNXHIDRAULICA", GetType(String))
        dt.Columns.Add("REGHIDRAULICA", GetType(String))
        dt.Columns.Add("CONTROL", GetType(String))
        dt.Columns.Add("EJECUCION", GetType(String))
        dt.Columns.Add("AISLAMIENTO", GetType(String))
        dt.Columns.Add("PATASNIVELACION", GetType(String))
        dt.Columns.Add("TAPA", GetType(String))
        dt.Columns.Add("ALTITUD", GetType(String))
        dt.Columns.Add("TRAUM_C", GetType(String))
        dt.Columns.Add("TEW_C", GetType(String))
        dt.Columns.Add("TSW_C", GetType(String))
        dt.Columns.Add("VW_C", GetType(String))
        dt.Columns.Add("QK_C", GetType(String))
        dt.Columns.Add("APW_C", GetType(String))
        dt.Columns.Add("CODIGO", GetType(String))
        dt.Columns.Add("TEXTO", GetType(String))
        dt.Columns.Add("DLLVERSION", GetType(String))
        dt.Columns.Add("PRECIO", GetType(String))
        dt.Columns.Add("PG", GetType(String))
        dt.AcceptChanges()
        Dim r As DataRow = dt.NewRow
        ' Column names are matched without regard to case, so "MODELO" finds the "Modelo" column
        ' added above.
        r("MODELO") = o.MODELO
        r("B") = o.B
        r("H") = o.H
        r("L") = o.L
        r("LN") = o.LN
        r("LG") = o.LG
        r("GAMA") = o.GAMA
        r("ANCHURA") = o.ANCHURA
        r("MEDIDAS") = o.MEDIDAS
        r("CARCASA") = o.CARCASA
        r("SOPORTEREJILLA") = o.SOPORTEREJILLA
        r("REJILLA") = o.REJILLA
        r("BOCA") = o.BOCA
        r("BOCADIAMETRO") = o.BOCADIAMETRO
        r("POSICIONCONEXIONES") = o.POSICIONCONEXIONES
        r("CNXHIDRAULICA") = o.CNXHIDRAULICA
        r("REGHIDRAULICA") = o.REGHIDRAULICA
        r("CONTROL") = o.CONTROL
        r("EJECUCION") = o.EJECUCION
        r("AISLAMIENTO") = o.AISLAMIENTO
        r("PATASNIVELACION") = o.PATASNIVELACION
        r("TAPA") = o.TAPA
        r("ALTITUD") = o.ALTITUD
        r("TRAUM_C") = o.TRAUM_C
        r("TEW_C") = o.TEW_C
        r("TSW_C") = o.TSW_C
        r("VW_C") = o.VW_C
        r("QK_C") = o.QK_C
        r("APW_C") = o.APW_C
        r("CODIGO") = o.CODIGO
        r("TEXTO") = o.TEXTO
        r("DLLVERSION") = o.DLLVERSION
        r("PRECIO") = o.PRECIO
        r("PG") = o.PG

        Return r
    End Function
End Class
