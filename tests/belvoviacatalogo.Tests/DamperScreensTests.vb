Imports System.Reflection
Imports belvovia.catalogo
Imports Unity
Imports Xunit

''' <summary>
''' The damper, valve, silencer, Audix and clapeta screens, driven through their own handlers as
''' the menu opens them: inputs typed into the boxes, the toolbar's calculate item clicked, a row
''' read back from the results grid. The main window is started once through the Unity container,
''' so the screens find the database, the language and the texts that the start loads.
''' </summary>
Public Class DamperScreensTests
    Implements IDisposable

    Private Shared contenedor As Form
    Private ReadOnly abiertos As New List(Of Form)

    Public Sub New()
        If contenedor Is Nothing OrElse contenedor.IsDisposed Then
            Dim c As New Unity.UnityContainer
            BelvoviaApplication.ConfigureServices(c)
            contenedor = CType(c.Resolve(Of IfrmContainer)("frmContainer"), Form)
            contenedor.Show()
            Application.DoEvents()
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In abiertos
            If Not f.IsDisposed Then f.Dispose()
        Next
    End Sub

    ''' <summary>A screen shown as an MDI child of the main window, as cargaFrm and fSD show it.</summary>
    Private Function Abre(f As Form) As Form
        f.MdiParent = contenedor
        f.Show()
        Application.DoEvents()
        abiertos.Add(f)
        Return f
    End Function

    Private Shared Function Ctl(f As Form, nombre As String) As Control
        Dim c = f.Controls.Find(nombre, True)
        Assert.NotEmpty(c)
        Return c(0)
    End Function

    Private Shared Sub Pon(f As Form, nombre As String, valor As String)
        Dim c = Ctl(f, nombre)
        If TypeOf c Is ComboBox Then
            Dim cb = CType(c, ComboBox)
            cb.SelectedIndex = Enumerable.Range(0, cb.Items.Count).First(Function(i) cb.GetItemText(cb.Items(i)) = valor)
        Else
            c.Text = valor
        End If
    End Sub

    ''' <summary>A toolbar item clicked: the ToolStrip raises ItemClicked, which the screens handle.</summary>
    Private Shared Sub Pulsa(f As Form, item As String)
        Dim ts = CType(Ctl(f, "tsMenu"), ToolStrip)
        Dim it = ts.Items.Cast(Of ToolStripItem).First(Function(i) i.Name = item)
        GetType(ToolStrip).GetMethod("OnItemClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ts, {New ToolStripItemClickedEventArgs(it)})
        Application.DoEvents()
    End Sub

    Private Shared Function Filas(f As Form, grid As String) As List(Of DataGridViewRow)
        Return CType(Ctl(f, grid), DataGridView).Rows.Cast(Of DataGridViewRow).ToList
    End Function

    Private Shared Function Celda(r As DataGridViewRow, columna As String) As String
        Return Convert.ToString(r.Cells(columna).Value)
    End Function

    Private Shared Function Textos(c As Control) As String
        Return c.Controls.Cast(Of Control).Aggregate(c.Text, Function(s, h) s & " " & Textos(h))
    End Function

    Private Shared Function Campo(Of T)(o As Object, nombre As String) As T
        Dim fi = o.GetType.GetField(nombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        Return CType(fi.GetValue(o), T)
    End Function

    <Fact>
    Public Sub FireDamperBKAEN_FlowAndWidth_GivePressureDropAndNoisePerHeight()
        Dim f = Abre(New frmBKAEN)
        Pon(f, "txtVzu", "1200")
        Pon(f, "cmbB", "300")
        Pulsa(f, "tsCalculo")
        Dim r = Filas(f, "dgSeleccion")
        Assert.Equal({"200", "300"}, r.Select(Function(x) Celda(x, "H")).ToArray)
        ' 1200 m³/h through 0.06 m² is 5.6 m/s.
        Assert.Equal("5.6", Celda(r(0), "VS"))
        Assert.Equal("38", Celda(r(0), "AP"))
        Assert.True(CInt(Celda(r(0), "LWAstr")) > CInt(Celda(r(1), "LWAstr")))
    End Sub

    <Fact>
    Public Sub RoundDamperBSKRPR_TableOfAllModels_OpensTheNWTableForTheChosenLength()
        Dim f = Abre(New frmBSKRPR)
        Pon(f, "txtVzu", "600")
        Pulsa(f, "tsCalculo")
        Assert.NotEmpty(Filas(f, "dgSeleccion"))
        Pulsa(f, "tsInfo")
        Dim tabla = Application.OpenForms.OfType(Of frmDatosBKR).Single
        abiertos.Add(tabla)
        Dim datos = Campo(Of DataTable)(tabla, "dtDatos")
        Assert.True(datos.Rows.Count >= 4)
        Assert.All(datos.Rows.Cast(Of DataRow), Sub(x) Assert.Equal(580, CInt(x("L"))))
        ' The grid pivots by NW (rows) and L (columns): NW 160 under L 580 holds its flow.
        Dim tabla2 = Campo(Of DataTable)(tabla, "dtTraDatos")
        Assert.Equal("600", tabla2.Select("NW = 160")(0)("580").ToString)
    End Sub

    <Fact>
    Public Sub DamperCodeDialog_EditedCode_IsDescribedAndWrittenBackOnOK()
        Dim f = Abre(New frmBSKRPREU)
        Pon(f, "txtVzu", "600")
        Pulsa(f, "tsCalculo")
        Dim fila = Campo(Of DataTable)(f, "dtModels").Rows(0)
        Dim d As New frmBSKRPREUcode(fila)
        abiertos.Add(d)
        d.Show()
        Application.DoEvents()
        Dim codigo = fila("CODIGO").ToString.Replace("BSKRPREU-S-", "BSKRPREU-F-")
        Pon(d, "xCode", codigo)
        Assert.Contains("Flange", Ctl(d, "xDescripcion").Text)
        CType(Ctl(d, "btnOK"), Button).PerformClick()
        Assert.True(d.estado)
        Assert.Equal(codigo, fila("CODIGO"))
        Assert.Contains("Flange", fila("TEXTO").ToString)
    End Sub

    <Fact>
    Public Sub CombinedPlantRSRRC_DamperAndSilencer_AreCalculatedForTheDuct()
        Dim f = Abre(New frmRSRRC)
        CType(Ctl(f, "cmbModelosBK"), ComboBox).SelectedIndex = 1
        CType(Ctl(f, "btnBK"), Button).PerformClick()
        Assert.True(CInt(Ctl(f, "txtApt_BK").Text) > 0)
        Pon(f, "cmbModelosRS", "RS-RR")
        Pon(f, "txtL_RS", "1000")
        CType(Ctl(f, "btnRS"), Button).PerformClick()
        Assert.True(CInt(Ctl(f, "txtApt_RS").Text) > 0)
        Assert.True(CInt(Ctl(f, "txtLwa_RS").Text) > 0)
    End Sub

    <Fact>
    Public Sub ExtractValveSVAFF_Flow_GivesOneRowPerSizeWithFallingPressureDrop()
        Dim f = Abre(New frmSVAFF)
        Pon(f, "txtVZU", "150")
        Pulsa(f, "tsCalculo")
        Dim r = Filas(f, "dgModels")
        Assert.Equal({"100", "125", "160", "200"}, r.Select(Function(x) Celda(x, "NW")).ToArray)
        Dim apt = r.Select(Function(x) CInt(Celda(x, "APT"))).ToArray
        Assert.Equal(apt.OrderByDescending(Function(x) x).ToArray, apt)
    End Sub

    ''' <summary>
    ''' A SVAFF row kept in the store (double-click, accepted) is listed by the store window that
    ''' the toolbar opens, and its print hands the kept row to the report.
    ''' </summary>
    <Fact>
    Public Sub ExtractValveSVAFF_RowKeptInTheStore_IsListedAndPrinted()
        Dim avisos As New List(Of String)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each m As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If Not (m.Modal AndAlso m.Visible) Then Continue For
                                   If TypeOf m Is belvovia.controles.frmAvisoNw AndAlso avisos.Count = 0 Then
                                       ' The question "keep the model?" is answered yes.
                                       avisos.Add("?") : m.DialogResult = DialogResult.Yes
                                   Else
                                       avisos.Add(Textos(m)) : m.Close()
                                   End If
                               Next
                           End Sub
        Dim f = Abre(New frmSVAFF)
        Pon(f, "txtVZU", "150")
        Pulsa(f, "tsCalculo")
        Dim dg = CType(Ctl(f, "dgModels"), DataGridView)
        dg.CurrentCell = dg.Rows(1).Cells(dg.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index)
        t.Start()
        Try
            GetType(DataGridView).GetMethod("OnCellMouseDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).
                Invoke(dg, {New DataGridViewCellMouseEventArgs(dg.CurrentCell.ColumnIndex, 1, 1, 1, New MouseEventArgs(MouseButtons.Left, 2, 1, 1, 0))})
            Pulsa(f, "tsAlmacen")
            Dim almacen = contenedor.MdiChildren.OfType(Of frmAlmDif).Single
            abiertos.Add(almacen)
            Assert.Equal("125", Celda(Filas(almacen, "dgModels").Single, "NW"))
            Pulsa(almacen, "tsImprimir")
            Dim informe = Application.OpenForms.OfType(Of frmReportViewer).Single
            abiertos.Add(informe)
            Assert.Single(CType(informe.ReportViewer.LocalReport.DataSources.Single.Value, IEnumerable).Cast(Of Object))
            Assert.Equal({"?"}, avisos)
        Finally
            t.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub SplitterSilencerMWSK_FlowForOneSize_GivesCellsLengthsAndAttenuation()
        Dim f = Abre(New frmMWSK(True))
        Pon(f, "txtB", "600")
        Pon(f, "txtH", "500")
        Pon(f, "txtVzu", "3000")
        Pulsa(f, "tsCalculo")
        Dim r = Filas(f, "dgModels").First(Function(x) Celda(x, "NUMCELDAS") = "3" AndAlso Celda(x, "LONGITUD") = "1200")
        Assert.Equal("5.6", Celda(r, "VS"))
        Assert.Equal("30", Celda(r, "APT"))
        Assert.Equal("14", Celda(r, "F250"))
    End Sub

    <Fact>
    Public Sub RoundSilencerRSNM_FlowForOneSize_GivesRowsWithExecutionAndCode()
        Dim f = Abre(New frmRSNM(True))
        Pon(f, "cmbNW", "315")
        Pon(f, "txtVzu", "2000")
        Pulsa(f, "tsCalculo")
        Dim r = Filas(f, "dgModels")
        Assert.Equal(4, r.Count)
        Assert.All(r, Sub(x) Assert.Equal("N", Celda(x, "MODELO")))
        Assert.Equal("7.2", Celda(r(0), "VS"))
        Dim linea = Campo(Of DataTable)(f, "dtModels").Select("LONGITUD = 1200 AND PARED = 50").Single
        Assert.Equal("RS-N-0315-1200-50-0-SV-0000-KA0", linea("CODIGO"))
    End Sub

    <Fact>
    Public Sub PlenumAUDIX_Flow_GivesSizesAndTheCodeDialogDescribesTheDiffuser()
        Dim f = Abre(New frmAUDIX)
        Pon(f, "txtVzu", "200")
        Pulsa(f, "tsCalculo")
        Dim r = Filas(f, "dgModelsAUDIX")
        Assert.Equal("ADSXW-1", Celda(r(0), "CODIGO_GRID"))
        Assert.Equal("124", Celda(r(0), "APTZU"))
        ' The code dialog shows the panel and the text of the line's diffuser family.
        Dim dto = Campo(Of List(Of TorraTec.Audix.DTOs.AudixDTO))(f, "_Audix")(0)
        Dim d As New frmAUDIXcode(dto)
        abiertos.Add(d)
        d.Show()
        Application.DoEvents()
        Assert.True(Ctl(d, "pnCodeADSXW").Visible)
        Assert.StartsWith("ADSXW", dto.CODIGO_DIFUSOR)
        Assert.NotEqual("", Ctl(d, "xDescripcionDif").Text)
    End Sub

    <Fact>
    Public Sub ButterflyDamperHK_Flow_GivesOneRowPerSize()
        Dim f = Abre(New frmHK)
        Pon(f, "txtVZU", "1500")
        Pulsa(f, "tsCalculo")
        Dim r = Filas(f, "dgModels")
        Assert.Equal(4, r.Count)
        Assert.Equal("HK-P", Celda(r(0), "TIPO"))
        Assert.Equal("6.6", Celda(r(0), "VSTIRN"))
    End Sub
    ''' <summary>
    ''' A MWSK model saved as a line of the open project (frmProyectoLinea accepted) is listed by the
    ''' project window, which loads its lines and texts without an error, and reopens it in frmMWSK.
    ''' </summary>
    <Fact>
    Public Sub SplitterSilencerMWSK_ProjectLineIsSavedListedAndReopenedByTheProjectWindow()
        Dim avisos As New List(Of String)
        Dim espera As Integer = 0
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each m As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If Not (m.Modal AndAlso m.Visible) Then Continue For
                                   If TypeOf m Is frmProyectoLinea Then
                                       CType(Ctl(m, "btnAceptar"), Button).PerformClick()
                                   ElseIf TypeOf m Is frmMWSK Then
                                       ' The line reopened by the project window: once it has calculated (within 5 s), its
                                       ' inputs and models are read, then it closes.
                                       espera += 1
                                       If Filas(m, "dgModels").Count = 0 AndAlso espera < 50 Then Continue For
                                       avisos.Add("frmMWSK: B=" & Ctl(m, "txtB").Text & " filas=" & Filas(m, "dgModels").Count)
                                       m.Close()
                                   Else
                                       avisos.Add(Textos(m))
                                       m.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Dim pro As New clsProyecto(belvovia.controles.superFrm.disco)
        Dim id As Integer = 0
        Try
            Dim f = Abre(New frmMWSK(True))
            Pon(f, "txtB", "600")
            Pon(f, "txtH", "500")
            Pon(f, "txtVzu", "3000")
            Pulsa(f, "tsCalculo")
            pro.FichaCab(0, New Date(2026, 3, 1), "MWSK " & Guid.NewGuid.ToString("N"), "", "", "", "", "", "", "", "", "",
                         "", "", "", "", "", "", "", "", "", "", "", "", "", "")
            id = CInt(pro.setCabecera(0))
            frmContainer.ProActID = id
            Pulsa(f, "tsProyecto")
            f.Dispose()

            Dim proyecto As New frmProyecto With {.MdiParent = contenedor}
            abiertos.Add(proyecto)
            proyecto.Show()
            Application.DoEvents()
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
            Dim lineas = Campo(Of DataTable)(proyecto, "dtLin")
            Assert.Equal("MWS", lineas.Rows.Cast(Of DataRow).Single()("Grupo").ToString)
            ' The line's Detail button reopens frmMWSK with the saved inputs, calculated again.
            CType(Ctl(proyecto, "dglINEAS"), DataGrid).CurrentRowIndex = 0
            Dim tb = CType(Ctl(proyecto, "tbLineas"), ToolBar)
            GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.Instance Or BindingFlags.NonPublic).
                Invoke(tb, {New ToolBarButtonClickEventArgs(tb.Buttons(0))})
            Application.DoEvents()
            Assert.NotEmpty(avisos)
            Assert.All(avisos, Sub(a) Assert.Matches("^frmMWSK: B=600 filas=[1-9]", a))
        Finally
            t.Stop()
            If id > 0 Then pro.delProyecto(id)
            frmContainer.ProActID = 0
        End Try
    End Sub

    <Fact>
    Public Sub AudixCodeDialog_ShowsEachSegmentInItsBoxAndHandsTheCodeBackOnOK()
        Dim f = Abre(New frmAUDIX)
        Pon(f, "txtVzu", "200")
        Pulsa(f, "tsCalculo")
        Dim dto = Campo(Of List(Of TorraTec.Audix.DTOs.AudixDTO))(f, "_Audix")(0)
        Dim codigo = dto.CODIGO, codigoDif = dto.CODIGO_DIFUSOR
        Dim d As New frmAUDIXcode(dto)
        abiertos.Add(d)
        d.Show()
        Application.DoEvents()
        Assert.Equal(codigo.Split("-"c)(4), CType(Ctl(d, "cmblALTURA"), ComboBox).SelectedValue)
        Assert.Equal(codigoDif.Split("-"c)(8), CType(Ctl(d, "cmbLARGOADSXW"), ComboBox).SelectedValue)
        ' OK hands back the code rebuilt from the boxes.
        dto.CODIGO = "" : dto.CODIGO_DIFUSOR = ""
        CType(Ctl(d, "btnOK"), Button).PerformClick()
        Assert.True(d.estado)
        Assert.Equal(codigo, dto.CODIGO)
        Assert.Equal(codigoDif, dto.CODIGO_DIFUSOR)
    End Sub

    ''' <summary>
    ''' The all-models table paints each row's NW over its row header once the grid has painted:
    ''' light text on the dark header of the second row.
    ''' </summary>
    <Fact>
    Public Sub RoundDamperBSKRPR_TableOfAllModels_PaintsTheNWOfEachRowInItsHeader()
        Dim f = Abre(New frmBSKRPR)
        Pon(f, "txtVzu", "600")
        Pulsa(f, "tsCalculo")
        Pulsa(f, "tsInfo")
        Dim tabla = Application.OpenForms.OfType(Of frmDatosBKR).Single
        abiertos.Add(tabla)
        Dim dg = CType(Ctl(tabla, "dgAlmacen"), DataGrid)
        Dim fila = dg.GetCellBounds(1, 0)
        Using bmp As New Bitmap(dg.Width, dg.Height)
            dg.DrawToBitmap(bmp, New Rectangle(0, 0, dg.Width, dg.Height))
            Dim claros = From x In Enumerable.Range(0, fila.X - 1), y In Enumerable.Range(fila.Top + 1, fila.Height - 1)
                         Where bmp.GetPixel(x, y).GetBrightness > 0.7
            Assert.NotEmpty(claros)
        End Using
    End Sub
End Class
