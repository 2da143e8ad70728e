' Checks the numeric boxes of a calculation form against ranges supplied by iModel, switches boxes
' off when other boxes already hold enough data to define them, filters the model grid by clicked
' cell values, and opens the storage window. Each text change unlocks every box in allTxt and then
' runs lockCajas, which disables boxes using the dependency table in cuadros. fichaRevisada loads
' the ranges through limitesForm first and then checks the boxes, throwing a localized error at
' the first failure. Option Compare Text makes the VB "=" and "<>" string comparisons here
' case-insensitive, including the cmbAire, miProducto and sender.name checks.
Option Compare Text
Imports datos.rSource
Imports BELVOVIA.Calculators.ImgLuft
Imports BELVOVIA.Calculators.Extensions
Imports BELVOVIA.Calculators.Enums
Imports ZenlaToC.Combi
Imports BELVOVIA.Luft.Documentation.API.Client
Imports BELVOVIA.Luft.Documentation.API.Models
Imports ZenlaToC
Imports belvovia.controles

Partial Public Class frmCOMBIPIL
    Inherits belvovia.controles.frmBaseA

#Region "Definiciones"
    ''' <summary>
    ''' Model source for the ranges; limVZU takes the cmbNW selection, and every other range is a
    ''' two-element pair read as (0)=min and (1)=max.
    ''' </summary>
    Protected iModel As ZenlaToC.Combi.ICombiPIL
    ''' <summary>
    ''' Dependency rows: CUADRO names a box without its "txt" prefix, and FUNCION is a
    ''' comma-separated list of the boxes that define it.
    ''' </summary>
    Protected cuadros As List(Of ZenlaToC.comun.DTOs.objCuadroFn)
    ''' <summary>
    ''' Stays empty until chargeTxtList fills it, so unlockAll and isLockAny see no boxes before
    ''' then.
    ''' </summary>
    Protected allTxt As New List(Of belvovia.controles.mCaja)
    Private almacenCOMBI As New clsCOMBIalmacen(idioma)
    Private dtModels As New System.Data.DataTable
    ''' <summary>
    ''' Zero opens the storage window as a reusable MDI child; any other value opens it as a modal
    ''' dialog.
    ''' </summary>
    Private Proyecto As Integer

#End Region
    Private Sub fichaRevisada()
        Try
            ' The ranges are reloaded on every check, so the Vzu range follows the current cmbNW
            ' selection.
            limitesForm()
            ' Each range check runs only for a nonzero box, so an empty or zero box never fails
            ' here.
            If txtVzu.Text <> 0 AndAlso Not txtVzu.LimitesMira Then
                txtVzu.Focus()
                Throw New Exception(String.Format("{0} Vzu {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtVzu.limiteText))
            End If

            If txtVab.Text <> 0 AndAlso Not txtVab.LimitesMira Then
                txtVab.Focus()
                Throw New Exception(String.Format("{0} Vab {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtVab.limiteText))
            End If


            If txtLwazu.Text <> 0 AndAlso Not txtLwazu.LimitesMira Then
                txtLwazu.Focus()
                Throw New Exception(String.Format("{0} Lwa {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtLwazu.limiteText))
            End If

            If txtLwaab.Text <> 0 AndAlso Not txtLwaab.LimitesMira Then
                txtLwaab.Focus()
                Throw New Exception(String.Format("{0} Lwa {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtLwaab.limiteText))
            End If



            If txtAptzu.Text <> 0 AndAlso Not txtAptzu.LimitesMira Then
                txtAptzu.Focus()
                Throw New Exception(String.Format("{0} Δpt (ZU) {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtAptzu.limiteText))
            End If
            If txtAptab.Text <> 0 AndAlso Not txtAptab.LimitesMira Then
                txtAptab.Focus()
                Throw New Exception(String.Format("{0} Δpt (AB) {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtAptab.limiteText))
            End If

            If txtX.Text <> 0 AndAlso Not txtX.LimitesMira Then
                txtX.Focus()
                Throw New Exception(String.Format("{0} x+y {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtX.limiteText))
            End If

            If txtVmax.Text <> 0 AndAlso Not txtVmax.LimitesMira Then
                txtVmax.Focus()
                Throw New Exception(String.Format("{0} Vmax {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtVmax.limiteText))
            End If

            If txtAtk.Text <> 0 AndAlso Not txtAtk.LimitesMira Then
                txtAtk.Focus()
                Throw New Exception(String.Format("{0} Δtk {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtAtk.limiteText))
            End If

            If txtXkr.Text <> 0 AndAlso Not txtXkr.LimitesMira Then
                txtXkr.Focus()
                Throw New Exception(String.Format("{0} Xkr {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtXkr.limiteText))
            End If

            If txtI.Text <> 0 AndAlso Not txtI.LimitesMira Then
                txtI.Focus()
                Throw New Exception(String.Format("{0} I {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtI.limiteText))
            End If

            If txtTv.Text <> 0 AndAlso Not txtTv.LimitesMira Then
                txtTv.Focus()
                Throw New Exception(String.Format("{0} Tv {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtTv.limiteText))
            End If

            ' For air type "C", each filled box of a zu/ab pair needs its enabled partner to be
            ' filled too.
            If cmbAire.SelectedValue = "C" Then

                If (txtVzu.valorNumerico <> 0 AndAlso txtVab.Enabled) And txtVab.valorNumerico = 0 Then
                    txtVab.Focus()
                    Throw New Exception(String.Format("{0} Vab <> 0 ", SacaError("5201", superFrm.textosTB)))
                End If
                If (txtVab.valorNumerico <> 0 AndAlso txtVzu.Enabled) And txtVzu.valorNumerico = 0 Then
                    txtVzu.Focus()
                    Throw New Exception(String.Format("{0} Vzu <> 0 ", SacaError("5201", superFrm.textosTB)))
                End If

                If (txtAptzu.valorNumerico <> 0 AndAlso txtAptab.Enabled) And txtAptab.valorNumerico = 0 Then
                    txtAptab.Focus()
                    Throw New Exception(String.Format("{0} Δpt (ab) <> 0 ", SacaError("5201", superFrm.textosTB)))
                End If
                If (txtAptab.valorNumerico <> 0 AndAlso txtAptzu.Enabled) And txtAptzu.valorNumerico = 0 Then
                    txtAptzu.Focus()
                    Throw New Exception(String.Format("{0} Δpt (zu) <> 0 ", SacaError("5201", superFrm.textosTB)))
                End If

                ' Ratio rule, e.g. Vzu 400 with Vab 1000 gives 0.4 and fails, while Vzu 600 gives
                ' 0.6 and passes.
                If (txtVzu.Enabled OrElse txtVzu.valorNumerico <> 0) AndAlso txtVzu.valorNumerico / txtVab.valorNumerico <= 0.5 Then
                    txtVzu.Focus()
                    Throw New Exception(String.Format("{0} Vzu   Vab  ", SacaError("5201", superFrm.textosTB)) & vbCrLf & vbCrLf & " Vzu / Vab > 0.5  ")

                End If

            End If


            ' All twelve boxes at zero means there is nothing to calculate.
            If (txtVzu.Text = 0 And txtVab.Text = 0 And txtAptzu.Text = 0 And txtAptab.Text = 0 And txtLwazu.Text = 0 And txtLwaab.Text = 0 And txtX.Text = 0 And txtVmax.Text = 0 _
                And txtAtk.Text = 0 And txtXkr.Text = 0 And txtI.Text = 0 And txtTv.Text = 0) Then
                txtVzu.Focus()
                Throw New Exception(SacaError("5210", superFrm.textosTB))
            End If

            ' At least one box must have been disabled by lockCajas, so entered data that defines
            ' no box also raises error 5210.
            If isLockAny(allTxt) = False Then
                Throw New Exception(SacaError("5210", superFrm.textosTB))
            End If
        Catch exError As datos.Excepcion.clsError
            Throw exError
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub
    Private Sub limitesForm()
        Try
            ' limVZU is called twice with the same key, once for the minimum and once for the
            ' maximum.
            Dim VZUanteriormin As Integer = iModel.limVZU(cmbNW.SelectedValue)(0)
            Dim VZUanteriormax As Integer = iModel.limVZU(cmbNW.SelectedValue)(1)


            Me.txtVzu.limiteMinimo = VZUanteriormin
            Me.txtVzu.limiteMaximo = VZUanteriormax

            Me.txtVab.limiteMinimo = iModel.VABLim(0)
            Me.txtVab.limiteMaximo = iModel.VABLim(1)

            ' The zu and ab sound power boxes share the same LwaLim range.
            Me.txtLwazu.limiteMinimo = iModel.LwaLim(0)
            Me.txtLwazu.limiteMaximo = iModel.LwaLim(1)

            Me.txtLwaab.limiteMinimo = iModel.LwaLim(0)
            Me.txtLwaab.limiteMaximo = iModel.LwaLim(1)

            Me.txtAptzu.limiteMinimo = iModel.AptZuLim(0)
            Me.txtAptzu.limiteMaximo = iModel.AptZuLim(1)

            Me.txtAptab.limiteMinimo = iModel.AptAbLim(0)
            Me.txtAptab.limiteMaximo = iModel.AptAbLim(1)

            Me.txtX.limiteMinimo = iModel.XLim(0)
            Me.txtX.limiteMaximo = iModel.XLim(1)

            Me.txtVmax.limiteMinimo = iModel.VmaxLim(0)
            Me.txtVmax.limiteMaximo = iModel.VmaxLim(1)

            Me.txtAtk.limiteMinimo = iModel.AtkLim(0)
            Me.txtAtk.limiteMaximo = iModel.AtkLim(1)

            Me.txtXkr.limiteMinimo = iModel.XkrLim(0)
            Me.txtXkr.limiteMaximo = iModel.XkrLim(1)

            Me.txtI.limiteMinimo = iModel.ILim(0)
            Me.txtI.limiteMaximo = iModel.ILim(1)

            Me.txtTv.limiteMinimo = iModel.TvLim(0)
            Me.txtTv.limiteMaximo = iModel.TvLim(1)

        Catch exError As datos.Excepcion.clsError
            Throw exError
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub
#Region "Almacen"
    Sub miAlmacen()

        ' Reuses an open storage window for "COMBIPIL" when there is one, restoring and focusing
        ' it, and only creates a new one otherwise.
        If Proyecto = 0 Then
            For Each formulario As Form In MdiParent.MdiChildren
                If TypeOf formulario Is frmAlmCOMBI Then
                    If CType(formulario, frmAlmCOMBI).miProducto = "COMBIPIL" Then
                        CType(formulario, Form).Show()
                        CType(formulario, Form).Focus()
                        CType(formulario, Form).WindowState = FormWindowState.Normal
                        Exit Sub
                    End If

                End If
            Next

            Dim datasrc As System.Data.DataTable = almacenCOMBI.getAlmacen
            ' The storage window is built with mode 0 here and 9 in the dialog branch below.
            Dim newAlmcombi As New frmAlmCOMBI(datasrc, "COMBIPIL", 0)
            newAlmcombi.MdiParent = ParentForm
            newAlmcombi.Show()
            newAlmcombi.Focus()
        Else
            Dim datasrc As System.Data.DataTable = almacenCOMBI.getAlmacen
            Dim newAlmcombi As New frmAlmCOMBI(datasrc, "COMBIPIL", 9)
            ' ShowDialog blocks until the window closes, so the Dispose that follows runs only
            ' after the user is done with it.
            newAlmcombi.ShowDialog()
            newAlmcombi.Focus()
            newAlmcombi.Dispose()
        End If

    End Sub
#End Region
#Region "FILTROS"
    ''' <summary>
    ''' Only grid columns named here can be used as click filters.
    ''' </summary>
    Dim misFiltros() As String = {"NW"}

    ''' <summary>
    ''' An empty Valor clears the filter and its label; otherwise the clause is joined with AND,
    ''' e.g. "NW=5" then "X='a'" becomes "NW=5 AND X='a'", and Texto is added to the label.
    ''' </summary>
    Public Sub FILTRO(Optional Valor As String = "", Optional Texto As String = "")
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                msjFiltro.Text += Texto
                If dtModels.DefaultView.RowFilter <> "" Then
                    Valor = " AND " & Valor

                End If
                dtModels.DefaultView.RowFilter += Valor
            End If
            ' The label shows the number of rows that pass the current filter.
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", superFrm.textosTB), dtModels.DefaultView.Count)
        Catch ex As Exception
            msgError(ex.Message)
        End Try


    End Sub
    Private Sub FiltroSi()
        Try

            ' With no rows visible there is no current cell to filter on.
            If dtModels.DefaultView.Count < 1 Then Exit Sub
            Dim valor As String = ""
            Dim valorSeleccion As String = ""
            Dim dgC As DataGridViewCell = dgModels.CurrentCell

            Dim columna As String = dgC.DataGridView.Columns(dgC.ColumnIndex).Name
            Dim headerText = dgC.DataGridView.Columns(dgC.ColumnIndex).HeaderText
            If Array.Exists(Of String)(misFiltros, Function(filtro) filtro = columna) Then
                ' Putting " AND " in front lets the first clause match too, so each column is
                ' filtered only once.
                If Not (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & columna & "=") Then
                    If dgC.ValueType.Name = "String" Then
                        ' String values are quoted and their apostrophes doubled, so a value such
                        ' as O'Neil stays a valid RowFilter literal.
                        valor = String.Format("{0}='{1}'", columna, Convert.ToString(dgC.Value).Replace("'", "''"))
                    Else
                        ' Invariant culture writes decimals with a point, which RowFilter
                        ' expressions need whatever the user's locale.
                        valor = String.Format(Globalization.CultureInfo.InvariantCulture, "{0}={1}", columna, dgC.Value)
                    End If

                    valorSeleccion = String.Format("{0}={1} ", headerText, dgC.Value)
                End If
            End If

            If valor <> "" Then
                FILTRO(valor, valorSeleccion)
            End If

        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

#End Region
#Region "Lockcajas"

    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtVzu.TextChanged, txtVab.TextChanged, txtLwaab.TextChanged, txtLwazu.TextChanged, txtAptab.TextChanged, txtAptzu.TextChanged, txtVmax.TextChanged, txtX.TextChanged, txtXkr.TextChanged, txtI.TextChanged,
    txtTv.TextChanged, txtAtk.TextChanged
        ' Only numeric or empty text resets the locks; other text leaves the current locked state
        ' as it is.
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            ' Everything is unlocked first and then locked again from scratch, so clearing a value
            ' also frees the boxes that depended on it.
            unlockAll(allTxt)
            'validaciones de camara mezcla
            If IsNumeric(txtLwazu.Text) AndAlso txtLwazu.valorNumerico <> 0 Then
                ' A nonzero Lwazu makes Lwaab unavailable; zeroing Lwazu below enables it again.
                txtLwaab.Enabled = False
            End If
            If sender.name = "txtLwazu" And sender.valorNumerico = 0 Then
                txtLwaab.Enabled = True
            End If

            lockCajas()
        Else
            ' Non-numeric text in Lwazu also enables Lwaab, without running lockCajas again.
            If sender.name = "txtLwazu" Then
                txtLwaab.Enabled = True
            End If
        End If

    End Sub
    Sub lockCajas()
        Try

            For Each cFun In cuadros
                Dim funcion As New List(Of String)(cFun.FUNCION.Split(","c))

                Dim miCuadro As belvovia.controles.mCaja = FormCtrlByName("txt" & cFun.CUADRO)
                ' Only an empty, still-enabled box can become locked.
                If miCuadro.valorNumerico = 0 And miCuadro.Enabled = True Then
                    Dim hayDatos As Boolean = True
                    For Each cajaFun As String In funcion
                        Dim miCaja As belvovia.controles.mCaja = FormCtrlByName("txt" & cajaFun)
                        ' A source box counts as given when it has a value or is itself locked, so
                        ' a locked box can in turn lock others further along the chain.
                        hayDatos = hayDatos And (miCaja.valorNumerico <> 0 Or miCaja.Enabled = False)
                    Next
                    If hayDatos Then
                        ' The scan restarts after each lock, because the newly locked box can
                        ' complete rows that were already checked; it stops because each restart
                        ' locks one more box.
                        miCuadro.Enabled = False
                        lockCajas()
                    End If
                End If
            Next cFun
        Catch ex As Exception
            ' Any failure, such as a CUADRO or FUNCION name with no matching control, is shown in
            ' a message box rather than thrown.
            MsgBox(ex.Message)
        End Try
    End Sub

    Sub chargeTxtList()
        ' Only direct children of pnCalculo are collected, so boxes inside nested containers are
        ' not added.
        For Each ctrl As Control In pnCalculo.Controls
            If TypeOf ctrl Is belvovia.controles.mCaja AndAlso ctrl.Name.StartsWith("txt") Then
                allTxt.Add(ctrl)
            End If
        Next
    End Sub
    Sub unlockAll(cajas As List(Of belvovia.controles.mCaja))

        For Each txt As belvovia.controles.mCaja In cajas
            txt.Enabled = True
        Next
    End Sub
    ''' <summary>
    ''' True when any box is disabled, which fichaRevisada reads as proof that the entered data
    ''' defines at least one box.
    ''' </summary>
    Function isLockAny(cajas As List(Of belvovia.controles.mCaja)) As Boolean
        For Each txt As belvovia.controles.mCaja In cajas
            If txt.Enabled = False Then Return True
        Next
        Return False
    End Function

#End Region
End Class
