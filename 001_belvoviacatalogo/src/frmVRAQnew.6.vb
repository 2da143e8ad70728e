' Runs a selection screen whose grid shows the rows of dtReguladores through its DefaultView.
' fichaRevisada fills empty inputs with 0, orders each value pair and checks them. Estilo builds
' single or min/max result columns, depending on whether a second flow or velocity value is set.
' Moving the grid cursor loads the row into the detail panels via CARGAFICHA, and double-clicking
' can pass it to almacenVRAQ. FILTRO and FiltroSi narrow the view by joining column conditions
' with AND. clsError exceptions pass through unchanged, and others are wrapped in the shared
' objError.
Option Compare Text

Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports belvovia.controles
Imports System.IO
Imports belvovia.PIM.API.Client
Imports belvovia.PIM.API.Models
Imports belvovia.Calculators
Imports belvovia.Calculators.SLDTO

Partial Public Class frmVRAQnew
    Inherits frmBaseA

#Region " Declaraciones del formulario para el Proyecto "

    ''' <summary>
    ''' Rebuilds the grid columns from scratch, so calling it again after the inputs change replaces
    ''' the old layout rather than adding to it. MODELO, B, H and AP columns are built in every
    ''' case.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()

        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)

        With df
            Dim colModelo As New miCol(df, "MODELO", "", 25, True, alin.izq, "")
            Dim colB As New miCol(df, "B", "B", 25, True, alin.izq, "")
            Dim colH As New miCol(df, "H", "H", 25, True, alin.izq, "")


            ' Both tests compare the text with the number 0, so the boxes must hold numeric text,
            ' which fichaRevisada ensures by writing 0 into empty ones. A non-zero value in either
            ' second box switches on range mode, e.g. txtVzuBis=500 with txtVsBis=0 still gives
            ' the "V -"/"V +" pair.
            If txtVsBis.Text = 0 And CInt(txtVzuBis.Text) = 0 Then
                Dim colVzu As New miCol(df, "VZU", "V", 25, False, alin.der, "[m³/h]", True, False)

            Else
                ' In range mode the *_BIS fields carry the minimum and the plain fields the
                ' maximum, matching the order fichaRevisada enforces on the inputs.
                Dim colVzuMin As New miCol(df, "VZU_BIS", "V -", 25, False, alin.der, "Vzu min [m³/h]", True, False)
                Dim colVzuMax As New miCol(df, "VZU", "V +", 25, False, alin.der, "Vzu max [m³/h]", True, False)

            End If
            If txtVsBis.Text = 0 And CInt(txtVzuBis.Text) = 0 Then
                Dim colVk As New miCol(df, "VK", "vk", 25, False, alin.der, "[m/s]", True, False)
            Else
                Dim colVkMin As New miCol(df, "VK_BIS", "vk -", 25, False, alin.der, "Vs min [m/s]", True, False)
                Dim colVkMax As New miCol(df, "VK", "vk +", 25, False, alin.der, "Vs max [m/s]", True, False)
            End If

            Dim colAp As New miCol(df, "AP", "Δpt", 25, False, alin.der, "[Pa]", True, False)
            If txtVsBis.Text = 0 And CInt(txtVzuBis.Text) = 0 Then
                Dim colLwaSt As New miCol(df, "LWAst", "Lwa[st]", 25, False, alin.der, "[dB(A)]", True, False)
                Dim colLwaAb As New miCol(df, "LWAab", "Lwa[ab]", 25, False, alin.der, "[dB(A)]", True, False)
            Else
                Dim colLwaStMin As New miCol(df, "LWAst_bis", "Lwa[st] -", 25, False, alin.der, "[dB(A)]", True, False)
                Dim colLwaStMax As New miCol(df, "LWAst", "Lwa[st] +", 25, False, alin.der, "[dB(A)]", True, False)
                Dim colLwaAbMin As New miCol(df, "LWAab_bis", "Lwa[ab] -", 25, False, alin.der, "[dB(A)]", True, False)
                Dim colLwaAbMax As New miCol(df, "LWAab", "Lwa[ab] +", 25, False, alin.der, "[dB(A)]", True, False)
            End If

            ' Column widths are recomputed from the panel width less 17 pixels after all columns
            ' exist.
            .reCol((pnGrid.Width - 17))
        End With
    End Sub

    ''' <summary>
    ''' Fires whenever the current cell moves and keeps the detail panels in step with the selected
    ''' grid row.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgSeleccion.CurrentCellChanged
        Try
            If dtReguladores.Rows.Count <= 0 Then Exit Sub

            ' The index is taken from DefaultView, not the table, so after a sort or RowFilter the
            ' grid position still maps to the row actually shown. Any exception here, including
            ' those CARGAFICHA rethrows, is caught and dropped.
            Dim drwVista As Data.DataRow = dtReguladores.DefaultView(dgSeleccion.CurrentRow.Index).Row
            CARGAFICHA(drwVista)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub DataGridView1_CellMouseDoubleClick(sender As System.Object, e As DataGridViewCellMouseEventArgs) Handles dgSeleccion.CellMouseDoubleClick
        If Not withBIMLinear Then
            ' Clicks on row or column headers come with index -1 and are ignored.
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub

            ' The row is handed to almacenVRAQ.cargaUno only if the user answers Yes in the
            ' message 5206 dialog.
            Dim frmAviso As New frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)
            frmAviso.ShowDialog()
            If frmAviso.DialogResult = DialogResult.Yes Then
                almacenVRAQ.cargaUno(dtReguladores.DefaultView(dgSeleccion.CurrentRow.Index).Row)
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is released here
            ' explicitly.
            frmAviso.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Copies every result and octave-band value of the row into the detail labels, each *_bis
    ''' field going to its matching Bis label.
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As Data.DataRow)
        Try
            ' The text is compared with 0 as a number, so a row without a second flow value (0)
            ' hides the minimum panel's controls and collapses both panels. A DBNull field gives
            ' empty text, which cannot be converted, so the exception path is taken.
            If Lin("VZU_bis").ToString = 0 Then
                For Each ctl As Control In pnMinimo.Controls
                    ctl.Visible = False
                Next
                pnMaximo.tamano = tamano.SinAltura
                pnMinimo.tamano = tamano.SinAltura
            Else
                For Each ctl As Control In pnMinimo.Controls
                    ctl.Visible = True
                Next
                pnMinimo.tamano = tamano.DobleAltura
                pnMaximo.tamano = tamano.DobleAltura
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


            ' Only after the labels are filled does it call sacaRegulacion with the same row and
            ' then re-trigger the button whose key is stored in spnResultado.Tag.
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
    ''' An empty Valor clears both the filter and its description. Any other value is added to the
    ''' existing RowFilter, e.g. "B=300" then "H=200" gives "B=300 AND H=200".
    ''' </summary>
    Public Sub FILTRO(ByVal Valor As String, ByVal Texto As String) 'Filtra por lo que viene
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtReguladores.DefaultView.RowFilter = ""
            Else
                ' The first condition goes in bare, and later ones need the AND prefix for the
                ' expression to stay valid.
                If dtReguladores.DefaultView.RowFilter <> "" Then
                    Valor = " AND " + Valor
                End If
                dtReguladores.DefaultView.RowFilter += Valor
                msjFiltro.Text += Texto
            End If
            ' The count is read after filtering, so it shows how many rows remain visible. If the
            ' RowFilter setter rejects the expression, the error reaches msgError before msjFiltro
            ' or the count are updated.
            msjTotal.Text = SacaError("5203", textosTB) + ":" + CStr(dtReguladores.DefaultView.Count)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Adds a condition built from the current cell's column and value, but only for columns listed
    ''' in misFiltros and only once per column.
    ''' </summary>
    Private Sub FiltroSi()
        'este se usa para emparejar los datos de las restricciones
        Try

            Dim w As New ColumnaFiltro
            If dtReguladores.DefaultView.Count < 1 Then Exit Sub
            Dim wValor As String = ""
            Dim msj As String = ""

            Dim cel As DataGridViewCell = Me.dgSeleccion.CurrentCell
            w.nombre = cel.DataGridView.Columns(cel.ColumnIndex).Name
            Dim wTexto As String = cel.DataGridView.Columns(cel.ColumnIndex).HeaderText
            ' Prefixing " AND " to the current filter lets the first clause match too, e.g. filter
            ' "B=300" becomes " AND B=300", which contains " AND B=", so a second B condition is
            ' refused. String.Contains is ordinal, so this test is case-sensitive even under
            ' Option Compare Text.
            If Array.Exists(Me.misFiltros, AddressOf w.esColumna) AndAlso Not (" AND " & dtReguladores.DefaultView.RowFilter).Contains(" AND " & w.nombre & "=") Then
                If cel.ValueType.Name = "String" Then
                    ' Single quotes are doubled so a text value such as O'Neil stays one DataView
                    ' literal.
                    wValor = String.Format("{0}='{1}'", w.nombre, Convert.ToString(cel.Value).Replace("'", "''"))
                Else
                    ' Invariant culture writes decimals with a point, as DataView expressions
                    ' require, whatever the user's culture. The message on the next line keeps the
                    ' current culture's format.
                    wValor = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", w.nombre, cel.Value)
                End If
                msj = String.Format("{0}={1} ", wTexto, cel.Value)
            End If
            If wValor <> "" Then FILTRO(wValor, msj)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    Private Sub Navegar(file As String)
        Try
            ' A missing file is replaced by an empty address instead of being passed to the
            ' browser control.
            If Not IO.File.Exists(file) Then
                file = ""
            End If
            visorHtml.Navigate(file)
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    ''' <summary>
    ''' Normalises the inputs before a calculation and throws on the first value that is zero when
    ''' required or fails its limit check, after focusing that box. limitesForm is called first.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            limitesForm()
            If txtVzu.Text = "" Then txtVzu.Text = 0
            If txtVzuBis.Text = "" Then txtVzuBis.Text = 0
            ' A second value entered alone moves into the main box, e.g. Vzu=0, bis=800 becomes
            ' Vzu=800, bis=800, and the next test then clears bis to 0.
            If CDbl(txtVzu.Text) = 0 And CDbl(txtVzuBis.Text) <> 0 Then
                txtVzu.Text = txtVzuBis.Text
            End If
            ' This is a text comparison, so "800" and "800.0" count as different, and the numeric
            ' test below leaves them as they are.
            If txtVzu.Text = txtVzuBis.Text Then
                txtVzuBis.Text = 0
            End If
            ' Swapping keeps the main box as the maximum and the second as the minimum, e.g.
            ' Vzu=500, bis=1200 becomes Vzu=1200, bis=500.
            If CDbl(txtVzu.Text) < CDbl(txtVzuBis.Text) Then
                ' The Vzu values pass through Integer, so a fractional flow comes back as a whole
                ' number. The Vs swap below uses strings and keeps decimals.
                Dim valorA As Integer = txtVzu.Text
                Dim valorB As Integer = txtVzuBis.Text
                txtVzu.Text = valorB
                txtVzuBis.Text = valorA
            End If

            If txtVs.Text = "" Then txtVs.Text = 0
            If txtVsBis.Text = "" Then txtVsBis.Text = 0
            If CDbl(txtVs.Text) = 0 And CDbl(txtVsBis.Text) <> 0 Then
                txtVs.Text = txtVsBis.Text
            End If
            If txtVs.Text = txtVsBis.Text Then
                txtVsBis.Text = 0
            End If
            If CDbl(txtVs.Text) < CDbl(txtVsBis.Text) Then
                Dim valorA As String = txtVs.Text
                Dim valorB As String = txtVsBis.Text
                txtVs.Text = valorB
                txtVsBis.Text = valorA
            End If

            If txtApt.Text = "" Then txtApt.Text = 0

            If txtLwaST.Text = "" Then txtLwaST.Text = 0
            If txtLwaAB.Text = "" Then txtLwaAB.Text = 0

            ' Index 0 makes flow the required input, and any other index makes velocity required.
            ' The second value of the chosen pair is checked only when it is non-zero.
            If cmbCalculo.SelectedIndex = 0 Then
                If CDbl(txtVzu.Text) = 0 OrElse Not txtVzu.LimitesMira(0, 0, False) Then
                    txtVzu.Focus()
                    Throw New Exception(SacaError("5201", textosTB) + " Vzu +" + vbCrLf + vbCrLf + txtVzu.limiteText)
                End If

                If CDbl(txtVzuBis.Text) <> 0 AndAlso Not txtVzuBis.LimitesMira(0, 0, False) Then
                    txtVzuBis.Focus()
                    Throw New Exception(SacaError("5201", textosTB) + " Vzu -" + vbCrLf + vbCrLf + txtVzuBis.limiteText)
                End If
            Else
                If CDbl(txtVs.Text) = 0 OrElse Not txtVs.LimitesMira(0, 0, False) Then
                    txtVs.Focus()
                    Throw New Exception(SacaError("5201", textosTB) + " Vs +" + vbCrLf + vbCrLf + txtVs.limiteText)
                End If

                If CDbl(txtVsBis.Text) <> 0 AndAlso Not txtVsBis.LimitesMira(0, 0, False) Then
                    txtVsBis.Focus()
                    Throw New Exception(SacaError("5201", textosTB) + " Vs -" + vbCrLf + vbCrLf + txtVsBis.limiteText)
                End If
            End If

            ' The pressure drop is always required and must pass its limit check whichever
            ' calculation mode is chosen.
            If CDbl(txtApt.Text) = 0 OrElse Not txtApt.LimitesMira(0, 0, False) Then
                txtApt.Focus()
                Throw New Exception(SacaError("5201", textosTB) + " Apt " + vbCrLf + vbCrLf + txtApt.limiteText)
            End If

            ' Both sound power limits are optional: zero skips the check, and only a non-zero
            ' value must pass LimitesMira.
            If CDbl(txtLwaST.Text) <> 0 AndAlso Not txtLwaST.LimitesMira(0, 0, False) Then
                txtLwaST.Focus()
                Throw New Exception(SacaError("5201", textosTB) + " Lwa (ST) " + vbCrLf + vbCrLf + txtLwaST.limiteText)
            End If

            If CDbl(txtLwaAB.Text) <> 0 AndAlso Not txtLwaAB.LimitesMira(0, 0, False) Then
                txtLwaAB.Focus()
                Throw New Exception(SacaError("5201", textosTB) + " Lwa (AB) " + vbCrLf + vbCrLf + txtLwaAB.limiteText)
            End If
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

#End Region

End Class
