' Shows a catalogue DataRow in read-only labels, checks the numeric input boxes of the calculation
' panel against model limits, filters the model grid from the current cell, and loads a project
' row into the inputs before calling Calcula. Option Compare Text makes every string comparison
' here ignore case, including the caller-name check in lanzame, the product check in miAlmacen and
' the filter checks. chargeTxtList fills allTxt once; unlockAll, isLockAny and the final check in
' fichaRevisada all work over that list. fichaRevisada runs limitesForm first so each box carries
' the current limits. Unexpected exceptions are attached to the shared objError and rethrown,
' while clsError passes through unchanged.
Option Compare Text

Imports ZenlaTo.Difusores._30_IDA
Imports ZenlaTo.DifusoresComun
Imports belvovia.controles
Imports System.IO

Partial Public Class frmIDA
    Inherits belvovia.controles.frmBaseA


    ''' <summary>
    ''' VZU, LWA and APT are always shown as whole numbers, even when zero. Each Double column shows
    ''' an empty label when its value is exactly 0, so zero reads as no value. For example, X = 2.46
    ''' shows as 2.5 with "#0.0", and VMAX = 3.456 shows as 3.46. CInt rounds halves to even, so a
    ''' stored 12.5 displays as 12. A DBNull in any column makes its conversion throw, and that
    ''' error ends up in objError.
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)

        Try

            '----------
            'Mostramos datos
            '-----------
            rVzu.Text = CInt(Lin("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin("LWA")).ToString("#0")
            rApt.Text = CInt(Lin("APT")).ToString("#0")

            If CDbl(Lin("X")) = 0 Then
                rX.Text = ""
            Else
                rX.Text = CDbl(Lin("X")).ToString("#0.0")
            End If

            If CDbl(Lin("VMAX")) = 0 Then
                rVmax.Text = ""
            Else
                rVmax.Text = CDbl(Lin("VMAX")).ToString("#0.00")
            End If

            If CDbl(Lin("ATOK")) = 0 Then
                rAtk.Text = ""
            Else
                rAtk.Text = CDbl(Lin("ATOK")).ToString("#0.0")
            End If

            If CDbl(Lin("XKR")) = 0 Then
                rXkr.Text = ""
            Else
                rXkr.Text = CDbl(Lin("XKR")).ToString("#0.0")
            End If

            If CDbl(Lin("ATOH")) = 0 Then
                rATH.Text = ""
            Else
                rATH.Text = CDbl(Lin("ATOH")).ToString("#0.0")
            End If

            If CDbl(Lin("YH")) = 0 Then
                rYH.Text = ""
            Else
                rYH.Text = CDbl(Lin("YH")).ToString("#0.0")
            End If

            If CDbl(Lin("I")) = 0 Then
                rI.Text = ""
            Else
                rI.Text = CDbl(Lin("I")).ToString("#0.0")
            End If

            If CDbl(Lin("TV")) = 0 Then
                rTv.Text = ""
            Else
                rTv.Text = CDbl(Lin("TV")).ToString("#0.00")
            End If

        Catch ex As datos.Excepcion.clsError
            ' An error that is already a clsError is passed on as it is, not wrapped again.
            Throw ex

        Catch ex As Exception
            ' Any other exception is attached to the form's shared objError, which is thrown in
            ' its place. Because the same object is reused, its earlier Excepcion value is
            ' overwritten.
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Shows the file in visorHtml only when it exists on disk. Otherwise, navigating to an empty
    ''' string clears the viewer so a page from an earlier record does not stay visible. Errors are
    ''' shown to the user instead of being thrown, with "Configurador" as the extra message.
    ''' </summary>
    Private Sub Navegar(ByVal file As String)
        Try
            If IO.File.Exists(file) Then

                visorHtml.Navigate(file)

            Else
                '------
                'Borramos para que no tenga datos al no existir el archivo
                '---------
                visorHtml.Navigate("")
            End If


        Catch ex As datos.Excepcion.clsError
            msgError(ex)

        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the record before it is accepted. Each box with a non-zero value gets a range check,
    ''' and the first one that fails is focused and raises message 5201 with the field label and the
    ''' box's limit text. Boxes left at 0 skip the check, so zero means not entered. After that, at
    ''' least one value must be non-zero and at least one box must be locked, or 5210 is raised.
    ''' </summary>
    Private Sub fichaRevisada()
        Try

            '----------------------------
            'Revisamos los limites
            '-------------
            limitesForm()

            ' Comparing Text with 0 converts the text to a number, so "0" counts as not entered
            ' and skips the range check.
            If txtVZU.Text <> 0 Then
                If Not txtVZU.LimitesMira(0, 0, False) Then
                    txtVZU.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Vzu " & vbCrLf & vbCrLf & txtVZU.limiteText)
                End If
            End If

            If txtLWA.Text <> 0 Then
                If Not txtLWA.LimitesMira(0, 0, False) Then
                    txtLWA.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Lwa " & vbCrLf & vbCrLf & txtLWA.limiteText)
                End If
            End If

            If txtAPT.Text <> 0 Then
                If Not txtAPT.LimitesMira(0, 0, False) Then
                    txtAPT.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Δpt (ZU) " & vbCrLf & vbCrLf & txtAPT.limiteText)
                End If
            End If

            If txtX.Text <> 0 Then
                If Not txtX.LimitesMira(0, 0, False) Then
                    txtX.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " x " & vbCrLf & vbCrLf & txtX.limiteText)
                End If
            End If

            If txtVMAX.Text <> 0 Then
                If Not txtVMAX.LimitesMira(0, 0, False) Then
                    txtVMAX.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Vmax " & vbCrLf & vbCrLf & txtVMAX.limiteText)
                End If
            End If

            If txtATK.Text <> 0 Then
                If Not txtATK.LimitesMira(0, 0, False) Then
                    txtATK.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Δtk " & vbCrLf & vbCrLf & txtATK.limiteText)
                End If
            End If

            If txtXKR.Text <> 0 Then
                If Not txtXKR.LimitesMira(0, 0, False) Then
                    txtXKR.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Xkr " & vbCrLf & vbCrLf & txtXKR.limiteText)
                End If
            End If

            If txtATH.Text <> 0 Then
                If Not txtATH.LimitesMira(0, 0, False) Then
                    txtATH.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Δth " & vbCrLf & vbCrLf & txtATH.limiteText)
                End If
            End If

            If txtYH.Text <> 0 Then
                If Not txtYH.LimitesMira(0, 0, False) Then
                    txtYH.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Yh " & vbCrLf & vbCrLf & txtYH.limiteText)
                End If
            End If

            If txtI.Text <> 0 Then
                If Not txtI.LimitesMira(0, 0, False) Then
                    txtI.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " I " & vbCrLf & vbCrLf & txtI.limiteText)
                End If
            End If

            If txtTV.Text <> 0 Then
                If Not txtTV.LimitesMira(0, 0, False) Then
                    txtTV.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Tv " & vbCrLf & vbCrLf & txtTV.limiteText)
                End If
            End If

            '-------------------
            'Revisamos que hay alguna introducida
            '----------------
            If txtVZU.Text = 0 And txtAPT.Text = 0 And txtLWA.Text = 0 And
               txtX.Text = 0 And txtVMAX.Text = 0 And txtATK.Text = 0 And txtXKR.Text = 0 And
               txtATH.Text = 0 And txtYH.Text = 0 And txtI.Text = 0 And txtTV.Text = 0 Then
                ' All eleven boxes at zero means nothing was entered. Focus goes to the first box
                ' before the error is raised.
                txtVZU.Focus()
                Throw New Exception(SacaError("5210", superFrm.textosTB))
            End If

            ' Even when values are present, the record is rejected with the same 5210 message
            ' unless lockCajas has disabled at least one box in allTxt.
            If Not isLockAny(allTxt) Then
                Throw New Exception(SacaError("5210", superFrm.textosTB))
            End If

        Catch ex As datos.Excepcion.clsError
            Throw ex

        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Copies each model limit pair into its box, with index 0 as the minimum and index 1 as the
    ''' maximum.
    ''' </summary>
    Private Sub limitesForm()
        Try

            '--------------------------------------
            'Establecemos limites maximos y minimos a las cajas de texto
            '------------------------------------
            txtVZU.limiteMinimo = iModel.VZULim(0)
            txtVZU.limiteMaximo = iModel.VZULim(1)
            txtLWA.limiteMinimo = iModel.LwaLim(0)
            txtLWA.limiteMaximo = iModel.LwaLim(1)
            txtAPT.limiteMinimo = iModel.AptLim(0)
            txtAPT.limiteMaximo = iModel.AptLim(1)
            txtX.limiteMinimo = iModel.XLim(0)
            txtX.limiteMaximo = iModel.XLim(1)
            txtVMAX.limiteMinimo = iModel.VmaxLim(0)
            txtVMAX.limiteMaximo = iModel.VmaxLim(1)
            txtATK.limiteMinimo = iModel.AtkLim(0)
            txtATK.limiteMaximo = iModel.AtkLim(1)
            txtXKR.limiteMinimo = iModel.XkrLim(0)
            txtXKR.limiteMaximo = iModel.XkrLim(1)
            txtATH.limiteMinimo = iModel.AthLim(0)
            txtATH.limiteMaximo = iModel.AthLim(1)
            txtYH.limiteMinimo = iModel.YhLim(0)
            txtYH.limiteMaximo = iModel.YhLim(1)
            txtI.limiteMinimo = iModel.ILim(0)
            txtI.limiteMaximo = iModel.ILim(1)
            txtTV.limiteMinimo = iModel.TvLim(0)
            txtTV.limiteMaximo = iModel.TvLim(1)


        Catch ex As datos.Excepcion.clsError
            Throw ex

        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' When Proyecto is 0, the store window opens as a non-modal MDI child. An open frmAlmDif whose
    ''' product is "IDA" is restored and focused instead of opening a second one. In any other case,
    ''' a new window is shown modally with 9 as its third argument and disposed when the dialog
    ''' closes.
    ''' </summary>
    Public Sub miAlmacen()
        If Proyecto = 0 Then
            'Revisamos si el frmAlmDif esta abierto y lo traemos al frente
            For Each ch As Form In Me.MdiParent.MdiChildren
                If TypeOf ch Is frmAlmDif Then
                    If CType(ch, frmAlmDif).miProducto = "IDA" Then
                        Dim als As frmAlmDif = CType(ch, frmAlmDif)
                        als.Show()
                        als.Focus()
                        ' Setting the normal window state brings back a window that was minimized.
                        als.WindowState = FormWindowState.Normal
                        Exit Sub
                    End If
                End If
            Next

            Dim quitado As DataTable = almacenIDA.getAlmacen
            Dim miAlm As New frmAlmDif(quitado, "IDA", 0)
            miAlm.MdiParent = Me.ParentForm
            miAlm.Show()
            miAlm.Focus()
        Else
            Dim quitado As DataTable = almacenIDA.getAlmacen
            Using miAlm As New frmAlmDif(quitado, "IDA", 9)
                miAlm.ShowDialog()
                miAlm.Focus()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Builds the grid's RowFilter one condition at a time. An empty Valor clears both the filter
    ''' and the shown filter text. Any other value is appended, joined with AND after the first one.
    ''' For example, after "ColA=3", a call with "ColB='x'" gives "ColA=3 AND ColB='x'". The total
    ''' label then shows how many rows the view lets through.
    ''' </summary>
    Public Sub FILTRO(Optional ByVal Valor As String = "", Optional ByVal Texto As String = "")

        Try
            'Hay que ver que hay algun filtro

            If Valor = "" Then

                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                msjFiltro.Text &= Texto

                '---------------------
                'Si es el primero no ponemos el AND
                If dtModels.DefaultView.RowFilter <> "" Then
                    Valor = " AND " & Valor
                End If

                dtModels.DefaultView.RowFilter &= Valor

            End If

            msjTotal.Text = SacaError("5203", superFrm.textosTB) & ":" & dtModels.DefaultView.Count
        Catch ex As Exception
            ' Errors here, including a rejected filter expression, are shown to the user rather
            ' than thrown.
            msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a filter on the current cell's value, but only for columns listed in misFiltros and
    ''' only once per column. Putting " AND " in front of both the existing filter and the search
    ''' key lets the first condition match in the same way as later ones.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            '--------------------------
            'Filtro a traves de la celda
            '-------------------------

            If dtModels.DefaultView.Count < 1 Then Exit Sub
            Dim filtroTXT As String = ""
            Dim filtroTXT2 As String = ""
            With dgModels.CurrentCell

                Dim qColumn As String
                qColumn = .DataGridView.Columns(.ColumnIndex).Name
                Dim columnH As String = .DataGridView.Columns(.ColumnIndex).HeaderText

                '----------------------
                'Miramos que este en el array de columnas para filtrar
                '-----------------------

                If Array.Exists(misFiltros, Function(x) x = qColumn) AndAlso Not (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & qColumn & "=") Then

                    ' String values are quoted, with single quotes doubled, so it's becomes
                    ' 'it''s'. Other values use the invariant culture, so a decimal such as 2.5
                    ' keeps its point whatever the user's culture.
                    If .ValueType.Name = "String" Then
                        filtroTXT = String.Format("{0}='{1}'", qColumn, Convert.ToString(.Value).Replace("'", "''"))
                    Else
                        filtroTXT = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", qColumn, .Value)
                    End If

                    ' The display text uses the column header and the current culture. It ends
                    ' with a space so that appended entries in msjFiltro stay apart.
                    filtroTXT2 = String.Format("{0}={1} ", columnH, .Value)

                End If


            End With

            If filtroTXT <> "" Then
                FILTRO(filtroTXT, filtroTXT2)
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only when the calling form is named frmProyecto. It copies the row's identifiers and
    ''' combo selections, writes each value into its box only if that box is enabled, sets the code,
    ''' and then recalculates.
    ''' </summary>
    Public Sub lanzame(ByVal l As DataRow)
        Try
            If llamado.Name = "frmProyecto" Then

                miNW = l("NW").ToString
                _SK = l("SK_CODIGO").ToString
                _SKTexto = l("SK_TEXTO").ToString

                cmbTipo.SelectedValue = l("xTipo")
                cmbEjecucion.SelectedValue = l("xEjecucion")
                cmbAire.SelectedValue = l("xAire")
                cmbCompuerta.SelectedValue = l("COMPUERTA")

                '-----------------------------------
                'Actulizamos los valores
                '-----------------------------------
                If txtVZU.Enabled Then txtVZU.Text = Format(CInt(l("VZU").ToString), "#,##0")
                ' Only VZU uses "#,##0", so 12500 shows with a group separator in the current
                ' culture; the other values have none.
                If txtLWA.Enabled Then txtLWA.Text = Format(CInt(l("LWA").ToString), "#0")
                If txtAPT.Enabled Then txtAPT.Text = Format(CInt(l("APT").ToString), "#0")

                If txtX.Enabled Then txtX.Text = Format(CDbl(l("X").ToString), "#0.00")
                If txtVMAX.Enabled Then txtVMAX.Text = Format(CDbl(l("VMAX").ToString), "#0.00")
                If txtATK.Enabled Then txtATK.Text = Format(CDbl(l("ATOK").ToString), "#0.0")
                If txtXKR.Enabled Then txtXKR.Text = Format(CDbl(l("XKR").ToString), "#0.0")
                If txtATH.Enabled Then txtATH.Text = Format(CDbl(l("ATOH").ToString), "#0.0")
                If txtYH.Enabled Then txtYH.Text = Format(CDbl(l("YH").ToString), "#0.0")

                If txtI.Enabled Then txtI.Text = Format(CDbl(l("I").ToString), "#0.0")
                If txtTV.Enabled Then txtTV.Text = Format(CDbl(l("TV").ToString), "#0.00")

                ' A row without a CODIGO column gets a default code built by codigoOn from the
                ' three combo selections. The combos must therefore be set first, as they are
                ' above.
                If l.Table.Columns.Contains("CODIGO") Then
                    miNwCode = l("CODIGO")
                Else
                    miNwCode = codigoOn()
                End If
                _nwCode = False

                '---------------------Ponemos el formulario en primer lugar
                Me.BringToFront()
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)

        End Try
    End Sub

    Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtVZU.TextChanged, txtI.TextChanged, txtTV.TextChanged, txtYH.TextChanged,
                txtXKR.TextChanged, txtATK.TextChanged, txtVMAX.TextChanged, txtX.TextChanged,
                txtLWA.TextChanged, txtAPT.TextChanged, txtATH.TextChanged
        ' Locks are rebuilt from scratch: unlocking first lets a box that was fixed by a value now
        ' cleared become editable again. Other non-numeric text leaves the previous lock state
        ' untouched.
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            Call unlockAll(allTxt)
            Call lockCajas()
        End If
    End Sub

    Public Sub lockCajas()
        '--------------------------
        'Lock caja si en sus calculos tiene 0 y los otros estan lockados
        '--------------------
        Try
            For Each cuadro In cuadros
                Dim pCauFun As New List(Of String)(cuadro.FUNCION.Split(","))
                '--------------
                Dim mCuadro As mCaja = FormCtrlByName("txt" & cuadro.CUADRO)

                If mCuadro.valorNumerico = 0 And mCuadro.Enabled Then
                    Dim lockea As Boolean = True
                    For Each cpCau In pCauFun

                        Dim mcpCau As mCaja = FormCtrlByName("txt" & cpCau)

                        ' VB's And does not short-circuit, so every listed box is looked up even
                        ' after the result has turned False.
                        lockea = lockea And (mcpCau.valorNumerico <> 0 Or Not mcpCau.Enabled)

                    Next

                    If lockea Then
                        mCuadro.Enabled = False
                        lockCajas()
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Adds the panel's mCaja controls whose names start with "txt" to allTxt. Only direct children
    ''' of pnCalculo are scanned, and calling this again adds each box a second time.
    ''' </summary>
    Public Sub chargeTxtList()
        For Each ctr As Control In pnCalculo.Controls
            If TypeOf ctr Is mCaja Then
                If ctr.Name.StartsWith("txt") Then
                    allTxt.Add(ctr)
                End If
            End If
        Next
    End Sub

    Public Sub unlockAll(ByVal cajas As List(Of mCaja))
        For Each caja In cajas
            caja.Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' Returns True as soon as one box is disabled. An empty list returns False.
    ''' </summary>
    Public Function isLockAny(ByVal cajas As List(Of mCaja)) As Boolean
        For Each caja In cajas
            If Not caja.Enabled Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Builds a default code from the three combo selections followed by a fixed suffix. A combo
    ''' with no selection gives an empty segment. If building the string fails, Nothing is returned.
    ''' </summary>
    Public Function codigoOn() As String
        Dim nwCode As String

        Try
            nwCode = $"{cmbTipo.SelectedValue}-{cmbEjecucion.SelectedValue}-{cmbAire.SelectedValue}-000-SB-000-9010-VM-B0-E000"
        Catch ex As Exception
            nwCode = Nothing
        End Try

        Return nwCode
    End Function

    ''' <summary>
    ''' Opens frmIDAcode modally on the row and returns True only if the dialog reports success
    ''' through estado. A failed dialog, or any error while creating or showing it, returns False.
    ''' </summary>
    Public Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean
        '----------------------------------------------------------------
        'Esta funcion llama al dialog para actualizar el codigo de cara cambio en tipo, aire, ejecucion, etc
        '----------------------

        Try
            Using codigo As New frmIDAcode(l)
                codigo.ShowDialog()
                If Not codigo.estado Then
                    Throw New Exception()
                End If
            End Using
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function
End Class
