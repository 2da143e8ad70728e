' Shows one selected product record on this form, checks and normalises the input fields before a
' calculation, and handles the filtering, help viewer and stored-record windows. CARGAFICHA fills
' the result labels from a DataRow and calls sacaRegulacion for the regulation panel.
' fichaRevisada calls limitesForm first, so each field's limits are set before they are checked.
' FILTRO holds the DataView filter that FiltroSi adds to from the grid's current cell. Option
' Compare Text makes every "=" string comparison in this file case-insensitive, so "vqex" matches
' "VQEX" and "frmproyecto" matches "frmProyecto".
Option Compare Text

Imports BELVOVIA.calculators
Imports BELVOVIA.calculators.Models
Imports BELVOVIA.calculators.sl
Imports BELVOVIA.datos
Imports BELVOVIA.datos.Extensiones
Imports BELVOVIA.datos.Excepcion
Imports BELVOVIA.controles

Partial Public Class frmVQEX
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Fills the result labels from one result row. The *_bis columns hold a second operating
    ''' point, which decides whether the second set of controls is shown.
    ''' </summary>
    Public Sub CARGAFICHA(Lin As DataRow)
        Try
            ' VZU_bis is converted from its text, so "0" gives 0. An empty or DBNull value gives
            ' "", which cannot be converted; that error is caught below and thrown again wrapped
            ' in objError.
            If CType(Lin("VZU_bis").ToString, Double) = 0 Then
                For Each item As Control In pnMinimo.Controls
                    item.Visible = False
                Next
                ' With no second point, both panels use the Cerrado size and the controls inside
                ' pnMinimo are hidden. Otherwise every control is shown and both panels use
                ' CerradoDoble.
                pnMaximo.tamano = tamano.Cerrado
                pnMinimo.tamano = tamano.Cerrado
            Else
                For Each item As Control In pnMinimo.Controls
                    item.Visible = True
                Next
                pnMinimo.tamano = tamano.CerradoDoble
                pnMaximo.tamano = tamano.CerradoDoble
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
            pnEIK.Visible = True

            ' The regulation panel is filled from the same row before the result tab is activated.
            sacaRegulacion(Lin)

            ' Simulates a click on the button whose tag is stored on spnResultado, so the result
            ' view is brought forward after the labels are filled.
            Botonera.BontonClick(spnResultado.Tag)
        Catch exN As clsError
            Throw exN
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Builds the DataView filter one clause at a time. An empty Valor clears both the filter and
    ''' its text; any other value is ANDed onto the current filter, and its caption is appended.
    ''' </summary>
    Public Sub FILTRO(ByVal Valor As String, ByVal Texto As String)
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtReguladores.DefaultView.RowFilter = ""
            Else
                ' Example: the current filter is "MODELO='A'" and Valor is "B=500"; the result is
                ' "MODELO='A' AND B=500". On an empty filter, no AND is added in front.
                If dtReguladores.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                dtReguladores.DefaultView.RowFilter += Valor
                msjFiltro.Text += Texto
            End If
            ' After every call, the row count under the current filter is shown after the text
            ' that SacaError returns for code 5203.
            msjTotal.Text = SacaError("5203", textosTB) & ":" & dtReguladores.DefaultView.Count
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a filter on the column of the grid's current cell, using the cell's value. Only columns
    ''' listed in misFiltros can be filtered, and each column only once.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            With dtReguladores.DefaultView
                ' With no visible rows there is no meaningful cell to filter on.
                If .Count < 1 Then Exit Sub
            End With
            Dim miFiltro As String = ""
            Dim miTexto As String = ""
            With dgSeleccion.CurrentCell
                Dim chb = .DataGridView.Columns(.ColumnIndex).Name
                Dim Titulo = .DataGridView.Columns(.ColumnIndex).HeaderText
                ' " AND " is placed in front of the whole filter so that the first clause can be
                ' found too. Example: the filter "B=500" becomes " AND B=500", which contains "
                ' AND B=", so B is not added a second time.
                If Array.Exists(misFiltros, Function(x) x = chb) _
                        AndAlso Not ((" AND " & dtReguladores.DefaultView.RowFilter).Contains(" AND " & chb & "=")) Then
                    If .ValueType.Name = "String" Then
                        ' Text values are quoted, and any embedded apostrophe is doubled, as
                        ' DataView expressions require. For example, O'Brien becomes 'O''Brien'.
                        miFiltro = String.Format("{0}='{1}'", chb, Convert.ToString(.Value).Replace("'", "''"))
                    Else
                        ' Numbers are formatted with the invariant culture, so the decimal
                        ' separator is a period whatever the user's locale is, as the DataView
                        ' expression parser expects.
                        miFiltro = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", chb, .Value)
                    End If
                    ' The caption uses the column header and ends with a space, so captions added
                    ' one after another stay separated in msjFiltro.
                    miTexto = String.Format("{0}={1} ", Titulo, .Value)
                End If
            End With
            If miFiltro <> "" Then FILTRO(miFiltro, miTexto)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows a local file in the HTML viewer, or navigates to an empty address when the file does
    ''' not exist.
    ''' </summary>
    Private Sub Navegar(ByVal file As String)
        Try
            visorHtml.Navigate(If(IO.File.Exists(file), file, ""))
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            ' Errors other than clsError are wrapped in objError and tagged "Configurador" before
            ' they are shown.
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Normalises and validates the input fields before a calculation. It throws on the first
    ''' invalid field, after putting the focus on that field.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            limitesForm()
            ' Empty boxes become 0 so that the numeric comparisons below can convert them.
            If txtVzu.Text = "" Then txtVzu.Text = 0
            If txtVzuBis.Text = "" Then txtVzuBis.Text = 0
            ' The larger flow is kept in txtVzu and the smaller in txtVzuBis. Example: 0 and 3000
            ' become 3000 and 0. Equal values collapse into a single point. The values 2000 and
            ' 3000 are swapped to 3000 and 2000.
            If txtVzu.Text = 0 And txtVzuBis.Text <> 0 Then txtVzu.Text = txtVzuBis.Text
            If txtVzu.Text = txtVzuBis.Text Then txtVzuBis.Text = 0
            If CDbl(txtVzu.Text) < CDbl(txtVzuBis.Text) Then
                ' The Vzu swap goes through Integer, so any fractional part is rounded. The Vs
                ' swap below uses Double.
                Dim t0 As Integer = txtVzu.Text
                Dim t1 As Integer = txtVzuBis.Text
                txtVzu.Text = t1
                txtVzuBis.Text = t0
            End If

            If txtVs.Text = "" Then txtVs.Text = 0
            If txtVsBis.Text = "" Then txtVsBis.Text = 0
            If txtVs.Text = 0 And txtVsBis.Text <> 0 Then txtVs.Text = txtVsBis.Text
            If txtVs.Text = txtVsBis.Text Then txtVsBis.Text = 0
            If CDbl(txtVs.Text) < CDbl(txtVsBis.Text) Then
                Dim t0 As Double = txtVs.Text
                Dim t1 As Double = txtVsBis.Text
                txtVs.Text = t1
                txtVsBis.Text = t0
            End If

            If txtApt.Text = "" Then txtApt.Text = 0
            If txtLwaST.Text = "" Then txtLwaST.Text = 0
            If txtLwaAB.Text = "" Then txtLwaAB.Text = 0

            ' Index 0 of cmbCalculo validates the flow fields; any other index validates the Vs
            ' fields. The primary value must be nonzero and within its limits. The secondary value
            ' is checked only when it is nonzero.
            If cmbCalculo.SelectedIndex = 0 Then
                If txtVzu.Text = 0 OrElse Not txtVzu.LimitesMira(0, 0, False) Then
                    txtVzu.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vzu +" & vbCrLf & vbCrLf & txtVzu.limiteText)
                End If
                If txtVzuBis.Text <> 0 Then
                    If Not txtVzuBis.LimitesMira(0, 0, False) Then
                        txtVzuBis.Focus()
                        Throw New Exception(SacaError("5201", textosTB) & " Vzu -" & vbCrLf & vbCrLf & txtVzuBis.limiteText)
                    End If
                End If
            Else
                If txtVs.Text = 0 OrElse Not txtVs.LimitesMira(0, 0, False) Then
                    txtVs.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vs +" & vbCrLf & vbCrLf & txtVs.limiteText)
                End If
                If txtVsBis.Text <> 0 Then
                    If Not txtVsBis.LimitesMira(0, 0, False) Then
                        txtVsBis.Focus()
                        Throw New Exception(SacaError("5201", textosTB) & " Vs -" & vbCrLf & vbCrLf & txtVsBis.limiteText)
                    End If
                End If
            End If

            ' Apt is always required. The two Lwa fields are optional and are checked only when
            ' they are nonzero.
            If txtApt.Text = 0 OrElse Not txtApt.LimitesMira(0, 0, False) Then
                txtApt.Focus()
                Throw New Exception(SacaError("5201", textosTB) & " Apt " & vbCrLf & vbCrLf & txtApt.limiteText)
            End If

            If txtLwaST.Text <> 0 Then
                If Not txtLwaST.LimitesMira(0, 0, False) Then
                    txtLwaST.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Lwa (ST) " & vbCrLf & vbCrLf & txtLwaST.limiteText)
                End If
            End If

            If txtLwaAB.Text <> 0 Then
                If Not txtLwaAB.LimitesMira(0, 0, False) Then
                    txtLwaAB.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Lwa (AB) " & vbCrLf & vbCrLf & txtLwaAB.limiteText)
                End If
            End If

        Catch exN As clsError
            Throw exN
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Sets the allowed range of each input box. Vs, Apt and Lwa use fixed ranges; the Vzu range
    ''' comes from the model lookup.
    ''' </summary>
    Private Sub limitesForm()
        Try
            Dim Vzu0 As Integer = 0
            Dim Vzu As Integer = 0
            Dim Vs0 As Double = 2
            Dim Vs As Double = 13
            Dim apt0 As Integer = 50
            Dim apt As Integer = 1000
            Dim lwaSt0 As Integer = 25
            Dim lwaSt As Integer = 100

            ' The B and H extra-list selections are passed only when the matching combo's value is
            ' not "0"; otherwise an empty string is passed. The first two returned elements are
            ' taken as the minimum and maximum flow.
            With iModel.SacaVzuVQEX(cmbModelo.SelectedValue, Vs0, Vs, cmbB.SelectedItem, cmbH.SelectedItem,
            If(cmbB.SelectedValue = "0", "", lstB.SelectedItem),
            If(cmbH.SelectedValue = "0", "", lstH.SelectedItem))
                Vzu0 = .ElementAt(0)
                Vzu = .ElementAt(1)
            End With

            txtVzu.limiteMinimo = Vzu0
            txtVzu.limiteMaximo = Vzu
            txtVzuBis.limiteMinimo = Vzu0
            txtVzuBis.limiteMaximo = Vzu

            txtVs.limiteMinimo = Vs0
            txtVs.limiteMaximo = Vs

            txtVsBis.limiteMinimo = Vs0
            txtVsBis.limiteMaximo = Vs

            txtApt.limiteMinimo = apt0
            txtApt.limiteMaximo = apt

            txtLwaST.limiteMinimo = lwaSt0
            txtLwaST.limiteMaximo = lwaSt
            txtLwaAB.limiteMinimo = lwaSt0
            txtLwaAB.limiteMaximo = lwaSt
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Opens the window of stored VQEX records, passing the current secondary Vs and Vzu texts
    ''' keyed by control name.
    ''' </summary>
    Public Sub miAlmacen()
        ' Outside a project, an already open VQEX store window is brought to the front instead of
        ' opening a second one. Otherwise a new MDI child is opened with mode 0.
        If Proyecto = 0 Then
            For Each mf As Form In MdiParent.MdiChildren
                If TypeOf (mf) Is frmAlmacenREG Then
                    If (DirectCast(mf, frmAlmacenREG).miProducto = "VQEX") Then
                        With DirectCast(mf, frmAlmacenREG)
                            .Show()
                            .Focus()
                            .WindowState = FormWindowState.Normal
                        End With
                        Exit Sub
                    End If
                End If
            Next
            Dim tmpAlmacen As System.Data.DataTable = almacenVQEX.getAlmacen
            Dim losControlesBis As New Dictionary(Of String, String)
            losControlesBis.Add("txtVsBis", txtVsBis.Text)
            losControlesBis.Add("txtVzuBis", txtVzuBis.Text)
            With New frmAlmacenREG(tmpAlmacen, "VQEX", 0, losControlesBis)
                .MdiParent = ParentForm
                .Show()
                .Focus()
            End With
        Else
            Dim tmpAlmacen As DataTable = almacenVQEX.getAlmacen
            Dim losControlesBis As New Dictionary(Of String, String)
            losControlesBis.Add("txtVsBis", txtVsBis.Text)
            losControlesBis.Add("txtVzuBis", txtVzuBis.Text)
            ' Inside a project the store opens modally with mode 9. The code after ShowDialog runs
            ' only once the dialog has closed, and the form is then disposed.
            With New frmAlmacenREG(tmpAlmacen, "VQEX", 9, losControlesBis)
                .ShowDialog()
                .Focus()
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Loads a saved project line into the input controls and recalculates. This only happens when
    ''' the calling form is frmProyecto.
    ''' </summary>
    Public Sub lanzame(ByVal l As DataRow)
        Try
            If llamado.Name = "frmProyecto" Then
                cmbModelo.SelectedValue = l("MODELO")
                cmbEjecucion.SelectedValue = l("EJECUCION")

                cmbB.SelectedItem = l("B")
                ' The extra B and H lists are reset to their first entry each time.
                lstB.SelectedIndex = 0
                cmbH.SelectedItem = l("H")
                lstH.SelectedIndex = 0

                cmbMotor.SelectedValue = l("MOTOR")
                cmbDS.SelectedValue = l("DS").ToString
                cmbMaterial.SelectedValue = l("MATERIAL").ToString
                cmbModo.SelectedValue = l("MODO")

                cmbCompuerta.SelectedValue = l("COMPUERTA").ToString
                chkZSQ.Checked = If(l("ZSQ") = "ZSQ", True, False)

                ' The Column.Contains check stops rows without a VZU_bis column from being read.
                ' "V" is chosen when a second flow point exists; otherwise "C" is chosen.
                cmbCaudal.SelectedValue = If(l.Table.Columns.Contains("VZU_bis") AndAlso l("VZU_bis").ToString <> "0", "V", "C")
                ' The project line is always loaded in flow mode, matching the Vzu branch that
                ' fichaRevisada validates.
                cmbCalculo.SelectedIndex = 0

                txtVzu.Text = String.Format("{0:#,##0}", l("VZU").ToString)
                txtVzuBis.Text = If(l.Table.Columns.Contains("VZU_bis") AndAlso l("VZU_bis").ToString <> "0", String.Format("{0:#,##0}", l("VZU_bis").ToString), 0)
                txtApt.Text = String.Format("{0:#0}", l("AP").ToString)

                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the regulation panel and flags a low maximum value. The default colours are white
    ''' background and blue text.
    ''' </summary>
    Public Sub sacaRegulacion(lin As DataRow)
        pnEIK.Visible = True

        txtTPmin.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
        txtTPmax.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
        txtTPmin.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        txtTPmax.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        ' CInt rounds the nominal value to a whole number before it is shown.
        txtCN12.Text = CInt(lin("rVZUnom"))
        txtCNmin.Text = String.Format("{0:#,##0}", lin("rVZUmin").ToString)
        txtCNmax.Text = String.Format("{0:#,##0}", lin("rVZUmax").ToString)
        txtTPmin.Text = String.Format("{0:#,##0}", lin("rTPmin").ToString)
        txtTPmax.Text = String.Format("{0:#,##0}", lin("rTPmax").ToString)
        txtTPmin.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        txtTPmax.ForeColor = System.Drawing.Color.FromArgb(0, 0, 254)
        ' A maximum below 20 turns both boxes red with white text. For example, 15 is flagged,
        ' while 20 keeps the default colours.
        If lin("rTPmax") < 20 Then
            txtTPmin.BackColor = System.Drawing.Color.FromArgb(255, 0, 51)
            txtTPmax.BackColor = System.Drawing.Color.FromArgb(255, 0, 51)
            txtTPmin.ForeColor = System.Drawing.Color.FromArgb(255, 255, 255)
            txtTPmax.ForeColor = System.Drawing.Color.FromArgb(255, 255, 255)
        End If
    End Sub
End Class
