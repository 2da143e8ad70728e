' Fills and checks a calculation form and filters its model grid. CARGAFICHA shows only the result
' fields whose row values are positive. fichaRevisada checks the input boxes against per-model
' bounds that limitesForm sets first. The boxes collected in allTxt by chargeTxtList are shared
' state: each edit re-enables all of them, lockCajasNew then disables those that are already
' implied by filled boxes, and fichaRevisada refuses to go on unless at least one box is disabled,
' so chargeTxtList must run before edits and checks rely on allTxt. miAlmacen opens the "KWB"
' store window, reusing an open one where it can.
Option Compare Text
Imports System.IO
Imports belvovia.controles
Imports belvovia.datos
Imports ZenlaToC.Combi
Imports belvovia.datos.Excepcion
Imports belvovia.calculos
Imports ZenlaToC
Imports ZenlaTo
Imports belvovia.calculos.dif
Imports belvovia.calculos.controles
Partial Public Class frmKWBx
    Inherits frmBaseA

    Sub CARGAFICHA(ByVal Lin As DataRow)
        Try
            Dim camposVzu() As String = {"lblrVzu", "lblrVzu_U", "rVzu"}
            Dim camposVab() As String = {"lblrVab", "lblrVab_U", "rVab"}
            Dim camposAptzu() As String = {"lblrAptzu", "lblrAptzu_U", "rAptzu"}
            Dim camposAptab() As String = {"lblrAptab", "lblrAptab_U", "rAptab"}
            Dim camposLwazu() As String = {"lblrLwazu", "lblrLwazu_U", "rLwazu"}
            Dim camposLwaab() As String = {"lblrLwaab", "lblrLwaab_U", "rLwaab"}
            Dim camposX() As String = {"lblrX", "lblrX_U", "rX"}
            Dim camposY() As String = {"lblrY", "lblrY_U", "rY"}
            Dim camposVmax() As String = {"lblrVmax", "lblrVmax_U", "rVmax"}
            Dim camposAtK() As String = {"lblrAtK", "lblrAtK_U", "rAtk"}
            Dim camposXkr() As String = {"lblrXkr", "lblrXkr_U", "rXkr"}
            Dim camposAt() As String = {"lblrAt", "lblrAt_U", "rAt"}
            Dim camposI() As String = {"lblrI", "rI"}
            Dim camposTv() As String = {"lblrTv", "rTv"}

            saCam(camposVzu, False)
            saCam(camposVab, False)
            saCam(camposLwazu, False)
            saCam(camposLwaab, False)
            saCam(camposAptzu, False)
            saCam(camposAptab, False)
            saCam(camposX, False)
            saCam(camposY, False)
            saCam(camposVmax, False)
            saCam(camposAtK, False)
            saCam(camposXkr, False)
            saCam(camposAt, False)
            saCam(camposI, False)
            saCam(camposTv, False)
            lblLWAzu.Text = "LwaG"
            ' LWA is written whatever its value, unlike the other results, so a null in that
            ' column makes the conversion throw and ends the load through the wrapping catch.
            rLwa.Text = CInt(Lin("LWA")).ToString("#0")

            If CDbl(Lin("VZU")) > 0 Then
                saCam(camposVzu, True)
                rVzu.Text = CInt(Lin("VZU")).ToString("#0")
            End If

            If CDbl(Lin("APTZU")) > 0 Then
                saCam(camposAptzu, True)
                rAptzu.Text = CInt(Lin("APTZU")).ToString("#0")
            End If

            If CDbl(Lin("LWAZU")) > 0 Then
                saCam(camposLwazu, True)
                rLwazu.Text = CInt(Lin("LWAzu")).ToString("#0")
            End If

            If CDbl(Lin("VAB")) > 0 Then
                saCam(camposVab, True)
                rVab.Text = CInt(Lin("VAB")).ToString("#0")

            End If

            If CDbl(Lin("APTAB")) > 0 Then
                saCam(camposAptab, True)
                rAptab.Text = CInt(Lin("APTAB")).ToString("#0")

            End If

            If CDbl(Lin("LWAAB")) > 0 Then
                saCam(camposLwaab, True)
                rLwaab.Text = CInt(Lin("LWAab")).ToString("#0")
            End If

            If CDbl(Lin("X")) > 0 Then
                saCam(camposX, True)
                rX.Text = CDbl(Lin("X")).ToString("#0.0")
            End If

            If CDbl(Lin("Y")) > 0 Then
                saCam(camposY, True)
                rY.Text = CDbl(Lin("Y")).ToString("#0.0")
            End If

            If CDbl(Lin("VMAX")) > 0 Then
                saCam(camposVmax, True)
                rVmax.Text = CDbl(Lin("VMAX")).ToString("#0.00")

            End If

            If CDbl(Lin("ATK")) > 0 Then
                saCam(camposAtK, True)
                rAtk.Text = CDbl(Lin("ATK")).ToString("#0.0")
            End If

            If CDbl(Lin("XKR")) > 0 Then
                saCam(camposXkr, True)
                rXkr.Text = CDbl(Lin("XKR")).ToString("#0.0")

            End If
            If CDbl(Lin("ATH")) > 0 Then
                saCam(camposAt, True)
                rAt.Text = CDbl(Lin("ATH")).ToString("#0.0")

            End If

            If CDbl(Lin("I")) > 0 Then
                saCam(camposI, True)
                rI.Text = CDbl(Lin("I")).ToString("#0.0")
            End If

            If CDbl(Lin("TV")) > 0 Then
                saCam(camposTv, True)
                rTv.Text = CDbl(Lin("TV")).ToString("#0.00")
            End If

            ' Passes spnResultado.Tag as text to Botonera.BontonClick, but only after every field
            ' above has been set.
            Botonera.BontonClick(CStr(spnResultado.Tag))

        Catch Err As clsError
            ' A clsError passes through unchanged, while any other exception is stored in objError
            ' and that shared object is thrown instead.
            Throw Err
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub 'cargaFicha

    Private Sub Navegar(ByVal fichero As String)
        Try
            ' A file that does not exist makes the viewer navigate to an empty address rather than
            ' raise an error.
            visorHtml.Navigate(If(File.Exists(fichero), fichero, ""))
        Catch ex As clsError
            msgError(ex)
        Catch erx As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = erx
            msgError(objError)
        End Try
    End Sub 'Navegar

    ''' <summary>
    ''' The checks run in order and stop at the first failing box, which gets the focus; its bounds
    ''' text ends the message built from text code 5201 and the field name.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            ' A non-numeric length becomes 0, which then fails the fixed 400 to 1500 range from
            ' limitesForm, so L is always checked while the other boxes are checked only when
            ' nonzero.
            If Not IsNumeric(txtL.Text) Then
                txtL.Text = 0
            End If

            limitesForm()
            If Not txtL.LimitesMira(0, 0, False) Then
                txtL.Focus()
                Throw New Exception($"{SacaError("5201", superFrm.textosTB)} L {vbCrLf}{vbCrLf}{txtL.limiteText}")

            End If
            ' Zero means the value was not given, so such a box skips its range check. Non-numeric
            ' text makes CDbl throw here, and that exception is wrapped in objError like a range
            ' failure.
            If CDbl(txtVZU.Text) <> 0 Then
                If Not txtVZU.LimitesMira(0, 0, False) Then
                    txtVZU.Focus()
                    Throw New Exception($"{SacaError("5201", superFrm.textosTB)} Vzu {vbCrLf}{vbCrLf}{txtVZU.limiteText}")

                End If
            End If
            If CDbl(txtVAB.Text) <> 0 Then
                If Not txtVAB.LimitesMira(0, 0, False) Then
                    txtVAB.Focus()
                    Throw New Exception($"{SacaError("5201", superFrm.textosTB)} Vab {vbCrLf}{vbCrLf}{txtVAB.limiteText}")

                End If
            End If

            If CDbl(txtAPTZU.Text) <> 0 Then
                If Not txtAPTZU.LimitesMira(0, 0, False) Then
                    txtAPTZU.Focus()
                    Throw New Exception($"{SacaError("5201", superFrm.textosTB)} {ChrW(916)}pt (ZU) {vbCrLf}{vbCrLf}{txtAPTZU.limiteText}")

                End If
            End If
            If CDbl(txtAPTAB.Text) <> 0 Then
                If Not txtAPTAB.LimitesMira(0, 0, False) Then
                    txtAPTAB.Focus()
                    Throw New Exception($"{SacaError("5201", superFrm.textosTB)} {ChrW(916)}pt (AB) {vbCrLf}{vbCrLf}{txtAPTAB.limiteText}")

                End If
            End If

            If CDbl(txtLWAZU.Text) <> 0 Then
                If Not txtLWAZU.LimitesMira(0, 0, False) Then
                    txtLWAZU.Focus()
                    Throw New Exception($"{SacaError("5201", superFrm.textosTB)} Lwa {vbCrLf}{vbCrLf}{txtLWAZU.limiteText}")

                End If
            End If
            If CDbl(txtX.Text) <> 0 Then
                If Not txtX.LimitesMira(0, 0, False) Then
                    txtX.Focus()
                    Throw New Exception($"{SacaError("5201", superFrm.textosTB)} x {vbCrLf}{vbCrLf}{txtX.limiteText}")

                End If
            End If
            If CDbl(txtY.Text) <> 0 Then
                If Not txtY.LimitesMira(0, 0, False) Then
                    txtY.Focus()
                    Throw New Exception($"{SacaError("5201", superFrm.textosTB)} y {vbCrLf}{vbCrLf}{txtY.limiteText}")

                End If
            End If
            If CDbl(txtVMAX.Text) <> 0 Then
                If Not txtVMAX.LimitesMira(0, 0, False) Then
                    txtVMAX.Focus()
                    Throw New Exception($"{SacaError("5201", superFrm.textosTB)} Vmax {vbCrLf}{vbCrLf}{txtVMAX.limiteText}")

                End If
            End If
            If CDbl(txtATK.Text) <> 0 Then
                If Not txtATK.LimitesMira(0, 0, False) Then
                    txtATK.Focus()
                    Throw New Exception($"{SacaError("5201", superFrm.textosTB)} {ChrW(916)}tk {vbCrLf}{vbCrLf}{txtATK.limiteText}")

                End If
            End If

            If CDbl(txtXKR.Text) <> 0 Then
                If Not txtXKR.LimitesMira(0, 0, False) Then
                    txtXKR.Focus()
                    Throw New Exception($"{SacaError("5201", superFrm.textosTB)} Xkr {vbCrLf}{vbCrLf}{txtXKR.limiteText}")

                End If
            End If
            If CDbl(txtATH.Text) <> 0 Then
                If Not txtATH.LimitesMira(0, 0, False) Then
                    txtATH.Focus()
                    Throw New Exception($"{SacaError("5201", superFrm.textosTB)} {ChrW(916)}t {vbCrLf}{vbCrLf}{txtATH.limiteText}")

                End If
            End If
            If CDbl(txtI.Text) <> 0 Then
                If Not txtI.LimitesMira(0, 0, False) Then
                    txtI.Focus()
                    Throw New Exception($"{SacaError("5201", superFrm.textosTB)} I {vbCrLf}{vbCrLf}{txtI.limiteText}")

                End If
            End If
            If CDbl(txtTV.Text) <> 0 Then
                If Not txtTV.LimitesMira(0, 0, False) Then
                    txtTV.Focus()
                    Throw New Exception($"{SacaError("5201", superFrm.textosTB)} Tv {vbCrLf}{vbCrLf}{txtTV.limiteText}")

                End If
            End If
            cmbAire.SelectedValue.Equals("ZA")
            ' Rejects the form with text 5210 when every input except L is zero.
            If ((CDbl(txtVZU.Text) = 0 And CDbl(txtVAB.Text) = 0) And (CDbl(txtAPTZU.Text) = 0 And CDbl(txtAPTAB.Text) = 0) And txtLWAZU.Text = 0 And txtLWAAB.Text = 0 And txtX.Text = 0 And txtY.Text = 0 And txtVMAX.Text = 0 And txtATK.Text = 0 And txtXKR.Text = 0 And txtATH.Text = 0 And txtI.Text = 0 And txtTV.Text = 0) Then
                txtVZU.Focus()
                Throw New Exception(SacaError("5210", superFrm.textosTB))

            End If

            ' Also rejects with 5210 unless at least one box in allTxt is disabled, which
            ' lockCajasNew brings about once all related boxes of some rule are filled. An empty
            ' allTxt always fails here.
            If Not isLockAny(allTxt) Then
                Throw New Exception(SacaError("5210", superFrm.textosTB))
            End If

        Catch Err As clsError
            Throw Err
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub 'fichaRevisada


    ''' <summary>
    ''' Bounds come from iModel viewed as ICombi, where index 0 of each pair is the minimum and
    ''' index 1 the maximum; only L has fixed bounds. fichaRevisada calls this before LimitesMira so
    ''' the checks use the current model.
    ''' </summary>
    Private Sub limitesForm()
        Try
            txtL.limiteMinimo = 400 : txtL.limiteMaximo = 1500
            txtVZU.limiteMinimo = CType(iModel, ICombi).VZULim(0) : txtVZU.limiteMaximo = CType(iModel, ICombi).VZULim(1)
            txtVAB.limiteMinimo = CType(iModel, ICombi).VABLim(0) : txtVAB.limiteMaximo = CType(iModel, ICombi).VABLim(1)
            txtLWAZU.limiteMinimo = CDbl(CType(iModel, ICombi).LwaLim(0)) : txtLWAZU.limiteMaximo = CDbl(CType(iModel, ICombi).LwaLim(1))
            txtAPTZU.limiteMinimo = CDbl(CType(iModel, ICombi).AptZuLim(0)) : txtAPTZU.limiteMaximo = CDbl(CType(iModel, ICombi).AptZuLim(1))
            txtAPTAB.limiteMinimo = CDbl(CType(iModel, ICombi).AptAbLim(0)) : txtAPTAB.limiteMaximo = CDbl(CType(iModel, ICombi).AptAbLim(1))
            txtX.limiteMinimo = CType(iModel, ICombi).XLim(0) : txtX.limiteMaximo = CType(iModel, ICombi).XLim(1)
            txtY.limiteMinimo = CType(iModel, ICombi).YLim(0) : txtY.limiteMaximo = CType(iModel, ICombi).YLim(1)
            txtVMAX.limiteMinimo = CType(iModel, ICombi).VmaxLim(0) : txtVMAX.limiteMaximo = CType(iModel, ICombi).VmaxLim(1)
            txtATK.limiteMinimo = CType(iModel, ICombi).AtkLim(0) : txtATK.limiteMaximo = CType(iModel, ICombi).AtkLim(1)
            txtATH.limiteMinimo = CType(iModel, ICombi).AthLim(0) : txtATH.limiteMaximo = CType(iModel, ICombi).AthLim(1)
            txtXKR.limiteMinimo = CType(iModel, ICombi).XkrLim(0) : txtXKR.limiteMaximo = CType(iModel, ICombi).XkrLim(1)
            txtI.limiteMinimo = CType(iModel, ICombi).ILim(0) : txtI.limiteMaximo = CType(iModel, ICombi).ILim(1)
            txtTV.limiteMinimo = CType(iModel, ICombi).TvLim(0) : txtTV.limiteMaximo = CType(iModel, ICombi).TvLim(1)

        Catch Err As clsError
            Throw Err
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub 'limitesForm

    Public Sub miAlmacen()
        ' With Proyecto 0 the store is an MDI child, and an open frmAlmCOMBI for "KWB" is restored
        ' and focused instead of making a second one. Otherwise a new modal window in mode 9 is
        ' shown and disposed when it closes.
        If Proyecto = 0 Then
            For Each mf As Form In Me.MdiParent.MdiChildren()
                If TypeOf mf Is frmAlmCOMBI Then
                    If CType(mf, frmAlmCOMBI).miProducto = "KWB" Then
                        With CType(mf, frmAlmCOMBI)
                            .Show() : .Focus()
                            .WindowState = FormWindowState.Normal
                        End With
                        Exit Sub
                    End If
                End If
            Next
            Dim fa As New frmAlmCOMBI(almacenCOMBI.getAlmacen, "KWB", 0)

            fa.MdiParent = Me.ParentForm
            fa.Show() : fa.Focus()
        Else
            Dim fa As New frmAlmCOMBI(almacenCOMBI.getAlmacen, "KWB", 9)
            fa.ShowDialog() : fa.Focus() : fa.Dispose()
        End If

    End Sub


    ''' <summary>
    ''' An empty Valor clears both the row filter and its message. Otherwise the condition is ANDed
    ''' onto the current filter, so "A=1" followed by "B='x'" gives "A=1 AND B='x'", and Texto is
    ''' added to the message. The count label is refreshed in both cases.
    ''' </summary>
    Public Sub FILTRO(Optional ByVal Valor As String = "", Optional ByVal Texto As String = "")
        Try
            If Valor = "" Then
                msjFiltro.Text = "" : dtModels.DefaultView.RowFilter = ""
            Else

                If dtModels.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                dtModels.DefaultView.RowFilter &= Valor
                msjFiltro.Text &= Texto

            End If

            msjTotal.Text = $"{SacaError("5203", superFrm.textosTB)}:{dtModels.DefaultView.Count}"

        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub 'Filtro

    ''' <summary>
    ''' Builds an equality filter from the grid's current cell, only for columns that li.esColumna
    ''' accepts against misFiltros, and does nothing when no rows are visible.
    ''' </summary>
    Private Sub FiltroSi()


        Try
            Dim li As New ColumnaFiltro
            If dtModels.DefaultView.Count < 1 Then Exit Sub


            Dim laExpresion As String = ""
            Dim Texto As String = ""

            With dgModels.CurrentCell
                li.nombre = .DataGridView.Columns(.ColumnIndex).Name
                Dim Labelcoll As String = .DataGridView.Columns(.ColumnIndex).HeaderText

                ' Putting " AND " in front of the whole filter lets the test find a column even
                ' when it is the first term: with "SERIE='A'", " AND SERIE='A'" contains " AND
                ' SERIE=", so a second filter on SERIE is skipped.
                If Array.Exists(misFiltros, AddressOf li.esColumna) Then

                    ' si ya existe el filtro sobre el misumo campo o ya existe ese campo en el filtro no hacemos nada
                    If Not (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & li.nombre & "=") Then
                        ' Text values are quoted, with inner quotes doubled; other values use the
                        ' invariant culture so decimals are written with a point. Texto instead
                        ' shows the column header and the value formatted in the current culture.
                        If .ValueType.Name = "String" Then
                            laExpresion = String.Format("{0}='{1}'", li.nombre, Convert.ToString(.Value).Replace("'", "''"))
                        Else
                            laExpresion = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", li.nombre, .Value)
                        End If
                        Texto = String.Format("{0}={1} ", Labelcoll, .Value)

                    End If


                End If


            End With
            ' An empty expression means the column cannot be filtered or is already filtered, so
            ' FILTRO is not called.
            If laExpresion = "" Then Exit Sub
            FILTRO(laExpresion, Texto)

        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Uses late binding on sender. A numeric or empty entry unlocks every box and then rebuilds
    ''' the locks: LWAAB stays disabled while LWAZU is nonzero, and lockCajasNew disables the boxes
    ''' implied by the others. Non-numeric text leaves the locks as they were, except that editing
    ''' LWAZU re-enables LWAAB.
    ''' </summary>
    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtAPTZU.TextChanged, txtLWAZU.TextChanged, txtVZU.TextChanged, txtAPTAB.TextChanged, txtVAB.TextChanged, txtTV.TextChanged, txtI.TextChanged, txtXKR.TextChanged, txtATK.TextChanged, txtVMAX.TextChanged, txtX.TextChanged, txtY.TextChanged, txtLWAAB.TextChanged, txtATH.TextChanged
        If (IsNumeric(sender.Text)) OrElse sender.Text = "" Then
            unlockAll(allTxt)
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
    ''' Only direct children of pnCalculo are scanned, and each call appends, so running it twice
    ''' lists every box twice.
    ''' </summary>
    Public Sub chargeTxtList()
        For Each _Control As Control In pnCalculo.Controls
            If TypeOf (_Control) Is mCaja AndAlso _Control.Name.StartsWith("txt") Then
                allTxt.Add(_Control)
            End If
        Next
    End Sub

    Public Sub unlockAll(cajas As List(Of mCaja))
        For Each _caja As mCaja In cajas
            _caja.Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' Returns True at the first disabled box; an empty list gives False.
    ''' </summary>
    Public Function isLockAny(cajas As List(Of mCaja)) As Boolean
        For Each _caja As mCaja In cajas
            If _caja.Enabled = False Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Each rule in CuadrosNew names a target box ("txt" plus cuadro) and a comma-separated list of
    ''' boxes in funcion. An empty, enabled target is disabled when every listed box is nonzero or
    ''' already disabled. For example, a target VAB with the list "VZU,APTZU" is locked when VZU
    ''' holds 500 and APTZU is disabled.
    ''' </summary>
    Public Sub lockCajasNew()

        Try

            For Each _Cuadro As ZenlaTo.DifusoresComun.CuadroFN.DTOs.CuadroFnDto In CuadrosNew
                Dim listName As New List(Of String)(_Cuadro.funcion.Split(","))
                Dim _cajaEdit As mCaja = FormCtrlByName("txt" & _Cuadro.cuadro)

                If (_cajaEdit.valorNumerico = 0 And _cajaEdit.Enabled = True) Then
                    Dim nox As Boolean = True

                    For Each _CajaName As String In listName
                        With CType(FormCtrlByName("txt" & _CajaName), mCaja)
                            ' Uses And rather than AndAlso, so every listed box is read even after
                            ' one has already failed the test.
                            nox = nox And (.valorNumerico <> 0 Or .Enabled = False)
                        End With
                    Next
                    ' Starting again from the first rule lets the box just disabled satisfy rules
                    ' that were already passed. Each restart follows one more disabled box, so the
                    ' depth cannot exceed the number of boxes. Any exception is only shown in a
                    ' message box.
                    If nox Then
                        _cajaEdit.Enabled = False
                        lockCajasNew()
                    End If

                End If

            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub
End Class
