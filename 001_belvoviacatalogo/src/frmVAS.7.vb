' Fills the VAS result sheet from a selected result row and keeps a row filter over the regulator
' table, built from cells picked in the grid. It also normalises and checks the form's inputs
' against limits, and opens the storage window. fichaRevisada calls limitesForm first, so each
' text box gets its limits from the selected motor, model, heater and NW options before
' LimitesMira checks it. FILTRO joins clauses with AND in dtReguladores.DefaultView.RowFilter and
' their captions in msjFiltro until it is called with an empty value, which clears both.
' CARGAFICHA and fichaRevisada pass errors to the caller as clsError, while the filter and
' navigation routines show them through msgError.
Option Compare Text

Imports Jet.OleDb
Imports ICSharpCode.SharpZipLib
Imports System.IO
Imports belvovia.datos.Excepcion
Imports belvovia.datos
Imports System.Drawing.Image
Imports System.Resources
Imports belvovia.calculadoras
Imports BelvoviaWS
Imports belvovia.calculadoras.SLCalculo
Imports BelvoviaWS.khNorma


Partial Public Class frmVAS
    Inherits belvovia.controles.frmBaseA

#Region "Seleccionar Equipos"
    ''' <summary>
    ''' Fills the result sheet from one result row. The row must hold every column read below, since
    ''' a missing column throws and reaches the caller as objError. Panel visibility and size are
    ''' set first, then the labels, then the result button is triggered.
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try
            Dim cntrlFichaSeleccionada As Control

            ' A "VZU_bis" of zero means there is no second point, so the controls in pnMinimo are
            ' hidden and both panels shrink to tamano.minimo. Any other value shows them at
            ' tamano.normal. The column text is converted to a number for this comparison.
            If Lin.Item("VZU_bis").ToString = 0 Then
                For Each cntrlFichaSeleccionada In pnMinimo.Controls
                    cntrlFichaSeleccionada.Visible = False
                Next
                pnMaximo.tamano = tamano.minimo
                pnMinimo.tamano = tamano.minimo
            Else
                For Each cntrlFichaSeleccionada In pnMinimo.Controls
                    cntrlFichaSeleccionada.Visible = True
                Next
                pnMinimo.tamano = tamano.normal
                pnMaximo.tamano = tamano.normal
            End If
            ' Columns without a suffix feed the first set of labels and the _bis columns feed the
            ' second set.
            rVZU.Text = String.Format("{0:#,##0}", Lin.Item("VZU").ToString)
            rVZUbis.Text = String.Format("{0:#,##0}", Lin.Item("VZU_bis").ToString)
            rVS.Text = String.Format("{0:0#.#0}", Lin.Item("VK").ToString)
            rVSbis.Text = String.Format("{0:0#.#0}", Lin.Item("VK_bis").ToString)
            rAPT.Text = String.Format("{0:#0}", Lin.Item("AP").ToString)
            rAPTbis.Text = String.Format("{0:#0}", Lin.Item("AP").ToString)
            rLPSt.Text = String.Format("{0:#0}", Lin.Item("LPst").ToString)
            rLPStBis.Text = String.Format("{0:#0}", Lin.Item("LPst_bis").ToString)
            rLPAb.Text = String.Format("{0:#0}", Lin.Item("LPab").ToString)
            rLPAbBis.Text = String.Format("{0:#0}", Lin.Item("LPab_bis").ToString)
            rLWASt.Text = String.Format("{0:#0}", Lin.Item("LWAst").ToString)
            rLwaStBis.Text = String.Format("{0:#0}", Lin.Item("LWAst_bis").ToString)
            rLWAAb.Text = String.Format("{0:#0}", Lin.Item("LWAab").ToString)
            rLwaAbBis.Text = String.Format("{0:#0}", Lin.Item("LWAab_bis").ToString)
            ' Each of the four sets (str, str_bis, ab, ab_bis) has eight labels, one for each
            ' column suffix from 63 through 8000.
            r63St.Text = String.Format("{0:#0}", Lin.Item("F63str").ToString)
            r125St.Text = String.Format("{0:#0}", Lin.Item("F125str").ToString)
            r250St.Text = String.Format("{0:#0}", Lin.Item("F250str").ToString)
            r500St.Text = String.Format("{0:#0}", Lin.Item("F500str").ToString)
            r1000St.Text = String.Format("{0:#0}", Lin.Item("F1000str").ToString)
            r2000St.Text = String.Format("{0:#0}", Lin.Item("F2000str").ToString)
            r4000St.Text = String.Format("{0:#0}", Lin.Item("F4000str").ToString)
            r8000St.Text = String.Format("{0:#0}", Lin.Item("F8000str").ToString)

            r63StBis.Text = String.Format("{0:#0}", Lin.Item("F63str_bis").ToString)
            r125StBis.Text = String.Format("{0:#0}", Lin.Item("F125str_bis").ToString)
            r250StBis.Text = String.Format("{0:#0}", Lin.Item("F250str_bis").ToString)
            r500StBis.Text = String.Format("{0:#0}", Lin.Item("F500str_bis").ToString)
            r1000StBis.Text = String.Format("{0:#0}", Lin.Item("F1000str_bis").ToString)
            r2000StBis.Text = String.Format("{0:#0}", Lin.Item("F2000str_bis").ToString)
            r4000StBis.Text = String.Format("{0:#0}", Lin.Item("F4000str_bis").ToString)
            r8000StBis.Text = String.Format("{0:#0}", Lin.Item("F8000str_bis").ToString)

            r63Ab.Text = String.Format("{0:#0}", Lin.Item("F63ab").ToString)
            r125Ab.Text = String.Format("{0:#0}", Lin.Item("F125ab").ToString)
            r250Ab.Text = String.Format("{0:#0}", Lin.Item("F250ab").ToString)
            r500Ab.Text = String.Format("{0:#0}", Lin.Item("F500ab").ToString)
            r1000Ab.Text = String.Format("{0:#0}", Lin.Item("F1000ab").ToString)
            r2000Ab.Text = String.Format("{0:#0}", Lin.Item("F2000ab").ToString)
            r4000Ab.Text = String.Format("{0:#0}", Lin.Item("F4000ab").ToString)
            r8000Ab.Text = String.Format("{0:#0}", Lin.Item("F8000ab").ToString)

            r63AbBis.Text = String.Format("{0:#0}", Lin.Item("F63ab_bis").ToString)
            r125AbBis.Text = String.Format("{0:#0}", Lin.Item("F125ab_bis").ToString)
            r250AbBis.Text = String.Format("{0:#0}", Lin.Item("F250ab_bis").ToString)
            r500AbBis.Text = String.Format("{0:#0}", Lin.Item("F500ab_bis").ToString)
            r1000AbBis.Text = String.Format("{0:#0}", Lin.Item("F1000ab_bis").ToString)
            r2000AbBis.Text = String.Format("{0:#0}", Lin.Item("F2000ab_bis").ToString)
            r4000AbBis.Text = String.Format("{0:#0}", Lin.Item("F4000ab_bis").ToString)
            r8000AbBis.Text = String.Format("{0:#0}", Lin.Item("F8000ab_bis").ToString)

            ' The IL columns have a single set, with no _bis counterpart.
            r63il.Text = String.Format("{0:#0}", Lin.Item("IL63").ToString)
            r125il.Text = String.Format("{0:#0}", Lin.Item("IL125").ToString)
            r250il.Text = String.Format("{0:#0}", Lin.Item("IL250").ToString)
            r500il.Text = String.Format("{0:#0}", Lin.Item("IL500").ToString)
            r1000il.Text = String.Format("{0:#0}", Lin.Item("IL1000").ToString)
            r2000il.Text = String.Format("{0:#0}", Lin.Item("IL2000").ToString)
            r4000il.Text = String.Format("{0:#0}", Lin.Item("IL4000").ToString)
            r8000il.Text = String.Format("{0:#0}", Lin.Item("IL8000").ToString)

            ' The row's VZUmin and VZUmax are copied into the text boxes, so the range of the
            ' chosen unit stays on the form.
            txtVZUmin.Text = String.Format("{0:#,##0}", Lin.Item("VZUmin").ToString)
            txtVZUMax.Text = String.Format("{0:#,##0}", Lin.Item("VZUmax").ToString)

            ' Only when Motor is something other than "A106" is pnEIK shown and sacaRegulacion
            ' called with the same row. For "A106" the panel is hidden and sacaRegulacion is not
            ' called.
            If Lin.Item("Motor") <> "A106" Then
                pnEIK.Visible = True
                sacaRegulacion(Lin)
            Else
                pnEIK.Visible = False
            End If

            ' Runs last, so whatever this button shows already holds this row's values.
            Botonera.BontonClick(spnResultado.Tag)

        Catch genEx As clsError
            ' A clsError is rethrown unchanged so its details are kept. Any other exception is
            ' stored in the shared objError and that object is thrown, so callers only need to
            ' catch clsError.
            Throw genEx
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Filtrar los Datos de la busqueda
    ''' </summary>
    Public Sub FILTRO(ByVal Valor As String, ByVal Texto As String)
        ' An empty Valor resets both the filter and its caption; otherwise the clause is appended
        ' with AND. For example, "Modelo='X'" plus "NW=2" becomes "Modelo='X' AND NW=2". The total
        ' label is refreshed from the view's row count in both cases. Errors such as a malformed
        ' clause are shown rather than thrown, and they occur before the caption is extended.
        Try
            If Valor = "" Then
                msjFiltro.Text = ""

                Me.dtReguladores.DefaultView.RowFilter = ""
            Else
                If Me.dtReguladores.DefaultView.RowFilter <> "" Then
                    Valor = " AND " & Valor
                End If

                Me.dtReguladores.DefaultView.RowFilter &= Valor
                msjFiltro.Text &= Texto
            End If
            msjTotal.Text = SacaError("5203", textosTB) & ":" & Me.dtReguladores.DefaultView.Count
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Al seleccionar una celda, aplica el filtro de esa celda
    ''' </summary>
    Private Sub FiltroSi()
        ' Acts only when the view has rows and the current cell's column name is in misFiltros,
        ' which is tested through ColumnaFiltro.esColumna.
        Try
            Dim columna As New ColumnaFiltro
            If Me.dtReguladores.DefaultView.Count < 1 Then Exit Sub
            Dim Valor As String = ""
            Dim Texto As String = ""
            Dim MiCelda As DataGridViewCell = Me.dgSeleccion.CurrentCell
            columna.nombre = MiCelda.DataGridView.Columns(MiCelda.ColumnIndex).Name
            Dim vTitulo As String = MiCelda.DataGridView.Columns(MiCelda.ColumnIndex).HeaderText

            ' A column is filtered only when the current filter text has no clause for it.
            ' This keeps one condition per column. String.Contains is ordinal, so Option Compare
            ' Text does not affect this test.
            If Array.Exists(Of String)(misFiltros, AddressOf columna.esColumna) AndAlso Not (" AND " & Me.dtReguladores.DefaultView.RowFilter).Contains(" AND " & columna.nombre & "=") Then
                ' Strings are quoted and their embedded single quotes doubled, so a'b becomes
                ' 'a''b'. Other types use the invariant culture, so a decimal is written as 2.5
                ' rather than 2,5, as the DataView expression syntax expects.
                If MiCelda.ValueType.Name = "String" Then
                    Valor = String.Format("{0}='{1}'", columna.nombre, Convert.ToString(MiCelda.Value).Replace("'", "''"))
                Else
                    Valor = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", columna.nombre, MiCelda.Value)
                End If
                ' The caption uses the column header and the raw value, ending in a space so that
                ' successive captions stay apart in msjFiltro.
                Texto = String.Format("{0}={1} ", vTitulo, MiCelda.Value)
            End If


            If Valor <> "" Then FILTRO(Valor, Texto)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads a local file into visorHtml, or an empty address when the path does not exist. Errors
    ''' are shown to the user with the annex "Configurador" and are not rethrown.
    ''' </summary>
    Private Sub Navegar(ByVal ruta As String)
        Try
            If File.Exists(ruta) Then
                visorHtml.Navigate(ruta)
            Else
                visorHtml.Navigate("")
            End If
        Catch genEx As clsError
            msgError(genEx)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Normalises the paired inputs, then validates them in a fixed order, moving focus to the
    ''' first failing field and throwing for it alone. limitesForm must run first because
    ''' LimitesMira checks against the limits it sets.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            limitesForm()

            ' Blanks become 0, a lone second value moves into the first box, equal values clear
            ' the second, and the larger value ends up first. For example, 1000 and 2500 swap to
            ' 2500 and 1000, while 0 and 1800 become 1800 and 1800, which the equality rule turns
            ' into 1800 and 0.
            If txtVzu.Text = "" Then txtVzu.Text = 0
            If txtVzuBis.Text = "" Then txtVzuBis.Text = 0

            If txtVzu.Text = 0 And Not txtVzuBis.Text = 0 Then
                txtVzu.Text = txtVzuBis.Text
            End If


            If txtVzu.Text = txtVzuBis.Text Then txtVzuBis.Text = 0


            If CDbl(txtVzu.Text) < CDbl(txtVzuBis.Text) Then
                ' Integer variables round the swapped values to whole numbers, matching the
                ' integer Vzu limits.
                Dim Dato1 As Integer = txtVzu.Text
                Dim Dato2 As Integer = txtVzuBis.Text
                txtVzu.Text = Dato2
                txtVzuBis.Text = Dato1
            End If


            ' The Vs pair gets the same normalisation, held as Double so decimals survive the
            ' swap.
            If txtVs.Text = "" Then txtVs.Text = 0
            If txtVsBis.Text = "" Then txtVsBis.Text = 0

            If txtVs.Text = 0 And Not txtVsBis.Text = 0 Then
                txtVs.Text = txtVsBis.Text
            End If

            If txtVs.Text = txtVsBis.Text Then txtVsBis.Text = 0

            If CDbl(txtVs.Text) < CDbl(txtVsBis.Text) Then
                Dim Dato1 As Double = txtVs.Text
                Dim Dato2 As Double = txtVsBis.Text
                txtVs.Text = Dato2
                txtVsBis.Text = Dato1
            End If

            ' Blank Apt and Lwa boxes become 0. A Lwa of 0 counts as not given and skips its range
            ' check, while an Apt of 0 fails.
            If txtApt.Text = "" Then txtApt.Text = 0
            If txtLwaST.Text = "" Then txtLwaST.Text = 0
            If txtLwaAB.Text = "" Then txtLwaAB.Text = 0


            ' With cmbCalculo at index 0 the Vzu pair is validated, and at any other index the Vs
            ' pair. The first value is mandatory; the second is checked only when it is non-zero.
            If cmbCalculo.SelectedIndex = 0 Then
                If txtVzu.Text = 0 OrElse Not txtVzu.LimitesMira(0, 0, False) Then
                    txtVzu.Focus()
                    ' Exceptions raised here are caught below and rethrown as objError, so the
                    ' caller receives this message: text 5201, the field tag and its limit text.
                    Throw New Exception(SacaError("5201", textosTB) & " Vzu +" & vbCrLf & vbCrLf & txtVzu.limiteText)
                ElseIf txtVzuBis.Text <> 0 AndAlso Not txtVzuBis.LimitesMira(0, 0, False) Then
                    txtVzuBis.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vzu -" & vbCrLf & vbCrLf & txtVzuBis.limiteText)
                End If
            Else
                If txtVs.Text = 0 OrElse Not txtVs.LimitesMira(0, 0, False) Then
                    txtVs.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vs +" & vbCrLf & vbCrLf & txtVs.limiteText)
                ElseIf txtVsBis.Text <> 0 AndAlso Not txtVsBis.LimitesMira(0, 0, False) Then
                    txtVsBis.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vs -" & vbCrLf & vbCrLf & txtVsBis.limiteText)
                End If
            End If

            If txtApt.Text = 0 OrElse Not txtApt.LimitesMira(0, 0, False) Then
                txtApt.Focus()
                Throw New Exception(SacaError("5201", textosTB) & " Apt " & vbCrLf & vbCrLf & txtApt.limiteText)
            ElseIf txtLwaST.Text <> 0 AndAlso Not txtLwaST.LimitesMira(0, 0, False) Then
                txtLwaST.Focus()
                Throw New Exception(SacaError("5201", textosTB) & " Lwa (ST) " & vbCrLf & vbCrLf & txtLwaST.limiteText)
            ElseIf txtLwaAB.Text <> 0 AndAlso Not txtLwaAB.LimitesMira(0, 0, False) Then
                txtLwaAB.Focus()
                Throw New Exception(SacaError("5201", textosTB) & " Lwa (AB) " & vbCrLf & vbCrLf & txtLwaAB.limiteText)
            End If

            ' Battery fields are checked only while pnBateria is visible. Tr and Tew are always
            ' checked, then Vw in "flow" mode and Tsw in any other mode.
            If pnBateria.Visible Then
                If Not txtTR.LimitesMira(0, 0, False) Then
                    txtTR.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Tr " & vbCrLf & vbCrLf & txtTR.limiteText)
                ElseIf Not txtTEW.LimitesMira(0, 0, False) Then
                    txtTEW.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Tw " & vbCrLf & vbCrLf & txtTEW.limiteText)
                End If
                If cmbCalculoAgua.SelectedValue = "flow" Then
                    If Not txtVW.LimitesMira(0, 0, False) Then
                        txtVW.Focus()
                        Throw New Exception(SacaError("5201", textosTB) & " Vw " & vbCrLf & vbCrLf & txtVW.limiteText)
                    End If
                Else
                    If Not txtTSW.LimitesMira(0, 0, False) Then
                        txtTSW.Focus()
                        Throw New Exception(SacaError("5201", textosTB) & " Atw " & vbCrLf & vbCrLf & txtTSW.limiteText)
                    End If
                End If

                ' In "temp" mode Tsw plus 5 must not exceed Tew. With Tew at 60, a Tsw of 55
                ' passes (60 is not above 60) and 56 fails (61 is above 60).
                If cmbCalculoAgua.SelectedValue = "temp" Then
                    If CDbl(txtTSW.Text) + 5 > CDbl(txtTEW.Text) Then
                        txtTEW.Focus()
                        Throw New Exception(SacaError("CALE", textosTB) & ":  TW2 > TW1-5ºC ")
                    End If
                End If
            End If


        Catch genEx As clsError
            Throw genEx
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Sets the minimum and maximum of every validated box from the form's selections and refreshes
    ''' the tooltips of the battery and altitude boxes. The Vs range comes from the selected motor,
    ''' and the Vzu range from iModel.SacaVzuVAS over that Vs range and the NW choice. Apt (50 to
    ''' 500) and both Lwa boxes (10 to 100) use constant ranges.
    ''' </summary>
    Private Sub limitesForm()
        ' Any exception here is discarded, so limits assigned before the failure stay set and
        ' later boxes keep their earlier limits when fichaRevisada checks them.
        Try
            Dim TMmax As Integer = 0
            Dim TMmin As Integer = 0
            Dim vsMIN As Double = iModel.MotoresNew.sacaMotor(cmbMotor.SelectedValue).vsMin
            Dim vsMAx As Double = iModel.MotoresNew.sacaMotor(cmbMotor.SelectedValue).vsMax
            Dim APTMIN As Integer = 50
            Dim APTMAX As Integer = 500
            Dim LWASTMIN As Integer = 10
            Dim LWASTMax As Integer = 100

            ' lstNW.SelectedItem is passed only when cmbNW is not "0"; otherwise an empty string
            ' is passed. Index 0 of the result is used as the minimum and index 1 as the maximum.
            Dim aVzu As Integer() = iModel.SacaVzuVAS(vsMIN, vsMAx, cmbNW.SelectedValue, If(cmbNW.SelectedValue = "0", "", lstNW.SelectedItem))
            TMmin = aVzu(0)
            TMmax = aVzu(1)

            txtVzu.limiteMinimo = TMmin
            txtVzu.limiteMaximo = TMmax

            txtVzuBis.limiteMinimo = TMmin
            txtVzuBis.limiteMaximo = TMmax

            txtVs.limiteMinimo = vsMIN
            txtVs.limiteMaximo = vsMAx
            txtVsBis.limiteMinimo = vsMIN
            txtVsBis.limiteMaximo = vsMAx

            txtApt.limiteMinimo = APTMIN
            txtApt.limiteMaximo = APTMAX

            txtLwaST.limiteMinimo = LWASTMIN
            txtLwaST.limiteMaximo = LWASTMax

            txtLwaAB.limiteMinimo = LWASTMIN
            txtLwaAB.limiteMaximo = LWASTMax

            Dim TrMIN As Double
            Dim TrMIN_ID As Double
            Dim TwMIN As Double
            Dim TwMIN_ID As Double
            Dim atw_min As Double
            Dim atw_min_ID As Double
            Dim vw_min As Integer
            Dim vw_max As Integer
            Dim altMin As Integer
            Dim altMax As Integer

            altMin = iModel.AltitudLim(0)
            altMax = iModel.AltitudLim(1)

            ' Water flow limits depend on "VAS-" plus the model, the heater and the NW choice. In
            ' each pair of temperature and altitude limits from iModel, index 0 is used as the
            ' minimum and index 1 as the maximum.
            Dim MinMaxVw As Integer() = iModel.VwLim("VAS-" & cmbModelo.SelectedValue, cmbCalentador.SelectedValue, cmbNW.SelectedValue)

            TrMIN = iModel.TraumLim(0)
            TrMIN_ID = iModel.TraumLim(1)
            atw_min = iModel.TswLim(0)
            atw_min_ID = iModel.TswLim(1)
            TwMIN = iModel.TewLim(0)
            TwMIN_ID = iModel.TewLim(1)
            vw_min = MinMaxVw(0)
            vw_max = MinMaxVw(1)

            txtTR.limiteMinimo = TrMIN
            txtTR.limiteMaximo = TrMIN_ID

            txtTEW.limiteMinimo = TwMIN
            txtTEW.limiteMaximo = TwMIN_ID

            txtTSW.limiteMinimo = atw_min
            txtTSW.limiteMaximo = atw_min_ID

            txtVW.limiteMinimo = vw_min
            txtVW.limiteMaximo = vw_max

            txtAltitud.limiteMinimo = altMin
            txtAltitud.limiteMaximo = altMax

            ttForm.SetToolTip(txtTR, txtTR.limiteText)
            ttForm.SetToolTip(txtTEW, txtTEW.limiteText)
            ttForm.SetToolTip(txtTSW, txtTSW.limiteText)
            ttForm.SetToolTip(txtVW, txtVW.limiteText)
            ttForm.SetToolTip(txtAltitud, txtAltitud.limiteText)


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the storage window for product "VAS", passing the current second Vs and Vzu texts. In
    ''' project mode (Proyecto = 0) an open VAS window is restored and focused instead of opening
    ''' another; failing that, a new MDI child is created with mode 0. In order mode a modal dialog
    ''' is shown with mode 9.
    ''' </summary>
    Public Sub miAlmacen()


        If Proyecto = 0 Then 'PROYECTO
            ' The search stops at the first frmAlmacenREG whose miProducto is "VAS"; windows for
            ' other products are skipped.
            For Each FrmN As Form In Me.MdiParent.MdiChildren
                If TypeOf FrmN Is frmAlmacenREG Then
                    With CType(FrmN, frmAlmacenREG)
                        If .miProducto = "VAS" Then
                            .Show()
                            .Focus()
                            .WindowState = FormWindowState.Normal
                            Exit Sub
                        End If
                    End With
                End If

            Next

            Dim dtCarrito As DataTable = almacenVAS.getAlmacen

            Dim frm As New frmAlmacenREG(dtCarrito, "VAS", 0, New Dictionary(Of String, String) From {
                {"txtVsBis", txtVsBis.Text},
                {"txtVzuBis", txtVzuBis.Text}
            })
            frm.MdiParent = Me.ParentForm
            frm.Show()
            frm.Focus()
        Else 'PEDIDO
            Dim dtCarrito As DataTable = almacenVAS.getAlmacen

            Dim frm As New frmAlmacenREG(dtCarrito, "VAS", 9, New Dictionary(Of String, String) From {
                {"txtVsBis", txtVsBis.Text},
                {"txtVzuBis", txtVzuBis.Text}
            })
            ' ShowDialog blocks until the window closes, so Dispose releases the form only after
            ' the user is done with it.
            frm.ShowDialog()
            frm.Focus()
            frm.Dispose()
        End If


    End Sub

End Class
