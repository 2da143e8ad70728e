Imports System.Reflection
Imports belvovia.catalogo
Imports Unity
Imports Xunit

Public Class ZZProbe
    Private Shared contenedor As frmContainer
    Private ReadOnly avisos As New List(Of String)
    Private respuesta As DialogResult = DialogResult.OK
    Private log As New System.Text.StringBuilder

    Private Shared Function Principal() As frmContainer
        If contenedor Is Nothing OrElse contenedor.IsDisposed Then
            Dim c As New Unity.UnityContainer
            BelvoviaApplication.ConfigureServices(c)
            contenedor = CType(c.Resolve(Of IfrmContainer)("frmContainer"), frmContainer)
            contenedor.Show()
            Application.DoEvents()
        End If
        Return contenedor
    End Function

    Private Function Vigila() As Timer
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If f.Modal AndAlso f.Visible Then
                                       avisos.Add(f.GetType.Name & ": " & Textos(f))
                                       If TypeOf f Is frmProyectoLinea Then
                                           CType(f.Controls.Find("btnAceptar", True)(0), Button).PerformClick()
                                       ElseIf f.GetType.Name.ToLower.Contains("regler") Then
                                           f.DialogResult = DialogResult.Yes : f.Close()
                                       Else
                                           f.DialogResult = respuesta
                                           f.Close()
                                       End If
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    Private Shared Function Textos(c As Control) As String
        Dim s As String = c.Text
        For Each h As Control In c.Controls
            s &= " " & Textos(h)
        Next
        Return s.Trim
    End Function

    Private Shared Function Ctl(f As Form, nombre As String) As Control
        Dim c = f.Controls.Find(nombre, True)
        If c.Length = 0 Then Return Nothing
        Return c(0)
    End Function

    Private Sub Paso(nombre As String, a As Action)
        avisos.Clear()
        Dim antes = Application.OpenForms.Cast(Of Form).Select(Function(x) x.GetType.Name).ToList
        Try
            a()
            Application.DoEvents()
        Catch ex As Exception
            log.AppendLine("   EXC " & ex.ToString.Split(vbLf)(0))
        End Try
        Dim despues = Application.OpenForms.Cast(Of Form).Select(Function(x) x.GetType.Name).ToList
        For Each x In antes : despues.Remove(x) : Next
        log.AppendLine("  " & nombre & " -> new forms: " & String.Join(",", despues) & " | avisos: " & String.Join(" || ", avisos.Select(Function(s) s.Replace(vbCr, " ").Replace(vbLf, " "))))
    End Sub

    Private Sub Menu(f As Form, item As String)
        Dim menu = TryCast(Ctl(f, "tsMenu"), ToolStrip)
        If menu IsNot Nothing Then
            GetType(ToolStrip).GetMethod("OnItemClicked", BindingFlags.Instance Or BindingFlags.NonPublic).
                Invoke(menu, {New ToolStripItemClickedEventArgs(menu.Items(item))})
        Else
            Dim tb = CType(Ctl(f, "tbTecnico"), ToolBar)
            Dim idx = New Dictionary(Of String, Integer) From {{"tsCalculo", 0}, {"tsSD", 6}, {"tsProyecto", 7}, {"tsFicha", 8}, {"tsAlmacen", 9}}(item)
            GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.Instance Or BindingFlags.NonPublic).
                Invoke(tb, {New ToolBarButtonClickEventArgs(tb.Buttons(idx))})
        End If
        Application.DoEvents()
    End Sub

    Private Sub DobleClick(f As Form)
        Dim g = Ctl(f, "dgSeleccion")
        If TypeOf g Is DataGridView Then
            Dim dg = CType(g, DataGridView)
            GetType(DataGridView).GetMethod("OnCellMouseDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).
                Invoke(dg, {New DataGridViewCellMouseEventArgs(1, 0, 1, 1, New MouseEventArgs(MouseButtons.Left, 2, 1, 1, 0))})
        Else
            Dim dg = CType(g, DataGrid)
            Dim r = dg.GetCellBounds(0, 1)
            GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).
                Invoke(dg, {New MouseEventArgs(MouseButtons.Left, 2, r.X + 2, r.Y + 2, 0)})
        End If
    End Sub

    <Fact>
    Public Sub Probe()
        Dim lista = Environment.GetEnvironmentVariable("PROBE_FORMS")
        If lista Is Nothing Then lista = "frmVARS"
        Dim t = Vigila()
        Dim p = Principal()
        Dim pro As New clsProyecto(belvovia.controles.superFrm.disco)
        pro.FichaCab(0, Now, "Probe " & Now.Ticks, "obs", "M1", "Acme", "C", "1", "M", "M", "ES", "Spain",
                     "C1", "Cl", "A", "0", "B", "B", "ES", "Spain", "", "Ana", "9", "", "", "a@b.c")
        frmContainer.ProActID = CInt(pro.setCabecera(0))
        log.AppendLine("project " & frmContainer.ProActID)
        For Each item In lista.Split(","c)
            Dim partes = (item & ":600:100").Split(":"c)
            Dim nombre = partes(0)
            log.AppendLine(nombre)
            Dim f As Form = Nothing
            Paso("open", Sub()
                             p.cargaFrm(nombre, p)
                             Application.DoEvents()
                             f = p.MdiChildren.Last(Function(m) m.GetType.Name = nombre)
                         End Sub)
            If f Is Nothing Then Continue For
            Paso("calc", Sub()
                             Ctl(f, "txtVzu").Text = partes(1)
                             Ctl(f, "txtApt").Text = partes(2)
                             Menu(f, "tsCalculo")
                             Dim g = Ctl(f, "dgSeleccion")
                             Dim ds = CType(g, Object).DataSource
                             log.AppendLine("   rows=" & If(TypeOf ds Is DataTable, CType(ds, DataTable).Rows.Count, If(TypeOf ds Is DataView, CType(ds, DataView).Count, -1)))
                         End Sub)
            Paso("ficha", Sub() Menu(f, "tsFicha"))
            Paso("ficha print", Sub()
                                    Dim fi = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.GetType.Name.StartsWith("frmFicha"))
                                    If fi Is Nothing Then Throw New Exception("no ficha")
                                    Menu(fi, "tsImprimir")
                                    For Each r In Application.OpenForms.OfType(Of frmReportViewer).ToList : r.Dispose() : Next
                                    fi.Dispose()
                                End Sub)
            respuesta = DialogResult.Yes
            Paso("store add", Sub() DobleClick(f))
            respuesta = DialogResult.OK
            Paso("store", Sub() Menu(f, "tsAlmacen"))
            Paso("store print", Sub()
                                    Dim fa = Application.OpenForms.OfType(Of frmAlmacenREG).LastOrDefault
                                    If fa Is Nothing Then Throw New Exception("no store")
                                    log.AppendLine("   store rows=" & Textos(fa).Length)
                                    Menu(fa, "tsImprimir")
                                    For Each r In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType.Name.Contains("Report")).ToList : r.Dispose() : Next
                                    fa.Dispose()
                                End Sub)
            respuesta = DialogResult.Yes
            Paso("SD", Sub() Menu(f, "tsSD"))
            For Each x In Application.OpenForms.Cast(Of Form).Where(Function(y) y.GetType.Name = "frmRSNM" OrElse y.GetType.Name = "frmMWSK").ToList : x.Dispose() : Next
            respuesta = DialogResult.OK
            Paso("project", Sub() Menu(f, "tsProyecto"))
            Dim lin As New clsLineas(belvovia.controles.superFrm.disco)
            log.AppendLine("   lines=" & lin.lineasProyecto(frmContainer.ProActID).Rows.Count)
            f.Dispose()
        Next
        t.Stop()
        IO.File.AppendAllText("/tmp/probe30.txt", log.ToString)
    End Sub
End Class
