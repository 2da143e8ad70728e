' Builds and checks the silencer result screen for round sizes. Estilo and actDatos draw the model
' grid from dtModels, whose DefaultView is sorted by misFiltros and narrowed by FiltroSi and
' FILTRO. fichaRevisada first calls limitesForm to copy the ranges of iModel into the input boxes,
' then checks each filled box against them. shootRSNM and the double-click handler take a chosen
' result row on to BIM export or to the silencer store. Option Compare Text makes every = and <>
' string comparison in this file ignore case, including the "String" type test and the empty-text
' checks.
Option Compare Text
Imports System.Windows.Forms
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Silenciadores
Imports belvovia.controles
Imports belvovia.datos.Excepcion

' The grid, filter, limits, BIM and noise-table members of frmRSNM, after those of frmMWSK (the
' same silencer family) with the round sizes (NW, L, wall) in place of B and H.
Partial Public Class frmRSNM
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Turns one result row into an RSDataPointDTO and exports it as BIM data. The Integer casts
    ''' throw on a DBNull or non-numeric cell. The outer Catch then reports that error. AirThrow is
    ''' always "intake", and APT is passed without a cast.
    ''' </summary>
    Private Sub shootRSNM(ByVal l As DataRow)
        Try
            Dim dPoint = New RSDataPointDTO With {
                        .Type = l("CODIGO"),
                        .Kind = l("TIPO"),
                        .Model = l("MODELO"),
                        .D = CType(l("DIAMETRO"), Integer),
                        .L = CType(l("LONGITUD"), Integer),
                        .K = CType(l("TAMCELDA"), Integer),
                        .P = CType(l("PARED"), Integer),
                        .Material = l("MATERIAL"),
                        .Paint = l("BARNIZ"),
                        .Ductconnection = l("CONEXION"),
                        .AirThrow = "intake",
                        .AirFlow = CType(l("VZU"), Integer),
                        .PressureLoss = l("APT"),
                        .SoundLevel = CType(l("LWA"), Integer)
                    }
            ' The BIM options and language come from superFrm, so the export follows the settings
            ' of the main form.
            Dim mSilu = New RSBimService With {.withBIMTrimble = superFrm.withBIMTrimble, .idioma = superFrm.idioma, .dPoint = dPoint}
            ' Or does not short-circuit, so HasGEOLines and HasLimits are both called every time.
            ' The export goes ahead only when both return True.
            If Not mSilu.HasGEOLines() Or mSilu.HasLimits() = False Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            Else
                Try
                    ' The export for the row's type is first saved as a test copy under rutaTemp
                    ' and then sent out with OutBIM, in that order. A failure in saving therefore
                    ' stops the send.
                    Dim xData = mSilu.CreateExport(mSilu.dPoint.Type)
                    ServicioGlobal.saveBIMtest(mSilu.dPoint.Type, xData, rutaTemp)
                    ServicioGlobal.OutBIM(xData, superFrm.withBIMLinear)

                Catch ex As Exception
                    ' String.Contains is an ordinal, case-sensitive search that Option Compare
                    ' Text does not change. A message with "BIM" is shown as a data problem, and
                    ' any other failure as a communication problem. These errors never reach the
                    ' outer handlers.
                    If ex.Message.Contains("BIM") Then
                        MsgBox("Data BIM problems for this product")
                    Else
                        MsgBox("Net PIPE Communication problems")
                    End If
                End Try

            End If

        Catch exErr As clsError
            ' clsError is caught first so that its own message is shown. Any other exception is
            ' wrapped in the shared objError with the "Configurador" annex.
            msgError(exErr)
        Catch exUnknow As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = exUnknow
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Sorts the table by the filter columns and then binds it to the grid. For example, if
    ''' misFiltros held "TIPO" and "MODELO", the sort key would be "TIPO,MODELO". A Nothing or empty
    ''' table is bound without a sort.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As miDGW, ByVal tabla As DataTable)
        Try
            If Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then
                tabla.DefaultView.Sort = String.Join(",", misFiltros)
            End If

            ' Columns are rebuilt before the DataSource is set, so the binding finds the styled
            ' columns already in place.
            Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the grid and rebuilds its columns, passing misFiltros to miStilo. pt only holds the
    ''' last miCol built, and each one is given df in its constructor.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        Dim pt As miCol
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)
        pt = New miCol(df, "TIPO", "Typ", 35, True, alin.ctrROW, , True)
        pt = New miCol(df, "MODELO", "Mod", 35, True, alin.ctrROW, , True)
        pt = New miCol(df, "DIAMETRO", "NW", 35, True, alin.izqROW, "[mm]", True)
        pt = New miCol(df, "LONGITUD", "L", 35, True, alin.izqROW, "[mm]", True)
        pt = New miCol(df, "PARED", "S", 25, True, alin.izqROW, "[mm]", True)
        pt = New miCol(df, "TAMCELDA", "K", 25, True, alin.derROW, "[mm]", True)
        ' The flow columns (Vzu, Δpt, Lwa, Vs, Vk) appear only when a calculation mode is chosen.
        ' With mode 0 the grid shows only sizes, octave bands and weight.
        If cmbCalculo.SelectedValue <> 0 Then
            pt = New miCol(df, "VZU", "Vzu", 45, False, alin.izqROW, "[m³/h]")
            pt = New miCol(df, "APT", "Δpt", 35, False, alin.izqROW, "[Pa]", True)
            pt = New miCol(df, "LWA", "Lwa", 35, False, alin.izqROW, SacaError("Rflujo", superFrm.textosTB) & " [dB(A)]")
            pt = New miCol(df, "VS", "Vs", 35, False, alin.izqROW, "[m/s]", True)
            pt = New miCol(df, "VC", "Vk", 35, False, alin.izqROW, "[m/s]")
        End If

        pt = New miCol(df, "F63", " f63", 30, False, alin.izqROW, "")
        pt = New miCol(df, "F125", "f125", 30, False, alin.izqROW, "")
        pt = New miCol(df, "F250", "f250", 30, False, alin.izqROW, "")
        pt = New miCol(df, "F500", "f500", 30, False, alin.izqROW, "")
        pt = New miCol(df, "F1000", "f1k", 30, False, alin.izqROW, "")
        pt = New miCol(df, "F2000", "f2k", 30, False, alin.izqROW, "")
        pt = New miCol(df, "F4000", "f4k", 30, False, alin.izqROW, "")
        pt = New miCol(df, "F8000", "f8k", 30, False, alin.izqROW, "")
        pt = New miCol(df, "PESO", "Kg", 30, False, alin.izqROW, "[kg]", True)

        ' The DBApo column is added only when the DbaRI values of all rows in dtModels add up to
        ' more than zero. The rows hidden by the current RowFilter are also counted.
        If dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Integer)("DbaRI")) > 0 Then
            pt = New miCol(df, "DBApo", "LwaG", 35, False, alin.izqROW, SacaError("Rfinal", superFrm.textosTB) & " [dB(A)]")
        End If

        ' The columns are spread over the width of spcGrande.Panel2, less 17.
        df.reCol(spcGrande.Panel2.Width - 17)
    End Sub

    ''' <summary>
    ''' Adds one clause to the RowFilter of dtModels, or clears it when Valor is empty. Starting
    ''' from "TIPO='A'", Valor "MODELO='B'" gives "TIPO='A' AND MODELO='B'", and Texto is appended
    ''' to msjFiltro. The count label is refreshed in both cases.
    ''' </summary>
    Public Sub FILTRO(Optional ByVal Valor As String = "", Optional ByVal Texto As String = "")
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                ' The AND is added only when a filter already exists, so the first clause does not
                ' begin with AND.
                If dtModels.DefaultView.RowFilter <> "" Then
                    Valor = " AND " & Valor
                End If
                dtModels.DefaultView.RowFilter &= Valor
                msjFiltro.Text &= Texto

            End If
            ' The count is taken from the filtered view, so it shows the rows left after the
            ' filter.
            msjTotal.Text = $"{SacaError("5203", superFrm.textosTB)}:{dtModels.DefaultView.Count}"
        Catch ex As Exception
            msgError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Filters dtModels on the value of the grid's current cell. It does nothing when the view has
    ''' no rows, when the column is not in misFiltros, or when the column already has a clause.
    ''' </summary>
    Private Sub FiltroSi()

        Try
            Dim NombreColumna As String
            If dtModels.DefaultView.Count < 1 Then
                Exit Sub
            End If
            Dim valor As String = ""
            Dim NFiltro As String = ""
            Dim l As DataGridViewCell = dgModels.CurrentCell
            With l
                NombreColumna = .DataGridView.Columns(.ColumnIndex).Name
                Dim Nombre = .DataGridView.Columns(.ColumnIndex).HeaderText
                ' The check below puts " AND " in front of the whole filter, so the first clause
                ' is found in the same way as the later ones. For example, "TIPO=1" becomes " AND
                ' TIPO=1", which contains " AND TIPO=".
                If Array.Exists(misFiltros, Function(f) f = NombreColumna) Then
                    ' A column is not filtered twice. This is checked by searching for its clause
                    ' (name followed by =) in the current filter text.
                    If Not (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & NombreColumna & "=") Then
                        ' Text values are quoted, and any single quote inside them is doubled: O'K
                        ' becomes 'O''K'. Numbers are written in the invariant culture, so 12,5 in
                        ' a comma culture becomes 12.5, the form RowFilter expressions read.
                        If l.ValueType.Name = "String" Then
                            valor = $"{NombreColumna}='{Convert.ToString(l.Value).Replace("'", "''")}'"
                        Else
                            valor = $"{NombreColumna}={Convert.ToString(l.Value, System.Globalization.CultureInfo.InvariantCulture)}"
                        End If
                        ' The visible note uses the column header and the value as the cell shows
                        ' it. The trailing space separates it from the next note appended by
                        ' FILTRO.
                        NFiltro = $"{Nombre}={l.Value} "
                    End If
                End If

            End With
            ' FILTRO is not called when no clause was built. This keeps the filter text and the
            ' count as they are.
            If valor <> "" Then
                FILTRO(valor, NFiltro)
            End If

        Catch ex As Exception
            msgError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Shows the file in visorHtml when it exists. A missing path is replaced by an empty address.
    ''' </summary>
    Private Sub Navegar(ByVal file As String)

        Try
            visorHtml.Navigate(If(IO.File.Exists(file),
                               file,
                              ""))
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the allowed ranges of iModel into the input boxes, with index 0 as the minimum and
    ''' index 1 as the maximum. All eight octave boxes and txtPOI share the RiLim pair, and the AT
    ''' boxes share FreLim. Each flow value has its own pair.
    ''' </summary>
    Private Sub limitesForm()
        Try

            Me.txt63i.limiteMinimo = iModel.RiLim(0)
            Me.txt125i.limiteMinimo = iModel.RiLim(0)
            Me.txt250i.limiteMinimo = iModel.RiLim(0)
            Me.txt500i.limiteMinimo = iModel.RiLim(0)
            Me.txt1000i.limiteMinimo = iModel.RiLim(0)
            Me.txt2000i.limiteMinimo = iModel.RiLim(0)
            Me.txt4000i.limiteMinimo = iModel.RiLim(0)
            Me.txt8000i.limiteMinimo = iModel.RiLim(0)
            Me.txtPOI.limiteMinimo = iModel.RiLim(0)

            Me.txt63i.limiteMaximo = iModel.RiLim(1)
            Me.txt125i.limiteMaximo = iModel.RiLim(1)
            Me.txt250i.limiteMaximo = iModel.RiLim(1)
            Me.txt500i.limiteMaximo = iModel.RiLim(1)
            Me.txt1000i.limiteMaximo = iModel.RiLim(1)
            Me.txt2000i.limiteMaximo = iModel.RiLim(1)
            Me.txt4000i.limiteMaximo = iModel.RiLim(1)
            Me.txt8000i.limiteMaximo = iModel.RiLim(1)
            Me.txtPOI.limiteMaximo = iModel.RiLim(1)

            '----AT
            Me.txt63AT.limiteMinimo = iModel.FreLim(0)
            Me.txt125AT.limiteMinimo = iModel.FreLim(0)
            Me.txt250AT.limiteMinimo = iModel.FreLim(0)
            Me.txt500AT.limiteMinimo = iModel.FreLim(0)
            Me.txt1000AT.limiteMinimo = iModel.FreLim(0)
            Me.txt2000AT.limiteMinimo = iModel.FreLim(0)
            Me.txt4000AT.limiteMinimo = iModel.FreLim(0)
            Me.txt8000AT.limiteMinimo = iModel.FreLim(0)

            Me.txt63AT.limiteMaximo = iModel.FreLim(1)
            Me.txt125AT.limiteMaximo = iModel.FreLim(1)
            Me.txt250AT.limiteMaximo = iModel.FreLim(1)
            Me.txt500AT.limiteMaximo = iModel.FreLim(1)
            Me.txt1000AT.limiteMaximo = iModel.FreLim(1)
            Me.txt2000AT.limiteMaximo = iModel.FreLim(1)
            Me.txt4000AT.limiteMaximo = iModel.FreLim(1)
            Me.txt8000AT.limiteMaximo = iModel.FreLim(1)
            '----/AT

            'Vzu
            Me.txtVzu.limiteMinimo = iModel.VzuLim(0)
            Me.txtVzu.limiteMaximo = iModel.VzuLim(1)
            'Vs
            Me.txtVs.limiteMinimo = iModel.VsLim(0)
            Me.txtVs.limiteMaximo = iModel.VsLim(1)

            'Apt
            Me.txtApt.limiteMinimo = iModel.AptLim(0)
            Me.txtApt.limiteMaximo = iModel.AptLim(1)

            'Lwa
            Me.txtLwa.limiteMinimo = iModel.LwaLim(0)
            Me.txtLwa.limiteMaximo = iModel.LwaLim(1)

            'Vc
            Me.txtVc.limiteMinimo = iModel.VcLim(0)
            Me.txtVc.limiteMaximo = iModel.VcLim(1)

        Catch ex As datos.Excepcion.clsError
            ' A clsError is passed up as it is, and any other error is passed up inside objError.
            ' Callers therefore only see clsError.
            Throw ex
        Catch ex2 As Exception
            objError.Excepcion = ex2
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Brings this form to the front and gives it focus.
    ''' </summary>
    Public Sub cierratodo()
        Me.Activate()
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Rebuilds the noise table grid: a text column, then the eight octave bands from f63 to f8k,
    ''' then the dB and dB(A) totals. The widths are fitted to pnRuidos.
    ''' </summary>
    Public Sub EstiloRuidos(ByRef df As miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo()


        ' The text column header comes from textosTB through SacaError, not from a fixed string.
        Dim colTexto As New miCol(df, "TEXTO", SacaError("Rtexto", textosTB), 160, True, alin.izq, "", True)
        Dim colF63 As New miCol(df, "F63", "f63", 40, False, alin.der, "", True)
        Dim colF125 As New miCol(df, "F125", "f125", 40, False, alin.der, "", True)
        Dim colF250 As New miCol(df, "F250", "f250", 40, False, alin.der, "", True)
        Dim colF500 As New miCol(df, "F500", "f500", 40, False, alin.der, "", True)
        Dim colF1000 As New miCol(df, "F1000", "f1k", 40, False, alin.der, "", True)
        Dim colF2000 As New miCol(df, "F2000", "f2k", 40, False, alin.der, "", True)
        Dim colF4000 As New miCol(df, "F4000", "f4k", 40, False, alin.der, "", True)
        Dim colF8000 As New miCol(df, "F8000", "f8k", 40, False, alin.der, "", True)
        Dim colDB As New miCol(df, "DB", "dB", 40, False, alin.der, "", True)
        Dim colDBA As New miCol(df, "DBA", "dB(A)", 40, False, alin.der, "", True)

        df.reCol(pnRuidos.Width)

    End Sub

    ''' <summary>
    ''' Checks the form before a calculation. It sets the limits first, fills blank boxes with 0,
    ''' and then tests each box in order. The first box out of range gets the focus and raises an
    ''' exception with message 5201, the box label and the allowed range.
    ''' </summary>
    Private Sub fichaRevisada()
        Try

            ' The limits must be in place before LimitesMira is called below, or the boxes would
            ' be checked against old or empty ranges.
            limitesForm()

            ' Blank boxes become "0" because CDbl("") throws. A zero value then skips the range
            ' check of its band.
            If Me.txt63i.Text = "" Then Me.txt63i.Text = 0
            If Me.txt125i.Text = "" Then Me.txt125i.Text = 0
            If Me.txt250i.Text = "" Then Me.txt250i.Text = 0
            If Me.txt500i.Text = "" Then Me.txt500i.Text = 0
            If Me.txt1000i.Text = "" Then Me.txt1000i.Text = 0
            If Me.txt2000i.Text = "" Then Me.txt2000i.Text = 0
            If Me.txt4000i.Text = "" Then Me.txt4000i.Text = 0
            If Me.txt8000i.Text = "" Then Me.txt8000i.Text = 0
            If Me.txtPOI.Text = "" Then Me.txtPOI.Text = 0

            If Me.txt63AT.Text = "" Then Me.txt63AT.Text = 0
            If Me.txt125AT.Text = "" Then Me.txt125AT.Text = 0
            If Me.txt250AT.Text = "" Then Me.txt250AT.Text = 0
            If Me.txt500AT.Text = "" Then Me.txt500AT.Text = 0
            If Me.txt1000AT.Text = "" Then Me.txt1000AT.Text = 0
            If Me.txt2000AT.Text = "" Then Me.txt2000AT.Text = 0
            If Me.txt4000AT.Text = "" Then Me.txt4000AT.Text = 0
            If Me.txt8000AT.Text = "" Then Me.txt8000AT.Text = 0


            If Me.txtVc.Text = "" Then Me.txtVc.Text = 0
            If Me.txtVs.Text = "" Then Me.txtVs.Text = 0
            If Me.txtApt.Text = "" Then Me.txtApt.Text = 0
            If Me.txtLwa.Text = "" Then Me.txtLwa.Text = 0





            '---comprobación de valores limite mira-------------------------------
            If CDbl(Me.txt63i.Text) > 0 Then
                If Not Me.txt63i.LimitesMira(0, 0, False) Then
                    Me.txt63i.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F63 " & vbCrLf & vbCrLf & Me.txt63i.limiteText)
                End If
            End If

            If CDbl(Me.txt125i.Text) > 0 Then
                If Not Me.txt125i.LimitesMira(0, 0, False) Then
                    Me.txt125i.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F125" & vbCrLf & vbCrLf & Me.txt125i.limiteText)
                End If
            End If

            If CDbl(Me.txt250i.Text) > 0 Then
                If Not Me.txt250i.LimitesMira(0, 0, False) Then
                    Me.txt250i.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F250" & vbCrLf & vbCrLf & Me.txt250i.limiteText)
                End If
            End If

            If CDbl(Me.txt500i.Text) > 0 Then
                If Not Me.txt500i.LimitesMira(0, 0, False) Then
                    Me.txt500i.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F500" & vbCrLf & vbCrLf & Me.txt500i.limiteText)
                End If
            End If

            If CDbl(Me.txt1000i.Text) > 0 Then
                If Not Me.txt1000i.LimitesMira(0, 0, False) Then
                    Me.txt1000i.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F1000" & vbCrLf & vbCrLf & Me.txt1000i.limiteText)
                End If
            End If

            If CDbl(Me.txt2000i.Text) > 0 Then
                If Not Me.txt2000i.LimitesMira(0, 0, False) Then
                    Me.txt2000i.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F2000" & vbCrLf & vbCrLf & Me.txt2000i.limiteText)
                End If
            End If

            If CDbl(Me.txt4000i.Text) > 0 Then
                If Not Me.txt4000i.LimitesMira(0, 0, False) Then
                    Me.txt4000i.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F4000" & vbCrLf & vbCrLf & Me.txt4000i.limiteText)
                End If
            End If

            If CDbl(Me.txt8000i.Text) > 0 Then
                If Not Me.txt8000i.LimitesMira(0, 0, False) Then
                    Me.txt8000i.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F8000" & vbCrLf & vbCrLf & Me.txt8000i.limiteText)
                End If
            End If

            If CDbl(Me.txtPOI.Text) > 0 Then
                If Not Me.txtPOI.LimitesMira(0, 0, False) Then
                    Me.txtPOI.Focus()
                    ' The txtPOI message is labelled with the text of lblBuscado instead of a band
                    ' name.
                    Throw New Exception(SacaError("5201", textosTB) & " " & Me.lblBuscado.Text & vbCrLf & vbCrLf & Me.txtPOI.limiteText)

                End If
            End If
            '----AT

            If CDbl(Me.txt63AT.Text) > 0 Then
                If Not Me.txt63AT.LimitesMira(0, 0, False) Then
                    Me.txt63AT.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F63 " & vbCrLf & vbCrLf & Me.txt63AT.limiteText)
                End If
            End If

            If CDbl(Me.txt125AT.Text) > 0 Then
                If Not Me.txt125AT.LimitesMira(0, 0, False) Then
                    Me.txt125AT.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F125" & vbCrLf & vbCrLf & Me.txt125AT.limiteText)
                End If
            End If

            If CDbl(Me.txt250AT.Text) > 0 Then
                If Not Me.txt250AT.LimitesMira(0, 0, False) Then
                    Me.txt250AT.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F250" & vbCrLf & vbCrLf & Me.txt250AT.limiteText)
                End If
            End If

            If CDbl(Me.txt500AT.Text) > 0 Then
                If Not Me.txt500AT.LimitesMira(0, 0, False) Then
                    Me.txt500AT.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F500" & vbCrLf & vbCrLf & Me.txt500AT.limiteText)
                End If
            End If

            If CDbl(Me.txt1000AT.Text) > 0 Then
                If Not Me.txt1000AT.LimitesMira(0, 0, False) Then
                    Me.txt1000AT.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F1000" & vbCrLf & vbCrLf & Me.txt1000AT.limiteText)
                End If
            End If

            If CDbl(Me.txt2000AT.Text) > 0 Then
                If Not Me.txt2000AT.LimitesMira(0, 0, False) Then
                    Me.txt2000AT.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F2000" & vbCrLf & vbCrLf & Me.txt2000AT.limiteText)
                End If
            End If

            If CDbl(Me.txt4000AT.Text) > 0 Then
                If Not Me.txt4000AT.LimitesMira(0, 0, False) Then
                    Me.txt4000AT.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F4000" & vbCrLf & vbCrLf & Me.txt4000AT.limiteText)
                End If
            End If

            If CDbl(Me.txt8000AT.Text) > 0 Then
                If Not Me.txt8000AT.LimitesMira(0, 0, False) Then
                    Me.txt8000AT.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F8000" & vbCrLf & vbCrLf & Me.txt8000AT.limiteText)
                End If
            End If

            ' The chosen calculation mode decides which flow value drives the calculation, so that
            ' value must be non-zero and within its limits. For example, mode 3 with Apt at 0
            ' fails with "Apt". With no mode, each of the four values is checked only when it is
            ' positive.
            Select Case Me.cmbCalculo.SelectedValue
                Case 1
                    If (CDbl(Me.txtVzu.Text) = 0) OrElse (Not Me.txtVzu.LimitesMira(0, 0, False)) Then
                        Me.txtVzu.Focus()
                        Throw New Exception(SacaError("5201", textosTB) & " Vzu " & vbCrLf & vbCrLf & Me.txtVzu.limiteText)
                    End If

                Case 2
                    If ((CDbl(Me.txtVs.Text) = 0) OrElse (Not Me.txtVs.LimitesMira(0, 0, False))) Then
                        Me.txtVs.Focus()
                        Throw New Exception(SacaError("5201", textosTB) & " Vs " & vbCrLf & vbCrLf & Me.txtVs.limiteText)
                    End If

                Case 3
                    If (CDbl(Me.txtApt.Text) = 0) OrElse (Not Me.txtApt.LimitesMira(0, 0, False)) Then
                        Me.txtApt.Focus()
                        Throw New Exception(SacaError("5201", textosTB) & " Apt " & vbCrLf & vbCrLf & Me.txtApt.limiteText)
                    End If

                Case 4
                    If (CDbl(Me.txtLwa.Text) = 0) OrElse (Not Me.txtLwa.LimitesMira(0, 0, False)) Then
                        Me.txtLwa.Focus()
                        Throw New Exception(SacaError("5201", textosTB) & " Lwa " & vbCrLf & vbCrLf & Me.txtLwa.limiteText)
                    End If

                Case Else
                    '--- no hay nada calculado, mira todos-todos
                    If (CDbl(Me.txtVzu.Text) > 0) AndAlso (Not Me.txtVzu.LimitesMira(0, 0, False)) Then
                        Me.txtVzu.Focus()
                        Throw New Exception(SacaError("5201", textosTB) & " Vzu " & vbCrLf & vbCrLf & Me.txtVzu.limiteText)
                    End If
                    If (CDbl(Me.txtVs.Text) > 0) AndAlso (Not Me.txtVs.LimitesMira(0, 0, False)) Then
                        Me.txtVs.Focus()
                        Throw New Exception(SacaError("5201", textosTB) & " Vs " & vbCrLf & vbCrLf & Me.txtVs.limiteText)
                    End If
                    If (CDbl(Me.txtApt.Text) > 0) AndAlso (Not Me.txtApt.LimitesMira(0, 0, False)) Then
                        Me.txtApt.Focus()
                        Throw New Exception(SacaError("5201", textosTB) & " Apt " & vbCrLf & vbCrLf & Me.txtApt.limiteText)
                    End If
                    If (CDbl(Me.txtLwa.Text) > 0) AndAlso (Not Me.txtLwa.LimitesMira(0, 0, False)) Then
                        Me.txtLwa.Focus()
                        Throw New Exception(SacaError("5201", textosTB) & " Lwa " & vbCrLf & vbCrLf & Me.txtLwa.limiteText)
                    End If
            End Select


            'Vc
            If CDbl(Me.txtVc.Text) > 0 Then
                If Not Me.txtVc.LimitesMira(0, 0, False) Then
                    Me.txtVc.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vc " & vbCrLf & vbCrLf & Me.txtVc.limiteText)
                End If
            End If

        Catch ex As datos.Excepcion.clsError
            ' clsError is rethrown unchanged, and other exceptions leave wrapped in objError, as
            ' in limitesForm.
            Throw ex
        Catch ex2 As Exception
            objError.Excepcion = ex2
            Throw objError
        End Try

    End Sub

    ''' <summary>
    ''' A double-click on a result row asks and then keeps the row in the silencer store, as in
    ''' frmMWSK; header clicks are ignored.
    ''' </summary>
    Private Sub DGdView_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        ' Acts only when withBIMLinear is off and the click lands on a data cell. Header clicks
        ' give an index of -1.
        If superFrm.withBIMLinear = False AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim aviso = New frmAvisoNw(SacaError("5206", superFrm.textosTB), "", 1, 1, Nothing)
            aviso.ShowDialog()
            ' The row is read through dtModels.DefaultView at the grid's current index, so it
            ' matches the row shown under the current sort and filter. The row is stored only when
            ' the notice returns Yes.
            If aviso.DialogResult = DialogResult.Yes Then almacenSD.cargaSilenciador(dtModels.DefaultView(dgModels.CurrentRow.Index).Row, Nothing)
            ' The notice is disposed after it is read, whatever answer was given.
            aviso.Dispose()
        End If
    End Sub

End Class
