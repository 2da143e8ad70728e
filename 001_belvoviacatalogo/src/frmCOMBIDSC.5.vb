' Validates and constrains the numeric input boxes of the COMBIDSC calculation form, keeps the
' boxes locked or unlocked as values are typed, filters the models grid and loads a saved line
' back into the form. Every numeric edit goes through txt_TextChanged, which unlocks all boxes in
' allTxt and lets lockCajasNew disable boxes again by the CuadrosNew rules. Before a calculation,
' fichaRevisada calls limitesForm to set the ranges and then checks each box, so the lock state
' and the ranges must both be current. Errors reach callers as clsError, and other exceptions are
' wrapped in the shared objError. With Option Compare Text, the string "=" comparisons here
' (control names, product code, filter column names) ignore case.
Option Compare Text

Imports System.Linq.Expressions


Imports System.Math
Imports VBReportHelper

Imports belvovia.datos
Imports belvovia.controles

Imports belvovia.datos.Excepcion
Imports ZenlaToC.Combi

Partial Public Class frmCOMBIDSC
    Inherits controles.frmBaseA

#Region "Propiedades de mi pantalla"


    ''' <summary>
    ''' Raises on the first failure, after moving focus to the box at fault, so only one problem is
    ''' reported per call.
    ''' </summary>
    Private Sub fichaRevisada()
        Try

            ' An empty or non-numeric L becomes 0. The limVZU/limVAB lookups and the L range check
            ' then get a number, and 0 lies below the 400 minimum set in limitesForm.
            If Not IsNumeric(txtL.Text) Then txtL.Text = 0
            ' Must run before the checks, because the VZU and VAB ranges depend on the L just
            ' normalised.
            limitesForm()

            ' L is always range-checked. Every other box is checked only when non-zero, so 0 means
            ' "not given" rather than out of range.
            If Not txtL.LimitesMira(0, 0, False) Then
                txtL.Focus()
                ' Message layout: the 5201 text, the field label, a blank line, then the box's own
                ' limit text.
                Throw New Exception(String.Format("{0} L {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtL.limiteText))
            End If

            If CDbl(txtVZU.Text) <> 0 Then
                If Not txtVZU.LimitesMira(0, 0, False) Then
                    txtVZU.Focus()
                    Throw New Exception(String.Format("{0} Vzu {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtVZU.limiteText))
                End If
            End If
            If CDbl(txtVAB.Text) <> 0 Then
                If Not txtVAB.LimitesMira(0, 0, False) Then
                    txtVAB.Focus()
                    Throw New Exception(String.Format("{0} Vab {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtVAB.limiteText))
                End If
            End If
            If CDbl(txtAPTZU.Text) <> 0 Then
                If Not txtAPTZU.LimitesMira(0, 0, False) Then
                    txtAPTZU.Focus()
                    Throw New Exception(String.Format("{0} Δpt (ZU) {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtAPTZU.limiteText))
                End If
            End If

            If CDbl(txtAPTAB.Text) <> 0 Then
                If Not txtAPTAB.LimitesMira(0, 0, False) Then
                    txtAPTAB.Focus()
                    Throw New Exception(String.Format("{0} Δpt (AB) {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtAPTAB.limiteText))
                End If
            End If
            If CDbl(txtLWAZU.Text) <> 0 Then
                If Not txtLWAZU.LimitesMira(0, 0, False) Then
                    txtLWAZU.Focus()
                    Throw New Exception(String.Format("{0} Lwa {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtLWAZU.limiteText))
                End If
            End If
            If CDbl(txtX.Text) <> 0 Then
                If Not txtX.LimitesMira(0, 0, False) Then
                    txtX.Focus()
                    Throw New Exception(String.Format("{0} x {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtX.limiteText))
                End If
            End If
            If CDbl(txtY.Text) <> 0 Then
                If Not txtY.LimitesMira(0, 0, False) Then
                    txtY.Focus()
                    Throw New Exception(String.Format("{0} y {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtY.limiteText))
                End If
            End If

            If CDbl(txtVMAX.Text) <> 0 Then
                If Not txtVMAX.LimitesMira(0, 0, False) Then
                    txtVMAX.Focus()
                    Throw New Exception(String.Format("{0} Vmax {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtVMAX.limiteText))
                End If
            End If
            If CDbl(txtATK.Text) <> 0 Then
                If Not txtATK.LimitesMira(0, 0, False) Then
                    txtATK.Focus()
                    Throw New Exception(String.Format("{0} Δtk {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtATK.limiteText))
                End If
            End If
            If CDbl(txtXKR.Text) <> 0 Then
                If Not txtXKR.LimitesMira(0, 0, False) Then
                    txtXKR.Focus()
                    Throw New Exception(String.Format("{0} Xkr {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtXKR.limiteText))
                End If
            End If
            If CDbl(txtATH.Text) <> 0 Then
                If Not txtATH.LimitesMira(0, 0, False) Then
                    txtATH.Focus()
                    Throw New Exception(String.Format("{0} Δt {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtATH.limiteText))
                End If
            End If
            If CDbl(txtI.Text) <> 0 Then
                If Not txtI.LimitesMira(0, 0, False) Then
                    txtI.Focus()
                    Throw New Exception(String.Format("{0} I {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtI.limiteText))
                End If
            End If
            If CDbl(txtTV.Text) <> 0 Then
                If Not txtTV.LimitesMira(0, 0, False) Then
                    txtTV.Focus()
                    Throw New Exception(String.Format("{0} Tv {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtTV.limiteText))
                End If
            End If

            cmbAire.SelectedValue.Equals("ZA")
            ' At least one of these values must be non-zero. Focus goes to VZU, the first box, as
            ' no single box is at fault.
            If CDbl(txtVZU.Text) = 0 And CDbl(txtVAB.Text) = 0 And CDbl(txtAPTZU.Text) = 0 And CDbl(txtAPTAB.Text) = 0 And
                CDbl(txtLWAZU.Text) = 0 And CDbl(txtLWAAB.Text) = 0 And CDbl(txtX.Text) = 0 And CDbl(txtY.Text) = 0 And CDbl(txtVMAX.Text) = 0 And
                 CDbl(txtATK.Text) = 0 And CDbl(txtXKR.Text) = 0 And CDbl(txtATH.Text) = 0 And CDbl(txtI.Text) = 0 And CDbl(txtTV.Text) = 0 Then
                txtVZU.Focus()
                Throw New Exception(SacaError("5210", superFrm.textosTB))
            End If

            ' At least one box must have been disabled by the lock rules. That happens only when
            ' all boxes listed in some rule are non-zero or already locked.
            If isLockAny(allTxt) = False Then Throw New Exception(SacaError("5210", superFrm.textosTB))
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
#End Region
    '********************************************************************************************

#Region "DATOS"

    ''' <summary>
    ''' Sets the allowed range of every checked box. L is fixed at 400–1500, and the other ranges
    ''' come from iModel as two-element pairs, index 0 minimum and 1 maximum.
    ''' </summary>
    Private Sub limitesForm()
        Try
            txtL.limiteMinimo = 400
            txtL.limiteMaximo = 1500

            ' limVZU and limVAB take the current L text, so changing L shifts both flow ranges.
            ' Multiplying by CDbl(1) leaves the value unchanged.
            txtVZU.limiteMinimo = iModel.limVZU(txtL.Text)(0) * CDbl(1)
            txtVZU.limiteMaximo = iModel.limVZU(txtL.Text)(1)

            txtVAB.limiteMinimo = iModel.limVAB(txtL.Text)(0)
            txtVAB.limiteMaximo = iModel.limVAB(txtL.Text)(1)


            ' These pairs are read without L, so their ranges are the same for any length.
            txtLWAZU.limiteMinimo = iModel.LwaLim(0)
            txtLWAZU.limiteMaximo = iModel.LwaLim(1)

            txtAPTZU.limiteMinimo = iModel.AptZuLim(0)
            txtAPTZU.limiteMaximo = iModel.AptZuLim(1)

            txtAPTAB.limiteMinimo = iModel.AptAbLim(0)
            txtAPTAB.limiteMaximo = iModel.AptAbLim(1)

            txtX.limiteMinimo = iModel.XLim(0)
            txtX.limiteMaximo = iModel.XLim(1)

            txtY.limiteMinimo = iModel.YLim(0)
            txtY.limiteMaximo = iModel.YLim(1)

            txtVMAX.limiteMinimo = iModel.VmaxLim(0)
            txtVMAX.limiteMaximo = iModel.VmaxLim(1)

            txtATK.limiteMinimo = iModel.AtkLim(0)
            txtATK.limiteMaximo = iModel.AtkLim(1)

            txtATH.limiteMinimo = iModel.AthLim(0)
            txtATH.limiteMaximo = iModel.AthLim(1)

            txtXKR.limiteMinimo = iModel.XkrLim(0)
            txtXKR.limiteMaximo = iModel.XkrLim(1)

            txtI.limiteMinimo = iModel.ILim(0)
            txtI.limiteMaximo = iModel.ILim(1)

            txtTV.limiteMinimo = iModel.TvLim(0)
            txtTV.limiteMaximo = iModel.TvLim(1)


        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub


#End Region

#Region "Almacen"
    ''' <summary>
    ''' With Proyecto = 0 the store window is a single MDI child, reused if open. Otherwise a fresh
    ''' modal copy is shown and disposed on close.
    ''' </summary>
    Public Sub miAlmacen()
        If Me.Proyecto = 0 Then
            ' Only a store window whose miProducto is COMBIDSC counts. A store open for another
            ' product does not stop a new one being created.
            For Each xw As Form In Me.MdiParent.MdiChildren
                If TypeOf xw Is frmAlmCOMBI Then
                    With CType(xw, frmAlmCOMBI)
                        If .miProducto = "COMBIDSC" Then
                            With CType(xw, frmAlmCOMBI)
                                .Show()
                                .Focus()
                                .WindowState = FormWindowState.Normal
                                Exit Sub
                            End With
                        End If
                    End With

                End If
            Next
            Dim dt As DataTable = almacenCOMBI.getAlmacen

            ' Third argument is 0 here and 9 in the project branch below.
            With New frmAlmCOMBI(dt, "COMBIDSC", 0)
                .MdiParent = Me.ParentForm
                .Show()
                .Focus()
            End With
        Else

            Dim dt As DataTable = almacenCOMBI.getAlmacen
            With New frmAlmCOMBI(dt, "COMBIDSC", 9)
                ' ShowDialog blocks until the window closes, so Focus acts on a closed form and
                ' Dispose then releases it.
                .ShowDialog()
                .Focus()
                .Dispose()
            End With
        End If
    End Sub
#End Region

#Region "Filtros eventos"
    ''' <summary>
    ''' An empty Valor clears both the message and the RowFilter. Otherwise Valor is appended to the
    ''' filter and Texto to the message, so filters accumulate until cleared.
    ''' </summary>
    Public Sub FILTRO(Optional Valor As String = "", Optional Texto As String = "")
        Try
            If Valor = "" Then
                Me.msjFiltro.Text = ""
                Me.dtModels.DefaultView.RowFilter = ""
            Else
                Me.msjFiltro.Text += Texto
                If Me.dtModels.DefaultView.RowFilter <> "" Then
                    ' Joins clauses: "MODELO='A'" followed by "L=600" gives "MODELO='A' AND
                    ' L=600".
                    Valor = " AND " + Valor
                End If
                Me.dtModels.DefaultView.RowFilter += Valor
            End If
            ' The total shows the rows visible through the filter, read after it is applied.
            Me.msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", superFrm.textosTB), Me.dtModels.DefaultView.Count)
        Catch ex As Exception
            MsgError(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Adds a filter on the current cell's column equal to its value.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            Dim ColumnNAME As String
            Dim TEXTO As String
            Dim VALOR As String = ""
            Dim TEXTO2 As String = ""

            ' With no visible rows there is no meaningful current cell to filter on.
            If Me.dtModels.DefaultView.Count < 1 Then Exit Sub

            With dgModels.CurrentCell
                ColumnNAME = .DataGridView.Columns(.ColumnIndex).Name
                TEXTO = .DataGridView.Columns(.ColumnIndex).HeaderText

                ' Only columns listed in misFiltros can be filtered, and each only once. The check
                ' looks for the column's own clause in the filter text.
                If Array.Exists(misFiltros, Function(x) x = ColumnNAME) AndAlso (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & ColumnNAME & "=") = False Then
                    ' Strings are quoted with apostrophes doubled, so the value A'B becomes
                    ' MODELO='A''B'.
                    If .ValueType.Name = "String" Then
                        VALOR = String.Format("{0}='{1}'", ColumnNAME, Convert.ToString(.Value).Replace("'", "''"))
                    Else
                        ' Invariant culture keeps a dot decimal point, so 2.5 becomes L=2.5 even
                        ' where the UI culture writes 2,5, which the filter parser would reject.
                        VALOR = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", ColumnNAME, .Value)
                    End If
                    ' The message uses the visible header text, not the column name.
                    TEXTO2 = String.Format("{0}={1} ", TEXTO, .Value)
                End If
            End With

            If VALOR <> "" Then
                FILTRO(VALOR, TEXTO2)
            End If

        Catch ex As Exception
            MsgError(ex.Message)
        End Try
    End Sub
#End Region

#Region "Clases Nuevas"
    ''' <summary>
    ''' Every numeric edit unlocks all boxes and then derives the locks again from scratch.
    ''' Non-numeric text other than an empty box leaves the locks as they are. A non-zero LWAZU
    ''' disables LWAAB. Zero or non-numeric text in LWAZU re-enables it.
    ''' </summary>
    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtVZU.TextChanged, txtTV.TextChanged, txtATK.TextChanged, txtXKR.TextChanged, txtATH.TextChanged, txtLWAZU.TextChanged, txtLWAAB.TextChanged, txtI.TextChanged, txtY.TextChanged, txtX.TextChanged, txtVMAX.TextChanged, txtVAB.TextChanged, txtAPTZU.TextChanged, txtAPTAB.TextChanged
        ' sender is Object, so Text, name and valorNumerico are resolved late, at run time.
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            unlockAll(Me.allTxt)
            If txtLWAZU.valorNumerico <> 0 Then
                txtLWAAB.Enabled = False
            End If
            If sender.name = "txtLWAZU" And sender.valorNumerico = 0 Then
                txtLWAAB.Enabled = True
            End If

            lockCajasNew()
        Else
            If sender.name = "txtLWAZU" Then
                txtLWAAB.Enabled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills allTxt, which unlockAll and isLockAny use. Until this runs the list is empty,
    ''' isLockAny returns False and fichaRevisada always fails with 5210. Each call appends again,
    ''' so boxes can appear twice.
    ''' </summary>
    Public Sub chargeTxtList()
        For Each c As Control In Me.pnCalculo.Controls
            If TypeOf c Is mCaja AndAlso c.Name.StartsWith("txt") Then
                allTxt.Add(c)
            End If
        Next
    End Sub
    Public Sub unlockAll(cajas As List(Of mCaja))
        For Each m As mCaja In cajas
            m.Enabled = True
        Next
    End Sub
    ''' <summary>
    ''' True as soon as one box is disabled. An empty list gives False.
    ''' </summary>
    Public Function isLockAny(cajas As List(Of mCaja)) As Boolean
        For Each x As mCaja In cajas
            If x.Enabled = False Then Return True
        Next
        Return False

    End Function
    ''' <summary>
    ''' Each rule names a target box (cuadro) and a comma-separated list of boxes (funcion). A zero,
    ''' enabled target is disabled when every listed box is non-zero or already disabled.
    ''' </summary>
    Public Sub lockCajasNew()
        Try
            For Each m As ZenlaTo.DifusoresComun.CuadroFN.DTOs.CuadroFnDto In CuadrosNew
                ' For example, a rule with cuadro "VAB" and funcion "VZU,APTZU" locks txtVAB once
                ' VZU is 300 and APTZU is non-zero or locked.
                Dim list_txt As New List(Of String)(m.funcion.Split(","))
                Dim Cuadro As mCaja = Me.FormCtrlByName("txt" & m.cuadro)
                If Cuadro.valorNumerico = 0 And Cuadro.Enabled = True Then
                    Dim find As Boolean = True
                    For Each s As String In list_txt
                        Dim txtModeloFunction As mCaja = Me.FormCtrlByName("txt" & s)
                        ' find starts True and is ANDed over the list, so one listed box that is
                        ' zero and enabled keeps the target open.
                        find = find And ((txtModeloFunction.valorNumerico <> 0) Or (txtModeloFunction.Enabled = False))
                    Next
                    If find = True Then
                        Cuadro.Enabled = False
                        ' Restarting the scan lets the newly disabled box satisfy other rules.
                        ' Each restart disables one more box, and only enabled boxes qualify, so
                        ' the recursion ends.
                        lockCajasNew()
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Acts only when the form was opened from frmProyecto. Otherwise the row is ignored.
    ''' </summary>
    Public Sub lanzame(l As DataRow)
        Try
            If llamado.Name = "frmProyecto" Then
                Me.cmbTipo.SelectedValue = l("MODELO")
                Me.cmbAire.SelectedValue = l("AIRE")
                Me.cmbLamasPos.SelectedValue = l("LAMAS")
                Me.txtL.Text = l("L").ToString
                Me.cmbBocaPosicion.SelectedValue = l("SAKCOMPUERTA")
                Me.cmbTemperatura.SelectedValue = l("TEMPERATURA")
                ' The line's flows go back into their boxes, so the line is calculated again with them.
                If Me.txtVZU.Enabled Then Me.txtVZU.Text = Format(CInt(l("VZU").ToString), "#0")
                ' Each Text assignment fires txt_TextChanged, which derives the locks again, so a
                ' box locked by values set just above is skipped. The order VZU, VAB, LWAZU, X, Y,
                ' VMAX, ATK, XKR, I, TV decides which values from the row are kept.
                If Me.txtVAB.Enabled Then Me.txtVAB.Text = Format(CInt(l("VAB").ToString), "#0")
                miRa = l("RANURAS")
                If Me.txtLWAZU.Enabled Then
                    ' CInt rounds to the nearest integer, with halves going to the even one,
                    ' before formatting as "#0".
                    Me.txtLWAZU.Text = Format(CInt(l("LWA").ToString), "#0")
                End If
                If Me.txtX.Enabled Then
                    Me.txtX.Text = Format(CDbl(l("X").ToString), "#0.00")
                End If
                If Me.txtY.Enabled Then
                    Me.txtY.Text = Format(CDbl(l("Y").ToString), "#0.00")
                End If
                If Me.txtVMAX.Enabled Then
                    Me.txtVMAX.Text = Format(CDbl(l("VMAX").ToString), "#0.00")
                End If

                If Me.txtATK.Enabled Then
                    Me.txtATK.Text = Format(CDbl(l("ATK").ToString), "#0.0")
                End If
                If Me.txtXKR.Enabled Then
                    Me.txtXKR.Text = Format(CDbl(l("XKR").ToString), "#0.0")
                End If
                If Me.txtI.Enabled Then
                    Me.txtI.Text = Format(CDbl(l("I").ToString), "#0.0")
                End If
                If Me.txtTV.Enabled Then
                    Me.txtTV.Text = Format(CDbl(l("TV").ToString), "#0.00")
                End If


                ' A row carrying an xTipo column keeps its stored CODIGO. Otherwise a code is
                ' built from the values just loaded, so codigoOn must come after txtL is set.
                If l.Table.Columns.Contains("xTipo") Then
                    miNwCode = l("CODIGO")
                Else
                    miNwCode = codigoOn()
                End If

                Me.BringToFront()
                ' Calculates with the restored values and the code now in miNwCode.
                Calcula()
            End If

        Catch ex As Exception
            MsgError(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a 13-segment code joined by hyphens. All segments are fixed except the lamas
    ''' position, the size letter and the padded L.
    ''' </summary>
    Function codigoOn() As String
        Try
            ' With L = 1200 the segments after the lamas value are N-01200-FV-E0-Z0-BS0. Above
            ' 1500 the letter is B. PadLeft never shortens, so a six-digit L stays six digits.
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}-{12}", _
                             "COMBIDSC", "0", "ZA", "R0", "ELOX", "L9005", Me.cmbLamasPos.SelectedValue, IIf(CInt(Integer.Parse(Me.txtL.Text)) > 1500, "B", "N"), Me.txtL.Text.PadLeft(5, CChar("0")), "FV", "E0", "Z0", "BS0")
        Catch ex As Exception
            ' Text in L that is not an integer makes Integer.Parse throw, and the code becomes
            ' Nothing.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Shows the code dialog for the row modally. It returns False when the dialog's estado is
    ''' False after closing or when anything throws, and True otherwise.
    ''' </summary>
    Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean
        Try
            Using xw As New frmCOMBIDSCcode(l)
                xw.ShowDialog()
                ' An empty exception is thrown only to reach the catch that returns False.
                If Not xw.estado Then Throw New Exception
            End Using

        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function


End Class
