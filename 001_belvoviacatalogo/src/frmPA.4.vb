' Keeps a grid of product models in step with detail fields and exports BIM data for a chosen row.
' actDatos sorts the table by misFiltros, rebuilds the columns through Estilo and binds it. Moving
' the current cell fills the detail fields through CARGAFICHA, and a confirmed double-click hands
' the row to almacenPA.cargaUno. shootPA copies a row into a PADataPointDTO and only exports when
' the PABimService reports both geometry lines and limits. Option Compare Text makes the = string
' tests here case-insensitive, so "z" also counts as "Z".
Option Compare Text

Imports belvovia.controles
Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports System.IO
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Rejillas
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs

Partial Public Class frmPA
    Inherits frmBaseA


   

#Region "comun"

#Region "PA/REALTIME"


    Private Sub shootPA(l As DataRow)

        Try

            ' If codeRefresh rejects the row with _nwCode, the method returns without any message.
            If Not Me.codeRefresh(l, _nwCode) Then Exit Sub


            ' Each property is read straight from the row's columns; an AIRE value of "Z" gives
            ' "intake", and any other value, including empty, gives "outtake".
            Dim PADATApoint = New PADataPointDTO With {
                    .Type = l("CODIGO"),
                    .L = l("L"),
                    .H = l("H"),
                    .Vk = l("VK"),
                    .AirThrow = If(l("AIRE") = "Z", "intake", "outtake"),
                    .OpenDamper = l("COMPUERTA"),
                    .Blades = l("xLamas"),
                    .CeilingInfluence = l("TECHO"),
                    .AirFlow = l("VZU"),
                    .PressureLoss = l("APT"),
                    .SoundLevel = l("LWA"),
                    .Accesory = l("AK_CODIGO")
                }


            ' The service takes the shared superFrm settings, and dPoint is read back below for
            ' the product type.
            Dim bimSRV = New PABimService With {
                    .withBIMTrimble = belvovia.controles.superFrm.withBIMTrimble,
                    .idioma = belvovia.controles.superFrm.idioma,
                    .dPoint = PADATApoint
                }


            ' Or, not OrElse, so HasLimits is evaluated even when HasGEOLines already returned
            ' False.
            If bimSRV.HasGEOLines() = False Or bimSRV.HasLimits() = False Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If

            ' The export string is saved under rutaTemp before OutBIM sends it. Any failure in
            ' these steps is handled here and never reaches the outer handlers.
            Try
                Dim bimSrvResults As String = bimSRV.CreateExport(bimSRV.dPoint.Type)
                ServicioGlobal.saveBIMtest(bimSRV.dPoint.Type, bimSrvResults, rutaTemp)
                ServicioGlobal.OutBIM(bimSrvResults, superFrm.withBIMLinear)
            Catch ex As Exception
                ' String.Contains is case-sensitive and ignores Option Compare, so only an
                ' upper-case "BIM" in the message selects the data message.
                If ex.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If
            End Try


        Catch ex As clsError
            ' clsError errors are shown as they are; any other exception is wrapped in objError
            ' with "Configurador" as its annex.
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


#End Region

    ''' el datagrid es parte de la interface , esta pocision fue tomada de la antigua funcion de actualizacion de datos
    Protected Sub actDatos(dgw As miDGW, tabla As DataTable)
        Try
            If Not IsNothing(tabla) Then
                If tabla.Rows.Count > 0 Then
                    ' Sorting is applied only to a table with rows; misFiltros joined with commas
                    ' forms the sort expression, e.g. {"L","H"} gives "L,H".
                    tabla.DefaultView.Sort = String.Join(",", misFiltros)

                End If
            End If
            ' Columns are rebuilt even when tabla is Nothing, and binding Nothing then leaves the
            ' grid empty.
            Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()

        Catch exp As Exception
            MsgBox(exp)
#If DEBUG Then
            Exit Sub
#End If
        End Try

    End Sub
    ''' parametros diferidos para esta linea
    Public Sub Estilo(ByRef df As miDGW)
        ' Columns are cleared first and then recreated. The miCol locals are never read again, so
        ' only the construction of each one with df has an effect.
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)


        Dim miCol As New miCol(df, "TIPO", "Mod.", 30, True, alin.izquierda, "", True, True, Nothing, "", False)
        Dim fAlt As New miCol(df, "H", "H", 30, True, alin.centro, "", True, True, Nothing, "", False)
        Dim fAnc As New miCol(df, "L", "L", 30, True, alin.centro, "", True, True, Nothing, "", False)


        ' The flow header reads Vzu when cmbAire is "Z" and Vab otherwise; ChrW(179) is the
        ' superscript three in m³/h.
        Dim fVzu As New miCol(df, "VZU", IIf(cmbAire.SelectedValue = "Z", "Vzu", "Vab"), 30, False, alin.derecha, "[m" + ChrW(179) + "/h]", True, False, Nothing, "", False)
        Dim fApt As New miCol(df, "APT", "Δpt", 30, False, alin.derecha, "[Pa]", True, False, Nothing, "", False)
        Dim fLwa As New miCol(df, "LWA", "Lwa", 30, False, alin.derecha, "[dB(A)]", True, False, Nothing, "", False)

        ' An optional column appears when its text box has visibleGrid set or its values in
        ' dtModels add up to more than zero. For X values 0, 0 and 1.5 the sum is 1.5, so the
        ' column is shown; if every value is 0 it stays hidden.
        If txtX.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("X")) > 0 Then


            Dim fX As New miCol(df, "X", "x", 30, False, alin.derecha, "[m]", True, False, Nothing, "", False)

        End If



        If txtY.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(y) y.Field(Of Double)("Y")) > 0 Then


            Dim fY As New miCol(df, "Y", "y", 30, False, alin.derecha, "[m]", True, False, Nothing, "", False)

        End If

        If txtVMAX.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(y) y.Field(Of Double)("VMAX")) > 0 Then

            Dim fVM As New miCol(df, "VMAX", "Vmax", 30, False, alin.derecha, "[m/s]", True, False, Nothing, "", False)

        End If

        If txtATK.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(y) y.Field(Of Double)("ATOK")) > 0 Then

            Dim fAtk As New miCol(df, "ATOK", "ΔtK", 30, False, alin.derecha, "[k]", True, False, Nothing, "", False)

        End If

        If txtXKR.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(y) y.Field(Of Double)("XKR")) > 0 Then

            Dim fXkr As New miCol(df, "XKR", "Xkr", 30, False, alin.derecha, "[m]", True, False, Nothing, "", False)

        End If

        If txtATH.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(y) y.Field(Of Double)("ATOH")) > 0 Then

            Dim fAtk As New miCol(df, "ATOH", "Δth", 30, False, alin.derecha, "[k]", True, False, Nothing, "", False)

        End If

        If txtYH.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(y) y.Field(Of Double)("YH")) > 0 Then

            Dim fyH As New miCol(df, "YH", "Yh", 30, False, alin.derecha, "[m]", True, False, Nothing, "", False)

        End If

        If txtI.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(y) y.Field(Of Double)("I")) > 0 Then

            Dim fI As New miCol(df, "I", "I", 30, False, alin.derecha, "", True, False, Nothing, "", False)

        End If
        If txtTV.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(y) y.Field(Of Double)("TV")) > 0 Then

            Dim fTV As New miCol(df, "TV", "TV", 30, False, alin.derecha, "", True, False, Nothing, "", False)

        End If




        ' Column widths are then recalculated from the width of spcGrande.Panel2 less 12.
        df.reCol(spcGrande.Panel2.Width - 12)
    End Sub
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged
        Try

            If Me.dtModels.Rows.Count <= 0 Then Exit Sub 'sin datos evitamos errror
            Dim li As DataRow
            ' The grid index is resolved through DefaultView because the view is sorted; grid row
            ' 0 can be table row 3.
            li = Me.dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            ' Every exception is swallowed, including one rethrown by CARGAFICHA and the case
            ' where there is no current row.
            CARGAFICHA(li)

        Catch ex As Exception

        End Try
    End Sub
    'fin vista parcial

    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        ' Double-click does nothing while withBIMLinear is set, and clicks on headers (index -1)
        ' are ignored.
        If superFrm.withBIMLinear Then Exit Sub
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim aviso As frmAvisoNw

            ' The confirmation text is message 5206 looked up in superFrm.textosTB.
            aviso = New frmAvisoNw(SacaError("5206", superFrm.textosTB), "", 1, 1, Nothing)
            aviso.ShowDialog()
            If aviso.DialogResult = Windows.Forms.DialogResult.Yes Then
                ' The row is taken from the grid's current row through the sorted view, not from
                ' e.RowIndex.
                almacenPA.cargaUno(Me.dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
            End If
            aviso.Dispose()
        End If
    End Sub

    Public Sub CARGAFICHA(Lin As DataRow)
        Try
            ' CInt rounds half to even, so 12.5 becomes 12 and 13.5 becomes 14.
            rVzu.Text = CInt(Lin("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin("LWA")).ToString("#0")
            rApt.Text = CInt(Lin("APT")).ToString("#0")
            ' A zero value is shown blank. "#0.0#" keeps one or two decimals, so 3 shows as "3.0"
            ' and 2.25 as "2.25".
            If CDbl(Lin("X")) = 0 Then rX.Text = "" Else rX.Text = CDbl(Lin("X")).ToString("#0.0#")
            If CDbl(Lin("Y")) = 0 Then rY.Text = "" Else rY.Text = CDbl(Lin("Y")).ToString("#0.0#")

            If CDbl(Lin("VMAX")) = 0 Then rVmax.Text = "" Else rVmax.Text = CDbl(Lin("VMAX")).ToString("#0.00")
            If CDbl(Lin("ATOK")) = 0 Then rAtk.Text = "" Else rAtk.Text = CDbl(Lin("ATOK")).ToString("#0.0")
            If CDbl(Lin("XKR")) = 0 Then rXkr.Text = "" Else rXkr.Text = CDbl(Lin("XKR")).ToString("#0.0")
            If CDbl(Lin("ATOH")) = 0 Then rATH.Text = "" Else rATH.Text = CDbl(Lin("ATOH")).ToString("#0.0")
            If CDbl(Lin("YH")) = 0 Then rYH.Text = "" Else rYH.Text = CDbl(Lin("YH")).ToString("#0.0")
            If CDbl(Lin("I")) = 0 Then rI.Text = "" Else rI.Text = CDbl(Lin("I")).ToString("#0.0")
            If CDbl(Lin("TV")) = 0 Then rTv.Text = "" Else rTv.Text = CDbl(Lin("TV")).ToString("#0.00")


        Catch ex As clsError
            ' clsError passes through unchanged; any other exception is wrapped in objError and
            ' thrown to the caller.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError

        End Try
    End Sub

    Private Sub Navegar(ByVal file As String)
        Try
            ' A file that does not exist makes the viewer navigate to an empty address instead.
            If System.IO.File.Exists(file) Then
                visorHtml.Navigate(file)
            Else
                visorHtml.Navigate("")
            End If
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#End Region


End Class
