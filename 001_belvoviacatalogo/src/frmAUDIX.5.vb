' Handles the input boxes and result display of the AUDIX calculation form. When one of six input
' boxes changes, txt_TextChanged re-enables every box in allTxt and then calls lockCajas.
' lockCajas disables each empty box whose related boxes in the cuadros rule table are all filled
' or disabled. For this to work, chargeTxtList must fill allTxt first. codigoOn builds a product
' code from the combo selections, and codeRefresh confirms a DTO in a modal dialog. TablaRuidos
' and EstiloRuidos show a computed AudixDTO's noise bands in dgRuidosAudix, and ObjToRow flattens
' the same DTO into a DataRow.
Option Compare Text

Imports System.Data.SqlClient
Imports datos
Imports BELVOVIA.Reports
Imports BELVOVIA.Reports.Catalogo
Imports BraleTec
Imports SelteTra
Imports TorraTec.Audix
Imports TorraTec.Audix.DTOs
Imports BELVOVIA.Calculators.SLDTO.SLDTOs
Imports BELVOVIA.Calculators.ImgAirThrow.ImgAudix
Imports TorraTec.CuadroFN.DTOs
Imports belvovia.catalogo.SLBim
Imports belvovia.controles
Imports SLimgLW
Imports TorraTec.Catalogs

Partial Public Class frmAUDIX
    Inherits frmBaseA

    Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtLwaab.TextChanged, txtVab.TextChanged, _
        txtAptab.TextChanged, txtAptzu.TextChanged, txtLwazu.TextChanged, txtVzu.TextChanged

        ' sender is typed Object, so Text, name and valorNumerico are late-bound and each handled
        ' box must expose them. Numeric or empty text rebuilds the lock state from scratch, so
        ' boxes locked by an earlier value are freed when that value is cleared. Any other text
        ' keeps the current locks.
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            unlockAll(allTxt)
            ' This runs before lockCajas, so with txtLwazu nonzero the rule table already sees
            ' txtLwaab as disabled.
            If IsNumeric(txtLwazu.Text) AndAlso txtLwazu.valorNumerico <> 0 Then txtLwaab.Enabled = False

            ' Under Option Compare Text this name comparison ignores case. Both operands of And
            ' are always evaluated.
            If sender.name = "txtLwazu" And sender.valorNumerico = 0 Then txtLwaab.Enabled = True
            lockCajas()
        Else
            ' Non-numeric text in txtLwazu still frees txtLwaab, because txtLwazu then holds no
            ' usable value.
            If sender.name = "txtLwazu" Then txtLwaab.Enabled = True
        End If

        ' This check runs for every event, numeric text or not. Example: txtVab = 300 and txtAptab
        ' disabled, with the event raised by txtVzu, so txtLwazu is disabled. An event raised by
        ' txtLwazu itself never disables it here.
        If (Not sender.name = "txtLwazu" And (Not txtVab.Enabled OrElse txtVab.valorNumerico <> 0) And (Not txtAptab.Enabled OrElse txtAptab.valorNumerico <> 0)) Then txtLwazu.Enabled = False
    End Sub

    Public Sub lockCajas()
        Try
            For Each cuadro As ObjCuadroFn In cuadros
                ' FUNCION holds comma-separated box suffixes. Each suffix, like CUADRO, is
                ' prefixed with "txt" to find its control.
                Dim cuadros_a_bloquear As New List(Of String)(cuadro.FUNCION.Split(CChar(",")))
                Dim cj As mCaja = FormCtrlByName("txt" & cuadro.CUADRO)
                ' Only a box that is still zero and enabled can become locked.
                If cj.valorNumerico = 0 And cj.Enabled Then
                    Dim bloq As Boolean = True
                    For Each cuadro_bloquear As String In cuadros_a_bloquear
                        Dim cj2 As mCaja = FormCtrlByName("txt" & cuadro_bloquear)
                        ' bloq stays True only when every listed box is nonzero or disabled.
                        ' Example: the rule CUADRO "Lwaab", FUNCION "Vab,Aptab" with txtVab = 500
                        ' and txtAptab disabled gives bloq = True, so txtLwaab is disabled.
                        bloq = bloq And (cj2.valorNumerico <> 0 Or Not cj2.Enabled)
                    Next
                    If bloq Then
                        cj.Enabled = False

                        ' Disabling one box can satisfy other rules, so the whole table is scanned
                        ' again. Each nested call starts only after one more box has been
                        ' disabled, so the depth is bounded by the number of boxes. When the call
                        ' returns, the outer loop goes on with the remaining rules.
                        lockCajas()
                    End If
                End If
            Next
        Catch ex As Exception
            ' Any exception stops the remaining scan and is shown to the user. Boxes already
            ' disabled stay disabled.
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub chargeTxtList()
        ' Only direct children of pnCalculo are checked. StartsWith is a .NET method, so Option
        ' Compare Text does not apply and the "txt" prefix is case-sensitive. There is no
        ' duplicate check: a second call lists each box twice.
        For Each ctrl As Control In pnCalculo.Controls()
            If TypeOf ctrl Is mCaja AndAlso ctrl.Name.StartsWith("txt") Then allTxt.Add(ctrl)
        Next
    End Sub

    Public Sub unlockAll(cajas As List(Of mCaja))
        For Each caja As mCaja In cajas
            caja.Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' Returns True at the first disabled box. An empty list gives False.
    ''' </summary>
    Public Function isLockAny(cajas As List(Of mCaja)) As Boolean
        For Each caja As mCaja In cajas
            If Not caja.Enabled Then Return True
        Next
        Return False
    End Function

    Public Function codigoOn() As String
        Try
            ' Example: selected values T, D and A with compuerta "0" give
            ' "T-A2-D-A-000-0000-MB-SV-DK2-GD0-KVS-B0-OA0". Any other compuerta value gives DK0 in
            ' place of DK2.
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}-{12}", cmbTipo.SelectedValue, "A2", cmbDifusor.SelectedValue, cmbAire.SelectedValue, "000", "0000", "MB", "SV", If(cmbCompuerta.SelectedValue = "0", "DK2", "DK0"), "GD0", "KVS", "B0", "OA0")
        Catch ex As Exception
            ' Any exception while reading the combos yields Nothing rather than a code, so callers
            ' must handle Nothing.
            Return Nothing
        End Try
    End Function

    Public Function codeRefresh(ByRef l As AudixDTO, Optional nwcode As Boolean = True) As Boolean
        Try
            ' The dialog receives the DTO and is disposed by Using, whether it was confirmed or
            ' not.
            Using f As New frmAUDIXcode(l)
                f.ShowDialog()
                ' The thrown exception only leaves the Using block so the method can return False
                ' when the dialog's estado is not set.
                If Not f.estado Then Throw New Exception
            End Using
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    Public Sub TablaRuidos(model As AudixDTO)
        ' All columns are String, so numeric band values are converted to text when assigned.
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


        Dim Nuevafila As DataRow
        ' The attenuation row is added only when its eight bands sum above zero, and its DBA cell
        ' is left empty.
        If model.F63AT + model.F125AT + model.F250AT + model.F500AT + model.F1000AT + model.F2000AT + model.F4000AT + model.F8000AT > 0 Then
            Nuevafila = dt.NewRow
            Nuevafila.Item("TEXTO") = SacaError("Rperdida", textosTB)
            Nuevafila.Item("F63") = model.F63AT
            Nuevafila.Item("F125") = model.F125AT
            Nuevafila.Item("F250") = model.F250AT
            Nuevafila.Item("F500") = model.F500AT
            Nuevafila.Item("F1000") = model.F1000AT
            Nuevafila.Item("F2000") = model.F2000AT
            Nuevafila.Item("F4000") = model.F4000AT
            Nuevafila.Item("F8000") = model.F8000AT
            dt.Rows.Add(Nuevafila)
        End If

        ' Each flow-noise row (zu, ab, zu+ab) is added only when its own total level is above
        ' zero. Example: all AT bands zero and LWASTRZU = 45 with the other totals zero give a
        ' single "(zu)" row.
        If model.LWASTRZU > 0 Then
            Nuevafila = dt.NewRow
            Nuevafila.Item("TEXTO") = SacaError("Rflujo", textosTB) & " (zu)"
            Nuevafila.Item("F63") = model.F63STRZU
            Nuevafila.Item("F125") = model.F125STRZU
            Nuevafila.Item("F250") = model.F250STRZU
            Nuevafila.Item("F500") = model.F500STRZU
            Nuevafila.Item("F1000") = model.F1000STRZU
            Nuevafila.Item("F2000") = model.F2000STRZU
            Nuevafila.Item("F4000") = model.F4000STRZU
            Nuevafila.Item("F8000") = model.F8000STRZU
            Nuevafila.Item("DBA") = model.LWASTRZU
            dt.Rows.Add(Nuevafila)
        End If

        If model.LWASTRAB > 0 Then
            Nuevafila = dt.NewRow
            Nuevafila.Item("TEXTO") = SacaError("Rflujo", textosTB) & " (ab)"
            Nuevafila.Item("F63") = model.F63STRAB
            Nuevafila.Item("F125") = model.F125STRAB
            Nuevafila.Item("F250") = model.F250STRAB
            Nuevafila.Item("F500") = model.F500STRAB
            Nuevafila.Item("F1000") = model.F1000STRAB
            Nuevafila.Item("F2000") = model.F2000STRAB
            Nuevafila.Item("F4000") = model.F4000STRAB
            Nuevafila.Item("F8000") = model.F8000STRAB
            Nuevafila.Item("DBA") = model.LWASTRAB
            dt.Rows.Add(Nuevafila)
        End If

        If model.LWASTR > 0 Then
            Nuevafila = dt.NewRow
            Nuevafila.Item("TEXTO") = SacaError("Rflujo", textosTB) & " (zu+ab)"
            Nuevafila.Item("F63") = model.F63STR
            Nuevafila.Item("F125") = model.F125STR
            Nuevafila.Item("F250") = model.F250STR
            Nuevafila.Item("F500") = model.F500STR
            Nuevafila.Item("F1000") = model.F1000STR
            Nuevafila.Item("F2000") = model.F2000STR
            Nuevafila.Item("F4000") = model.F4000STR
            Nuevafila.Item("F8000") = model.F8000STR
            Nuevafila.Item("DBA") = model.LWASTR
            dt.Rows.Add(Nuevafila)
        End If

        ' The grid is styled and its columns are rebuilt before the table is bound.
        EstiloRuidos(dgRuidosAudix)
        dgRuidosAudix.DataSource = dt
        dgRuidosAudix.Invalidate()
        dgRuidosAudix.ClearSelection()
    End Sub

    Public Sub EstiloRuidos(ByRef df As miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo()

        ' The second argument of each column matches a column name of the table built in
        ' TablaRuidos. The header texts are shortened labels, for example "f1k" for F1000.
        Dim colTexto As New miCol(df, "TEXTO", "Hz ->", 250, True, alin.izquierda, "", True, False, Nothing, "", False)
        Dim colF63 As New miCol(df, "F63", " f63", 43, False, alin.izquierda, "", True, False, Nothing, "", False)
        Dim colF125 As New miCol(df, "F125", "f125", 43, False, alin.izquierda, "", True, False, Nothing, "", False)
        Dim colF250 As New miCol(df, "F250", "f250", 43, False, alin.izquierda, "", True, False, Nothing, "", False)
        Dim colF500 As New miCol(df, "F500", "f500", 43, False, alin.izquierda, "", True, False, Nothing, "", False)
        Dim colF1000 As New miCol(df, "F1000", "f1k", 43, False, alin.izquierda, "", True, False, Nothing, "", False)
        Dim colF2000 As New miCol(df, "F2000", "f2k", 43, False, alin.izquierda, "", True, False, Nothing, "", False)
        Dim colF4000 As New miCol(df, "F4000", "f4k", 43, False, alin.izquierda, "", True, False, Nothing, "", False)
        Dim colF8000 As New miCol(df, "F8000", "f8k", 43, False, alin.izquierda, "", True, False, Nothing, "", False)
        Dim colDba As New miCol(df, "DBA", "LWA", 50, False, alin.izquierda, "", True, False, Nothing, "", False)

        ' Sorting is switched off for every column, so the rows keep the order in which
        ' TablaRuidos added them.
        For Each cl As DataGridViewColumn In df.Columns
            cl.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
    End Sub

    Public Function ObjToRow(o As AudixDTO) As DataRow
        ' A new table is built on each call. It gives the row a schema that mirrors the AudixDTO
        ' fields: level and band values as Integer, PRECIO as Double and the texts as String.
        Dim dt As New DataTable With {.TableName = "AUDIX"}
        dt.Columns.AddRange({
                                 New DataColumn("TIPO", GetType(String)),
                                 New DataColumn("DIFUSOR", GetType(String)),
                                 New DataColumn("VIAS", GetType(String)),
                                 New DataColumn("AIRE", GetType(String)),
                                 New DataColumn("COMPUERTA", GetType(String)),
                                 New DataColumn("L", GetType(Integer)),
                                 New DataColumn("H", GetType(Integer)),
                                 New DataColumn("VZU", GetType(Integer)),
                                 New DataColumn("VAB", GetType(Integer)),
                                 New DataColumn("APTZU", GetType(Integer)),
                                 New DataColumn("APTAB", GetType(Integer)),
                                 New DataColumn("LWA", GetType(Integer)),
                                 New DataColumn("LWAZU", GetType(Integer)),
                                 New DataColumn("LWAAB", GetType(Integer)),
                                 New DataColumn("RW", GetType(Integer)),
                                 New DataColumn("F63AT", GetType(Integer)),
                                 New DataColumn("F125AT", GetType(Integer)),
                                 New DataColumn("F250AT", GetType(Integer)),
                                 New DataColumn("F500AT", GetType(Integer)),
                                 New DataColumn("F1000AT", GetType(Integer)),
                                 New DataColumn("F2000AT", GetType(Integer)),
                                 New DataColumn("F4000AT", GetType(Integer)),
                                 New DataColumn("F8000AT", GetType(Integer)),
                                 New DataColumn("F63STR", GetType(Integer)),
                                 New DataColumn("F125STR", GetType(Integer)),
                                 New DataColumn("F250STR", GetType(Integer)),
                                 New DataColumn("F500STR", GetType(Integer)),
                                 New DataColumn("F1000STR", GetType(Integer)),
                                 New DataColumn("F2000STR", GetType(Integer)),
                                 New DataColumn("F4000STR", GetType(Integer)),
                                 New DataColumn("F8000STR", GetType(Integer)),
                                 New DataColumn("LWASTR", GetType(Integer)),
                                 New DataColumn("F63STRZU", GetType(Integer)),
                                 New DataColumn("F125STRZU", GetType(Integer)),
                                 New DataColumn("F250STRZU", GetType(Integer)),
                                 New DataColumn("F500STRZU", GetType(Integer)),
                                 New DataColumn("F1000STRZU", GetType(Integer)),
                                 New DataColumn("F2000STRZU", GetType(Integer)),
                                 New DataColumn("F4000STRZU", GetType(Integer)),
                                 New DataColumn("F8000STRZU", GetType(Integer)),
                                 New DataColumn("LWASTRZU", GetType(Integer)),
                                 New DataColumn("F63STRAB", GetType(Integer)),
                                 New DataColumn("F125STRAB", GetType(Integer)),
                                 New DataColumn("F250STRAB", GetType(Integer)),
                                 New DataColumn("F500STRAB", GetType(Integer)),
                                 New DataColumn("F1000STRAB", GetType(Integer)),
                                 New DataColumn("F2000STRAB", GetType(Integer)),
                                 New DataColumn("F4000STRAB", GetType(Integer)),
                                 New DataColumn("F8000STRAB", GetType(Integer)),
                                 New DataColumn("LWASTRAB", GetType(Integer)),
                                 New DataColumn("PRECIO", GetType(Double)),
                                 New DataColumn("PG", GetType(Integer)),
                                 New DataColumn("DLLVERSION", GetType(String)),
                                 New DataColumn("CODIGO", GetType(String)),
                                 New DataColumn("TEXTO", GetType(String)),
                                 New DataColumn("CODIGO_DIFUSOR", GetType(String)),
                                 New DataColumn("TEXTO_DIFUSOR", GetType(String)),
                                 New DataColumn("DC_TEXTO", GetType(String))
                             })
        dt.AcceptChanges()
        ' The row is created from the table but never added to its Rows, so it stays detached. Its
        ' Table property still exposes the AUDIX schema to the caller.
        Dim row As DataRow = dt.NewRow
        row.Item("TIPO") = o.TIPO
        row.Item("DIFUSOR") = o.DIFUSOR
        row.Item("VIAS") = o.VIAS
        row.Item("AIRE") = o.AIRE
        row.Item("COMPUERTA") = o.COMPUERTA
        row.Item("L") = o.L
        row.Item("H") = o.H
        row.Item("VZU") = o.VZU
        row.Item("VAB") = o.VAB
        row.Item("APTZU") = o.APTZU
        row.Item("APTAB") = o.APTAB
        row.Item("RW") = o.RW
        row.Item("LWA") = o.LWA
        row.Item("LWAZU") = o.LWAZU
        row.Item("LWAAB") = o.LWAAB
        row.Item("F63AT") = o.F63AT
        row.Item("F125AT") = o.F125AT
        row.Item("F250AT") = o.F250AT
        row.Item("F500AT") = o.F500AT
        row.Item("F1000AT") = o.F1000AT
        row.Item("F2000AT") = o.F2000AT
        row.Item("F4000AT") = o.F4000AT
        row.Item("F8000AT") = o.F8000AT
        row.Item("F63STR") = o.F63STR
        row.Item("F125STR") = o.F125STR
        row.Item("F250STR") = o.F250STR
        row.Item("F500STR") = o.F500STR
        row.Item("F1000STR") = o.F1000STR
        row.Item("F2000STR") = o.F2000STR
        row.Item("F4000STR") = o.F4000STR
        row.Item("F8000STR") = o.F8000STR
        row.Item("LWASTR") = o.LWASTR
        row.Item("F63STRZU") = o.F63STRZU
        row.Item("F125STRZU") = o.F125STRZU
        row.Item("F250STRZU") = o.F250STRZU
        row.Item("F500STRZU") = o.F500STRZU
        row.Item("F1000STRZU") = o.F1000STRZU
        row.Item("F2000STRZU") = o.F2000STRZU
        row.Item("F4000STRZU") = o.F4000STRZU
        row.Item("F8000STRZU") = o.F8000STRZU
        row.Item("LWASTRZU") = o.LWASTRZU
        row.Item("F63STRAB") = o.F63STRAB
        row.Item("F125STRAB") = o.F125STRAB
        row.Item("F250STRAB") = o.F250STRAB
        row.Item("F500STRAB") = o.F500STRAB
        row.Item("F1000STRAB") = o.F1000STRAB
        row.Item("F2000STRAB") = o.F2000STRAB
        row.Item("F4000STRAB") = o.F4000STRAB
        row.Item("F8000STRAB") = o.F8000STRAB
        row.Item("LWASTRAB") = o.LWASTRAB
        row.Item("PRECIO") = o.PRECIO
        row.Item("PG") = o.PG
        row.Item("DLLVERSION") = o.DLLVERSION
        row.Item("CODIGO") = o.CODIGO
        row.Item("TEXTO") = o.TEXTO
        row.Item("CODIGO_DIFUSOR") = o.CODIGO_DIFUSOR
        row.Item("TEXTO_DIFUSOR") = o.TEXTO_DIFUSOR
        row.Item("DC_TEXTO") = o.DC_TEXTO
        Return row
    End Function
End Class
