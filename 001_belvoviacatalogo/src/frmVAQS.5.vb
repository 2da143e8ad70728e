' Fills and checks the VAQS regulator form. CARGAFICHA copies a result row into the right-hand
' panel and passes it to sacaRegulacion. FILTRO and FiltroSi build a cumulative RowFilter on
' dtReguladores from grid cells the user picks. fichaRevisada normalises and range-checks the
' inputs after limitesForm sets each text box's limits from the chosen motor and dimensions, while
' lanzame fills the inputs from a project row and runs Calcula. Routines that rethrow keep a
' clsError unchanged and wrap any other exception in the shared objError; Option Compare Text
' makes the string-to-string = and <> comparisons here case-insensitive.
Option Compare Text

Imports System.IO
Imports ZenvaLio.Reguladores
Imports ZenvaLio.Reguladores.Motores.DTOs
Imports belvovia.catalogo.VR

Partial Public Class frmVAQS
    Inherits belvovia.controles.frmBaseA

#Region "PANEL LATERAL DERECHO Y ORIGINALES"
    ''' <summary>
    ''' Shows one result row. The panels switch between the single and dual duty layout, the labels
    ''' are filled, the regulator figures are loaded, and the button whose key sits in
    ''' spnResultado.Tag is clicked again.
    ''' </summary>
    Public Sub CARGAFICHA(Lin As DataRow)
        Try

            ' VZU_bis is read as text and compared numerically with 0, so "0" selects the
            ' single-point layout: the pnMinimo children are hidden and both panels shrink to
            ' Minimo. Any other number shows them at Mediano size. Text that is not numeric raises
            ' a conversion error, which ends in the wrapped objError.
            If Lin("VZU_bis").ToString = 0 Then
                For Each Ctrl As Control In pnMinimo.Controls
                    Ctrl.Visible = False
                Next
                pnMaximo.tamano = controles.tamano.Minimo
                pnMinimo.tamano = controles.tamano.Minimo
            Else
                For Each Ctrl As Control In pnMinimo.Controls
                    Ctrl.Visible = True
                Next
                pnMinimo.tamano = controles.tamano.Mediano
                pnMaximo.tamano = controles.tamano.Mediano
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

            ' This must come after the labels are filled. Any exception from sacaRegulacion, such
            ' as a missing column, goes through the same catch blocks and leaves the caller with
            ' objError.
            sacaRegulacion(Lin)

            Botonera.BontonClick(spnResultado.Tag)
        Catch ex As datos.Excepcion.clsError
            ' A clsError is already in the form's error format, so it is passed on unchanged
            ' rather than being wrapped a second time.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Keeps dtReguladores.DefaultView.RowFilter and the msjFiltro caption in step. An empty Valor
    ''' clears both of them. Any other Valor is added as one more condition, so filters add up until
    ''' the list is cleared.
    ''' </summary>
    Public Sub FILTRO(Valor As String, Texto As String)
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtReguladores.DefaultView.RowFilter = ""
            Else
                ' The AND joiner goes in only when a filter already exists. Starting from "B=500"
                ' and adding "H=300" gives "B=500 AND H=300"; starting from nothing gives "H=300".
                If dtReguladores.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                dtReguladores.DefaultView.RowFilter &= Valor
                msjFiltro.Text &= Texto
            End If

            ' The row count is read after the filter changes, so it shows how many rows remain
            ' visible. It is shown after the label text that SacaError returns for key 5203.
            msjTotal.Text = SacaError("5203", textosTB) & ":" & dtReguladores.DefaultView.Count

        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Turns the grid's current cell into a filter condition. This only happens when the cell's
    ''' column appears in misFiltros and that column is not filtered yet.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            Dim buscador As New ColumnaFiltro
            Dim Valor As String = ""
            Dim ValorTexto As String = ""

            ' With no visible rows there is no usable current cell, so the method stops before
            ' reading dgSeleccion.CurrentCell.
            If dtReguladores.DefaultView.Count < 1 Then Exit Sub
            Dim LaCelda = dgSeleccion.CurrentCell
            buscador.nombre = LaCelda.DataGridView.Columns(LaCelda.ColumnIndex).Name
            Dim SeleccionadaTEXTO = LaCelda.DataGridView.Columns(LaCelda.ColumnIndex).HeaderText
            If Array.Exists(misFiltros, AddressOf buscador.esColumna) Then
                ' filtro que coge el valor tal y como esta
                If Not (" AND " & dtReguladores.DefaultView.RowFilter).Contains(" AND " & buscador.nombre & "=") Then
                    If LaCelda.ValueType.Name = "String" Then
                        ' String values are quoted, and any embedded apostrophe is doubled as
                        ' RowFilter syntax requires. For example, O'Neil becomes nombre='O''Neil'.
                        Valor = String.Format("{0}='{1}'", buscador.nombre, Convert.ToString(LaCelda.Value).Replace("'", "''"))
                    Else
                        ' Non-string values are formatted with the invariant culture. Numbers such
                        ' as 2.5 therefore keep the dot that RowFilter expressions expect,
                        ' whatever the user's locale is.
                        Valor = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", buscador.nombre, LaCelda.Value)
                    End If
                    ' The caption uses the column's header text instead of its field name, and it
                    ' ends with a space so that appended conditions stay separated.
                    ValorTexto = String.Format("{0}={1} ", SeleccionadaTEXTO, LaCelda.Value)
                End If
            End If
            If Valor <> "" Then FILTRO(Valor, ValorTexto)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    Private Sub Navegar(file As String)
        Try
            ' A path that does not exist sends the browser to an empty address rather than to a
            ' missing file.
            Me.visorHtml.Navigate(If(System.IO.File.Exists(file), file, ""))
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Normalises the paired input boxes and then checks each value against the limits set by
    ''' limitesForm. The first failure focuses the offending box and leaves as an objError built
    ''' from a message that uses SacaError key 5201, the field tag and the box's limit text.
    ''' </summary>
    Private Sub fichaRevisada()
        Try

            ' The limits have to be refreshed first, because LimitesMira in the checks below is
            ' evaluated against them.
            limitesForm()

            If txtVzu.Text = "" Then txtVzu.Text = 0
            If txtVzuBis.Text = "" Then txtVzuBis.Text = 0

            ' A lone second value moves into the first box. For example, Vzu=0 and Bis=800 becomes
            ' 800 and 800, and the next step then clears Bis to 0.
            If txtVzu.Text = 0 And txtVzuBis.Text <> 0 Then
                txtVzu.Text = txtVzuBis.Text
            End If

            ' Identical values are treated as a single operating point, so only the first box
            ' keeps a value.
            If txtVzu.Text = txtVzuBis.Text Then txtVzuBis.Text = 0

            ' The boxes are swapped so that the first always holds the larger value. For example,
            ' 500 and 800 become 800 and 500. Vzu is swapped through Integer, so a fractional
            ' entry is rounded to a whole number.
            If CDbl(txtVzu.Text) < CDbl(txtVzuBis.Text) Then
                Dim AUX1 As Integer = txtVzu.Text
                Dim AUX2 As Integer = txtVzuBis.Text
                txtVzu.Text = AUX2
                txtVzuBis.Text = AUX1
            End If


            '#### VS
            If txtVs.Text = "" Then txtVs.Text = 0
            If txtVsBis.Text = "" Then txtVsBis.Text = 0

            If txtVs.Text = 0 And txtVsBis.Text <> 0 Then
                txtVs.Text = txtVsBis.Text
            End If

            If txtVs.Text = txtVsBis.Text Then txtVsBis.Text = 0

            ' This is the same ordering rule as for Vzu. Here the swap goes through Double, so
            ' decimals in Vs are kept.
            If CDbl(txtVs.Text) < CDbl(txtVsBis.Text) Then
                Dim AUX1 As Double = txtVs.Text
                Dim AUX2 As Double = txtVsBis.Text
                txtVs.Text = AUX2
                txtVsBis.Text = AUX1
            End If

            If txtApt.Text = "" Then txtApt.Text = 0
            If txtLwaST.Text = "" Then txtLwaST.Text = 0
            If txtLwaAB.Text = "" Then txtLwaAB.Text = 0


            ' Only the quantity chosen in cmbCalculo is required. Index 0 checks Vzu, and any
            ' other index checks Vs. The second value of the pair is range-checked only when it is
            ' not zero.
            If cmbCalculo.SelectedIndex = 0 Then
                If txtVzu.Text = 0 OrElse Not txtVzu.LimitesMira Then
                    txtVzu.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vzu +" & vbCrLf & vbCrLf & txtVzu.limiteText)
                Else

                    If txtVzuBis.Text <> 0 AndAlso Not txtVzuBis.LimitesMira Then
                        txtVzuBis.Focus()
                        Throw New Exception(SacaError("5201", textosTB) & " Vzu -" & vbCrLf & vbCrLf & txtVzuBis.limiteText)
                    End If
                End If
            Else
                ' VS
                If txtVs.Text = 0 OrElse Not txtVs.LimitesMira Then
                    txtVs.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vs +" & vbCrLf & vbCrLf & txtVs.limiteText)
                Else

                    If txtVsBis.Text <> 0 AndAlso Not txtVsBis.LimitesMira Then
                        txtVsBis.Focus()
                        Throw New Exception(SacaError("5201", textosTB) & " Vs -" & vbCrLf & vbCrLf & txtVsBis.limiteText)
                    End If
                End If
            End If


            ' Apt is always required. The Lwa values are optional, so a 0 skips their range
            ' checks.
            If txtApt.Text = 0 OrElse Not txtApt.LimitesMira Then
                txtApt.Focus()
                Throw New Exception(SacaError("5201", textosTB) & " Apt " & vbCrLf & vbCrLf & txtApt.limiteText)
            End If

            If txtLwaST.Text <> 0 AndAlso Not txtLwaST.LimitesMira Then
                txtLwaST.Focus()
                Throw New Exception(SacaError("5201", textosTB) & " Lwa (ST) " & vbCrLf & vbCrLf & txtLwaST.limiteText)
            End If

            If txtLwaAB.Text <> 0 AndAlso Not txtLwaAB.LimitesMira Then
                txtLwaAB.Focus()
                Throw New Exception(SacaError("5201", textosTB) & " Lwa (AB) " & vbCrLf & vbCrLf & txtLwaAB.limiteText)
            End If
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError

        End Try
    End Sub
    ''' <summary>
    ''' Sets the lower and upper limits on each input box. The Vzu range comes from
    ''' iModel.SacaVzuVAQS for the selected motor, Vs range and B/H sizes. The Vs range comes from
    ''' the motor DTO, and Apt and Lwa use fixed ranges.
    ''' </summary>
    Private Sub limitesForm()
        Try
            Dim vzuMAX As Integer = 0
            Dim vzuMIN As Integer = 0
            Dim vsMIN = CType(iModel.MotoresNew.sacaMotor(cmbMotor.SelectedValue), MotoresDTO).vsMin
            Dim vsMAX = CType(iModel.MotoresNew.sacaMotor(cmbMotor.SelectedValue), MotoresDTO).vsMax
            Dim aptMIN As Integer = 50
            Dim aptMAX As Integer = 1000
            Dim Lwa_minMIN As Integer = 25
            Dim Lwa_minMAX As Integer = 100
            ' The array has two elements, so if SacaVzuVAQS throws, the empty catch leaves the Vzu
            ' limits at 0 and 0 instead of failing.
            Dim vzu() As Integer = New Integer(1) {}
            Try
                ' A B or H list selection is passed only when its combo's SelectedValue is not
                ' "0". Otherwise an empty string is sent for it.
                vzu = iModel.SacaVzuVAQS(cmbMotor.SelectedValue, vsMIN, vsMAX, cmbB.SelectedItem, cmbH.SelectedItem, If(cmbB.SelectedValue = "0", "", lstB.SelectedItem), If(cmbH.SelectedValue = "0", "", lstH.SelectedItem))
            Catch ex As Exception
            End Try
            vzuMIN = vzu(0)
            vzuMAX = vzu(1)
            txtVzu.limiteMinimo = vzuMIN
            txtVzu.limiteMaximo = vzuMAX

            txtVzuBis.limiteMinimo = vzuMIN
            txtVzuBis.limiteMaximo = vzuMAX

            txtVs.limiteMinimo = vsMIN
            txtVs.limiteMaximo = vsMAX

            txtVsBis.limiteMinimo = vsMIN
            txtVsBis.limiteMaximo = vsMAX

            txtApt.limiteMinimo = aptMIN
            txtApt.limiteMaximo = aptMAX

            txtLwaST.limiteMinimo = Lwa_minMIN
            txtLwaST.limiteMaximo = Lwa_minMAX

            txtLwaAB.limiteMinimo = Lwa_minMIN
            txtLwaAB.limiteMaximo = Lwa_minMAX

        Catch ex As Exception
            'nada
        End Try
    End Sub
    ''' <summary>
    ''' Opens the VAQS store form. With no project it is an MDI child, and an existing one is
    ''' reused. Inside a project it is a modal dialog that is disposed when it closes. Both paths
    ''' seed the dialog with the current Vs and Vzu second values.
    ''' </summary>
    Public Sub miAlmacen()

        If Proyecto = 0 Then
            ' An existing VAQS store window is brought back to the front and restored, so a second
            ' copy is never opened in this branch.
            For Each f As Form In MdiParent.MdiChildren
                If TypeOf f Is frmAlmacenREG AndAlso CType(f, frmAlmacenREG).miProducto = "VAQS" Then
                    Dim vn = CType(f, frmAlmacenREG)
                    vn.Show()
                    vn.Focus()
                    vn.WindowState = FormWindowState.Normal
                    Exit Sub
                End If
            Next
            Dim mda = almacenVAQS.getAlmacen
            Dim FORMA As New frmAlmacenREG(mda, "VAQS", 0, New Dictionary(Of String, String) From {{"txtVsBis", txtVsBis.Text}, {"txtVzuBis", txtVzuBis.Text}})
            FORMA.MdiParent = Me.ParentForm
            FORMA.Show()
            FORMA.Focus()
        Else
            Dim mda = almacenVAQS.getAlmacen
            Dim FORMA As New frmAlmacenREG(mda, "VAQS", 9, New Dictionary(Of String, String) From {{"txtVsBis", txtVsBis.Text}, {"txtVzuBis", txtVzuBis.Text}})
            ' ShowDialog blocks until the dialog closes, so Dispose runs only after the user has
            ' finished with it.
            FORMA.ShowDialog()
            FORMA.Focus()
            FORMA.Dispose()
        End If
    End Sub
#End Region

#Region "LANZAR AUTOMATICO"
    ''' <summary>
    ''' Fills the inputs from a stored project row and runs Calcula. It acts only when the caller's
    ''' Name is frmProyecto, compared without regard to case.
    ''' </summary>
    Public Sub lanzame(l As DataRow)
        Try
            If llamado.Name = "frmProyecto" Then
                cmbModelo.SelectedValue = l("MODELO")
                cmbB.SelectedItem = l("B")
                ' Each list selection is reset to its first entry after its combo changes.
                lstB.SelectedIndex = 0
                cmbH.SelectedItem = l("H")
                lstH.SelectedIndex = 0
                cmbMotor.SelectedValue = l("MOTOR")
                cmbDS.SelectedValue = l("DS").ToString
                cmbMaterial.SelectedValue = l("MATERIAL").ToString
                ' EJECUCION is optional in the row. When it is present but empty, it falls back to
                ' "N".
                If l.Table.Columns.Contains("EJECUCION") Then
                    cmbEjecucion.SelectedValue = If(l("EJECUCION").ToString = "", "N", l("EJECUCION").ToString)
                End If
                cmbModo.SelectedValue = l("MODO")
                cmbCompuerta.SelectedValue = l("COMPUERTA").ToString
                chkZSQ.Checked = If(l("ZSQ") = "ZSQ", True, False)
                ' A non-zero VZU_bis selects caudal mode "V" and is copied into txtVzuBis. A
                ' missing column or "0" selects "C" and leaves the box at 0.
                cmbCaudal.SelectedValue = If(l.Table.Columns.Contains("VZU_bis") AndAlso l("VZU_bis").ToString <> "0", "V", "C")
                ' Index 0 makes fichaRevisada validate the flow values (Vzu) and not Vs.
                cmbCalculo.SelectedIndex = 0
                txtVzu.Text = String.Format("{0:#,##0}", l("VZU").ToString)
                txtVzuBis.Text = If(l.Table.Columns.Contains("VZU_bis") AndAlso l("VZU_bis").ToString <> "0", String.Format("{0:#,##0}", l("VZU_bis").ToString), 0)
                txtApt.Text = String.Format("{0:#0}", l("AP").ToString)
                Calcula()
            End If
        Catch e1 As Exception
            msgError(e1.Message)
        End Try
    End Sub
#End Region

#Region "REGULADOR"
    ''' <summary>
    ''' Fills the regulator block from columns of the result row. It has no error handling of its
    ''' own, so failures go to the caller.
    ''' </summary>
    Public Sub sacaRegulacion(lin As DataRow)
        pnEIK.Visible = True

        txtCN12.Text = CInt(lin("rVZUnom"))
        txtCNmin.Text = String.Format("{0:#,##0}", lin("rVZUmin").ToString)
        txtCNmax.Text = String.Format("{0:#,##0}", lin("rVZUmax").ToString)

        txtTPmin.Text = String.Format("{0:#,##0}", lin("rTPmin").ToString)
        txtTPmax.Text = String.Format("{0:#,##0}", lin("rTPmax").ToString)

        txtTPmin.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPmax.ForeColor = Color.FromArgb(0, 0, 254)

        ' The regulator range is flagged in white on red when its maximum is below the row's motor
        ' minimum adjustment. Otherwise it is shown in blue on white.
        If lin("rTPmax") < lin("MOTORAJUSTEMINIMO") Then

            txtTPmin.BackColor = Color.FromArgb(255, 0, 51)
            txtTPmax.BackColor = Color.FromArgb(255, 0, 51)
            txtTPmin.ForeColor = Color.FromArgb(255, 255, 255)
            txtTPmax.ForeColor = Color.FromArgb(255, 255, 255)
        Else
            txtTPmin.BackColor = Color.FromArgb(255, 255, 255)
            txtTPmax.BackColor = Color.FromArgb(255, 255, 255)
            txtTPmin.ForeColor = Color.FromArgb(0, 0, 254)
            txtTPmax.ForeColor = Color.FromArgb(0, 0, 254)
        End If
    End Sub

    ''' <summary>
    ''' Motors other than A000 pass straight through with True. For A000 a frmVAQSregler dialog must
    ''' be answered Yes. A Nothing row falls through and returns the default False, and any
    ''' exception also gives False.
    ''' </summary>
    Function ReglerEnd(vaqs As DataRow) As Boolean
        Try
            If Not IsNothing(vaqs) Then
                ' Equals here is an ordinal string comparison, so Option Compare Text does not
                ' apply and "a000" would not match.
                If Not vaqs("MOTOR").Equals("A000") Then Return True
                Using F As New frmVAQSregler(vaqs)
                    F.ShowDialog()
                    If F.DialogResult = DialogResult.Yes Then
                        Return True
                    Else
                        Return False
                    End If
                End Using
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region

    Partial Friend NotInheritable Class ListaMotores
        Public Items As List(Of belvovia.controles.comun.cmbItems)

        ''' <summary>
        ''' The motor DTO is handed to AnadeMotor unchanged.
        ''' </summary>
        Friend Sub CargaMotor(motor As MotoresVAQSDTO)
            AnadeMotor(motor)
        End Sub
    End Class

End Class
