Imports System.IO
Imports System.Reflection
Imports belvovia.catalogo
Imports belvovia.controles
Imports Unity
Imports Xunit

Public Class BimTests
    Private ReadOnly avisos As New List(Of String)

    Private Function Vigila() As Timer
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If f.Modal AndAlso f.Visible Then
                                       avisos.Add(f.GetType.Name & ": " & Textos(f))
                                       Dim si = Botones(f).FirstOrDefault(Function(b) b.DialogResult = DialogResult.Yes)
                                       f.DialogResult = If(si Is Nothing, DialogResult.OK, DialogResult.Yes)
                                       f.Close()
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

    Private Shared Function Botones(c As Control) As IEnumerable(Of Button)
        Return c.Controls.OfType(Of Button).Concat(c.Controls.Cast(Of Control).SelectMany(Function(h) Botones(h)))
    End Function

    Private Shared Sub Global_(nombre As String, valor As Object)
        GetType(frmContainer).Assembly.GetType("belvovia.catalogo.Program").GetField(nombre).SetValue(Nothing, valor)
    End Sub

    Private Shared Sub Pulsa(f As Form, item As String)
        Dim menu = CType(f.Controls.Find("tsMenu", True)(0), ToolStrip)
        GetType(ToolStrip).GetMethod("OnItemClicked", BindingFlags.Instance Or BindingFlags.NonPublic).
            Invoke(menu, {New ToolStripItemClickedEventArgs(menu.Items(item))})
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub Probe()
        Dim log As New Text.StringBuilder
        Dim salida = Path.Combine(Path.GetTempPath(), "bimprobe.bim")
        Global_("xForm", "VARS") : Global_("xIdioma", "EN") : Global_("Server", salida)
        Dim c As New Unity.UnityContainer
        BelvoviaApplication.ConfigureServices(c)
        Dim p = CType(c.Resolve(Of IfrmContainer)("frmContainer"), frmContainer)
        Dim t = Vigila()
        p.Show()
        Application.DoEvents()
        For Each code In Environment.GetEnvironmentVariable("BIMCODES").Split(","c)
            Try
                avisos.Clear()
                For Each m In p.MdiChildren : m.Dispose() : Next
                Global_("xForm", code)
                superFrm.withBIMLinear = True
                p.frmLinearBIM()
                Application.DoEvents()
                Dim f = p.MdiChildren.Last
                log.AppendLine("== " & code & " -> " & f.GetType.Name & " BIMvisible=" & CType(f.Controls.Find("tsMenu", True)(0), ToolStrip).Items("tsBIM").Visible & " avisos=" & String.Join(" | ", avisos))
                avisos.Clear()
                For Each n In {"txtVzu", "txtVZU", "txtV", "txtVab"}
                    Dim cc = f.Controls.Find(n, True) : If cc.Length > 0 Then cc(0).Text = If(Environment.GetEnvironmentVariable("BIMV"), "300")
                Next
                For Each n In {"txtApt", "txtAPT"}
                    Dim cc = f.Controls.Find(n, True) : If cc.Length > 0 Then cc(0).Text = "100"
                Next
                Application.DoEvents()
                Pulsa(f, "tsCalculo")
                log.AppendLine("  calc avisos=" & String.Join(" | ", avisos)) : avisos.Clear()
                Dim grids = f.Controls.Find("dgSeleccion", True).Concat(f.Controls.Find("dgModels", True)).Concat(f.Controls.Find("dgD601", True)).OfType(Of DataGridView).ToList
                For Each g In f.Controls.OfType(Of Control).SelectMany(Function(x) x.Controls.OfType(Of Control)) : Next
                Dim dg = grids.FirstOrDefault(Function(x) x.Rows.Count > 0)
                If dg Is Nothing Then log.AppendLine("  no rows") : Continue For
                log.AppendLine("  grid " & dg.Name & " rows=" & dg.Rows.Count)
                superFrm.withBIMLinear = False
                For i = 0 To Math.Min(dg.Rows.Count, 4) - 1
                    If i >= dg.Rows.Count Then log.AppendLine("  rows now " & dg.Rows.Count) : Exit For
                    If File.Exists(salida) Then File.Delete(salida)
                    dg.CurrentCell = dg.Rows(i).Cells(dg.Columns.Cast(Of DataGridViewColumn).First(Function(col) col.Visible).Index)
                    Application.DoEvents()
                    Pulsa(f, "tsBIM")
                    log.AppendLine("  row " & i & " export=" & If(File.Exists(salida), New FileInfo(salida).Length.ToString, "NONE") & " avisos=" & String.Join(" | ", avisos))
                    avisos.Clear()
                Next
            Catch ex As Exception
                log.AppendLine("  EXC " & ex.ToString)
            End Try
            File.WriteAllText("/tmp/bimprobe/log.txt", log.ToString)
        Next
        t.Stop()
        superFrm.withBIMLinear = False : superFrm.withBIM = False
        For Each m In p.MdiChildren : m.Dispose() : Next
        p.Dispose()
    End Sub
End Class
