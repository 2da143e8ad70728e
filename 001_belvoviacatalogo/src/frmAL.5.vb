' Shows a table of models in a grid and fills read-only fields from the selected row. It also
' checks the entry fields against their limits. Estilo rebuilds the grid columns from dtModels,
' adding optional columns only when needed. Moving the current cell calls CARGAFICHA with the row
' behind it, and a confirmed double click hands that row to almacenAL.cargaUno. fichaRevisada runs
' limitesForm first, then checks each field in a fixed order and stops at the first failure.
' Failures other than clsError are stored in the shared objError and rethrown. Option Compare Text
' makes string comparisons in this file ignore case, so a SelectedValue of "z" matches "Z".
Option Compare Text

Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports belvovia.catalogo.clases
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Rebar
Imports System.Data.SqlClient
Imports belvovia.controles.superFrm
Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports belvovia.Configurador

Partial Public Class frmAL
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Clears and restyles the grid, then builds six fixed columns: TIPO, H, L, VZU, APT and LWA.
    ''' After that it adds optional columns and sizes them to the panel at the end.
    ''' </summary>
    Public Sub Estilo(ByRef df As belvovia.controles.miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)

        Dim colTipo As New belvovia.controles.miCol(df, "TIPO", "Mod.", 30, True, belvovia.controles.alin.Izqda, "", True, True, Nothing, "", False)

        'El Prog muestra el codigo de 2 letras pq ya resume los diferentes tipos
        Dim colH As New belvovia.controles.miCol(df, "H", "H", 30, True, belvovia.controles.alin.centrado, "", True, True, Nothing, "", False)
        Dim colL As New belvovia.controles.miCol(df, "L", "L", 30, True, belvovia.controles.alin.centrado, "", True, True, Nothing, "", False)
        ' The data field is VZU either way; only the header changes, reading "Vzu" when the air
        ' selector is "Z" and "Vab" otherwise.
        Dim colVzu As New belvovia.controles.miCol(df, "VZU", IIf(Me.cmbAire.SelectedValue = "Z", "Vzu", "Vab"), 30, False, belvovia.controles.alin.Dcha, "[m³/h]", True, False, Nothing, "", False)

        Dim colApt As New belvovia.controles.miCol(df, "APT", "Δpt", 30, False, belvovia.controles.alin.Dcha, "[Pa]", True, False, Nothing, "", False)
        Dim colLwa As New belvovia.controles.miCol(df, "LWA", "Lwa", 30, False, belvovia.controles.alin.Dcha, "[dB(A)]", True, False, Nothing, "", False)

        'condiciones para ver q columnas aparezcan
        If Me.txtX.visibleGrid OrElse
           dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("X")) > 0 Then
            Dim colX As New belvovia.controles.miCol(df, "X", "x", 30, False, belvovia.controles.alin.Dcha, "[m]", True, False, Nothing, "", False)
        End If

        If Me.txtY.visibleGrid OrElse
           dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("Y")) > 0 Then
            Dim colY As New belvovia.controles.miCol(df, "Y", "y", 30, False, belvovia.controles.alin.Dcha, "[m]", True, False, Nothing, "", False)
        End If

        If Me.txtVMAX.visibleGrid OrElse
           dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("VMAX")) > 0 Then
            Dim colVmax As New belvovia.controles.miCol(df, "VMAX", "Vmax", 30, False, belvovia.controles.alin.Dcha, "[m/s]", True, False, Nothing, "", False)
        End If

        If Me.txtATK.visibleGrid OrElse
           dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("ATOK")) > 0 Then
            Dim colAtok As New belvovia.controles.miCol(df, "ATOK", "ΔtK", 30, False, belvovia.controles.alin.Dcha, "[k]", True, False, Nothing, "", False)
        End If

        If Me.txtXKR.visibleGrid OrElse
           dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("XKR")) > 0 Then
            Dim colXkr As New belvovia.controles.miCol(df, "XKR", "Xkr", 30, False, belvovia.controles.alin.Dcha, "[m]", True, False, Nothing, "", False)
        End If

        If Me.txtATH.visibleGrid OrElse
           dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("ATOH")) > 0 Then
            Dim colAtoh As New belvovia.controles.miCol(df, "ATOH", "Δth", 30, False, belvovia.controles.alin.Dcha, "[k]", True, False, Nothing, "", False)
        End If


        If Me.txtYH.visibleGrid OrElse
           dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("YH")) > 0 Then
            Dim colYh As New belvovia.controles.miCol(df, "YH", "Yh", 30, False, belvovia.controles.alin.Dcha, "[m]", True, False, Nothing, "", False)
        End If


        If Me.txtI.visibleGrid OrElse
           dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("I")) > 0 Then
            Dim colI As New belvovia.controles.miCol(df, "I", "I", 30, False, belvovia.controles.alin.Dcha, "", True, False, Nothing, "", False)
        End If

        If Me.txtTV.visibleGrid OrElse
           dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("TV")) > 0 Then
            Dim colTv As New belvovia.controles.miCol(df, "TV", "TV", 30, False, belvovia.controles.alin.Dcha, "", True, False, Nothing, "", False)
        End If

        ' The width passed is the right-hand panel's width minus 12.
        df.reCol(Me.spcGrande.Panel2.Width - 12)
    End Sub

    ''' <summary>
    ''' Grid row indexes follow dtModels.DefaultView, so the index is mapped through the view to
    ''' reach the right DataRow even when the view is sorted or filtered.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged
        'control error - muestra imagen equivocada ya q mantiene info de ultima seleccion en algunas circunstancias al reducir el numero de seleccionados en la matriz.
        Try
            ' An empty table leaves the read-only fields untouched. Any exception in the lookup or
            ' in CARGAFICHA is caught here, so the fields keep their previous values.
            If dtModels.Rows.Count <= 0 Then Exit Sub
            Dim LinA As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            CARGAFICHA(LinA)
        Catch ex As Exception

        End Try

    End Sub
    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        ' Double clicks are ignored when withBIMLinear is set. Header clicks report an index of
        ' -1, so only data cells reach the dialog.
        If withBIMLinear Then Exit Sub
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
            ' The dialog shows message 5206. Only a Yes answer loads the current row, again taken
            ' through DefaultView.
            Dim frm As New belvovia.controles.frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)

            frm.ShowDialog()
            If frm.DialogResult = DialogResult.Yes Then
                almacenAL.cargaUno(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
            End If
            ' A form shown with ShowDialog is not disposed on close, so it is disposed here after
            ' its result is read.
            frm.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' VZU, LWA and APT go through CInt and are shown as whole numbers, so 1234.6 becomes "1235".
    ''' The other values are blanked when exactly zero, so zero reads as "not set".
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try
            rVzu.Text = CInt(Lin("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin("LWA")).ToString("#0")
            rApt.Text = CInt(Lin("APT")).ToString("#0")

            If CDbl(Lin("X")) = 0 Then
                rX.Text = ""
            Else
                ' "#0.0#" gives one or two decimals: 3 shows as "3.0" and 2.25 as "2.25". The
                ' decimal separator follows the current culture.
                rX.Text = CDbl(Lin("X")).ToString("#0.0#")
            End If

            If CDbl(Lin("Y")) = 0 Then
                rY.Text = ""
            Else
                rY.Text = CDbl(Lin("Y")).ToString("#0.0#")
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
        Catch exErr As clsError
            ' A clsError is rethrown as it is, so an existing error is not wrapped a second time.
            Throw exErr
        Catch ex As Exception
            ' Other exceptions go into the shared objError, which is then thrown. Its previous
            ' Excepcion is overwritten.
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Paths that do not exist on disk are not passed to the viewer. Errors are shown to the user
    ''' through msgError instead of being thrown, tagged "Configurador".
    ''' </summary>
    Private Sub Navegar(ByVal file As String)
        Try
            visorHtml.Navigate(If(System.IO.File.Exists(file), file, ""))
        Catch exErr As clsError
            msgError(exErr)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Checks run after limitesForm, and LimitesMira and limiteText are read after that call. Each
    ''' field is checked only when its value is nonzero. The first field out of limits gets the
    ''' focus and raises message 5201 with its label and limit text. The checks run in order: Vk,
    ''' Vzu, Lwa, Δpt, x, y, Vmax, Δtk, Xkr, Δth, Yh, I, Tv.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            limitesForm()

            ' CDbl on non-numeric text throws a conversion error. That error is wrapped into
            ' objError like any other exception.
            If CDbl(txtVk.Text) <> 0 AndAlso Not txtVk.LimitesMira(0, 0, False) Then
                txtVk.Focus()
                Throw New Exception(String.Format("{0} Vk {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtVk.limiteText))
            End If

            If CDbl(txtVZU.Text) <> 0 AndAlso Not txtVZU.LimitesMira(0, 0, False) Then
                txtVZU.Focus()
                Throw New Exception(String.Format("{0} Vzu {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtVZU.limiteText))
            End If

            If CDbl(txtLWA.Text) <> 0 AndAlso Not txtLWA.LimitesMira(0, 0, False) Then
                txtLWA.Focus()
                Throw New Exception(String.Format("{0} Lwa {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtLWA.limiteText))
            End If

            If CDbl(txtAPT.Text) <> 0 AndAlso Not txtAPT.LimitesMira(0, 0, False) Then
                txtAPT.Focus()
                Throw New Exception(String.Format("{0} Δpt (ZU) {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtAPT.limiteText))
            End If

            If CDbl(txtX.Text) <> 0 AndAlso Not txtX.LimitesMira(0, 0, False) Then
                txtX.Focus()
                Throw New Exception(String.Format("{0} x {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtX.limiteText))
            End If

            If CDbl(txtY.Text) <> 0 AndAlso Not txtY.LimitesMira(0, 0, False) Then
                txtY.Focus()
                Throw New Exception(String.Format("{0} y {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtY.limiteText))
            End If

            If CDbl(txtVMAX.Text) <> 0 AndAlso Not txtVMAX.LimitesMira(0, 0, False) Then
                txtVMAX.Focus()
                Throw New Exception(String.Format("{0} Vmax {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtVMAX.limiteText))
            End If

            If CDbl(txtATK.Text) <> 0 AndAlso Not txtATK.LimitesMira(0, 0, False) Then
                txtATK.Focus()
                Throw New Exception(String.Format("{0} Δtk {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtATK.limiteText))
            End If

            If CDbl(txtXKR.Text) <> 0 AndAlso Not txtXKR.LimitesMira(0, 0, False) Then
                txtXKR.Focus()
                Throw New Exception(String.Format("{0} Xkr {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtXKR.limiteText))
            End If

            If CDbl(txtATH.Text) <> 0 AndAlso Not txtATH.LimitesMira(0, 0, False) Then
                txtATH.Focus()
                Throw New Exception(String.Format("{0} Δth {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtATH.limiteText))
            End If

            If CDbl(txtYH.Text) <> 0 AndAlso Not txtYH.LimitesMira(0, 0, False) Then
                txtYH.Focus()
                Throw New Exception(String.Format("{0} Yh {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtYH.limiteText))
            End If

            If CDbl(txtI.Text) <> 0 AndAlso Not txtI.LimitesMira(0, 0, False) Then
                txtI.Focus()
                Throw New Exception(String.Format("{0} I {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtI.limiteText))
            End If

            If CDbl(txtTV.Text) <> 0 AndAlso Not txtTV.LimitesMira(0, 0, False) Then
                txtTV.Focus()
                Throw New Exception(String.Format("{0} Tv {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtTV.limiteText))
            End If

            ' Rejects a form where all twelve value fields are zero, focusing Vzu and raising
            ' message 5210. Vk is not part of this test, so a form with only Vk filled in still
            ' fails here.
            If CDbl(txtVZU.Text) = 0 And CDbl(txtAPT.Text) = 0 And CDbl(txtLWA.Text) = 0 And
               CDbl(txtX.Text) = 0 And CDbl(txtY.Text) = 0 And CDbl(txtVMAX.Text) = 0 And
               CDbl(txtATK.Text) = 0 And CDbl(txtXKR.Text) = 0 And CDbl(txtATH.Text) = 0 And
               CDbl(txtYH.Text) = 0 And CDbl(txtI.Text) = 0 And CDbl(txtTV.Text) = 0 Then
                txtVZU.Focus()
                Throw New Exception(SacaError("5210", textosTB))
            End If

            ' Message 5210 is reused when isLockAny returns False for allTxt.
            If Not isLockAny(allTxt) Then
                Throw New Exception(SacaError("5210", textosTB))
            End If
        Catch exErr As clsError
            ' Validation failures are thrown as plain exceptions, so they reach the caller wrapped
            ' in objError as a clsError.
            Throw exErr
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

End Class
