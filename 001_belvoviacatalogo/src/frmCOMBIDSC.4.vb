' Builds the model results grid, fills a detail panel from the selected row, lets the user store a
' row on double click, and points an HTML viewer at a file. Estilo rebuilds the grid columns from
' the air mode chosen in cmbAire and from which optional values are shown or present in dtModels.
' When the current cell of dgModels changes, Gd_move finds the selected DataRow through
' dtModels.DefaultView and hands it to CARGAFICHA, which shows only the fields whose values are
' above zero. Errors of type clsError pass through unchanged; other exceptions are wrapped in the
' shared objError before msgError shows them.
Imports Catalogo
Imports belvovia.calculadoras
Imports belvovia.controles
Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports BelvoviaCatWS

Partial Public Class frmCOMBIDSC
    Inherits controles.frmBaseA

    ''' <summary>
    ''' Clears and recreates every column on each call. Each column comes from constructing a miCol
    ''' against df, and the local variables are never read afterwards.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, Me.misFiltros, False)

        Dim colModelo As New miCol(df, "MODELO", "Mod.", 40, True, alin.centro, "", True, True, Nothing, "", False)
        Dim colRanuras As New miCol(df, "RANURAS", "S", 20, True, alin.centro, SacaError("RANURAS", textosTB), True, True, Nothing, "", False)

        ' cmbAire must have a selection, because calling Equals on a Nothing SelectedValue throws.
        ' "Z" adds the VZU/APTZU pair and "A" adds the VAB/APTAB pair. "ZA" adds both pairs plus
        ' the per-side LWA columns, and its headers carry a (zu)/(ab) suffix to tell the sides
        ' apart.
        If cmbAire.SelectedValue.Equals("Z") Then
            Dim colVzu As New miCol(df, "VZU", "Vzu", 30, False, alin.derecha, "[m" & ChrW(179) & "/h]", True, False, Nothing, "", False)
            Dim colAptzu As New miCol(df, "APTZU", ChrW(916) & "pt", 30, False, alin.derecha, "[Pa]", True, False, Nothing, "", False)
        End If
        If cmbAire.SelectedValue.Equals("A") Then
            Dim colVab As New miCol(df, "VAB", "Vab", 30, False, alin.derecha, "[m" & ChrW(179) & "/h]", True, False, Nothing, "", False)
            Dim colAptab As New miCol(df, "APTAB", ChrW(916) & "pt", 30, False, alin.derecha, "[Pa]", True, False, Nothing, "", False)
        End If

        If cmbAire.SelectedValue.Equals("ZA") Then
            Dim colVzu As New miCol(df, "VZU", "Vzu", 30, False, alin.derecha, "[m" & ChrW(179) & "/h]", True, False, Nothing, "", False)
            Dim colAptzu As New miCol(df, "APTZU", ChrW(916) & "pt(zu)", 30, False, alin.derecha, "[Pa]", True, False, Nothing, "", False)
            Dim colLwazu As New miCol(df, "LWAzu", "Lwa(zu)", 30, False, alin.derecha, "[dB(A)]", True, False, Nothing, "", False)
            Dim colVab As New miCol(df, "VAB", "Vab", 30, False, alin.derecha, "[m" & ChrW(179) & "/h]", True, False, Nothing, "", False)
            Dim colAptab As New miCol(df, "APTAB", ChrW(916) & "pt(ab)", 30, False, alin.derecha, "[Pa]", True, False, Nothing, "", False)
            Dim colLwaab As New miCol(df, "LWAab", "Lwa(ab)", 30, False, alin.derecha, "[dB(A)]", True, False, Nothing, "", False)
        End If
        ' The overall LwaG column is added in every air mode, after the mode-specific columns.
        Dim colLwa As New miCol(df, "LWA", "LwaG", 30, False, alin.derecha, "[dB(A)]", True, False, Nothing, "", False)


        ' An optional column appears when its input field is flagged visibleGrid or when its
        ' values summed over all rows exceed zero. For example, X values 0, 0 and 1.5 sum to 1.5,
        ' so the column is shown, while all zeros hide it. Field(Of Double) needs the column typed
        ' Double and not DBNull.
        If txtX.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("X")) > 0 Then
            Dim colX As New miCol(df, "X", "x", 30, False, alin.derecha, "[m]", True, False, Nothing, "", False)
        End If
        If txtY.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("Y")) > 0 Then
            Dim colY As New miCol(df, "Y", "y", 30, False, alin.derecha, "[m]", True, False, Nothing, "", False)
        End If
        If txtVMAX.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("VMAX")) > 0 Then
            Dim colVmax As New miCol(df, "VMAX", "Vmax", 30, False, alin.derecha, "[m/s]", True, False, Nothing, "", False)
        End If
        If txtATK.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("ATK")) > 0 Then
            Dim colAtk As New miCol(df, "ATK", ChrW(916) & "tK", 30, False, alin.derecha, "[k]", True, False, Nothing, "", False)
        End If
        If txtXKR.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("XKR")) > 0 Then
            Dim colXkr As New miCol(df, "XKR", "Xkr", 30, False, alin.derecha, "[m]", True, False, Nothing, "", False)
        End If
        If txtATH.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("ATH")) > 0 Then
            Dim colAth As New miCol(df, "ATH", ChrW(916) & "t", 30, False, alin.derecha, "[k]", True, False, Nothing, "", False)
        End If
        If txtI.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("I")) > 0 Then
            Dim colI As New miCol(df, "I", "I", 30, False, alin.derecha, "", True, False, Nothing, "", False)
        End If
        If txtTV.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("TV")) > 0 Then
            Dim colTv As New miCol(df, "TV", "TV", 30, False, alin.derecha, "", True, False, Nothing, "", False)
        End If
        ' Called after all columns exist, with the width of spcGrande's second panel.
        df.reCol(Me.spcGrande.Panel2.Width)


    End Sub
    ''' <summary>
    ''' An empty table exits early. The grid index goes through DefaultView, so the right DataRow is
    ''' found even when the view is sorted or filtered.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged
        Try
            If dtModels.Rows.Count <= 0 Then Exit Sub
            Dim rr = dtModels.DefaultView(Me.dgModels.CurrentRow.Index).Row
            CARGAFICHA(rr)
        Catch er As clsError
            msgError(er)
        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    ''' <summary>
    ''' A RowIndex or ColumnIndex of -1 means a header was clicked, and the handler ignores it. The
    ''' row is stored through almacenCOMBI.cargaUno only when the confirmation dialog returns Yes.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex < 0 Then Exit Sub
        Dim f As New frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)
        f.ShowDialog()
        If f.DialogResult = DialogResult.Yes Then
            almacenCOMBI.cargaUno(dtModels.DefaultView(Me.dgModels.CurrentRow.Index).Row)
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Each array lists the caption label, unit label and value control of one result field for
    ''' saCam. The index and TV groups have no unit label. Any error is rethrown so the caller shows
    ''' it.
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try


            Dim camposVzu() As String = New String() {"lblrVzu", "lblrVzu_U", "rVzu"}
            Dim camposVab() As String = New String() {"lblrVab", "lblrVab_U", "rVab"}

            Dim camposAptzu() As String = New String() {"lblrAptzu", "lblrAptzu_U", "rAptzu"}
            Dim camposAptab() As String = New String() {"lblrAptab", "lblrAptab_U", "rAptab"}
            Dim camposLwazu() As String = New String() {"lblrLwazu", "lblrLwazu_U", "rLwazu"}
            Dim camposLwaab() As String = New String() {"lblrLwaab", "lblrLwaab_U", "rLwaab"}
            Dim rRest As String() = {"lblrX", "lblrX_U", "rX"}
            Dim rchil As String() = {"lblrY", "lblrY_U", "rY"}
            Dim camposVmax As String() = {"lblrVmax", "lblrVmax_U", "rVmax"}
            Dim camposAtk As String() = {"lblrAtK", "lblrAtK_U", "rAtk"}
            Dim camposXkr As String() = {"lblrXkr", "lblrXkr_U", "rXkr"}
            Dim ratH As String() = {"lblrAt", "lblrAt_U", "rAt"}
            Dim rIndice As String() = {"lblrI", "rI"}
            Dim camposTv As String() = {"lblrTv", "rTv"}

            ' Every group is hidden first because the panel is reused between rows. Without this,
            ' fields from the previously selected row would stay visible when the new row has zero
            ' there.
            saCam(camposVzu, False)
            saCam(camposVab, False)
            saCam(camposLwazu, False)
            saCam(camposLwaab, False)
            saCam(camposAptzu, False)
            saCam(camposAptab, False)
            saCam(rRest, False)
            saCam(rchil, False)
            saCam(camposVmax, False)
            saCam(camposAtk, False)
            saCam(camposXkr, False)
            saCam(ratH, False)
            saCam(rIndice, False)
            saCam(camposTv, False)
            ' The overall sound level is always filled, whatever its value.
            lblLWAzu.Text = "LwaG"
            rLwa.Text = CInt(Lin("LWA")).ToString("#0")
            ' A group is shown only for values above zero. For example, VZU 0 and VAB 350.4 leave
            ' the Vzu group hidden and show "350" in rVab. CInt rounds halves to even, so 350.5
            ' becomes 350.
            If CDbl(Lin("VZU")) > 0 Then : saCam(camposVzu, True)
                rVzu.Text = CInt(Lin("VZU")).ToString("#0")
            End If

            If CDbl(Lin("APTZU")) > 0 Then : saCam(camposAptzu, True)
                rAptzu.Text = CInt(Lin("APTZU")).ToString("#0")
            End If

            ' "LWAZU" and "LWAzu" reach the same column, because DataRow column names match
            ' case-insensitively when no two columns differ only by case.
            If CDbl(Lin("LWAZU")) > 0 Then : saCam(camposLwazu, True)
                rLwazu.Text = CInt(Lin("LWAzu")).ToString("#0")
            End If
            If CDbl(Lin("VAB")) > 0 Then : saCam(camposVab, True)
                rVab.Text = CInt(Lin("VAB")).ToString("#0")
            End If

            If CDbl(Lin("APTAB")) > 0 Then : saCam(camposAptab, True)
                rAptab.Text = CInt(Lin("APTAB")).ToString("#0")
            End If

            If CDbl(Lin("LWAAB")) > 0 Then : saCam(camposLwaab, True)
                rLwaab.Text = CInt(Lin("LWAab")).ToString("#0")
            End If



            ' Lengths and temperatures show one decimal, so an X of 0.04 passes the above-zero
            ' test but displays as "0.0". VMAX and TV show two decimals.
            If CDbl(Lin("X")) > 0 Then : saCam(rRest, True)
                rX.Text = CDbl(Lin("X")).ToString("#0.0")
            End If
            If CDbl(Lin("Y")) > 0 Then : saCam(rchil, True)
                rY.Text = CDbl(Lin("Y")).ToString("#0.0")
            End If
            If CDbl(Lin("VMAX")) > 0 Then : saCam(camposVmax, True)
                rVmax.Text = CDbl(Lin("VMAX")).ToString("#0.00")
            End If
            If CDbl(Lin("ATK")) > 0 Then : saCam(camposAtk, True)
                rAtk.Text = CDbl(Lin("ATK")).ToString("#0.0")
            End If
            If CDbl(Lin("XKR")) > 0 Then : saCam(camposXkr, True)
                rXkr.Text = CDbl(Lin("XKR")).ToString("#0.0")
            End If
            If CDbl(Lin("ATH")) > 0 Then : saCam(ratH, True)
                rAt.Text = CDbl(Lin("ATH")).ToString("#0.0")
            End If
            If CDbl(Lin("I")) > 0 Then : saCam(rIndice, True)
                rI.Text = CDbl(Lin("I")).ToString("#0.0")
            End If
            If CDbl(Lin("TV")) > 0 Then : saCam(camposTv, True)
                rTv.Text = CDbl(Lin("TV")).ToString("#0.00")
            End If

            ' Runs after all fields are set, calling Botonera's BontonClick with the key stored in
            ' spnResultado's Tag.
            Me.Botonera.BontonClick(CStr(Me.spnResultado.Tag))
        Catch gcgh As clsError
            Throw gcgh
        Catch BC0 As Exception
            objError.Excepcion = BC0
            Throw objError
        End Try
    End Sub


    ''' <summary>
    ''' A missing file navigates to an empty string rather than to the missing path.
    ''' </summary>
    Private Sub Navegar(ByVal file As String)
        Try
            Me.visorHtml.Navigate(If(IO.File.Exists(file), file, ""))
        Catch er As clsError
            msgError(er)
        Catch ex As Exception
            ' Tags the wrapped error with "Configurador" before it is shown.
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

End Class
