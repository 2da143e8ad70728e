' Runs a COMBIPIL product selection and shows its results. Calcula copies the form inputs into a
' new clsCOMBIPIL model and takes the result table into dtModels. actDatos sorts that table by
' misFiltros, and Estilo rebuilds the grid columns from the inputs whose visibleGrid flag is set.
' Moving the grid's current cell calls CARGAFICHA to fill the result panel from the row;
' double-clicking a cell asks for confirmation and then stores the row through almacenCOMBI.
' shootCOMBIPIL turns a result row into a BIM data point and exports it. Option Compare Text makes
' the "A"/"Z"/"C" string comparisons ignore case.
Option Compare Text

Imports System.IO
Imports System.Resources
Imports belvovia.datos
Imports belvovia.controles
Imports belvovia.datos.Excepcion


Partial Public Class frmCOMBIPIL
    Inherits frmBaseA
#Region "Calculo"
    ''' <summary>
    ''' Shows the 5205 message, blanks the filter text and refreshes before the calculation, so the
    ''' user sees the cleared state while the model runs.
    ''' </summary>
    Private Sub Calcula()
        Try
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", superFrm.textosTB)
            msjFiltro.Text = ""
            FILTRO("", "")
            Me.Refresh()

            fichaRevisada()

            ' A new model is created on every run, so no inputs from an earlier calculation carry
            ' over.
            iModel = New ZenlaToC.Combi.clsCOMBIPIL
            iModel.Idioma = _idioma


            With iModel
                .TIPO = "COMBIPIL"
                .NW = cmbNW.SelectedValue
                ' A SelectedIndex of -1 means no list entry is selected and is sent as 0. IIf
                ' evaluates both of its branches before choosing one.
                .NWx = IIf(lstNW.SelectedIndex < 0, 0, lstNW.SelectedIndex)
                .Aire = cmbAire.SelectedValue
                .VZU = txtVzu.Text
                .VAB = txtVab.Text
                ' With air mode "A" the sound limit comes from the exhaust (ab) box. Any other
                ' mode, "Z" or "C", takes it from the supply (zu) box.
                .LWA = If(cmbAire.SelectedValue = "A", txtLwaab.Text, txtLwazu.Text)
                .APTzu = txtAptzu.Text
                .APTAB = txtAptab.Text
                .X = txtX.Text
                .Vmax = txtVmax.Text
                .Atk = txtAtk.Text
                .Xkr = txtXkr.Text
                .I = txtI.Text
                .Tv = txtTv.Text
                iModel.Placa = cmbPlaca.Text
                iModel.SAKCompuerta = cmbCompuerta.SelectedValue
                iModel.SAKJunta = cmbJunta.SelectedValue

                ' misModelos must run before getModelos reads the results. VolumenMal only raises
                ' a warning, and the results are still shown.
                .misModelos()

                dtModels = .getModelos

                If .VolumenMal Then msgError(SacaError("5261", superFrm.textosTB))


            End With
            ' The total comes from DefaultView, while the empty check uses Rows.Count. The
            ' Exception thrown for an empty result is caught by the general handler below and
            ' reported with the "COMBIPIL" annex. In that case actDatos is skipped.
            msjTotal.Text = SacaError("5203", superFrm.textosTB) & ":" & dtModels.DefaultView.Count
            If dtModels.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", superFrm.textosTB))
            actDatos(dgModels, dtModels)
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "COMBIPIL"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Maps one result row onto the BIM data point. AIRE "Z" selects "intake" and the zu columns;
    ''' any other value selects "outtake" and the ab columns. For example, AIRE = "C" sends VAB,
    ''' APTab and LWAab.
    ''' </summary>
    Private Sub shootCOMBIPIL(ByVal l As DataRow)
        Try
            Dim command As New BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.COMBIPILDataPointDTO

            command.Type = l("CODIGO")
            command.NW = l("NW")
            command.AirThrow = If(l("AIRE") = "Z", "intake", "outtake")
            command.FaceplateColor = l("PLACA")
            command.SAKCDamper = l("SAKCOMPUERTA")
            command.SAKCRubber = l("SAKJUNTA")
            command.AirFlow = If(l("AIRE") = "Z", l("VZU"), l("VAB"))
            command.PressureLoss = If(l("AIRE") = "Z", l("APTzu"), l("APTab"))
            command.SoundLevel = If(l("AIRE") = "Z", l("LWAzu"), l("LWAab"))
            command.Accesory = l("SK_CODIGO")
            command.AccesoryText = l("SK_tEXTO")

            Dim bimController As New BELVOVIA.Calculators.BraleTec.Services.BIMServices.Combis.COMBIPILBimService
            bimController.withBIMTrimble = superFrm.withBIMTrimble
            bimController.idioma = superFrm.idioma
            bimController.dPoint = command

            ' Or evaluates both properties. The export is attempted only when the product has both
            ' geometry lines and limits.
            If Not bimController.HasGEOLines Or Not bimController.HasLimits Then
                MsgBox("Not available BIM data for this product")
            Else
                Try
                    ' The export is saved under rutaTemp before OutBIM sends the same data onward.
                    Dim data = bimController.CreateExport(bimController.dPoint.Type)

                    ServicioGlobal.saveBIMtest(bimController.dPoint.Type, data, rutaTemp)

                    ServicioGlobal.OutBIM(data, superFrm.withBIMLinear)
                Catch ex As Exception
                    If ex.Message.Contains("BIM") Then
                        MsgBox("Data BIM problems for this product")
                    Else
                        MsgBox("Net PIPE Communication problems")
                    End If

                End Try
            End If

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Sorting is applied only to a table with rows. misFiltros is joined with commas into a
    ''' DataView sort expression, so {"NW","VZU"} becomes "NW,VZU". Estilo runs before the data
    ''' source is assigned, so the grid uses the rebuilt columns. Errors are shown only as a bare
    ''' message box.
    ''' </summary>
    Protected Sub actDatos(dgw As miDGW, tabla As DataTable)
        Try
            If Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then
                tabla.DefaultView.Sort = String.Join(",", misFiltros)

            End If

            Estilo(dgw)

            dgw.DataSource = tabla

            dgw.Invalidate()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears all columns and rebuilds them, so each call reflects the current visibility flags.
    ''' The NW column is always added. Each miCol receives df in its constructor, and the local
    ''' variable is not used afterwards.
    ''' </summary>
    Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)
        Dim cc1 As New miCol(df, "NW", "NW", 30, True, 0, "", True, True, Nothing, "", False)

        If txtVzu.visibleGrid Then Dim cVzu = New miCol(df, "VZU", "Vzu", 30, False, 0, "[m³/h]", True, False, Nothing, "", False)

        If txtAptzu.visibleGrid Then Dim cAptz = New miCol(df, "APTZU", "Δpt(zu)", 30, False, 0, "[Pa]", True, False, Nothing, "", False)
        If txtLwazu.visibleGrid Then Dim cLwaz = New miCol(df, "LWAzu", "Lwa(zu)", 30, False, 0, "[dB(A)]", True, False, Nothing, "", False)

        If txtVab.visibleGrid Then Dim cVab = New miCol(df, "VAB", "Vab", 30, False, 0, "[m³/h]", True, False, Nothing, "", False)

        If txtAptab.visibleGrid Then Dim cAptab = New miCol(df, "APTAB", "Δpt(ab)", 30, False, 0, "[Pa]", True, False, Nothing, "", False)

        ' Lwa(ab) is tested with Visible rather than visibleGrid, and it is also forced on in mode
        ' "C". The total LwaG column appears only in mode "C".
        If txtLwaab.Visible Or cmbAire.SelectedValue = "C" Then Dim cLwaab = New miCol(df, "LWAab", "Lwa(ab)", 30, False, 0, "[dB(A)]", True, False, Nothing, "", False)

        If cmbAire.SelectedValue = "C" Then Dim cLwaTot = New miCol(df, "LWA", "LwaG", 30, False, 0, "[dB(A)]", True, False, Nothing, "", False)

        If txtX.visibleGrid Then Dim cx = New miCol(df, "X", "x+y", 25, False, 0, "[m]", True, False, Nothing, "", False)

        If txtVmax.visibleGrid Then Dim cVmax = New miCol(df, "VMAX", "Vmax", 25, False, 0, "[m]", True, False, Nothing, "", False)

        If txtAtk.visibleGrid Then Dim cAtk = New miCol(df, "ATk", "ΔtK", 25, False, 0, "[k]", True, False, Nothing, "", False)

        If txtXkr.visibleGrid Then Dim cxkr = New miCol(df, "XKR", "Xkr", 25, False, 0, "[m]", True, False, Nothing, "", False)

        If txtI.visibleGrid Then Dim cI = New miCol(df, "I", "I", 25, False, 0, "", True, False, Nothing, "", False)

        If txtTv.visibleGrid Then Dim cpsito = New miCol(df, "TV", "TV", 25, False, 0, "", True, False, Nothing, "", False)

        ' Column widths are recomputed against the panel width after every column has been added.
        df.reCol(spcGrande.Panel2.Width)
    End Sub


#End Region


    ''' <summary>
    ''' The row is taken through DefaultView by the grid index, so it matches the sorted order the
    ''' grid shows. Exceptions other than clsError are swallowed without any message.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As System.EventArgs) Handles dgModels.CurrentCellChanged
        Try
            If dtModels.Rows.Count <= 0 Then Exit Sub
            Dim Lin As DataRow
            Lin = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            CARGAFICHA(Lin)

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Header cells have index -1 and are ignored. The row stored is CurrentRow, not e.RowIndex.
    ''' The dialog is disposed whatever the answer, and only Yes stores the row.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then

            Dim frmAviso As New frmAvisoNw(SacaError("5206", superFrm.textosTB), "", 1, 1, Nothing)
            frmAviso.ShowDialog()
            If frmAviso.DialogResult = DialogResult.Yes Then
                almacenCOMBI.cargaUno(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
            End If
            frmAviso.Dispose()
        End If
    End Sub

    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try
            Dim aVzu() As String = {"lblrVzu", "lblrVzu_U", "rVzu"}
            Dim aVab() As String = {"lblrVab", "lblrVab_U", "rVab"}
            Dim aLwa() As String = {"lblrLwa", "lblrLwa_U", "rLwa"}

            Dim aLwazu() As String = {"lblrLwazu", "lblrLwazu_U", "rLwazu"}
            Dim aLwaab() As String = {"lblrLwaab", "lblrLwaab_U", "rLwaab"}
            Dim aAptzu() As String = {"lblrAptzu", "lblrAptzu_U", "rAptzu"}
            Dim aAptab() As String = {"lblrAptab", "lblrAptab_U", "rAptab"}

            Dim aX() As String = {"lblrX", "lblrX_U", "rX"}
            Dim aVmax() As String = {"lblrVmax", "lblrVmax_U", "rVmax"}
            Dim aAtK() As String = {"lblrAtK", "lblrAtK_U", "rAtK"}
            Dim aXkr() As String = {"lblrXkr", "lblrXkr_U", "rXkr"}
            Dim aI() As String = {"lblrI", "rI"}
            Dim aTv() As String = {"lblrTv", "rTv"}

            saCam(aVzu, False)
            saCam(aVab, False)
            saCam(aLwa, False)
            saCam(aLwazu, False)
            saCam(aLwaab, False)
            saCam(aAptzu, False)
            saCam(aAptab, False)
            saCam(aX, False)
            saCam(aVmax, False)
            saCam(aAtK, False)
            saCam(aXkr, False)
            saCam(aI, False)
            saCam(aTv, False)

            Select Case Lin.Item("AIRE")
                Case "A"
                    saCam(aVab, True)
                    saCam(aLwaab, True)
                    saCam(aAptab, True)
                Case "Z"
                    saCam(aVzu, True)
                    saCam(aLwazu, True)
                    saCam(aAptzu, True)
                    saCam(aX, True)
                    saCam(aVmax, True)
                    saCam(aAtK, True)
                    saCam(aXkr, True)
                    saCam(aI, True)
                    saCam(aTv, True)
                    lblLWAzu.Text = "Lwa (zu)"
                Case Else
                    saCam(aVzu, True)
                    saCam(aVab, True)
                    saCam(aLwa, True)
                    saCam(aLwazu, True)
                    saCam(aLwaab, True)
                    saCam(aAptzu, True)
                    saCam(aAptab, True)
                    saCam(aX, True)
                    saCam(aVmax, True)
                    saCam(aAtK, True)
                    saCam(aXkr, True)
                    saCam(aI, True)
                    saCam(aTv, True)
                    lblLWAzu.Text = "LwaG"
            End Select

            ' The air image is the resource named by the row's AIRE value.
            picAire.Image = CType(rm.GetObject(CStr(Lin.Item("AIRE"))), Bitmap)
            ' CType from a Double to Integer rounds halves to even, so 42.5 shows as "42" and 43.5
            ' as "44". The "#0" format always prints at least one digit.
            rLwa.Text = CType(Lin.Item("LWA"), Integer).ToString("#0")
            rVzu.Text = CType(Lin.Item("VZU"), Integer).ToString("#0")
            rLwazu.Text = CType(Lin.Item("LWAzu"), Integer).ToString("#0")
            rAptzu.Text = CType(Lin.Item("APTZU"), Integer).ToString("#0")
            rVab.Text = CType(Lin.Item("VAB"), Integer).ToString("#0")
            rLwaab.Text = CType(Lin.Item("LWAab"), Integer).ToString("#0")
            rAptab.Text = CType(Lin.Item("APTAB"), Integer).ToString("#0")
            rX.Text = CType(Lin.Item("X"), Double).ToString("#0.0")
            rVmax.Text = CType(Lin.Item("VMAX"), Double).ToString("#0.00")
            rAtk.Text = CType(Lin.Item("ATK"), Double).ToString("#0.0")
            rXkr.Text = CType(Lin.Item("XKR"), Double).ToString("#0.0")
            rI.Text = CType(Lin.Item("I"), Double).ToString("#0.0")
            rTv.Text = CType(Lin.Item("TV"), Double).ToString("#0.00")

            ' Runs the Botonera action keyed by spnResultado.Tag, after every field has been
            ' filled.
            Botonera.BontonClick(spnResultado.Tag)

        Catch ex As clsError
            ' A clsError is rethrown unchanged to the caller's handler. Any other error is wrapped
            ' into the shared objError.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' When the file does not exist, the viewer is navigated to an empty address instead of raising
    ''' an error.
    ''' </summary>
    Private Sub Navegar(ByVal file As String)
        Dim Direccion As String
        Try

            If System.IO.File.Exists(file) Then
                Direccion = file
            Else
                Direccion = ""
            End If

            visorHtml.Navigate(Direccion)

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


End Class
