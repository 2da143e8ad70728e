' Lays out the model results grid, shows the selected row's values in a read-only summary, opens
' documents in an embedded browser and checks the entry fields. Estilo rebuilds the grid columns
' and adds the optional ones only when they are needed. Moving the current cell passes the row
' behind it, found through dtModels.DefaultView, to CARGAFICHA. A double-click asks for
' confirmation and then hands that row to almacenKGRR. Option Compare Text makes the string
' comparisons in this file case-insensitive.
Option Compare Text

Imports belvovia.CataEtiquetas
Imports belvovia.catalogoLuft
Imports belvovia.controles
Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports belvovia.LuftModels
Imports belvovia.Reportes
Imports belvovia.Reportes.Models


Partial Public Class frmKGRR
    Inherits controles.frmBaseA

#Region "AislaGrid"

    ''' <summary>
    ''' Clears the existing columns first, so calling this again does not duplicate them. The first
    ''' six columns are always added.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True

        'Estilo al DataGrid:
        df.miStilo(False, True, misFiltros, False)

        'Columnas
        Dim mic As miCol
        mic = New miCol(df, "TIPO", "Mod.", 30, True, alin.D, "", True, True, Nothing, "", False)
        mic = New miCol(df, "H", "H", 30, True, alin.I, "", True, True, Nothing, "", False)
        mic = New miCol(df, "L", "L", 30, True, alin.I, "", True, True, Nothing, "", False)
        ' The flow header reads Vzu when cmbAire selects "Z" and Vab otherwise; because comparison
        ' is text-based, a lowercase "z" also gives Vzu.
        mic = New miCol(df, "VZU", IIf(Me.cmbAire.SelectedValue = "Z", "Vzu", "Vab"), 30, False, alin.Centro, "[m³/h]", True, False, Nothing, "", False)
        mic = New miCol(df, "APT", "Δpt", 30, False, alin.Centro, "[Pa]", True, False, Nothing, "", False)
        mic = New miCol(df, "LWA", "Lwa", 30, False, alin.Centro, "[dB(A)]", True, False, Nothing, "", False)

        ' An optional column appears when its entry field is visible in the grid or when the
        ' column sums above zero across every row of dtModels. For example, X values 0, 0 and 1.5
        ' sum to 1.5, so the column is shown. Field(Of Double) throws on DBNull, so these columns
        ' must hold numbers in every row.
        If Me.txtX.visibleGrid OrElse (From x In dtModels Select x.Field(Of Double)("X")).Sum() > 0 Then mic = New miCol(df, "X", "x", 30, False, alin.Centro, "[m]", True, False, Nothing, "", False)
        If Me.txtY.visibleGrid OrElse (From x In dtModels Select x.Field(Of Double)("Y")).Sum() > 0 Then mic = New miCol(df, "Y", "y", 30, False, alin.Centro, "[m]", True, False, Nothing, "", False)
        If Me.txtVMAX.visibleGrid OrElse (From x In dtModels Select x.Field(Of Double)("VMAX")).Sum() > 0 Then mic = New miCol(df, "VMAX", "Vmax", 30, False, alin.Centro, "[m/s]", True, False, Nothing, "", False)
        ' The table columns ATOK and ATOH are paired with the fields txtATK and txtATH, so the
        ' names differ between grid and form.
        If Me.txtATK.visibleGrid OrElse (From x In dtModels Select x.Field(Of Double)("ATOK")).Sum() > 0 Then mic = New miCol(df, "ATOK", "ΔtK", 30, False, alin.Centro, "[k]", True, False, Nothing, "", False)
        If Me.txtXKR.visibleGrid OrElse (From x In dtModels Select x.Field(Of Double)("XKR")).Sum() > 0 Then mic = New miCol(df, "XKR", "Xkr", 30, False, alin.Centro, "[m]", True, False, Nothing, "", False)
        If Me.txtATH.visibleGrid OrElse (From x In dtModels Select x.Field(Of Double)("ATOH")).Sum() > 0 Then mic = New miCol(df, "ATOH", "Δth", 30, False, alin.Centro, "[k]", True, False, Nothing, "", False)
        If Me.txtYH.visibleGrid OrElse (From x In dtModels Select x.Field(Of Double)("YH")).Sum() > 0 Then mic = New miCol(df, "YH", "Yh", 30, False, alin.Centro, "[m]", True, False, Nothing, "", False)
        If Me.txtI.visibleGrid OrElse (From x In dtModels Select x.Field(Of Double)("I")).Sum() > 0 Then mic = New miCol(df, "I", "I", 30, False, alin.Centro, "", True, False, Nothing, "", False)
        If Me.txtTV.visibleGrid OrElse (From x In dtModels Select x.Field(Of Double)("TV")).Sum() > 0 Then mic = New miCol(df, "TV", "TV", 30, False, alin.Centro, "", True, False, Nothing, "", False)

        ' Runs after all columns exist so that reCol spreads them over the right panel, less a
        ' 12-pixel margin.
        df.reCol(Me.spcGrande.Panel2.Width - 12)
    End Sub


    ''' <summary>
    ''' The index is read through DefaultView, so the summary shows the correct DataRow even when
    ''' the grid is sorted or filtered. Any failure, such as CurrentRow being Nothing while the grid
    ''' reloads, is ignored on purpose.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged
        Try
            If dtModels.Rows.Count <= 0 Then Exit Sub
            Dim Fila As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            CARGAFICHA(Fila)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing in BIM linear mode. A header double-click has an index of -1, so it is filtered
    ''' out.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        If withBIMLinear Then Exit Sub
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim frmavis As New frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)
            frmavis.ShowDialog()
            ' The current row is loaded only when the user answers Yes. The dialog is disposed
            ' afterwards whatever the answer.
            If frmavis.DialogResult = DialogResult.Yes Then almacenKGRR.cargaUno(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
            frmavis.Dispose()
        End If
    End Sub

#End Region

#Region "Cargar FICHA"

    ''' <summary>
    ''' Expects the row to have every column read below. VZU, LWA and APT are always written, so a
    ''' zero shows as "0".
    ''' </summary>
    Public Sub CARGAFICHA(Lin As DataRow)
        Try
            ' CType to Integer rounds to the nearest even value at .5, so 12.5 becomes 12 and 13.5
            ' becomes 14.
            Me.rVzu.Text = CType(Lin("VZU"), Integer).ToString("#0")
            Me.rLwa.Text = CType(Lin("LWA"), Integer).ToString("#0")
            Me.rApt.Text = CType(Lin("APT"), Integer).ToString("#0")
            ' Zero means no value and leaves the field blank. "#0.0#" gives one to two decimals,
            ' so 3.5 shows as "3.5" and 2.25 as "2.25".
            If CType(Lin("X"), Double) = 0 Then Me.rX.Text = "" Else Me.rX.Text = CType(Lin("X"), Double).ToString("#0.0#")
            If CType(Lin("Y"), Double) = 0 Then Me.rY.Text = "" Else Me.rY.Text = CType(Lin("Y"), Double).ToString("#0.0#")
            ' VMAX and TV always show two decimals, and the remaining fields below show one.
            If CType(Lin("VMAX"), Double) = 0 Then Me.rVmax.Text = "" Else Me.rVmax.Text = CType(Lin("VMAX"), Double).ToString("#0.00")
            If CType(Lin("ATOK"), Double) = 0 Then Me.rAtk.Text = "" Else Me.rAtk.Text = CType(Lin("ATOK"), Double).ToString("#0.0")
            If CType(Lin("XKR"), Double) = 0 Then Me.rXkr.Text = "" Else Me.rXkr.Text = CType(Lin("XKR"), Double).ToString("#0.0")
            If CType(Lin("ATOH"), Double) = 0 Then Me.rATH.Text = "" Else Me.rATH.Text = CType(Lin("ATOH"), Double).ToString("#0.0")
            If CType(Lin("YH"), Double) = 0 Then Me.rYH.Text = "" Else Me.rYH.Text = CType(Lin("YH"), Double).ToString("#0.0")
            If CType(Lin("I"), Double) = 0 Then Me.rI.Text = "" Else Me.rI.Text = CType(Lin("I"), Double).ToString("#0.0")
            If CType(Lin("TV"), Double) = 0 Then Me.rTv.Text = "" Else Me.rTv.Text = CType(Lin("TV"), Double).ToString("#0.00")

        Catch ex As clsError
            ' A clsError is passed on unchanged so its message is kept.
            Throw ex
        Catch ex As Exception
            ' Any other exception is wrapped in the shared objError and rethrown, so the caller
            ' deals with a single error type.
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

#End Region

#Region "Carga Documentos"


    ''' <summary>
    ''' A path that does not exist is replaced with an empty string, so the browser is never sent to
    ''' a missing file.
    ''' </summary>
    Private Sub Navegar(ByVal file As String)
        Try
            Me.visorHtml.Navigate(If(IO.File.Exists(file), file, ""))
        Catch ex As clsError
            Me.msgError(ex)
        Catch ex As Exception
            ' Errors are shown here instead of being thrown, labelled "Configurador".
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub


#End Region

#Region "Revisa FICHA"

    ''' <summary>
    ''' limitesForm runs first, before the LimitesMira checks. A field holding zero is treated as
    ''' not given and skipped. The first non-zero field that fails gets the focus and raises error
    ''' 5201 with its label and limitText, so later fields go unchecked. Text = 0 compares the text
    ''' as a number, so non-numeric text throws and is wrapped below.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            limitesForm()

            If Not txtVk.Text = 0 AndAlso Not txtVk.LimitesMira(0, 0, False) Then
                txtVk.Focus()
                Throw New Exception(String.Format("{0} Vk {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtVk.limiteText))
            End If
            If Not txtVZU.Text = 0 AndAlso Not txtVZU.LimitesMira(0, 0, False) Then
                txtVZU.Focus()
                Throw New Exception(String.Format("{0} Vzu {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtVZU.limiteText))
            End If
            If Not txtLWA.Text = 0 AndAlso Not txtLWA.LimitesMira(0, 0, False) Then
                txtLWA.Focus()
                Throw New Exception(String.Format("{0} Lwa {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtLWA.limiteText))
            End If
            If Not txtAPT.Text = 0 AndAlso Not txtAPT.LimitesMira(0, 0, False) Then
                txtAPT.Focus()
                Throw New Exception(String.Format("{0} Δpt (ZU) {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtAPT.limiteText))
            End If
            If Not txtX.Text = 0 AndAlso Not txtX.LimitesMira(0, 0, False) Then
                txtX.Focus()
                Throw New Exception(String.Format("{0} x {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtX.limiteText))
            End If
            If Not txtY.Text = 0 AndAlso Not txtY.LimitesMira(0, 0, False) Then
                txtY.Focus()
                Throw New Exception(String.Format("{0} y {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtY.limiteText))
            End If
            If Not txtVMAX.Text = 0 AndAlso Not txtVMAX.LimitesMira(0, 0, False) Then
                txtVMAX.Focus()
                Throw New Exception(String.Format("{0} Vmax {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtVMAX.limiteText))
            End If
            If Not txtATK.Text = 0 AndAlso Not txtATK.LimitesMira(0, 0, False) Then
                txtATK.Focus()
                Throw New Exception(String.Format("{0} Δtk {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtATK.limiteText))
            End If
            If Not txtXKR.Text = 0 AndAlso Not txtXKR.LimitesMira(0, 0, False) Then
                txtXKR.Focus()
                Throw New Exception(String.Format("{0} Xkr {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtXKR.limiteText))
            End If
            If Not txtATH.Text = 0 AndAlso Not txtATH.LimitesMira(0, 0, False) Then
                txtATH.Focus()
                Throw New Exception(String.Format("{0} Δth {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtATH.limiteText))
            End If
            If Not txtYH.Text = 0 AndAlso Not txtYH.LimitesMira(0, 0, False) Then
                txtYH.Focus()
                Throw New Exception(String.Format("{0} Yh {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtYH.limiteText))
            End If
            If Not txtI.Text = 0 AndAlso Not txtI.LimitesMira(0, 0, False) Then
                txtI.Focus()
                Throw New Exception(String.Format("{0} I {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtI.limiteText))
            End If
            If Not txtTV.Text = 0 AndAlso Not txtTV.LimitesMira(0, 0, False) Then
                txtTV.Focus()
                Throw New Exception(String.Format("{0} Tv {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtTV.limiteText))
            End If

            ' Raises error 5210 when every result field except Vk is zero. It uses And rather than
            ' AndAlso, so every field is converted even after one is non-zero.
            If txtVZU.Text = 0 And txtAPT.Text = 0 And txtLWA.Text = 0 _
            And txtX.Text = 0 And txtY.Text = 0 And txtVMAX.Text = 0 And txtATK.Text = 0 _
            And txtXKR.Text = 0 And txtATH.Text = 0 And txtYH.Text = 0 And txtI.Text = 0 And txtTV.Text = 0 Then
                txtVZU.Focus()
                Throw New Exception(SacaError("5210", textosTB))
            End If

            ' Also raises error 5210 when isLockAny reports false for allTxt.
            If Not isLockAny(allTxt) Then Throw New Exception(SacaError("5210", textosTB))

        Catch ex As clsError
            ' Errors are rethrown the same way as in CARGAFICHA, so a clsError passes through and
            ' any other exception arrives wrapped in objError.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
#End Region

End Class
