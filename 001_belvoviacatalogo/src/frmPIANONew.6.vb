' Shows one regulator row from dtReguladores in a detail panel, narrows the grid with a row filter
' that grows one condition at a time, checks the input fields against limits, and opens the store
' window. When the grid's current cell changes, that row goes to CARGAFICHA, which fills the
' result labels. FiltroSi turns the current cell into a condition and hands it to FILTRO, which
' adds it with AND. fichaRevisada calls limitesForm first, so each LimitesMira check uses limits
' for the current selections. Option Compare Text makes every = and <> between strings here ignore
' case, but String.Contains still matches case.
Option Compare Text

Imports System.IO


Imports belvovia.calculadora
Imports belvovia.catalogo.formularios
Imports belvovia.catalogo.Models
Imports belvovia.catalogo.Informes
Imports belvovia.controles
Imports belvovia.datos
Imports belvovia.datos.Excepcion


Partial Public Class frmPIANONew
    Inherits frmBaseA


    ''' <summary>
    ''' Runs on every current-cell change. An empty table exits early, and any exception is
    ''' discarded, including the clsError that CARGAFICHA rethrows, so moving through the grid never
    ''' shows an error.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As System.EventArgs) Handles dgSeleccion.CurrentCellChanged
        Try
            If dtReguladores.Rows.Count <= 0 Then Exit Sub
            ' The grid row index is looked up through DefaultView, not dtReguladores.Rows, so the
            ' row taken follows the view's current filter and sort order.
            Dim Lin As DataRow = dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row
            CARGAFICHA(Lin)
        Catch ex As Exception
        End Try
    End Sub

#Region "Almacen"


    ''' <summary>
    ''' Header cells report index -1 and are ignored. The row is sent to almacenPIANONEW.cargaUno
    ''' only when the confirmation dialog (message 5206) returns Yes.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgSeleccion.CellMouseDoubleClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim opp As New frmAvisoNw(SacaError("5206", superFrm.textosTB))
            opp.ShowDialog()
            If opp.DialogResult = Windows.Forms.DialogResult.Yes Then almacenPIANONEW.cargaUno(Me.dtReguladores.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row)
            ' The dialog is disposed only after its DialogResult has been read.
            opp.Dispose()
        End If
    End Sub

#End Region
#Region "Carga ficha"


    ''' <summary>
    ''' A VZU_bis of zero means the row has no second point. The controls in pnMinimo are then
    ''' hidden and both panels collapse to tamano.Cero; otherwise they are shown and sized Grande.
    ''' CDbl on an empty or DBNull value throws, and that error goes to callers wrapped in objError.
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try
            If CDbl(Lin("VZU_bis").ToString) = 0 Then
                For Each item As Control In pnMinimo.Controls
                    item.Visible = False
                Next
                pnMaximo.tamano = tamano.Cero
                pnMinimo.tamano = tamano.Cero
            Else
                For Each item As Control In pnMinimo.Controls
                    item.Visible = True
                Next
                pnMinimo.tamano = tamano.Grande
                pnMaximo.tamano = tamano.Grande
            End If
            Me.rVZU.Text = String.Format("{0:#,##0}", Lin("VZU").ToString)
            Me.rVZUbis.Text = String.Format("{0:#,##0}", Lin("VZU_bis").ToString)
            Me.rVS.Text = String.Format("{0:0#.#0}", Lin("VK").ToString)
            Me.rVSbis.Text = String.Format("{0:0#.#0}", Lin("VK_bis").ToString)
            Me.rAPT.Text = String.Format("{0:#0}", Lin("AP").ToString)
            Me.rAPTbis.Text = String.Format("{0:#0}", Lin("AP").ToString)
            Me.rLPSt.Text = String.Format("{0:#0}", Lin("LPst").ToString)
            Me.rLPStBis.Text = String.Format("{0:#0}", Lin("LPst_bis").ToString)
            Me.rLPAb.Text = String.Format("{0:#0}", Lin("LPab").ToString)
            Me.rLPAbBis.Text = String.Format("{0:#0}", Lin("LPab_bis").ToString)
            Me.rLWASt.Text = String.Format("{0:#0}", Lin("LWAst").ToString)
            Me.rLwaStBis.Text = String.Format("{0:#0}", Lin("LWAst_bis").ToString)
            Me.rLWAAb.Text = String.Format("{0:#0}", Lin("LWAab").ToString)
            Me.rLwaAbBis.Text = String.Format("{0:#0}", Lin("LWAab_bis").ToString)
            Me.r63St.Text = String.Format("{0:#0}", Lin("F63str").ToString)
            Me.r125St.Text = String.Format("{0:#0}", Lin("F125str").ToString)
            Me.r250St.Text = String.Format("{0:#0}", Lin("F250str").ToString)
            Me.r500St.Text = String.Format("{0:#0}", Lin("F500str").ToString)
            Me.r1000St.Text = String.Format("{0:#0}", Lin("F1000str").ToString)
            Me.r2000St.Text = String.Format("{0:#0}", Lin("F2000str").ToString)
            Me.r4000St.Text = String.Format("{0:#0}", Lin("F4000str").ToString)
            Me.r8000St.Text = String.Format("{0:#0}", Lin("F8000str").ToString)
            Me.r63StBis.Text = String.Format("{0:#0}", Lin("F63str_bis").ToString)
            Me.r125StBis.Text = String.Format("{0:#0}", Lin("F125str_bis").ToString)
            Me.r250StBis.Text = String.Format("{0:#0}", Lin("F250str_bis").ToString)
            Me.r500StBis.Text = String.Format("{0:#0}", Lin("F500str_bis").ToString)
            Me.r1000StBis.Text = String.Format("{0:#0}", Lin("F1000str_bis").ToString)
            Me.r2000StBis.Text = String.Format("{0:#0}", Lin("F2000str_bis").ToString)
            Me.r4000StBis.Text = String.Format("{0:#0}", Lin("F4000str_bis").ToString)
            Me.r8000StBis.Text = String.Format("{0:#0}", Lin("F8000str_bis").ToString)
            Me.r63Ab.Text = String.Format("{0:#0}", Lin("F63ab").ToString)
            Me.r125Ab.Text = String.Format("{0:#0}", Lin("F125ab").ToString)
            Me.r250Ab.Text = String.Format("{0:#0}", Lin("F250ab").ToString)
            Me.r500Ab.Text = String.Format("{0:#0}", Lin("F500ab").ToString)
            Me.r1000Ab.Text = String.Format("{0:#0}", Lin("F1000ab").ToString)
            Me.r2000Ab.Text = String.Format("{0:#0}", Lin("F2000ab").ToString)
            Me.r4000Ab.Text = String.Format("{0:#0}", Lin("F4000ab").ToString)
            Me.r8000Ab.Text = String.Format("{0:#0}", Lin("F8000ab").ToString)
            Me.r63AbBis.Text = String.Format("{0:#0}", Lin("F63ab_bis").ToString)
            Me.r125AbBis.Text = String.Format("{0:#0}", Lin("F125ab_bis").ToString)
            Me.r250AbBis.Text = String.Format("{0:#0}", Lin("F250ab_bis").ToString)
            Me.r500AbBis.Text = String.Format("{0:#0}", Lin("F500ab_bis").ToString)
            Me.r1000AbBis.Text = String.Format("{0:#0}", Lin("F1000ab_bis").ToString)
            Me.r2000AbBis.Text = String.Format("{0:#0}", Lin("F2000ab_bis").ToString)
            Me.r4000AbBis.Text = String.Format("{0:#0}", Lin("F4000ab_bis").ToString)
            Me.r8000AbBis.Text = String.Format("{0:#0}", Lin("F8000ab_bis").ToString)
            Me.r63il.Text = String.Format("{0:#0}", Lin("IL63").ToString)
            Me.r125il.Text = String.Format("{0:#0}", Lin("IL125").ToString)
            Me.r250il.Text = String.Format("{0:#0}", Lin("IL250").ToString)
            Me.r500il.Text = String.Format("{0:#0}", Lin("IL500").ToString)
            Me.r1000il.Text = String.Format("{0:#0}", Lin("IL1000").ToString)
            Me.r2000il.Text = String.Format("{0:#0}", Lin("IL2000").ToString)
            Me.r4000il.Text = String.Format("{0:#0}", Lin("IL4000").ToString)
            Me.r8000il.Text = String.Format("{0:#0}", Lin("IL8000").ToString)
            Me.txtVZUmin.Text = String.Format("{0:#,##0}", Lin("VZUmin").ToString)
            Me.txtVZUMax.Text = String.Format("{0:#,##0}", Lin("VZUmax").ToString)
            ' Because of Option Compare Text, "a106" also counts as A106. For that motor pnEIK is
            ' hidden and sacaRegulacion is skipped; every other motor shows the panel and fills it
            ' from the row.
            If Lin("Motor") <> "A106" Then
                pnEIK.Visible = True
                Me.sacaRegulacion(Lin)
            Else
                pnEIK.Visible = False
            End If
            ' This runs only after every label has been set, passing spnResultado.Tag to
            ' Botonera.BontonClick.
            Botonera.BontonClick(spnResultado.Tag)

        Catch ex As clsError
            ' A clsError is rethrown unchanged. Any other exception is stored in the shared
            ' objError, which is then thrown, so callers only ever catch clsError, and each new
            ' failure overwrites the one stored before.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

#End Region
#Region "Filtro y Navegador"

    ''' <summary>
    ''' An empty Valor clears both the filter and its description. Otherwise each condition is
    ''' joined to the existing ones with AND: "Motor='X'" followed by "NW=2" gives "Motor='X' AND
    ''' NW=2". The description texts are joined with no separator, so each piece brings its own
    ''' trailing space.
    ''' </summary>
    Public Sub FILTRO(ByVal Valor As String, ByVal Texto As String)
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtReguladores.DefaultView.RowFilter = ""
            Else
                If dtReguladores.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                ' If the new expression is invalid, setting RowFilter throws before msjFiltro is
                ' extended, and msgError reports it instead of passing it to the caller.
                dtReguladores.DefaultView.RowFilter += Valor
                msjFiltro.Text += Texto
            End If
            ' The count label always shows the rows the view keeps after filtering, prefixed by
            ' message 5203.
            msjTotal.Text = SacaError("5203", superFrm.textosTB) & ":" & dtReguladores.DefaultView.Count
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds an equality condition from the current cell, only for columns accepted by
    ''' FIL.esColumna over misFiltros, and only once per column.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            Dim FIL As New ColumnaFiltro
            ' An empty view has no value to filter on.
            If Me.dtReguladores.DefaultView.Count < 1 Then Exit Sub
            With Me
                Dim sFiltro As String = ""
                Dim sTextoFiltro As String = ""
                Dim Columna As DataGridViewCell = .dgSeleccion.CurrentCell
                FIL.nombre = (Columna.DataGridView.Columns(Columna.ColumnIndex).Name)
                Dim sCabecera As String = Columna.DataGridView.Columns(Columna.ColumnIndex).HeaderText
                ' Putting " AND " in front of the current filter lets one Contains find the column
                ' whether it is the first condition or a later one. For example, "NW=2 AND
                ' Motor='X'" becomes " AND NW=2 AND Motor='X'", which contains " AND NW=". The
                ' leading space stops a column named XNW from matching.
                If Array.Exists(Me.misFiltros, AddressOf FIL.esColumna) AndAlso (Not (" AND " & Me.dtReguladores.DefaultView.RowFilter).Contains(" AND " & FIL.nombre & "=")) Then
                    If Columna.ValueType.Name = "String" Then
                        ' String values are wrapped in single quotes, and any quote inside the
                        ' value is doubled so the RowFilter expression stays valid.
                        sFiltro = String.Format("{0}='{1}'", FIL.nombre, Convert.ToString(Columna.Value).Replace("'", "''"))
                    Else
                        ' InvariantCulture writes decimals with a point, so under a comma culture
                        ' 2,5 appears in the expression as 2.5, which is the form RowFilter
                        ' parses.
                        sFiltro = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", FIL.nombre, Columna.Value)
                    End If
                    sTextoFiltro = String.Format("{0}={1} ", sCabecera, Columna.Value)
                End If
                If sFiltro <> "" Then FILTRO(sFiltro, sTextoFiltro)
            End With
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    Private Sub Navegar(ByVal fichero As String)
        Try

            ' A path that does not exist is replaced by an empty string rather than passed to the
            ' browser. Errors are shown here and not rethrown.
            visorHtml.Navigate(If(File.Exists(fichero), fichero, ""))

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
    ''' Puts the entry fields in order and checks them before a calculation. The first invalid field
    ''' gets focus and raises an exception carrying message 5201 and that field's limit text.
    ''' </summary>
    Private Sub fichaRevisada()
        Try

            ' Limits must be refreshed before any LimitesMira call, because they depend on the
            ' motor, NW, execution and battery currently chosen.
            limitesForm()
            If txtVzu.Text = "" Then txtVzu.Text = 0
            If txtVzuBis.Text = "" Then txtVzuBis.Text = 0

            ' Empty fields become 0 first. The rules below then leave the main value at least as
            ' large as the bis value, with bis 0 meaning there is no second point. For example,
            ' Vzu "" and Bis 3000 become 0/3000, then 3000/3000, then 3000/0.
            If txtVzu.Text = 0 And txtVzuBis.Text <> 0 Then txtVzu.Text = Me.txtVzuBis.Text

            '-----------------> VZU
            If txtVzu.Text = txtVzuBis.Text Then txtVzuBis.Text = 0
            If CDbl(txtVzu.Text) < CDbl(txtVzuBis.Text) Then
                ' The Vzu swap goes through Integer, so a fractional value is rounded. The Vs swap
                ' below uses String and keeps the text exactly.
                Dim a As Integer = txtVzu.Text
                Dim b As Integer = txtVzuBis.Text
                txtVzu.Text = b
                txtVzuBis.Text = a
            End If
            '-----------------> VS
            If txtVs.Text = "" Then txtVs.Text = 0
            If txtVsBis.Text = "" Then txtVsBis.Text = 0
            If txtVs.Text = 0 And txtVsBis.Text <> 0 Then txtVs.Text = Me.txtVsBis.Text
            If txtVs.Text = txtVsBis.Text Then txtVsBis.Text = 0
            If CDbl(txtVs.Text) < CDbl(txtVsBis.Text) Then
                Dim a As String = txtVs.Text
                Dim b As String = txtVsBis.Text
                txtVs.Text = b
                txtVsBis.Text = a
            End If
            If txtApt.Text = "" Then txtApt.Text = 0
            If txtLwaST.Text = "" Then txtLwaST.Text = 0
            If txtLwaAB.Text = "" Then txtLwaAB.Text = 0
            '-----------------------------------------
            If Me.cmbCalculo.SelectedIndex = 0 Then
                ' When cmbCalculo index 0 is selected, the Vzu pair is checked; any other index
                ' checks the Vs pair. The main value must be non-zero and within limits, while the
                ' bis value is checked only when it is non-zero.
                If CDbl(txtVzu.Text) = 0 OrElse Not txtVzu.LimitesMira Then
                    txtVzu.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Vzu +" & vbCrLf & vbCrLf & txtVzu.limiteText)
                End If
                If CDbl(txtVzuBis.Text) <> 0 AndAlso Not txtVzuBis.LimitesMira Then
                    txtVzuBis.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Vzu -" & vbCrLf & vbCrLf & txtVzuBis.limiteText)
                End If
            Else
                If CDbl(txtVs.Text) = 0 OrElse Not txtVs.LimitesMira Then
                    txtVs.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Vs +" & vbCrLf & vbCrLf & txtVs.limiteText)
                End If
                If CDbl(txtVsBis.Text) <> 0 AndAlso Not txtVsBis.LimitesMira Then
                    txtVsBis.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Vs -" & vbCrLf & vbCrLf & txtVsBis.limiteText)
                End If
            End If
            ' Apt is always required and must fall within the 1..1000 range set in limitesForm.
            If CDbl(txtApt.Text) = 0 OrElse Not txtApt.LimitesMira Then
                txtApt.Focus()
                Throw New Exception(SacaError("5201", superFrm.textosTB) & " Apt " & vbCrLf & vbCrLf & txtApt.limiteText)
            End If
            ' Above 500 only a warning (8809) is shown, and validation goes on.
            If CDbl(txtApt.Text) > 500 Then
                msgError(SacaError("8809", superFrm.textosTB))

            End If

            ' Both Lwa fields are optional, and a zero skips their range check.
            If CDbl(txtLwaST.Text) <> 0 AndAlso Not txtLwaST.LimitesMira Then
                txtLwaST.Focus()
                Throw New Exception(SacaError("5201", superFrm.textosTB) & " Lwa (ST) " & vbCrLf & vbCrLf & txtLwaST.limiteText)
            End If
            If CDbl(txtLwaAB.Text) <> 0 AndAlso Not txtLwaAB.LimitesMira Then
                txtLwaAB.Focus()
                Throw New Exception(SacaError("5201", superFrm.textosTB) & " Lwa (AB) " & vbCrLf & vbCrLf & txtLwaAB.limiteText)
            End If
            '-------------- Bateria
            If pnBateria.Enabled Then
                ' Battery fields are checked only while pnBateria is enabled. Tr and Tw are always
                ' checked, then Vw in "flow" mode or txtTSW_C in any other mode.
                If Not txtTR_C.LimitesMira Then
                    txtTR_C.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Tr " & vbCrLf & vbCrLf & txtTR_C.limiteText)
                End If
                If Not Me.txtTEW_C.LimitesMira Then
                    txtTEW_C.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Tw " & vbCrLf & vbCrLf & txtTEW_C.limiteText)
                End If
                If Me.cmbCalculoAgua.SelectedValue = "flow" Then
                    If Not txtVW_C.LimitesMira Then
                        txtVW_C.Focus()
                        Throw New Exception(SacaError("5201", superFrm.textosTB) & " Vw " & vbCrLf & vbCrLf & txtVW_C.limiteText)
                    End If
                Else
                    If Not txtTSW_C.LimitesMira Then
                        txtTSW_C.Focus()
                        Throw New Exception(SacaError("5201", superFrm.textosTB) & " Atw " & vbCrLf & vbCrLf & txtTSW_C.limiteText)
                    End If
                End If
                If Me.cmbCalculoAgua.SelectedValue = "temp" Then
                    ' In "temp" mode the difference TEW minus TSW must fall within
                    ' AtwLim(0)..AtwLim(1). For example, 80 and 60 give 20, which has to lie
                    ' inside that range.
                    If Not (CDbl(txtTEW_C.Text) - CDbl(txtTSW_C.Text) >= iModel.AtwLim(0) And
                        CDbl(txtTEW_C.Text) - CDbl(txtTSW_C.Text) <= iModel.AtwLim(1)) Then
                        txtTEW_C.Focus()
                        Throw New Exception(SacaError("5201", superFrm.textosTB) & ":  TW1 - TW2")
                    End If
                End If

            End If
        Catch ex As clsError
            ' Uses the same wrapping rule as CARGAFICHA, so callers see only clsError.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

#Region "Almacen"


    ''' <summary>
    ''' Writes the current limits into every validated textbox and sets tooltips that show the
    ''' battery and altitude ranges. Any exception is discarded, leaving the limits that were set
    ''' before, and fichaRevisada then checks against those.
    ''' </summary>
    Private Sub limitesForm()
        Try

            Dim vzuMin As Integer
            Dim vzuMax As Integer
            ' The Vs range comes from the selected motor, and the Vzu range is derived from it
            ' through SacaVzuPIANOnew together with the NW choice.
            Dim Vsmin = CDbl(iModel.MotoresNew.sacaMotor(cmbMotor.SelectedValue).vsMin)
            Dim Vsmax = CDbl(iModel.MotoresNew.sacaMotor(cmbMotor.SelectedValue).vsMax)
            Dim magicMinimoAPT As Integer = 1
            Dim magicMaximoAPT As Integer = 1000
            Dim magicminimolw As Integer = 10
            Dim magicmaximolw As Integer = 100
            ' When cmbNW's value is "0", an empty string replaces the lstNW selection.
            Dim vz() As Integer = iModel.SacaVzuPIANOnew(Vsmin, Vsmax, cmbNW.SelectedValue, If(cmbNW.SelectedValue = "0", "", lstNW.SelectedItem))
            vzuMin = vz(0) : vzuMax = vz(1)
            txtVzu.limiteMinimo = vzuMin : txtVzu.limiteMaximo = vzuMax
            txtVzuBis.limiteMinimo = vzuMin : txtVzuBis.limiteMaximo = vzuMax

            txtVs.limiteMinimo = Vsmin : txtVs.limiteMaximo = Vsmax
            txtVsBis.limiteMinimo = Vsmin : txtVsBis.limiteMaximo = Vsmax

            ' Apt and both Lwa fields have fixed ranges here (1..1000 and 10..100) that do not
            ' depend on any selection.
            txtApt.limiteMinimo = magicMinimoAPT
            txtApt.limiteMaximo = magicMaximoAPT

            txtLwaST.limiteMinimo = magicminimolw : txtLwaST.limiteMaximo = magicmaximolw
            txtLwaAB.limiteMinimo = magicminimolw : txtLwaAB.limiteMaximo = magicmaximolw

            '-----> Bateria

            Dim vwLimves() As Integer = iModel.VwLim(cmbEjecucion.SelectedValue, cmbBateria.SelectedValue, cmbNW.SelectedValue)
            txtTR_C.limiteMinimo = iModel.TraumLim(0)
            txtTR_C.limiteMaximo = iModel.TraumLim(1)

            txtTEW_C.limiteMinimo = iModel.TewLim(0)
            txtTEW_C.limiteMaximo = iModel.TewLim(1)

            txtTSW_C.limiteMinimo = iModel.TswLim(0)
            txtTSW_C.limiteMaximo = iModel.TswLim(1)

            txtVW_C.limiteMinimo = vwLimves(0)
            txtVW_C.limiteMaximo = vwLimves(1)

            txtAltitud.limiteMinimo = iModel.AltitudLim(0)
            txtAltitud.limiteMaximo = iModel.AltitudLim(1)

            ttForm.SetToolTip(txtTR_C, txtTR_C.limiteText)
            ttForm.SetToolTip(txtTEW_C, txtTEW_C.limiteText)
            ttForm.SetToolTip(txtTSW_C, txtTSW_C.limiteText)
            ttForm.SetToolTip(txtVW_C, txtVW_C.limiteText)
            ttForm.SetToolTip(txtAltitud, txtAltitud.limiteText)
        Catch ex As Exception

        End Try
    End Sub

#End Region
#Region "Almacen"


    ''' <summary>
    ''' When Proyecto is 0, the store window is an MDI child, and an open one for "PIANONEW" is
    ''' brought forward instead of opening a second. Otherwise a new modal window is opened with the
    ''' extra argument 9 and disposed once closed.
    ''' </summary>
    Public Sub miAlmacen()
        If Proyecto = 0 Then
            For Each ff As Form In Me.MdiParent.MdiChildren
                ' The miProducto test ignores case because of Option Compare Text.
                If TypeOf ff Is frmAlmacenREG AndAlso DirectCast(ff, frmAlmacenREG).miProducto = "PIANONEW" Then
                    Dim frm As frmAlmacenREG = DirectCast(ff, frmAlmacenREG)
                    frm.Show()
                    frm.Focus()
                    frm.WindowState = FormWindowState.Normal
                    Exit Sub
                End If
            Next
            ' The current bis texts for Vs and Vzu are handed to the store window through params.
            Dim ll As New frmAlmacenREG(almacenPIANONEW.getAlmacen, "PIANONEW",
                                        params:=New Dictionary(Of String, String) From {
                                                            {"txtVsBis", txtVsBis.Text},
                                                            {"txtVzuBis", txtVzuBis.Text}
                                                    })
            ll.MdiParent = Me.ParentForm : ll.Show() : ll.Focus()
        Else
            Dim ll As New frmAlmacenREG(almacenPIANONEW.getAlmacen, "PIANONEW", 9,
                                        params:=New Dictionary(Of String, String) From {
                                                            {"txtVsBis", txtVsBis.Text},
                                                            {"txtVzuBis", txtVzuBis.Text}
                                                    })
            ' ShowDialog blocks until the window closes, so Dispose runs only after the user has
            ' finished with it.
            ll.ShowDialog() : ll.Focus() : ll.Dispose()
        End If
    End Sub
#End Region

End Class
