' Part of the frmZMD form. It fills a detail panel from a data row and builds a growing row filter
' over dtDifusores from the grid cell the user picks. FiltroSi reads the current cell of
' dgSeleccion, builds a clause for the TIPO or NW column and passes it to FILTRO. FILTRO ANDs that
' clause onto the existing RowFilter and appends a label; an empty value clears both. lblContador
' shows the visible row count after each change. Option Compare Text makes the string comparisons
' here, such as Colum = "TIPO", ignore case.
Option Compare Text
Partial Public Class frmZMD
    Inherits belvovia.controles.frmBase

    ''' <summary>
    ''' Bundles a field name, three flags and a text box. saca renders the name and flags as
    ''' comma-separated text.
    ''' </summary>
    Protected Structure cuadro
        Public nombre As String
        Public e As Boolean
        Public b As Boolean
        Public c As Boolean
        Public x As TextBox
        Public Sub mete(ByVal campo As String, ByVal ee As Boolean, ByVal bb As Boolean, ByVal cc As Boolean, ByRef xx As TextBox)
            nombre = campo
            e = ee
            b = bb
            c = cc
            x = xx
        End Sub
        ''' <summary>
        ''' CStr of a Boolean gives "True" or "False", so the result looks like
        ''' "name,True,False,True".
        ''' </summary>
        Public Function saca() As String
            Return nombre & "," & CStr(e) & "," & CStr(b) & "," & CStr(c)
        End Function
    End Structure


    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try
            clear_taFiltro()
            ' CInt rounds to an integer and Format adds group separators, so 12345 shows as
            ' "12,345". An empty or non-numeric value throws and is wrapped in objError.
            taVzu.Text = Format(CInt(Lin.Item("VZU").ToString), "#,##0")
            taLwa.Text = Format(CInt(Lin.Item("LWA").ToString), "#0")
            taApt.Text = Format(CInt(Lin.Item("APT").ToString), "#0")
            ' CDbl then "#0.00" keeps two decimals, so 1.5 shows as "1.50".
            taX.Text = Format(CDbl(Lin.Item("X").ToString), "#0.00")
            taY.Text = Format(CDbl(Lin.Item("Y").ToString), "#0.00")
            taVmax.Text = Format(CDbl(Lin.Item("VMAX").ToString), "#0.00")
            taAth.Text = Format(CDbl(Lin.Item("ATOH").ToString), "#0.0")
            taAtk.Text = Format(CDbl(Lin.Item("ATOK").ToString), "#0.0")
            taXkr.Text = Format(CDbl(Lin.Item("XKR").ToString), "#0.0")
            taYh.Text = Format(CDbl(Lin.Item("YH").ToString), "#0.0")
            taI.Text = Format(CDbl(Lin.Item("I").ToString), "#0.0")
            taTv.Text = Format(CDbl(Lin.Item("TV").ToString), "#0.00")
        Catch eq As datos.Excepcion.clsError
            Throw eq
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
  
    End Sub

    Public Sub FILTRO(ByVal Valor As String, ByVal Texto As String)
        Try

        
        ' An empty value removes the whole filter and its label, so every row becomes visible
        ' again.
        If Valor = "" Then
            dtDifusores.DefaultView.RowFilter = ""
            lblFiltroText.Text = ""
            lblContador.Text = ""
            If dtDifusores.DefaultView.Count > 0 Then
                lblContador.Text = SacaError("5203", belvovia.controles.superFrm.textosTB) & ":" & dtDifusores.DefaultView.Count
            End If
        Else
            ' The label grows with each filter, for example "MOD=A NW=5 ".
            lblFiltroText.Text += Texto
            If dtDifusores.DefaultView.RowFilter <> "" Then
                ' Joins clauses, for example "TIPO ='A'" plus "NW =5" gives "TIPO ='A' AND NW =5".
                Valor = " AND " & Valor
            End If
            dtDifusores.DefaultView.RowFilter += Valor

        End If
        lblContador.Text = SacaError("5203", belvovia.controles.superFrm.textosTB) & ":" & dtDifusores.DefaultView.Count
        Catch eq As datos.Excepcion.clsError
            Throw eq
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub FiltroSi()
        Try
            ' With no visible rows there is no current row to read, so nothing is filtered.
            If dtDifusores.DefaultView.Count < 1 Then
            Exit Sub
        End If

        Dim Valor As String = ""
        Dim Texto As String = ""
        Dim Celda As DataGridCell = dgSeleccion.CurrentCell
        ' Maps the displayed column index to its data column through the first table style.
        Dim Colum As String = dgSeleccion.TableStyles(0).GridColumnStyles(Celda.ColumnNumber).MappingName.ToString()
        If Colum = "TIPO" Then
            ' The value is read from the filtered view at the grid's current row index. Quotes are
            ' doubled because TIPO is compared as quoted text.
            Valor = "TIPO ='" & dtDifusores.DefaultView(dgSeleccion.CurrentRowIndex).Row("TIPO").ToString.Replace("'", "''") & "'"
            Texto = "MOD=" & dtDifusores.DefaultView(dgSeleccion.CurrentRowIndex).Row("TIPO") & " "
        ElseIf Colum = "NW" Then
            ' NW is inserted unquoted, so it is compared as a number.
            Valor = "NW =" & dtDifusores.DefaultView(dgSeleccion.CurrentRowIndex).Row("NW")
            Texto = "NW=" & dtDifusores.DefaultView(dgSeleccion.CurrentRowIndex).Row("NW") & " "
        End If
        ' A cell in any other column leaves Valor empty and changes nothing.
        If Valor <> "" Then
            FILTRO(Valor, Texto)
        End If

        Catch eq As datos.Excepcion.clsError
            Throw eq
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

End Class
