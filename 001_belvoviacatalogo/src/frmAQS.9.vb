' Shows and clears the plenum data for the model row selected in dgModels, and draws the noise
' tables built from it. The row's bound AquarisDTO holds two plenum slots, PI and PR. Each slot
' has a code, a text, eight octave-band values from 63 Hz to 8000 Hz and a resulting F_ set with
' its own total. A reset clears the slot's DTO fields, has _iModel.reRuido recalculate the line,
' and redraws the final table; the panels are then hidden and shown again from the DTO. Both grids
' get their columns from EstiloRuidos and their row labels from textosTB through SacaError. Every
' path reads dgModels.CurrentRow, so a row must be selected.
Option Compare Text
Imports BELVOVIA.Calculators.Enums.Extension
Imports BELVOVIA.Reports.Catalogo.DTO.Lw.Aqs
Imports SelroLix.AQS

Partial Public Class frmAQS
    Inherits belvovia.controles.frmBaseA

    '---------- PLENUM
    Private Sub btnPlenumReset_Click(sender As Object, e As System.EventArgs) Handles btnPRreset.Click, btnPIReset.Click
        ' The button's Tag picks the slot through late binding: "A" clears only PR, "Z" clears
        ' only PI, and any other value clears both. Option Compare Text makes these comparisons
        ' ignore case.
        limpiaPlenumLinea(sender.TAG)
        limpiaPlenumPantalla(sender.TAG)
        ' Once the DTO is cleared, the panels are rebuilt from it, so a slot that was not reset is
        ' shown again.
        If dgModels.Rows.Count > 0 Then fichaPlenum(dgModels.CurrentRow.DataBoundItem)
    End Sub
    ''' <summary>
    ''' Hides the plenum panels and empties the code boxes without touching the DTO. disposicion "A"
    ''' hides only PR, "Z" hides only PI, and the default empty string hides both.
    ''' </summary>
    Public Sub limpiaPlenumPantalla(Optional disposicion As String = "")
        If disposicion <> "A" Then
            pnPI.Visible = False : btnPIReset.Visible = False : txtModeloPLi.Text = ""
        End If
        If disposicion <> "Z" Then
            pnPR.Visible = False : btnPRreset.Visible = False : txtModeloPLr.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Clears the slot fields on the current row's DTO and then recalculates. It uses the same
    ''' disposicion rule as limpiaPlenumPantalla: "A" keeps PI, "Z" keeps PR, and an empty value
    ''' clears both.
    ''' </summary>
    Public Sub limpiaPlenumLinea(Optional disposicion As String = "")
        Dim myQ As SelroLix.AQS.AquarisDTO = dgModels.CurrentRow.DataBoundItem
        If disposicion <> "A" Then
            myQ.PI_CODIGO = "" : myQ.PI_TEXTO = ""
            myQ.PI_F63 = 0 : myQ.PI_F125 = 0 : myQ.PI_F250 = 0 : myQ.PI_F500 = 0 : myQ.PI_F1000 = 0 : myQ.PI_F2000 = 0 : myQ.PI_F4000 = 0 : myQ.PI_F8000 = 0
            myQ.F_f63I = 0 : myQ.F_f125I = 0 : myQ.F_f250I = 0 : myQ.F_f500I = 0 : myQ.F_f1000I = 0 : myQ.F_f2000I = 0 : myQ.F_f4000I = 0 : myQ.F_f8000I = 0
            ' Before reRuido runs, the slot's final total is set back to the unattenuated level.
            ' With LWA 65 and no plenum, F_LWAI starts at 65 while all its band values are zero.
            myQ.F_LWAI = myQ.LWA
        End If
        If disposicion <> "Z" Then
            myQ.PR_CODIGO = "" : myQ.PR_TEXTO = ""
            myQ.PR_F63 = 0 : myQ.PR_F125 = 0 : myQ.PR_F250 = 0 : myQ.PR_F500 = 0 : myQ.PR_F1000 = 0 : myQ.PR_F2000 = 0 : myQ.PR_F4000 = 0 : myQ.PR_F8000 = 0
            myQ.F_f63R = 0 : myQ.F_f125R = 0 : myQ.F_f250R = 0 : myQ.F_f500R = 0 : myQ.F_f1000R = 0 : myQ.F_f2000R = 0 : myQ.F_f4000R = 0 : myQ.F_f8000R = 0
            myQ.F_LWAR = myQ.LWA
        End If
        ' Recalculation and the redraw of the final table happen here. The caller only needs to
        ' fix up the panels afterwards.
        reLinea(myQ)
    End Sub
    ''' <summary>
    ''' Hides both panels first, then shows only the slots whose code is filled in. An empty code
    ''' means no plenum is attached to that slot.
    ''' </summary>
    Public Sub fichaPlenum(Lin As SelroLix.AQS.AquarisDTO)
        limpiaPlenumPantalla("Z")
        limpiaPlenumPantalla("A")
        If Not String.IsNullOrEmpty(Lin.PI_CODIGO) Then
            pnPI.Visible = True : btnPIReset.Visible = True
            txtModeloPLi.Text = Lin.PI_CODIGO : txtTextoPLi.Text = Lin.PI_TEXTO
        End If
        If Not String.IsNullOrEmpty(Lin.PR_CODIGO) Then
            pnPR.Visible = True : btnPRreset.Visible = True
            txtModeloPLr.Text = Lin.PR_CODIGO : txtTextoPLr.Text = Lin.PR_TEXTO
        End If
    End Sub
    ''' <summary>
    ''' _iModel.reRuido must run before TablaRuidosFinal so that the table reads the updated F_
    ''' values. mdl is the same object bound to the grid row.
    ''' </summary>
    Public Sub reLinea(ByRef mdl As SelroLix.AQS.AquarisDTO)
        _iModel.reRuido(mdl)
        TablaRuidosFinal(mdl)
    End Sub

    ''' <summary>
    ''' Builds the base noise grid with up to five rows: LWA, LWAd, LWAa, LWAr and LWAar, in that
    ''' order. Every column is a string column, so numbers are converted on assignment.
    ''' </summary>
    Sub TablaRuidos(ByVal Model As SelroLix.AQS.AquarisDTO)
        Dim dt As New DataTable("RUIDOS")
        dt.Columns.Add("TEXTO", GetType(String))
        dt.Columns.Add("F63", GetType(String))
        dt.Columns.Add("F125", GetType(String))
        dt.Columns.Add("F250", GetType(String))
        dt.Columns.Add("F500", GetType(String))
        dt.Columns.Add("F1000", GetType(String))
        dt.Columns.Add("F2000", GetType(String))
        dt.Columns.Add("F4000", GetType(String))
        dt.Columns.Add("F8000", GetType(String))
        dt.Columns.Add("DBA", GetType(String))

        dt.AcceptChanges()
        Dim dr As DataRow
        ' A set only gets a row when its total is above zero. If LWAd is 0, the table goes
        ' straight from the LWA row to the LWAa row.
        If Model.LWA > 0 Then
            dr = dt.NewRow()
            ' SacaError is used here to look up the row label by key in textosTB.
            dr("TEXTO") = SacaError("LWA", textosTB)
            dr("F63") = Model.F63
            dr("F125") = Model.F125
            dr("F250") = Model.F250
            dr("F500") = Model.F500
            dr("F1000") = Model.F1000
            dr("F2000") = Model.F2000
            dr("F4000") = Model.F4000
            dr("F8000") = Model.F8000
            dr("DBA") = Model.LWA
            dt.Rows.Add(dr)
        End If
        If Model.LWAd > 0 Then
            dr = dt.NewRow()
            dr("TEXTO") = SacaError("LWAd", textosTB)
            dr("F63") = Model.F63d
            dr("F125") = Model.F125d
            dr("F250") = Model.F250d
            dr("F500") = Model.F500d
            dr("F1000") = Model.F1000d
            dr("F2000") = Model.F2000d
            dr("F4000") = Model.F4000d
            dr("F8000") = Model.F8000d
            dr("DBA") = Model.LWAd
            dt.Rows.Add(dr)
        End If
        If Model.LWAa > 0 Then
            dr = dt.NewRow()
            dr("TEXTO") = SacaError("LWAa", textosTB)
            dr("F63") = Model.F63a
            dr("F125") = Model.F125a
            dr("F250") = Model.F250a
            dr("F500") = Model.F500a
            dr("F1000") = Model.F1000a
            dr("F2000") = Model.F2000a
            dr("F4000") = Model.F4000a
            dr("F8000") = Model.F8000a
            dr("DBA") = Model.LWAa
            dt.Rows.Add(dr)
        End If
        If Model.LWAr > 0 Then
            dr = dt.NewRow()
            dr("TEXTO") = SacaError("LWAr", textosTB)
            dr("F63") = Model.F63r
            dr("F125") = Model.F125r
            dr("F250") = Model.F250r
            dr("F500") = Model.F500r
            dr("F1000") = Model.F1000r
            dr("F2000") = Model.F2000r
            dr("F4000") = Model.F4000r
            dr("F8000") = Model.F8000r
            dr("DBA") = Model.LWAr
            dt.Rows.Add(dr)
        End If
        If Model.LWAar > 0 Then
            dr = dt.NewRow()
            dr("TEXTO") = SacaError("LWAar", textosTB)
            dr("F63") = Model.F63ar
            dr("F125") = Model.F125ar
            dr("F250") = Model.F250ar
            dr("F500") = Model.F500ar
            dr("F1000") = Model.F1000ar
            dr("F2000") = Model.F2000ar
            dr("F4000") = Model.F4000ar
            dr("F8000") = Model.F8000ar
            dr("DBA") = Model.LWAar
            dt.Rows.Add(dr)
        End If

        ' The columns are styled before binding, and the selection is cleared afterwards so that
        ' no row starts highlighted.
        EstiloRuidos(dgRuidos)
        dgRuidos.DataSource = dt
        dgRuidos.Invalidate()
        dgRuidos.ClearSelection()
    End Sub
    ''' <summary>
    ''' Builds the result grid in this order: LWA, LWAd, then the PI attenuation and PI final rows,
    ''' LWAa, then the PR attenuation and PR final rows, and finally LWAr and LWAar. That gives at
    ''' most nine rows.
    ''' </summary>
    Sub TablaRuidosFinal(ByVal Model As SelroLix.AQS.AquarisDTO)
        ' The panel stays visible when either code is set. For example, a PI_CODIGO with an empty
        ' PR_CODIGO still shows the table. With no plenum at all, the method stops before building
        ' anything.
        If String.IsNullOrEmpty(Model.PI_CODIGO) And String.IsNullOrEmpty(Model.PR_CODIGO) Then
            pnRuidoFinal.Visible = False
            Exit Sub
        Else
            pnRuidoFinal.Visible = True
        End If
        Dim dt As New DataTable("RUIDOS")
        dt.Columns.Add("TEXTO", GetType(String))
        dt.Columns.Add("F63", GetType(String))
        dt.Columns.Add("F125", GetType(String))
        dt.Columns.Add("F250", GetType(String))
        dt.Columns.Add("F500", GetType(String))
        dt.Columns.Add("F1000", GetType(String))
        dt.Columns.Add("F2000", GetType(String))
        dt.Columns.Add("F4000", GetType(String))
        dt.Columns.Add("F8000", GetType(String))
        dt.Columns.Add("DBA", GetType(String))
        dt.AcceptChanges()

        Dim dr As DataRow
        If Model.LWA > 0 Then
            dr = dt.NewRow()
            dr("TEXTO") = SacaError("LWA", textosTB)
            dr("F63") = Model.F63
            dr("F125") = Model.F125
            dr("F250") = Model.F250
            dr("F500") = Model.F500
            dr("F1000") = Model.F1000
            dr("F2000") = Model.F2000
            dr("F4000") = Model.F4000
            dr("F8000") = Model.F8000
            dr("DBA") = Model.LWA
            dt.Rows.Add(dr)
        End If
        If Model.LWAd > 0 Then
            dr = dt.NewRow()
            dr("TEXTO") = SacaError("LWAd", textosTB)
            dr("F63") = Model.F63d
            dr("F125") = Model.F125d
            dr("F250") = Model.F250d
            dr("F500") = Model.F500d
            dr("F1000") = Model.F1000d
            dr("F2000") = Model.F2000d
            dr("F4000") = Model.F4000d
            dr("F8000") = Model.F8000d
            dr("DBA") = Model.LWAd
            dt.Rows.Add(dr)
        End If
        ' Attenuation rows leave DBA unset, so that cell shows blank. The PI and PR attenuation
        ' rows share the "Ratenua" label and can only be told apart by their position.
        If Not String.IsNullOrEmpty(Model.PI_CODIGO) Then
            dr = dt.NewRow()
            dr("TEXTO") = SacaError("Ratenua", textosTB)
            dr("F63") = Model.PI_F63
            dr("F125") = Model.PI_F125
            dr("F250") = Model.PI_F250
            dr("F500") = Model.PI_F500
            dr("F1000") = Model.PI_F1000
            dr("F2000") = Model.PI_F2000
            dr("F4000") = Model.PI_F4000
            dr("F8000") = Model.PI_F8000
            dt.Rows.Add(dr)
        End If
        ' The final row depends on F_LWAI, not on the code. After a reset, F_LWAI was set to LWA,
        ' so this row can still appear with zero bands unless reRuido changes it.
        If Model.F_LWAI > 0 Then
            dr = dt.NewRow()
            dr("TEXTO") = SacaError("Rfinal", textosTB)
            dr("F63") = Model.F_f63I
            dr("F125") = Model.F_f125I
            dr("F250") = Model.F_f250I
            dr("F500") = Model.F_f500I
            dr("F1000") = Model.F_f1000I
            dr("F2000") = Model.F_f2000I
            dr("F4000") = Model.F_f4000I
            dr("F8000") = Model.F_f8000I
            dr("DBA") = Model.F_LWAI
            dt.Rows.Add(dr)
        End If

        ' LWAa is placed after the PI block so that it sits between the two plenum groups.
        If Model.LWAa > 0 Then
            dr = dt.NewRow()
            dr("TEXTO") = SacaError("LWAa", textosTB)
            dr("F63") = Model.F63a
            dr("F125") = Model.F125a
            dr("F250") = Model.F250a
            dr("F500") = Model.F500a
            dr("F1000") = Model.F1000a
            dr("F2000") = Model.F2000a
            dr("F4000") = Model.F4000a
            dr("F8000") = Model.F8000a
            dr("DBA") = Model.LWAa
            dt.Rows.Add(dr)
        End If

        If Not String.IsNullOrEmpty(Model.PR_CODIGO) Then
            dr = dt.NewRow()
            dr("TEXTO") = SacaError("Ratenua", textosTB)
            dr("F63") = Model.PR_F63
            dr("F125") = Model.PR_F125
            dr("F250") = Model.PR_F250
            dr("F500") = Model.PR_F500
            dr("F1000") = Model.PR_F1000
            dr("F2000") = Model.PR_F2000
            dr("F4000") = Model.PR_F4000
            dr("F8000") = Model.PR_F8000
            dt.Rows.Add(dr)
        End If
        ' PR final rows follow the same rule as the PI ones: they are shown whenever the total is
        ' positive.
        If Model.F_LWAR > 0 Then
            dr = dt.NewRow()
            dr("TEXTO") = SacaError("Rfinal", textosTB)
            dr("F63") = Model.F_f63R
            dr("F125") = Model.F_f125R
            dr("F250") = Model.F_f250R
            dr("F500") = Model.F_f500R
            dr("F1000") = Model.F_f1000R
            dr("F2000") = Model.F_f2000R
            dr("F4000") = Model.F_f4000R
            dr("F8000") = Model.F_f8000R
            dr("DBA") = Model.F_LWAR
            dt.Rows.Add(dr)
        End If

        If Model.LWAr > 0 Then
            dr = dt.NewRow()
            dr("TEXTO") = SacaError("LWAr", textosTB)
            dr("F63") = Model.F63r
            dr("F125") = Model.F125r
            dr("F250") = Model.F250r
            dr("F500") = Model.F500r
            dr("F1000") = Model.F1000r
            dr("F2000") = Model.F2000r
            dr("F4000") = Model.F4000r
            dr("F8000") = Model.F8000r
            dr("DBA") = Model.LWAr
            dt.Rows.Add(dr)
        End If

        If Model.LWAar > 0 Then
            dr = dt.NewRow()
            dr("TEXTO") = SacaError("LWAar", textosTB)
            dr("F63") = Model.F63ar
            dr("F125") = Model.F125ar
            dr("F250") = Model.F250ar
            dr("F500") = Model.F500ar
            dr("F1000") = Model.F1000ar
            dr("F2000") = Model.F2000ar
            dr("F4000") = Model.F4000ar
            dr("F8000") = Model.F8000ar
            dr("DBA") = Model.LWAar
            dt.Rows.Add(dr)
        End If

        EstiloRuidos(dgRuidoFinal)
        dgRuidoFinal.DataSource = dt
        dgRuidoFinal.Invalidate()
        dgRuidoFinal.ClearSelection()
    End Sub
    ''' <summary>
    ''' Rebuilds the grid's columns from scratch each time, so one routine can serve both dgRuidos
    ''' and dgRuidoFinal. Each miCol receives the grid and a DataPropertyName matching the DataTable
    ''' columns built above. The locals are not read again after construction.
    ''' </summary>
    Sub EstiloRuidos(ByRef df As controles.miDGW)
        df.Columns.Clear()

        With df
            .colorBelvovia = True
            .miStilo(True)
            Dim col0 As New controles.miCol(df, "TEXTO", "Hz ->", 65, True)
            Dim col1 As New controles.miCol(df, "F63", " f63", 17, False)
            Dim col2 As New controles.miCol(df, "F125", "f125", 17, False)
            Dim col3 As New controles.miCol(df, "F250", "f250", 17, False)
            Dim col4 As New controles.miCol(df, "F500", "f500", 17, False)
            Dim col5 As New controles.miCol(df, "F1000", "f1k", 17, False)
            Dim col6 As New controles.miCol(df, "F2000", "f2k", 17, False)
            Dim col7 As New controles.miCol(df, "F4000", "f4k", 17, False)
            Dim col8 As New controles.miCol(df, "F8000", "f8k", 17, False)
            Dim col9 As New controles.miCol(df, "DBA", "LWA", 20, False)
            ' reCol is called with the grid's current width after all ten columns exist.
            .reCol(.Width)
            ' Sorting is turned off so that rows keep the order in which they were built, since
            ' that order is how the attenuation and final rows are matched to their slot.
            For Each codrow As DataGridViewColumn In .Columns
                codrow.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With
    End Sub

End Class
