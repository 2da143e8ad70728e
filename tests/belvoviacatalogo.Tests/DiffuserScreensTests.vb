Imports System.Reflection
Imports belvovia.catalogo
Imports Unity
Imports Xunit

''' <summary>
''' The diffuser screens, opened from the main window as its menu opens them (cargaFrm), driven
''' through their own handlers: a flow typed, calculate, the models read from the grid.
''' </summary>
Public Class DiffuserScreensTests

    Private Shared contenedor As frmContainer
    Private ReadOnly avisos As New List(Of String)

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

    ''' <summary>Reads and closes every message box that opens while a screen works.</summary>
    Private Function Vigila() As Timer
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If TypeOf f Is belvovia.controles.frmAvisoNw AndAlso f.Visible Then
                                       avisos.Add(Textos(f))
                                       f.DialogResult = DialogResult.OK
                                       f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    Private Shared Function Textos(c As Control) As String
        Return c.Controls.Cast(Of Control).Aggregate(c.Text, Function(s, x) s & " " & Textos(x))
    End Function

    Private Shared Function Abre(nombre As String) As Form
        Dim p = Principal()
        p.cargaFrm(nombre, p)
        Application.DoEvents()
        Return p.MdiChildren.Last(Function(m) m.GetType.Name = nombre)
    End Function

    Private Shared Function Control(f As Form, nombre As String) As Control
        Dim c = f.Controls.Find(nombre, True)
        Assert.True(c.Length > 0, nombre)
        Return c(0)
    End Function

    Private Shared Sub Escribe(f As Form, nombre As String, valor As String)
        Control(f, nombre).Text = valor
        Application.DoEvents()
    End Sub

    Private Shared Function Resultado(f As Form, grid As String) As DataTable
        Dim ds As Object = CType(Control(f, grid), Object).DataSource
        If TypeOf ds Is DataView Then Return CType(ds, DataView).ToTable
        Return CType(ds, DataTable)
    End Function

    ''' <summary>
    ''' A toolbar button as a click on it reaches the screen: through the tool strip's ItemClicked, which
    ''' PerformClick does not raise under Mono.
    ''' </summary>
    Private Shared Sub Pulsa(f As Form, item As String)
        Dim ts = CType(Control(f, "tsMenu"), ToolStrip)
        GetType(ToolStrip).GetMethod("OnItemClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ts, {New ToolStripItemClickedEventArgs(ts.Items(item))})
        Application.DoEvents()
    End Sub

    Private Shared Function Campo(f As Object, nombre As String) As Object
        Return f.GetType.GetField(nombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.IgnoreCase).GetValue(f)
    End Function

    ''' <summary>Opens the screen, types the flow, calculates from the toolbar and returns the models shown.</summary>
    Private Function Calcula(nombre As String, vzu As String, Optional despues As Action(Of Form) = Nothing) As DataTable
        Dim t = Vigila()
        Dim f As Form = Nothing
        Try
            f = Abre(nombre)
            Escribe(f, "txtVZU", vzu)
            Pulsa(f, "tsCalculo")
            Dim dt = Resultado(f, "dgModels")
            Assert.True(avisos.Count = 0, nombre & ": " & String.Join(" | ", avisos))
            Assert.NotNull(dt)
            Assert.True(dt.Rows.Count > 0, nombre)
            If despues IsNot Nothing Then despues(f)
            Return dt
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Each diffuser screen of the menu: the flow typed gives models of its product, each carrying that
    ''' flow, a pressure drop and a sound power.
    ''' </summary>
    <Theory>
    <InlineData("frmDQJ", "300", "DQJ-")>
    <InlineData("frmDQJF", "300", "DQJF-")>
    <InlineData("frmDQJSL", "300", "DQJSL-")>
    <InlineData("frmDQF", "300", "DQF-")>
    <InlineData("frmDHV", "300", "DHV-")>
    <InlineData("frmDQJAR", "300", "DQJAR-")>
    <InlineData("frmDQJSLC", "300", "DQJSLC-")>
    <InlineData("frmBDA", "300", "BDA-")>
    <InlineData("frmDO", "300", "DO-")>
    <InlineData("frmPIL", "300", "PIL-")>
    <InlineData("frm4DE", "300", "4DE-")>
    <InlineData("frm4DF", "300", "4DF-")>
    <InlineData("frmDBB", "150", "DBB-")>
    <InlineData("frmIKA", "300", "IKA-")>
    <InlineData("frmIGA", "600", "IGA-")>
    <InlineData("frmDSA", "300", "DSA-")>
    <InlineData("frmSARQP", "300", "SA")>
    <InlineData("frmQA", "300", "QA-")>
    <InlineData("frmWDA", "300", "WDA-")>
    <InlineData("frmSTV", "150", "STV-")>
    <InlineData("frmTVO", "150", "TVO-")>
    <InlineData("frmDSC", "300", "DSC-")>
    <InlineData("frmDSCP", "300", "DSC-")>
    <InlineData("frmDSCPLASTER", "300", "DSC-")>
    <InlineData("frmDSCCURV", "300", "DSCU-")>
    <InlineData("frmDSCXL", "300", "DSCXL-")>
    <InlineData("frmDSCXLS", "300", "DSCXLS-")>
    <InlineData("frmDSX", "300", "DSX-")>
    <InlineData("frmDSXL", "300", "DSXL-")>
    <InlineData("frmIDA", "300", "IDA-")>
    <InlineData("frmDAV", "300", "DAV-")>
    <InlineData("frmCDD", "300", "CDD-")>
    <InlineData("frmPUSH", "300", "PUSH-")>
    <InlineData("frmDSCL", "300", "DSCL-")>
    <InlineData("frmDSXW", "300", "DSXW-")>
    <InlineData("frmLWD", "300", "LWD-")>
    Public Sub Screen_CalculatesModelsForTheTypedFlow(nombre As String, vzu As String, codigo As String)
        Dim dt = Calcula(nombre, vzu)
        Assert.All(dt.Rows.Cast(Of DataRow), Sub(r)
                                                 Assert.Equal(CInt(vzu), CInt(r("VZU")))
                                                 Assert.True(CDbl(r("APT")) > 0)
                                                 Assert.True(CDbl(r("LWA")) > 0)
                                                 Assert.StartsWith(codigo, r("CODIGO").ToString)
                                             End Sub)
    End Sub

    ''' <summary>
    ''' SIA is one linear model: the length chosen and the flow typed give its drop and noise.
    ''' </summary>
    <Fact>
    Public Sub SIA_CalculatesTheLinearModelOfTheChosenLength()
        Dim dt = Calcula("frmSIA", "100")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(1000, CInt(dt.Rows(0)("L")))
        Assert.Equal("SIA-Z-01000", dt.Rows(0)("CODIGO").ToString)
        Assert.True(CDbl(dt.Rows(0)("APT")) > 0)
    End Sub

    ''' <summary>
    ''' DQJSL's BIM button: the model chosen, its code confirmed, reaches the file that the BIM host
    ''' named, with its code and flow.
    ''' </summary>
    <Fact>
    Public Sub DQJSL_BimExportsTheChosenModel()
        Dim salida = IO.Path.Combine(IO.Path.GetTempPath(), "bim" & Guid.NewGuid.ToString("N") & ".xml")
        Dim programa = GetType(frmContainer).Assembly.GetType("belvovia.catalogo.Program")
        programa.GetField("Server").SetValue(Nothing, salida)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each m As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If TypeOf m Is frmDifCode AndAlso m.Visible Then
                                       CType(Control(m, "btnAceptar"), Button).PerformClick()
                                   ElseIf m.Modal AndAlso m.Visible Then
                                       avisos.Add(Textos(m)) : m.Close()
                                   End If
                               Next
                           End Sub
        Try
            Calcula("frmDQJSL", "300", Sub(f)
                                           t.Start()
                                           Pulsa(f, "tsBIM")
                                       End Sub)
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
            Dim export = Xml.Linq.XDocument.Load(salida).Root
            Assert.StartsWith("DQJSL-", export.Element("orderCode").Value)
            Assert.Equal("300", export.Descendants("attribute").First(Function(a) a.Element("name").Value = "airFlow").Element("value").Value)
        Finally
            t.Stop()
            programa.GetField("Server").SetValue(Nothing, Nothing)
            If IO.File.Exists(salida) Then IO.File.Delete(salida)
        End Try
    End Sub

    ''' <summary>
    ''' A flow outside the limits of the product is refused with a message and no models.
    ''' </summary>
    <Fact>
    Public Sub FlowOutOfRange_IsRefusedWithAMessage()
        Dim t = Vigila()
        Dim f As Form = Nothing
        Try
            f = Abre("frmIGA")
            Escribe(f, "txtVZU", "60")
            Pulsa(f, "tsCalculo")
            Assert.Contains(avisos, Function(a) a.Contains("Vzu"))
            Dim dt = Resultado(f, "dgModels")
            Assert.True(dt Is Nothing OrElse dt.Rows.Count = 0)
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The limits window (Info) shows the calculator's ranges of the screen's boxes, ΔTk and Xkr
    ''' included.
    ''' </summary>
    <Fact>
    Public Sub Limits_ShowTheCalculatorsRanges()
        Dim f As Form = Abre("frmDQJ")
        Try
            Pulsa(f, "tsInfo")
            Dim modelo = CType(Campo(f, "iModel"), ZenlaTo.Difusores.IDQJ)
            Using limites = Principal().MdiChildren.OfType(Of frmLimitesNew).Last
                Assert.Equal(Format(modelo.AtkLim(1), "#0.00"), Control(limites, "txtAtkMax").Text)
                Assert.Equal(Format(modelo.XkrLim(0), "#0.00"), Control(limites, "txtXkrMin").Text)
                Assert.NotEqual(Format(0, "#0.00"), Control(limites, "txtAtkMax").Text)
            End Using
        Finally
            f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The data sheet shows the model chosen in the grid, and the store keeps and lists the model.
    ''' </summary>
    <Fact>
    Public Sub DataSheetAndStore_ShowAndKeepTheChosenModel()
        Calcula("frmDQJ", "300", Sub(f)
                                     Dim dt = CType(Campo(f, "dtModels"), DataTable)
                                     Dim fila = dt.DefaultView(0).Row
                                     Using ficha As New frmFichaDifusorCompleta(fila, "DQJ")
                                         ficha.Show()
                                         Application.DoEvents()
                                         Assert.Equal(fila("CODIGO").ToString, Control(ficha, "txtProducto").Text)
                                         Assert.Equal("300", Control(ficha, "txtVzu").Text)
                                     End Using
                                     Dim almacen = CType(Campo(f, "almacenDQJ"), clsDIFalmacen)
                                     almacen.cargaUno(fila)
                                     Using store As New frmAlmDif(almacen.getAlmacen, "DQJ", 0)
                                         store.Show()
                                         Application.DoEvents()
                                         Assert.Equal(1, almacen.getAlmacen.Rows.Count)
                                         Assert.Equal(fila("CODIGO").ToString, almacen.getAlmacen.Rows(0)("CODIGO").ToString)
                                     End Using
                                 End Sub)
    End Sub

    ''' <summary>The code dialog: OK writes the edited code into the line, Cancel leaves it and says no.</summary>
    <Fact>
    Public Sub CodeDialog_WritesTheCodeOnlyWhenAccepted()
        Dim dt As New DataTable
        dt.Columns.Add("CODIGO") : dt.Columns.Add("TEXTO")
        Dim l = dt.Rows.Add("DQJ-R-SR-Z-300", "diffuser")
        Using d As New frmDQJcode(l)
            d.Show()
            Control(d, "txtCodigo").Text = "DQJ-R-SR-Z-400"
            CType(Control(d, "btnAceptar"), Button).PerformClick()
            Assert.True(d.estado)
        End Using
        Assert.Equal("DQJ-R-SR-Z-400", l("CODIGO"))
        Using d As New frmDQJcode(l)
            d.Show()
            Control(d, "txtCodigo").Text = "X"
            CType(Control(d, "btnCancelar"), Button).PerformClick()
            Assert.False(d.estado)
        End Using
        Assert.Equal("DQJ-R-SR-Z-400", l("CODIGO"))
    End Sub

    ''' <summary>
    ''' ZMD (the screen with the old tool bar): the flow typed gives the model with its drop and
    ''' noise; the model saved as a line of the open project comes back, calculated again, when the
    ''' project window reopens the line.
    ''' </summary>
    <Fact>
    Public Sub ZMD_CalculatesAndItsProjectLineIsReopened()
        Dim reabierta As String = Nothing
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each m As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If Not (m.Modal AndAlso m.Visible) Then Continue For
                                   If TypeOf m Is frmZMD Then
                                       reabierta = Control(m, "txtVzu").Text & " " & Resultado(m, "dgSeleccion").Rows.Count
                                       m.Close()
                                   ElseIf TypeOf m Is frmProyectoLinea Then
                                       CType(Control(m, "btnAceptar"), Button).PerformClick()
                                   Else
                                       avisos.Add(Textos(m))
                                       m.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Dim f As Form = Nothing
        Dim pro As clsProyecto = Nothing
        Dim id As Integer = 0
        Try
            f = Abre("frmZMD")
            Dim barra = CType(Control(f, "tbTecnico"), ToolBar)
            Dim boton = Sub(i As Integer)
                            GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.Instance Or BindingFlags.NonPublic).
                                Invoke(barra, {New ToolBarButtonClickEventArgs(barra.Buttons(i))})
                            Application.DoEvents()
                        End Sub
            Escribe(f, "txtVzu", "300")
            boton(2)
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
            Dim dt = Resultado(f, "dgSeleccion")
            Assert.Equal(1, dt.Rows.Count)
            Assert.Equal("ZMD-100", dt.Rows(0)("TIPO").ToString)
            Assert.True(CDbl(dt.Rows(0)("APT")) > 0)
            Assert.True(CDbl(dt.Rows(0)("LWA")) > 0)

            pro = New clsProyecto(belvovia.controles.superFrm.disco)
            pro.FichaCab(0, New Date(2026, 3, 1), "ZMD " & Guid.NewGuid.ToString("N"), "", "", "", "", "", "", "", "", "",
                         "", "", "", "", "", "", "", "", "", "", "", "", "", "")
            id = CInt(pro.setCabecera(0))
            frmContainer.ProActID = id
            boton(9)
            Dim lineas = New clsLineas(belvovia.controles.superFrm.disco).lineasProyecto(id)
            Assert.Equal(1, lineas.Rows.Count)
            Assert.Equal("ZMD", CStr(lineas.Rows(0)("Grupo")))
            f.Dispose() : f = Nothing

            Dim proyecto As New frmProyecto With {.MdiParent = Principal()}
            proyecto.Show()
            Application.DoEvents()
            CType(Control(proyecto, "dglINEAS"), DataGrid).CurrentRowIndex = 0
            Dim tb = CType(Control(proyecto, "tbLineas"), ToolBar)
            GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.Instance Or BindingFlags.NonPublic).
                Invoke(tb, {New ToolBarButtonClickEventArgs(tb.Buttons(0))})
            Application.DoEvents()
            proyecto.Dispose()
            Assert.Equal("300 1", reabierta)
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
            If id > 0 Then pro.delProyecto(id)
            frmContainer.ProActID = 0
        End Try
    End Sub

    ''' <summary>
    ''' ZMD's data sheet: the model calculated from flow, throw and cooling drop carries its code,
    ''' and the sheet draws its air jet from those values.
    ''' </summary>
    <Fact>
    Public Sub ZMD_DataSheetShowsTheCodeAndDrawsTheAirJet()
        Dim t = Vigila()
        Dim f As Form = Nothing
        Try
            f = Abre("frmZMD")
            Escribe(f, "txtVzu", "300")
            Escribe(f, "txtX", "2")
            Escribe(f, "txtAtoK", "6")
            Dim barra = CType(Control(f, "tbTecnico"), ToolBar)
            GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.Instance Or BindingFlags.NonPublic).
                Invoke(barra, {New ToolBarButtonClickEventArgs(barra.Buttons(2))})
            Application.DoEvents()
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
            Dim fila = Resultado(f, "dgSeleccion").Rows(0)
            Assert.Equal("ZMD-100", fila("CODIGO").ToString)
            Using ficha As New frmFichaDifusorCompleta(fila, "ZMD")
                ficha.Show()
                Application.DoEvents()
                Assert.Equal("ZMD-100", Control(ficha, "txtProducto").Text)
                Assert.NotNull(CType(Control(ficha, "picVena"), PictureBox).Image)
            End Using
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' A line of the DQJSL screen or of a screen built on it (DQJAR with its own group, SIA whose
    ''' rows carry no code parts, TVO through STV), saved to the open project with the toolbar's
    ''' line button and reopened from the project window through its group: the screen comes back
    ''' with the line's flow and calculates it again.
    ''' </summary>
    <Theory>
    <InlineData("frmDQJSL", "DQJSL", "300")>
    <InlineData("frmDQJAR", "DQJAR", "300")>
    <InlineData("frmTVO", "TVO", "150")>
    <InlineData("frmSIA", "SIA", "100")>
    Public Sub DQJSLFamily_ProjectLineIsSavedAndReopened(nombre As String, grupo As String, vzu As String)
        Dim reabierta As String = Nothing
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each m As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If Not m.Visible Then Continue For
                                   If TypeOf m Is belvovia.controles.frmAvisoNw Then
                                       avisos.Add(Textos(m)) : m.DialogResult = DialogResult.OK : m.Close()
                                   ElseIf TypeOf m Is frmProyectoLinea OrElse TypeOf m Is frmDQJSLcode Then
                                       CType(Control(m, "btnAceptar"), Button).PerformClick()
                                   ElseIf m.Modal AndAlso m.GetType.Name = nombre Then
                                       reabierta = Control(m, "txtVZU").Text & If(Resultado(m, "dgModels")?.Rows.Count > 0, " calculated", " empty")
                                       m.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Dim f As Form = Nothing
        Dim pro As clsProyecto = Nothing
        Dim id As Integer = 0
        Try
            f = Abre(nombre)
            Escribe(f, "txtVZU", vzu)
            Pulsa(f, "tsCalculo")
            pro = New clsProyecto(belvovia.controles.superFrm.disco)
            pro.FichaCab(0, New Date(2026, 3, 1), "DQJSL " & Guid.NewGuid.ToString("N"), "", "", "", "", "", "", "", "", "",
                         "", "", "", "", "", "", "", "", "", "", "", "", "", "")
            id = CInt(pro.setCabecera(0))
            frmContainer.ProActID = id
            Pulsa(f, "tsProyecto")
            Dim lineas = New clsLineas(belvovia.controles.superFrm.disco).lineasProyecto(id)
            Assert.Equal(grupo, CStr(lineas.Rows.Cast(Of DataRow).Single()("Grupo")))
            f.Dispose() : f = Nothing

            Dim proyecto As New frmProyecto With {.MdiParent = Principal()}
            proyecto.Show()
            Application.DoEvents()
            CType(Control(proyecto, "dglINEAS"), DataGrid).CurrentRowIndex = 0
            Dim tb = CType(Control(proyecto, "tbLineas"), ToolBar)
            GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.Instance Or BindingFlags.NonPublic).
                Invoke(tb, {New ToolBarButtonClickEventArgs(tb.Buttons(0))})
            Application.DoEvents()
            proyecto.Close() : proyecto.Dispose()
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
            Assert.Equal(vzu & " calculated", reabierta)
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
            If id > 0 Then pro.delProyecto(id)
            frmContainer.ProActID = 0
        End Try
    End Sub
End Class
