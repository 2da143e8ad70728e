Imports belvovia.catalogo
Imports Xunit

''' <summary>
''' The diffuser screens, opened from the main window as its menu opens them (cargaFrm), driven
''' through their own handlers: a flow typed, calculate, the models read from the grid.
''' </summary>
Public Class DiffuserScreensTests
    Inherits Pantallas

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
        Try
            Calcula("frmDQJSL", "300", Sub(f) Pulsa(f, "tsBIM"))
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
            Dim export = Xml.Linq.XDocument.Load(salida).Root
            Assert.StartsWith("DQJSL-", export.Element("orderCode").Value)
            Assert.Equal("300", export.Descendants("attribute").First(Function(a) a.Element("name").Value = "airFlow").Element("value").Value)
        Finally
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
            Dim modelo = Campo(Of ZenlaTo.Difusores.IDQJ)(f, "iModel")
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
                                     Dim dt = Campo(Of DataTable)(f, "dtModels")
                                     Dim fila = dt.DefaultView(0).Row
                                     Using ficha As New frmFichaDifusorCompleta(fila, "DQJ")
                                         ficha.Show()
                                         Application.DoEvents()
                                         Assert.Equal(fila("CODIGO").ToString, Control(ficha, "txtProducto").Text)
                                         Assert.Equal("300", Control(ficha, "txtVzu").Text)
                                     End Using
                                     Dim almacen = Campo(Of clsDIFalmacen)(f, "almacenDQJ")
                                     almacen.cargaUno(fila)
                                     Using store As New frmAlmDif(almacen.getAlmacen, "DQJ", 0)
                                         store.Show()
                                         Application.DoEvents()
                                         Assert.Equal(1, almacen.getAlmacen.Rows.Count)
                                         Assert.Equal(fila("CODIGO").ToString, almacen.getAlmacen.Rows(0)("CODIGO").ToString)
                                     End Using
                                 End Sub)
    End Sub

    ''' <summary>
    ''' A toolbar item pushed into the overflow (as a long filter text pushes Exit there): its click,
    ''' which Mono raises on the overflow's drop-down, runs the screen's handler and closes it.
    ''' </summary>
    <Fact>
    Public Sub OverflowItem_RunsTheScreensHandler()
        Dim f = Abre("frmDQJ")
        Dim ts = CType(Control(f, "tsMenu"), ToolStrip)
        ts.Items("tsSalir").Overflow = ToolStripItemOverflow.Always
        ts.PerformLayout()
        GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
            Invoke(ts.OverflowButton.DropDown, {New ToolStripItemClickedEventArgs(ts.Items("tsSalir"))})
        Application.DoEvents()
        Assert.True(f.IsDisposed)
    End Sub

    ''' <summary>The code dialog: OK writes the edited code into the line, Cancel leaves it and says no.</summary>
    <Fact>
    Public Sub CodeDialog_WritesTheCodeOnlyWhenAccepted()
        CodigoSoloAlAceptar(Function(l) New frmDQJcode(l), "DQJ-R-SR-Z-300", "DQJ-R-SR-Z-400", "diffuser")
    End Sub

    ''' <summary>
    ''' ZMD (the screen with the old tool bar): the flow typed gives the model with its drop and
    ''' noise; the model saved as a line of the open project comes back, calculated again, when the
    ''' project window reopens the line.
    ''' </summary>
    <Fact>
    Public Sub ZMD_CalculatesAndItsProjectLineIsReopened()
        Dim t = Vigila()
        Dim f As Form = Nothing
        Dim id As Integer = 0
        Try
            f = Abre("frmZMD")
            Escribe(f, "txtVzu", "300")
            Boton(f, "tbTecnico", 2)
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
            Dim dt = Resultado(f, "dgSeleccion")
            Assert.Equal(1, dt.Rows.Count)
            Assert.Equal("ZMD-100", dt.Rows(0)("TIPO").ToString)
            Assert.True(CDbl(dt.Rows(0)("APT")) > 0)
            Assert.True(CDbl(dt.Rows(0)("LWA")) > 0)

            id = NuevoProyecto("ZMD")
            Boton(f, "tbTecnico", 9)
            Dim lineas = LineasProyecto(id)
            Assert.Equal(1, lineas.Rows.Count)
            Assert.Equal("ZMD", CStr(lineas.Rows(0)("Grupo")))
            f.Dispose() : f = Nothing

            Dim vista = Reabre("frmZMD", Function(m) Control(m, "txtVzu").Text & " " & Resultado(m, "dgSeleccion").Rows.Count)
            Assert.Equal("300 1", Assert.Single(vista))
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
            BorraProyecto(id)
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
            Boton(f, "tbTecnico", 2)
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
        Dim vista = LineaReabierta(nombre, grupo, vzu, Function(m) Control(m, "txtVZU").Text & If(Resultado(m, "dgModels")?.Rows.Count > 0, " calculated", " empty"))
        Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
        Assert.Equal(vzu & " calculated", Assert.Single(vista))
    End Sub

    ''' <summary>
    ''' A WDA line of another deflector than the first, saved to the open project and reopened from
    ''' the project window: the screen comes back with that deflector.
    ''' </summary>
    <Fact>
    Public Sub WDA_ProjectLineKeepsItsDeflector()
        Dim vista = LineaReabierta("frmWDA", "WDA", "300", Function(m) Control(m, "cmbDeflector").Text,
                                   Sub(f) CType(Control(f, "cmbDeflector"), ComboBox).SelectedValue = "1")
        Assert.Equal("DS1", Assert.Single(vista))
    End Sub

    ''' <summary>
    ''' The WDA curve window (menu 3300) offers the sizes of its curve table only, and hands the flow,
    ''' x, y and the mode's ΔtK or ΔtH to the WDA calculator: cooling gives the drop for a throw and
    ''' the throw for a drop, isothermal and heating the vmax at the throw.
    ''' </summary>
    <Theory>
    <InlineData("chkIsotermo", "400", "3", "0", "0", "3,00", "0,00", "vmax = 0,30")>
    <InlineData("chkIsotermo", "600", "3", "0", "0", "3,00", "0,00", "vmax = 0,45")>
    <InlineData("chkFrio", "400", "3", "0", "6", "3,00", "1,00", "vmax = 0,30")>
    <InlineData("chkFrio", "400", "3", "0", "8", "3,00", "1,33", "vmax = 0,30")>
    <InlineData("chkFrio", "400", "0", "2", "6", "4,25", "2,00", "vmax = 0,21")>
    <InlineData("chkCalor", "400", "3", "0", "8", "3,00", "0,00", "vmax = 0,30")>
    <InlineData("chkCalor", "400", "2", "0", "8", "2,00", "0,00", "vmax = 0,45")>
    Public Sub WDACurve_HandsItsInputsToTheCalculator(modo As String, vzu As String, x As String, y As String, at As String, laX As String, laY As String, vmax As String)
        Dim f = CType(Abre("frmWDACurva"), frmWDACurva)
        Try
            Assert.Equal({"125", "160", "200", "250"}, CType(Control(f, "txtNW"), ComboBox).Items.Cast(Of String))
            Escribe(f, "txtVzu", vzu) : Escribe(f, "txtX", x) : Escribe(f, "txtY", y)
            Escribe(f, "txtAtk", at) : Escribe(f, "txtAth", at)
            CType(Control(f, modo), RadioButton).Checked = True
            Llama(f, "Calcula")
            Assert.Equal({laX, laY}, {f.laX, f.laY})
            Assert.Contains(vmax, Control(f, "lblResultado").Text)
        Finally
            f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' A DQJ line of a supply air jet: its code carries the jet chosen, and the project window
    ''' reopens the line with that jet and calculates it again.
    ''' </summary>
    <Theory>
    <InlineData("A")>
    <InlineData("B")>
    Public Sub DQJ_ProjectLineKeepsItsAirJet(vena As String)
        Dim vista = LineaReabierta("frmDQJ", "DQJ-Q-SR", "300",
                                   Function(m) CStr(CType(Control(m, "cmbVena"), ComboBox).SelectedValue) & " " & Resultado(m, "dgModels")?.Rows(0)("CODIGO").ToString,
                                   Sub(f) CType(Control(f, "cmbVena"), ComboBox).SelectedValue = vena)
        Assert.Matches("^" & vena & " DQJ-.*-" & vena & "-SM-A0$", Assert.Single(vista))
    End Sub

    ''' <summary>
    ''' A model double-clicked into the store (after the question) and the store opened from the
    ''' toolbar: frmAlmDif lists it with its size under the title of the product's family.
    ''' </summary>
    <Theory>
    <InlineData("frmDQJF", "300", "NW", "Square ceiling diffusers")>
    <InlineData("frmSIA", "100", "L", "Square swirl diffusers")>
    <InlineData("frmDSCL", "300", "L", "Linear slot diffusers")>
    <InlineData("frmDSCXL", "300", "L", "Linear slot diffusers")>
    <InlineData("frmDSCXLS", "300", "L", "Linear slot diffusers")>
    <InlineData("frmIGA", "600", "NW", "Ceiling diffusers")>
    <InlineData("frmLWD", "300", "L", "Linear diffusers")>
    Public Sub Store_ListsTheModelWithItsSizeUnderItsTitle(nombre As String, vzu As String, tamano As String, titulo As String)
        Calcula(nombre, vzu, Sub(f)
                                 respuesta = DialogResult.Yes
                                 DobleClic(CType(Control(f, "dgModels"), DataGridView), 1, 0)
                                 respuesta = DialogResult.OK
                                 Pulsa(f, "tsAlmacen")
                                 Using store = Application.OpenForms.OfType(Of frmAlmDif).Single
                                     Dim lineas = CType(Control(store, "dgModels"), DataGridView)
                                     Assert.Equal(1, lineas.Rows.Count)
                                     Assert.Equal(Resultado(f, "dgModels").Rows(0)(tamano).ToString, lineas.Rows(0).Cells(tamano).Value.ToString)
                                     Assert.Equal(titulo, Control(store, "miTitulo").Text)
                                 End Using
                             End Sub)
    End Sub

    ''' <summary>
    ''' Two lines stored, the second chosen in the store and its delete button pressed: the question
    ''' names that line, and the answer Yes removes it and keeps the first (diffuser, grille and
    ''' regulator stores).
    ''' </summary>
    <Theory>
    <InlineData("frmDQJ", "dgModels", "300", Nothing)>
    <InlineData("frmKG", "dgModels", "300", Nothing)>
    <InlineData("frmVARS", "dgSeleccion", "600", "100")>
    Public Sub Store_DeletesTheLineItNames(nombre As String, grid As String, vzu As String, apt As String)
        Dim t = Vigila()
        Dim f As Form = Nothing
        Dim store As Form = Nothing
        Try
            f = Abre(nombre)
            Escribe(f, "txtVZU", vzu)
            If apt IsNot Nothing Then Escribe(f, "txtApt", apt)
            Pulsa(f, "tsCalculo")
            respuesta = DialogResult.Yes
            DobleClic(CType(Control(f, grid), DataGridView), 1, 0)
            DobleClic(CType(Control(f, grid), DataGridView), 1, 0)
            Dim antes = Application.OpenForms.Cast(Of Form).ToList
            Pulsa(f, "tsAlmacen")
            store = Application.OpenForms.Cast(Of Form).Except(antes).Single
            Dim lineas = CType(Control(store, "dgModels"), DataGridView)
            Assert.Equal(2, lineas.Rows.Count)
            lineas.CurrentCell = lineas.Rows(1).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
            avisos.Clear()
            Pulsa(store, "tsBorrar")
            Assert.Contains("Line: 2", Assert.Single(avisos))
            Assert.Equal(1, lineas.Rows.Count)
            Assert.Equal("1", CType(lineas.DataSource, DataTable).Rows(0)("ID").ToString)
        Finally
            t.Stop()
            If store IsNot Nothing Then store.Dispose()
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Sub
End Class
