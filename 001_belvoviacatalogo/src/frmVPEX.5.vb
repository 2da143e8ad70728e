' Shows calculated regulator rows from dtReguladores in the dgSeleccion grid and fills a detail
' sheet for the selected row. Grid columns come in two layouts: single-value columns, or paired
' min/max (_bis) columns when a second air flow or speed was entered. Selecting a cell reloads the
' sheet through CARGAFICHA, and FiltroSi/FILTRO add equality clauses to the view's RowFilter.
' fichaRevisada orders and checks the input boxes before a calculation. Option Compare Text makes
' the string comparisons with "=" here case-insensitive, and comparing a Text property with a
' number converts the text to Double.
Option Compare Text

Imports System.Data.SqlClient
Imports System.IO
Imports BELVOVIA.Calculators
Imports BELVOVIA.Calculators.SLDTO
Imports BELVOVIA.datos
Imports BELVOVIA.datos.Excepcion
Imports BELVOVIA.controles
Imports BELVOVIA.PIM.API.Client

Partial Public Class frmVPEX

    Inherits frmBaseA


#Region "Propiedades"
#End Region

#Region "Metodos"
    ''' <summary>
    ''' Rebinds the grid to a new table. When there is no table the sheet toolbar is hidden. The
    ''' default view is sorted by the misFiltros column names joined with commas only when the table
    ''' has rows.
    ''' </summary>
    Protected Sub actDatos(dgw As miDGW, tabla As DataTable)
        Try
            tsFicha.Visible = Not IsNothing(tabla)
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

    ''' <summary>
    ''' Rebuilds every column from scratch. When txtVsBis and txtVzuBis are both zero, VZU, VK and
    ''' the two LWA values get one column each. Otherwise each gets a "-" column bound to its _bis
    ''' field next to a "+" column bound to the main field. Both boxes must hold numeric text here,
    ''' because an empty box fails the conversion; fichaRevisada fills empty boxes with 0.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)
        Dim modelo = New miCol(df, "MODELO", "", 40, True, alin.Left, "", True, True, Nothing, "", False)
        Dim NW = New miCol(df, "NW", "NW", 35, True, alin.Left, "", True, True, Nothing, "", False)

        If txtVsBis.Text = 0 And CInt(txtVzuBis.Text) = 0 Then
            Dim Vzu = New miCol(df, "VZU", "V", 35, False, alin.Right, "[m³/h]", True, False, Nothing, "", False)
        Else
            Dim VzuB = New miCol(df, "VZU_BIS", "V -", 35, False, alin.Right, "Vzu min [m³/h]", True, False, Nothing, "", False)
            Dim Vzu = New miCol(df, "VZU", "V +", 35, False, alin.Right, "Vzu max [m³/h]", True, False, Nothing, "", False)
        End If

        If txtVsBis.Text = 0 And CInt(txtVzuBis.Text) = 0 Then
            Dim VK = New miCol(df, "VK", "vk", 35, False, alin.Right, "[m/s]", True, False, Nothing, "", False)
        Else
            Dim VkB = New miCol(df, "VK_BIS", "vk -", 35, False, alin.Right, "Vs min [m/s]", True, False, Nothing, "", False)
            Dim VK = New miCol(df, "VK", "vk +", 35, False, alin.Right, "Vs max [m/s]", True, False, Nothing, "", False)
        End If

        Dim AP = New miCol(df, "AP", "Δpt", 35, False, alin.Right, "[Pa]", True, False, Nothing, "", False)

        If txtVsBis.Text = 0 And CInt(txtVzuBis.Text) = 0 Then
            Dim LWAst = New miCol(df, "LWAst", "Lwa[st]", 35, False, alin.Right, "[dB(A)]", True, False, Nothing, "", False)
            Dim LWAab = New miCol(df, "LWAab", "Lwa[ab]", 35, False, alin.Right, "[dB(A)]", True, False, Nothing, "", False)
        Else
            Dim LWAstB = New miCol(df, "LWAst_bis", "Lwa[st] -", 35, False, alin.Right, "[dB(A)]", True, False, Nothing, "", False)
            Dim LWAst = New miCol(df, "LWAst", "Lwa[st] +", 35, False, alin.Right, "[dB(A)]", True, False, Nothing, "", False)
            Dim LWAabB = New miCol(df, "LWAab_bis", "Lwa[ab] -", 35, False, alin.Right, "[dB(A)]", True, False, Nothing, "", False)
            Dim LWAab = New miCol(df, "LWAab", "Lwa[ab] +", 35, False, alin.Right, "[dB(A)]", True, False, Nothing, "", False)
        End If

        df.reCol(pnGrid.Width - 15)

    End Sub

    ''' <summary>
    ''' Runs when the current cell changes. The grid row index is resolved through DefaultView, so
    ''' the row matches the current sort and filter rather than the table order. Any exception,
    ''' including one from CARGAFICHA, ends here without a message.
    ''' </summary>
    Private Sub Gd_move(ByVal sender As Object, ByVal e As EventArgs) Handles dgSeleccion.CurrentCellChanged
        Try
            If dtReguladores.Rows.Count <= 0 Then
                Return
            End If
            Dim Lin As DataRow = dtReguladores.DefaultView(dgSeleccion.CurrentRow.Index).Row
            Call CARGAFICHA(Lin)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) _
                                            Handles dgSeleccion.CellMouseDoubleClick

        ' Reacts only when withBIMLinear is off and the double-click hits a data cell. Header
        ' clicks give an index of -1. After the confirmation dialog, a Yes answer passes the
        ' current view row to almacenVPEX.cargaUno, and the dialog is disposed either way.
        If Not superFrm.withBIMLinear AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim frmaviso As New frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)
            frmaviso.ShowDialog()
            If frmaviso.DialogResult = DialogResult.Yes Then
                almacenVPEX.cargaUno(dtReguladores.DefaultView(dgSeleccion.CurrentRow.Index).Row)
            End If
            frmaviso.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Copies every value of one result row into the sheet's labels. A zero VZU_bis means the row
    ''' has no minimum case: the minimum panel's controls are hidden and both panels switch to
    ''' double size. Otherwise the minimum controls are shown at normal size.
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try

            If Lin("VZU_bis").ToString = 0 Then
                For Each c As Control In pnMinimo.Controls
                    c.Visible = False
                Next
                pnMaximo.tamano = tamano.Doble
                pnMinimo.tamano = tamano.Doble
            Else
                For Each c As Control In pnMinimo.Controls
                    c.Visible = True
                Next
                pnMinimo.tamano = tamano.Normal
                pnMaximo.tamano = tamano.Normal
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

            txtVZUmin.Text = String.Format("{0:#,##0}", Lin("VZUmin").ToString)
            txtVZUMax.Text = String.Format("{0:#,##0}", Lin("VZUmax").ToString)

            ' The sheet panel is shown only after all fields are filled. The regulation data and
            ' the result button then follow from the same row.
            pnEIK.Visible = True

            sacaRegulacion(Lin)

            Botonera.BontonClick(spnResultado.Tag)

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' An empty Valor clears both the filter and its description. Otherwise the clause is appended
    ''' with AND, so filters build up. For example, "MODELO='A'" plus "NW=100" gives "MODELO='A' AND
    ''' NW=100". The total label always shows the count after filtering.
    ''' </summary>
    Public Sub FILTRO(ByVal Valor As String, ByVal Texto As String)

        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtReguladores.DefaultView.RowFilter = ""
            Else
                If dtReguladores.DefaultView.RowFilter <> "" Then
                    Valor = " AND " + Valor
                End If
                dtReguladores.DefaultView.RowFilter += Valor
                msjFiltro.Text += Texto
            End If
            msjTotal.Text = SacaError("5203", textosTB) + ":" & dtReguladores.DefaultView.Count
        Catch ex As Exception
            msgError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Builds an equality filter from the current cell's value. It does this only when the cell's
    ''' column is listed in misFiltros and that column has no clause yet.
    ''' </summary>
    Private Sub FiltroSi()

        Try
            If dtReguladores.DefaultView.Count < 1 Then
                Return
            End If
            Dim valor As String = ""
            Dim valorTexto As String = ""
            Dim celda As DataGridViewCell = dgSeleccion.CurrentCell
            Dim campo As String = celda.DataGridView.Columns(celda.ColumnIndex).Name
            Dim NomCol As String = celda.DataGridView.Columns(celda.ColumnIndex).HeaderText
            If Array.Exists(misFiltros, Function(f) f = campo) Then
                ' " AND " is put in front of the whole filter so the first clause matches too. For
                ' example, the filter "NW=100" becomes " AND NW=100", which contains " AND NW=",
                ' so a second NW clause is not added.
                If Not ((" AND " & dtReguladores.DefaultView.RowFilter).Contains(" AND " & campo & "=")) Then
                    ' String values are quoted, with their apostrophes doubled. Other values are
                    ' written with the invariant culture so decimals use a point. The readable
                    ' text uses the column header and the current culture.
                    If celda.ValueType.Name = "String" Then
                        valor = String.Format("{0}='{1}'", campo, Convert.ToString(celda.Value).Replace("'", "''"))
                    Else
                        valor = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", campo, celda.Value)
                    End If
                    valorTexto = String.Format("{0}={1} ", NomCol, celda.Value)
                End If
            End If
            If valor <> "" Then
                FILTRO(valor, valorTexto)
            End If

        Catch ex As Exception
            msgError(ex.Message)
        End Try


    End Sub


#Region "FICHA"

    Private Sub Navegar(ByVal fichero As String)

        Try
            ' A path that does not exist sends the viewer to an empty address instead of the file.
            visorHtml.Navigate(If(File.Exists(fichero), fichero, ""))
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Normalises the input boxes and then validates them, throwing on the first failing field
    ''' after giving it focus. The empty-to-0 steps come first because the later comparisons convert
    ''' the text to numbers and would fail on empty text.
    ''' </summary>
    Private Sub fichaRevisada()


        Try
            'Corrección de vzu

            limitesForm()

            If txtVzu.Text = "" Then
                txtVzu.Text = 0
            End If

            If txtVzuBis.Text = "" Then
                txtVzuBis.Text = 0
            End If

            ' A value typed only in the second box is moved to the first, and the duplicate is
            ' then cleared. For example, Vzu 0 and Vzu bis 300 become Vzu 300 and Vzu bis 0.
            If txtVzu.Text = 0 And txtVzuBis.Text <> 0 Then
                txtVzu.Text = txtVzuBis.Text
            End If

            ' This compares the two texts, not their numeric values, so "100" and "100.0" are not
            ' treated as equal here.
            If txtVzu.Text = txtVzuBis.Text Then
                txtVzuBis.Text = 0
            End If

            ' Swaps the values so that the main box always holds the larger one. For example, 200
            ' and 500 become 500 and 200, which matches the "+" (max) and "-" (min) column
            ' headers.
            If CDbl(txtVzu.Text) < CDbl(txtVzuBis.Text) Then


                Dim w1 As Integer = txtVzu.Text
                Dim w2 As Integer = txtVzuBis.Text
                txtVzu.Text = w2
                txtVzuBis.Text = w1
            End If

            If txtVs.Text = "" Then
                txtVs.Text = 0
            End If

            If txtVsBis.Text = "" Then
                txtVsBis.Text = 0
            End If

            If txtVs.Text = 0 And txtVsBis.Text <> 0 Then
                txtVs.Text = txtVsBis.Text
            End If

            If txtVs.Text = txtVsBis.Text Then
                txtVsBis.Text = 0
            End If

            If CDbl(txtVs.Text) < CDbl(txtVsBis.Text) Then


                Dim w1 As Double = txtVs.Text
                Dim w2 As Double = txtVsBis.Text
                txtVs.Text = w2
                txtVsBis.Text = w1
            End If

            If txtApt.Text = "" Then
                txtApt.Text = 0
            End If

            If txtLwaST.Text = "" Then
                txtLwaST.Text = 0
            End If

            If txtLwaAB.Text = "" Then
                txtLwaAB.Text = 0
            End If
            ' The first entry of cmbCalculo validates air flow. Any other entry validates speed.
            ' In either case the main value is required and must pass its limits, while the second
            ' value is checked only when it is non-zero.
            If cmbCalculo.SelectedIndex = 0 Then

                If txtVzu.Text = 0 Then
                    txtVzu.Focus()
                    Throw New Exception(SacaError("5201", textosTB) + " Vzu +" + vbCrLf + vbCrLf + txtVzu.limiteText)
                End If

                If Not txtVzu.LimitesMira(0, 0, False) Then
                    txtVzu.Focus()
                    Throw New Exception(SacaError("5201", textosTB) + " Vzu +" + vbCrLf + vbCrLf + txtVzu.limiteText)
                End If

                If txtVzuBis.Text <> 0 Then
                    If Not txtVzuBis.LimitesMira(0, 0, False) Then
                        txtVzuBis.Focus()
                        Throw New Exception(SacaError("5201", textosTB) + " Vzu -" + vbCrLf + vbCrLf + txtVzuBis.limiteText)
                    End If
                End If


            Else

                If txtVs.Text = 0 Then
                    txtVs.Focus()
                    Throw New Exception(SacaError("5201", textosTB) + " Vs +" + vbCrLf + vbCrLf + txtVs.limiteText)
                End If

                If Not txtVs.LimitesMira(0, 0, False) Then
                    txtVs.Focus()
                    Throw New Exception(SacaError("5201", textosTB) + " Vs +" + vbCrLf + vbCrLf + txtVs.limiteText)
                End If

                If txtVsBis.Text <> 0 Then
                    If Not txtVsBis.LimitesMira(0, 0, False) Then
                        txtVsBis.Focus()
                        Throw New Exception(SacaError("5201", textosTB) + " Vs -" + vbCrLf + vbCrLf + txtVsBis.limiteText)
                    End If
                End If


            End If


            ' Pressure drop is always required and limit-checked. The two sound power values are
            ' optional and are checked only when non-zero.
            If txtApt.Text = 0 Then
                txtApt.Focus()
                Throw New Exception(SacaError("5201", textosTB) + " Apt " + vbCrLf + vbCrLf + txtApt.limiteText)
            End If

            If Not txtApt.LimitesMira(0, 0, False) Then
                txtApt.Focus()
                Throw New Exception(SacaError("5201", textosTB) + " Apt " + vbCrLf + vbCrLf + txtApt.limiteText)
            End If

            If txtLwaST.Text <> 0 Then
                If Not txtLwaST.LimitesMira(0, 0, False) Then
                    txtLwaST.Focus()
                    Throw New Exception(SacaError("5201", textosTB) + " Lwa (ST) " + vbCrLf + vbCrLf + txtLwaST.limiteText)
                End If
            End If

            If txtLwaAB.Text <> 0 Then
                If Not txtLwaAB.LimitesMira(0, 0, False) Then
                    txtLwaAB.Focus()
                    Throw New Exception(SacaError("5201", textosTB) + " Lwa (AB) " + vbCrLf + vbCrLf + txtLwaAB.limiteText)
                End If
            End If

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

#End Region

#End Region



End Class
