Imports System.Reflection
Imports belvovia.catalogo
Imports Unity
Imports Xunit

''' <summary>
''' The grille, shutter, combi and mino screens, opened from the main window as its menu opens
''' them (cargaFrm), driven through their own handlers: a flow typed, calculate, the models read
''' from the grid.
''' </summary>
Public Class GrilleScreensTests

    Private Shared contenedor As frmContainer
    Private ReadOnly avisos As New List(Of String)
    ''' <summary>The screen that the project window reopens as a dialog, read and closed by Vigila.</summary>
    Private reabierta As String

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
                                   ElseIf TypeOf f Is frmProyectoLinea AndAlso f.Visible Then
                                       CType(Control(f, "btnAceptar"), Button).PerformClick()
                                   ElseIf f.Modal AndAlso f.Visible AndAlso f.GetType.Name = reabierta Then
                                       Dim grid = If(f.Controls.Find("dgSeleccion", True).Length > 0, "dgSeleccion", "dgModels")
                                       Dim dt = Resultado(f, grid)
                                       avisos.Add(reabierta & ": VZU=" & Control(f, "txtVzu").Text & " filas=" & If(dt Is Nothing, 0, dt.Rows.Count))
                                       f.Close()
                                   ElseIf f.Modal AndAlso f.Visible AndAlso f.GetType.Name.EndsWith("code") Then
                                       CType(Control(f, "btnAceptar"), Button).PerformClick()
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    Private Shared Function Textos(c As Control) As String
        Return c.Controls.Cast(Of Control).Aggregate(c.Text, Function(s, h) s & " " & Textos(h))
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

    ''' <summary>A click on a toolbar button: under Mono PerformClick does not raise the bar's ItemClicked.</summary>
    Private Shared Sub Pulsa(f As Form, item As String)
        Dim ts = CType(Control(f, "tsMenu"), ToolStrip)
        GetType(ToolStrip).GetMethod("OnItemClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ts, {New ToolStripItemClickedEventArgs(ts.Items(item))})
        Application.DoEvents()
    End Sub

    ''' <summary>Calls a method of the screen, also one that a base screen (frmRF) declares as Private.</summary>
    Private Shared Sub Llama(f As Form, metodo As String)
        Dim t As Type = f.GetType
        While t.GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly) Is Nothing
            t = t.BaseType
        End While
        t.GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly).Invoke(f, Nothing)
        Application.DoEvents()
    End Sub

    Private Shared Function Resultado(f As Form, grid As String) As DataTable
        Dim ds As Object = CType(Control(f, grid), Object).DataSource
        If TypeOf ds Is DataView Then Return CType(ds, DataView).ToTable
        Return CType(ds, DataTable)
    End Function

    ''' <summary>Opens the screen, types the flow, calculates and returns the models shown.</summary>
    Private Function Calcula(nombre As String, caja As String, vzu As String, grid As String, toolbar As Boolean, Optional otraCaja As String = Nothing) As DataTable
        Dim t = Vigila()
        Dim f As Form = Nothing
        Try
            f = Abre(nombre)
            Escribe(f, caja, vzu)
            If otraCaja IsNot Nothing Then Escribe(f, otraCaja, vzu)
            If toolbar Then Pulsa(f, "tsCalculo") Else Llama(f, "Calcula")
            Dim dt = Resultado(f, grid)
            Assert.True(avisos.Count = 0, nombre & ": " & String.Join(" | ", avisos))
            Assert.NotNull(dt)
            Assert.True(dt.Rows.Count > 0, nombre)
            Return dt
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Function

    ''' <summary>The GalvaVia grilles: each model row carries the typed flow and a code.</summary>
    <Theory>
    <InlineData("frmKG")>
    <InlineData("frmLK")>
    Public Sub GalvaViaGrille_CalculatesModelsForTheTypedFlow(nombre As String)
        Dim dt = Calcula(nombre, "txtVZU", "300", "dgModels", True)
        Assert.All(dt.Rows.Cast(Of DataRow), Sub(r)
                                                 Assert.Equal(300, CInt(r("VZU")))
                                                 Assert.False(String.IsNullOrEmpty(r("CODIGO").ToString))
                                             End Sub)
    End Sub

    ''' <summary>The RF-generation screens: FD grilles from the menu (the calculator names them FG-D-M), and the UK shutter.</summary>
    <Theory>
    <InlineData("frmFDW", "FG-D-M", "300")>
    <InlineData("frmUK", "UK", "1000")>
    Public Sub RFGeneration_CalculatesTheModelOfTheScreen(nombre As String, tipo As String, vzu As String)
        Dim dt = Calcula(nombre, "txtVzu", vzu, "dgSeleccion", False)
        Assert.All(dt.Rows.Cast(Of DataRow), Sub(r) Assert.Equal(tipo, r("TIPO").ToString))
    End Sub

    ''' <summary>The combi starts on supply and extract together ("C"), which asks for both flows.</summary>
    <Fact>
    Public Sub Combi_PIL_CalculatesSizesForTheSupplyFlow()
        Dim dt = Calcula("frmCOMBIPIL", "txtVzu", "300", "dgModels", True, "txtVab")
        Assert.All(dt.Rows.Cast(Of DataRow), Sub(r) Assert.Equal(300, CInt(r("VZU"))))
    End Sub

    <Theory>
    <InlineData("frmMINODSX")>
    <InlineData("frmMINOPAB")>
    Public Sub Mino_CalculatesSizesOfTheChosenType(nombre As String)
        Dim dt = Calcula(nombre, "txtVZU", "100", "dgModels", True)
        Assert.All(dt.Rows.Cast(Of DataRow), Sub(r) Assert.Equal(nombre.Substring(3), r("TIPO").ToString))
    End Sub

    ''' <summary>The code dialog: OK writes the edited code into the line, Cancel leaves it and says no.</summary>
    <Fact>
    Public Sub CodeDialog_WritesTheCodeOnlyWhenAccepted()
        Dim dt As New DataTable
        dt.Columns.Add("CODIGO") : dt.Columns.Add("TEXTO")
        Dim l = dt.Rows.Add("KG-Q-08", "grille")
        Using d As New frmKGcode(l)
            d.Show()
            Control(d, "txtCodigo").Text = "KG-Q-15"
            CType(Control(d, "btnAceptar"), Button).PerformClick()
            Assert.True(d.estado)
        End Using
        Assert.Equal("KG-Q-15", l("CODIGO"))
        Using d As New frmKGcode(l)
            d.Show()
            Control(d, "txtCodigo").Text = "X"
            CType(Control(d, "btnCancelar"), Button).PerformClick()
            Assert.False(d.estado)
        End Using
        Assert.Equal("KG-Q-15", l("CODIGO"))
    End Sub

    ''' <summary>
    ''' The filter box FKF: the airflow typed gives each size's pressure drop, the filters checked
    ''' restrict the models, and the row chosen becomes the box and filter codes of the data sheet.
    ''' </summary>
    <Fact>
    Public Sub FilterBox_CalculatesThePressureDropOfTheCheckedFilters_AndTheChosenRowGivesTheCodes()
        Dim t = Vigila()
        Dim f As Form = Nothing
        Try
            f = Abre("frmFKF")
            Escribe(f, "txtVZU", "600")
            CType(Control(f, "btnUXAH13"), CheckBox).Checked = True
            CType(Control(f, "btnCalculoFil"), Button).PerformClick()
            Application.DoEvents()
            Dim dt = Resultado(f, "dgModels")
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
            Assert.True(dt.Rows.Count > 0)
            Assert.All(dt.Rows.Cast(Of DataRow), Sub(r)
                                                     Assert.Equal("UXA-H13", r("FILTRO").ToString)
                                                     Assert.Equal(600, CInt(r("VZU")))
                                                     Assert.True(CDbl(r("APT")) > 0)
                                                 End Sub)
            Dim g = CType(Control(f, "dgModels"), DataGridView)
            g.CurrentCell = g.Rows(0).Cells(0)
            Application.DoEvents()
            Assert.StartsWith("FKF-", Control(f, "lblFKFcode").Text)
            Assert.Equal("FIL-FKF-UXA-H13", Control(f, "lblFILcode").Text)
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' SPB: the water side and the dew point of the values typed, kept in the store.
    ''' </summary>
    <Fact>
    Public Sub SPB_WorksOutTheCoolingPowerAndKeepsTheLineInTheStore()
        Dim t = Vigila()
        Dim f As Form = Nothing
        Try
            f = Abre("frmSPB")
            For Each v In {("txtMODELO", "SPB"), ("txtL", "1200"), ("txtH", "600"), ("txtTraum_f", "26"), ("txtHr_f", "50"),
                           ("txtTew_f", "16"), ("txtTsw_f", "19"), ("txtVw_f", "200")}
                Escribe(f, v.Item1, v.Item2)
            Next
            Pulsa(f, "tsCalculo")
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
            ' 200 l/h warmed by 3 K: 200 / 3600 * 4186 * 3 = 698 W; air at 26 ºC and 50 % has its dew point at 14.8 ºC.
            Assert.Equal("698", Control(f, "rQk_f").Text)
            Assert.Equal(14.8, CDbl(Control(f, "rPr_f").Text), 1)
            Dim almacen = CType(f.GetType.GetField("almacenSPB", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), clsSPBalmacen)
            Assert.Equal("SPB-1200-600", almacen.getAlmacen.Rows(0)("CODIGO").ToString)
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Sub

    ''' <summary>The RF-generation data sheet: the line carries no code, the sheet shows the one its store makes.</summary>
    <Fact>
    Public Sub RFGeneration_DataSheetShowsTheCodeOfTheLine()
        Dim t = Vigila()
        Dim f As Form = Nothing
        Try
            f = Abre("frmRF")
            Escribe(f, "txtVzu", "300")
            Llama(f, "Calcula")
            Dim tb = CType(Control(f, "tbTecnico"), ToolBar)
            GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.Instance Or BindingFlags.NonPublic).
                Invoke(tb, {New ToolBarButtonClickEventArgs(tb.Buttons(10))})
            Application.DoEvents()
            Dim ficha = Application.OpenForms.OfType(Of frmFichaREJ).Single
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
            Assert.Equal("RF", Control(ficha, "txtCodigo").Text)
            Assert.Contains("H= ", Control(ficha, "txtTexto").Text)
            ficha.Dispose()
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Close() : f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' A shutter line (frmALA from the menu, frmUK: the RF-generation screen) saved to the open
    ''' project with the toolbar's line button under its article code, and reopened from the
    ''' project window: the screen comes back with the flow and calculates the line's size again.
    ''' </summary>
    <Theory>
    <InlineData("frmALA", "ALA", "ALA", "400")>
    <InlineData("frmUK", "UK", "UEK", "900")>
    Public Sub Shutter_ProjectLineIsSavedAndReopened(nombre As String, grupo As String, articulo As String, vzu As String)
        Dim t = Vigila()
        Dim f As Form = Nothing
        Dim pro As clsProyecto = Nothing
        Dim id As Integer = 0
        Try
            ' The data folder (disco) is known once the main window has started.
            If nombre = "frmALA" Then
                Principal().fALA(New ToolStripMenuItem With {.Name = "frmALA,ALA"}, EventArgs.Empty)
                Application.DoEvents()
                f = Principal().MdiChildren.Last(Function(m) TypeOf m Is frmALA)
            Else
                f = Abre(nombre)
            End If
            Escribe(f, "txtVzu", vzu)
            Llama(f, "Calcula")
            pro = New clsProyecto(belvovia.controles.superFrm.disco)
            pro.FichaCab(0, New Date(2026, 3, 1), "Shutters " & Guid.NewGuid.ToString("N"), "", "", "", "", "", "", "", "", "",
                         "", "", "", "", "", "", "", "", "", "", "", "", "", "")
            id = CInt(pro.setCabecera(0))
            frmContainer.ProActID = id
            Dim tb = CType(Control(f, "tbTecnico"), ToolBar)
            GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.Instance Or BindingFlags.NonPublic).
                Invoke(tb, {New ToolBarButtonClickEventArgs(tb.Buttons(9))})
            Application.DoEvents()
            Dim lineas = New clsLineas(belvovia.controles.superFrm.disco).lineasProyecto(id)
            Assert.Equal(1, lineas.Rows.Count)
            Assert.Equal(grupo, CStr(lineas.Rows(0)("Grupo")))
            Assert.Equal(articulo, CStr(lineas.Rows(0)("Articulo")))
            f.Dispose() : f = Nothing

            avisos.Clear()
            reabierta = nombre
            Dim proyecto As New frmProyecto With {.MdiParent = Principal()}
            proyecto.Show()
            Application.DoEvents()
            CType(Control(proyecto, "dglINEAS"), DataGrid).CurrentRowIndex = 0
            Dim tl = CType(Control(proyecto, "tbLineas"), ToolBar)
            GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.Instance Or BindingFlags.NonPublic).
                Invoke(tl, {New ToolBarButtonClickEventArgs(tl.Buttons(0))})
            Application.DoEvents()
            proyecto.Dispose()
            Assert.Contains(avisos, Function(a) a.StartsWith(nombre & ": VZU=" & vzu & " filas=") AndAlso Not a.EndsWith("filas=0"))
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
            If id > 0 Then pro.delProyecto(id)
            frmContainer.ProActID = 0
        End Try
    End Sub

    ''' <summary>
    ''' A line saved to the open project with the toolbar's line button and reopened from the
    ''' project window: the screen comes back with the line's flow and calculates it again.
    ''' </summary>
    <Theory>
    <InlineData("frmWGA", "WGA", "300")>
    <InlineData("frmKWBx", "KWB", "300")>
    <InlineData("frmCOMBIDSC", "COMBIDSC", "300")>
    <InlineData("frmMINOPAB", "MINOPAB", "100")>
    Public Sub ProjectLineIsSavedAndReopened(nombre As String, grupo As String, vzu As String)
        Dim t = Vigila()
        Dim f As Form = Nothing
        Dim pro As clsProyecto = Nothing
        Dim id As Integer = 0
        Try
            f = Abre(nombre)
            Escribe(f, "txtVZU", vzu)
            If f.Controls.Find("txtVAB", True).Any(Function(c) c.Enabled) Then Escribe(f, "txtVAB", vzu)
            Pulsa(f, "tsCalculo")
            Assert.True(avisos.Count = 0, nombre & ": " & String.Join(" | ", avisos))
            pro = New clsProyecto(belvovia.controles.superFrm.disco)
            pro.FichaCab(0, New Date(2026, 3, 1), "Lines " & Guid.NewGuid.ToString("N"), "", "", "", "", "", "", "", "", "",
                         "", "", "", "", "", "", "", "", "", "", "", "", "", "")
            id = CInt(pro.setCabecera(0))
            frmContainer.ProActID = id
            Pulsa(f, "tsProyecto")
            Dim lineas = New clsLineas(belvovia.controles.superFrm.disco).lineasProyecto(id)
            Assert.Equal(grupo, CStr(lineas.Rows.Cast(Of DataRow).Single()("Grupo")))
            f.Close() : f.Dispose() : f = Nothing

            avisos.Clear()
            reabierta = nombre
            Dim proyecto As New frmProyecto With {.MdiParent = Principal()}
            proyecto.Show()
            Application.DoEvents()
            CType(Control(proyecto, "dglINEAS"), DataGrid).CurrentRowIndex = 0
            Dim tl = CType(Control(proyecto, "tbLineas"), ToolBar)
            GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.Instance Or BindingFlags.NonPublic).
                Invoke(tl, {New ToolBarButtonClickEventArgs(tl.Buttons(0))})
            Application.DoEvents()
            proyecto.Close() : proyecto.Dispose()
            Assert.Contains(avisos, Function(a) a.StartsWith(nombre & ": VZU=" & vzu & " filas=") AndAlso Not a.EndsWith("filas=0"))
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
            If id > 0 Then pro.delProyecto(id)
            frmContainer.ProActID = 0
        End Try
    End Sub

    ''' <summary>
    ''' A filter unit with a diffuser: the diffuser button hands over from PIL to DQJ (and on to DAV,
    ''' which needs its own regime), each worked out for the unit's size and flow; the diffuser
    ''' chosen puts its code and pressure drop into the unit's row and total.
    ''' </summary>
    <Theory>
    <InlineData("DQJ", "btnFPIL btnFPIL")>
    <InlineData("DAV", "btnFPIL btnFPIL btnFDQJ")>
    Public Sub FilterBox_DiffuserChosenForTheUnitCarriesItsCodeAndPressureDrop(familia As String, botones As String)
        Dim t = Vigila()
        Dim f As Form = Nothing
        Try
            f = Abre("frmFKF")
            Escribe(f, "txtVZU", "600")
            CType(Control(f, "btnCalculoFil"), Button).PerformClick()
            Application.DoEvents()
            Dim g = CType(Control(f, "dgModels"), DataGridView)
            g.CurrentCell = g.Rows(g.Rows.Count - 1).Cells(0)
            Dim unidad = CType(g.DataSource, DataTable).DefaultView(g.CurrentRow.Index).Row
            For Each b In botones.Split(" "c) : CType(Control(f, b), Button).PerformClick() : Next
            Dim d = CType(Control(f, "dg" & familia), DataGridView)
            Assert.True(d.Rows.Count > 0)
            Assert.All(CType(d.DataSource, DataTable).Rows.Cast(Of DataRow), Sub(r) Assert.True(CInt(r("NW")) <= CInt(unidad("NW"))))
            d.CurrentCell = d.Rows(0).Cells(0)
            Application.DoEvents()
            Dim dif = CType(d.DataSource, DataTable).DefaultView(0).Row
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
            Assert.StartsWith(familia & "-Q-", unidad("CODIGO_DIFUSOR").ToString)
            Assert.Equal(dif("CODIGO").ToString, Control(f, $"lblF{familia}code").Text)
            Assert.True(CDbl(dif("APT")) > 0)
            Assert.Equal(CDbl(dif("APT")), CDbl(unidad("APTDIFUSOR")))
            Assert.Equal(CDbl(unidad("APT")) + CDbl(dif("APT")), CDbl(Control(f, "rAptTotal").Text))
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Sub
End Class
