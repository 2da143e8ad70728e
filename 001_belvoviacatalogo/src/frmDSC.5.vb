' Keeps the DSC form's working state in step with the user. It opens or reuses the stock window,
' narrows the model grid through a growing row filter, and reloads a project line into the
' calculation boxes. chargeTxtList gathers the text boxes of pnCalculo into allTxt once. After
' that, every numeric edit unlocks them all and lockCajas disables the ones the CuadrosNew rules
' can derive. lanzame fills the inputs, lets that locking run, copies or rebuilds the product
' code, and only then calls Calcula. Option Compare Text makes the = comparisons here ignore
' letter case.
Option Compare Text

Imports ZenlaTo.Difusores
Imports belvovia.controles

''' <summary>
''' The DSC form's store, filter, reopening, box locking and code, as the DSCXL form has them.
''' </summary>
Partial Public Class frmDSC
    Inherits belvovia.controles.frmBaseA

    Public Sub miAlmacen()
        ' Without a project, an open stock window for DSC is reused instead of opening a second
        ' one. With a project, the window opens modally in calculation mode.
        If Proyecto = enumLlamaCalc.NoP Then
            ' The form must be an MDI child, since the search walks MdiParent's children.
            For Each forma As Form In Me.MdiParent.MdiChildren
                If TypeOf forma Is frmAlmDif Then
                    If CType(forma, frmAlmDif).miProducto = "DSC" Then
                        With CType(forma, frmAlmDif)
                            .Show()
                            .Focus()
                            .WindowState = FormWindowState.Normal
                        End With
                        Exit Sub
                    End If


                End If
            Next
            ' This window is parented to ParentForm and stays open after the method returns.
            With New frmAlmDif(almacenDSC.getAlmacen, "DSC", tipoForm.Normal)
                .MdiParent = Me.ParentForm
                .Show()
                .Focus()
            End With

        Else
            ' ShowDialog blocks until the user closes the window, so Dispose below runs only
            ' afterwards.
            With New frmAlmDif(almacenDSC.getAlmacen, "DSC", tipoForm.Proyecto)
                .ShowDialog()
                .Focus()
                .Dispose()
            End With

        End If

    End Sub
    ''' <summary>
    ''' Filters accumulate. A non-empty Valor is ANDed onto the current RowFilter and Texto is
    ''' appended to the message, while an empty Valor clears both. With RowFilter "TIPO='A'" and
    ''' Valor "LAMAS=2", the result is "TIPO='A' AND LAMAS=2". A malformed expression is only
    ''' reported.
    ''' </summary>
    Public Sub FILTRO(Optional Valor As String = "", Optional Texto As String = "")
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                If dtModels.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                dtModels.DefaultView.RowFilter &= Valor
                msjFiltro.Text &= Texto
            End If
            ' The count is read after the filter changes, so it is the number of rows now shown.
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", superFrm.textosTB), dtModels.DefaultView.Count)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Turns the current grid cell into one more clause, only for a column listed in misFiltros and
    ''' only if that column is not filtered yet.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            If dtModels.DefaultView.Count < 1 Then Exit Sub
            Dim Filtro, texto As String
            Filtro = ""
            texto = ""

            Dim celdaActual As DataGridViewCell
            celdaActual = dgModels.CurrentCell
            Dim NombreCampo, Titulo As String

            NombreCampo = celdaActual.DataGridView.Columns(celdaActual.ColumnIndex).Name
            Titulo = celdaActual.DataGridView.Columns(celdaActual.ColumnIndex).HeaderText

            ' Prefixing " AND " lets the first clause match too: " AND TIPO='A'" contains " AND
            ' TIPO=", so a second TIPO clause is never added. Contains is case-sensitive, unlike
            ' the name test before it.
            If Array.Exists(misFiltros, Function(x) x = NombreCampo) AndAlso Not (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & NombreCampo & "=") Then
                If celdaActual.ValueType.Name = "String" Then
                    ' Text is quoted and each apostrophe doubled, so O'K becomes 'O''K'.
                    Filtro = String.Format("{0}='{1}'", NombreCampo, Convert.ToString(celdaActual.Value).Replace("'", "''"))
                Else
                    ' Invariant formatting writes 2.5 with a point, never with a local decimal
                    ' comma.
                    Filtro = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", NombreCampo, celdaActual.Value)
                End If
                texto = String.Format("{0}={1} ", Titulo, celdaActual.Value)
            End If
            If Filtro <> "" Then Me.FILTRO(Filtro, texto)
        Catch ex As Exception
            msgError(ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Only direct children of pnCalculo are scanned, and each call appends, so a second call lists
    ''' every box twice.
    ''' </summary>
    Sub chargeTxtList()
        For Each ctr As Control In pnCalculo.Controls
            If TypeOf (ctr) Is belvovia.controles.mCaja AndAlso ctr.Name.StartsWith("txt") Then
                allTxt.Add(CType(ctr, belvovia.controles.mCaja))
            End If

        Next
    End Sub
    Sub unlockAll(ByVal cajas As List(Of belvovia.controles.mCaja))
        For Each c As belvovia.controles.mCaja In cajas
            c.Enabled = True
        Next
    End Sub
    ''' <summary>
    ''' True at the first disabled box; an empty list gives False.
    ''' </summary>
    Function isLockAny(ByVal cajas As List(Of belvovia.controles.mCaja)) As Boolean

        For Each c As belvovia.controles.mCaja In cajas
            If Not c.Enabled Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Shows the code dialog modally on the row. Returns False when it ends with estado unset or
    ''' anything throws, True otherwise; Using disposes the dialog either way.
    ''' </summary>
    Public Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean
        Try

            Using f = New frmDSCcode(l)
                With f
                    .ShowDialog()
                    If Not .estado Then Throw New System.Exception()
                End With
            End Using


        Catch ex As Exception
            Return False
        End Try
        Return True


    End Function
    Sub lanzame(ByVal l As DataRow)
        Try
            ' Only a row coming from the project form is loaded; any other caller leaves the form
            ' unchanged.
            If llamado.Name = "frmProyecto" Then
                cmbAire.SelectedValue = l.Item("AIRE")
                cmbLamasPos.SelectedValue = l.Item("LAMAS")
                cmbCompuerta.SelectedValue = l.Item("COMPUERTA")
                cmbTemperatura.SelectedValue = l.Item("TEMPERATURA")
                txtL.Text = l.Item("L").ToString
                ' Each value fires txt_TextChanged, which relocks the derived boxes, so a box
                ' already derived keeps its computed value.
                If txtVZU.Enabled Then txtVZU.Text = Format(CInt(l.Item("VZU").ToString), "#,##0")
                If txtLWA.Enabled Then txtLWA.Text = Format(CInt(l.Item("LWA").ToString), "#0")
                If txtAPT.Enabled Then txtAPT.Text = Format(CInt(l.Item("APT").ToString), "#0")
                If txtX.Enabled Then txtX.Text = Format(CDbl(l.Item("X").ToString), "#0.00")
                If txtY.Enabled Then txtY.Text = Format(CDbl(l.Item("Y").ToString), "#0.00")
                If txtVMAX.Enabled Then txtVMAX.Text = Format(CDbl(l.Item("VMAX").ToString), "#0.00")
                If txtATK.Enabled Then txtATK.Text = Format(CDbl(l.Item("ATOK").ToString), "#0.0")
                If txtXKR.Enabled Then txtXKR.Text = Format(CDbl(l.Item("XKR").ToString), "#0.0")
                If txtATH.Enabled Then txtATH.Text = Format(CDbl(l.Item("ATOH").ToString), "#0.0")
                If txtI.Enabled Then txtI.Text = Format(CDbl(l.Item("I").ToString), "#0.0")
                If txtTV.Enabled Then txtTV.Text = Format(CDbl(l.Item("TV").ToString), "#0.00")
                ' A row with an xTipo column already carries its code; otherwise the code is
                ' rebuilt from the values just loaded.
                If l.Table.Columns.Contains("xTipo") Then
                    miNwCode = l.Item("CODIGO")
                Else
                    miNwCode = codigoOn()
                End If
                ' A conversion error in any box above skips this and Calcula, leaving the form
                ' partly loaded.
                _nwCode = False
                Me.BringToFront()
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtVZU.TextChanged,
        txtTV.TextChanged,
        txtI.TextChanged,
        txtXKR.TextChanged,
        txtATK.TextChanged,
        txtVMAX.TextChanged,
        txtATH.TextChanged,
        txtX.TextChanged,
        txtY.TextChanged,
        txtLWA.TextChanged,
        txtAPT.TextChanged
        ' A numeric edit unlocks every box and then relocks whatever the new values determine.
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            ' Non-numeric text skips this, so the locks stay as they were. sender is late bound
            ' and needs a Text member.
            unlockAll(allTxt)
            lockCajas()
        End If
    End Sub
    ''' <summary>
    ''' Each CuadrosNew entry names a box (cuadro) and the comma-separated boxes it is computed
    ''' from (funcion). An empty, enabled box is locked once every source box is non-zero or itself
    ''' locked; after each lock the scan restarts.
    ''' </summary>
    Sub lockCajas()
        Try
            For Each f As ZenlaTo.DifusoresComun.CuadroFN.DTOs.CuadroFnDto In CuadrosNew
                Dim fn As New List(Of String)(f.funcion.Split(","))
                With CType(FormCtrlByName("txt" & f.cuadro), belvovia.controles.mCaja)
                    ' A box that already has a value or is already disabled is never changed here.
                    If .valorNumerico = 0 And .Enabled Then
                        Dim activarCajas As Boolean = True
                        For Each elemento As String In fn
                            With CType(FormCtrlByName("txt" & elemento), belvovia.controles.mCaja)
                                ' A source counts when it holds a value or is itself derived. With
                                ' sources "VZU,LWA", VZU = 500 and LWA disabled, the box locks;
                                ' with VZU = 0 and enabled, it stays open.
                                activarCajas = activarCajas And (.valorNumerico <> 0 Or Not .Enabled)
                            End With
                        Next
                        If activarCajas Then
                            .Enabled = False
                            ' Each recursion disables one more box, so the depth never exceeds the
                            ' number of boxes. Entries locked inside are skipped when the outer
                            ' loop reaches them.
                            Me.lockCajas()
                        End If
                    End If
                End With
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Part six is 9010 only when the air type equals Z, else 0000. PadLeft never cuts, so L =
    ''' 123456 stays six digits. When a part cannot be read, such as no air type selected, the
    ''' result is Nothing.
    ''' </summary>
    Function codigoOn() As String
        Try
            ' Twelve parts joined by "-", in the order of the calculator's CreaCodigo (the curved code
            ' without the radius); L = 1200 gives the length part "01200".
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}",
                                  "DSC",
                                  "1",
                                  cmbAire.SelectedValue,
                                  "V",
                                  "9010",
                                  IIf(cmbAire.SelectedValue.Equals("Z"), "9010", "0000"),
                                  cmbLamasPos.SelectedValue,
                                  "0",
                                  txtL.Text.PadLeft(5, "0"),
                                  "SM",
                                  "0",
                                  "0")
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

End Class
