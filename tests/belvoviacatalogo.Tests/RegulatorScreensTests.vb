Imports System.Reflection
Imports belvovia.catalogo
Imports Unity
Imports Xunit

''' <summary>
''' The regulator screens, opened from the main window as its menu opens them (cargaFrm), driven
''' through their own handlers: inputs typed, calculate, a model read from the grid.
''' </summary>
Public Class RegulatorScreensTests

    Private Shared contenedor As frmContainer
    Private ReadOnly avisos As New List(Of String)
    ''' <summary>The answer given to the questions the screen asks (frmAvisoNw).</summary>
    Private respuesta As DialogResult = DialogResult.OK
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

    ''' <summary>
    ''' Every message box (frmAvisoNw) that opens while the screen works is read and closed, so a
    ''' failing step shows up in avisos instead of blocking the test.
    ''' </summary>
    Private Function Vigila() As Timer
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If f.Modal AndAlso f.Visible Then
                                       If reabierta IsNot Nothing AndAlso f.GetType.Name = reabierta Then
                                           ' A screen that the project window reopens as a dialog: what it shows is read, then it closes.
                                           avisos.Add(f.GetType.Name & ": VZU=" & Control(f, "txtVzu").Text & " filas=" & Resultado(f).Rows.Count)
                                           f.Close()
                                       ElseIf TypeOf f Is frmProyectoLinea Then
                                           avisos.Add(f.GetType.Name)
                                           CType(Control(f, "btnAceptar"), Button).PerformClick()
                                       Else
                                           avisos.Add(f.GetType.Name & ": " & Textos(f))
                                           ' The regulator without actuator (A000) asks to confirm its set range: the user accepts.
                                           f.DialogResult = If(TypeOf f Is frmReglerREG, DialogResult.Yes, respuesta)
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

    Private Shared Function Abre(nombre As String) As Form
        Dim p = Principal()
        p.cargaFrm(nombre, p)
        Application.DoEvents()
        Return p.MdiChildren.Last(Function(m) m.GetType.Name = nombre)
    End Function

    Private Shared Function Control(f As Form, nombre As String) As Control
        Dim c = f.Controls.Find(nombre, True)
        Assert.True(c.Length > 0, f.Name & "." & nombre)
        Return c(0)
    End Function

    Private Shared Sub Escribe(f As Form, nombre As String, valor As String)
        Control(f, nombre).Text = valor
        Application.DoEvents()
    End Sub

    Private Shared Sub Pulsa(f As Form, item As String)
        ' As a click on the item does: the strip raises ItemClicked, which the screen handles.
        Dim menu = CType(Control(f, "tsMenu"), ToolStrip)
        GetType(ToolStrip).GetMethod("OnItemClicked", BindingFlags.Instance Or BindingFlags.NonPublic).
            Invoke(menu, {New ToolStripItemClickedEventArgs(menu.Items(item))})
        Application.DoEvents()
    End Sub

    Private Shared Sub Llama(f As Form, metodo As String)
        f.GetType.GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(f, Nothing)
        Application.DoEvents()
    End Sub

    Private Shared Function Resultado(f As Form) As DataTable
        Dim ds = CType(Control(f, "dgSeleccion"), Object).DataSource
        If TypeOf ds Is DataView Then Return CType(ds, DataView).ToTable
        Return CType(ds, DataTable)
    End Function

    ''' <summary>
    ''' Opens the screen from the main window, types flow and pressure, calculates through the
    ''' screen's own menu (or toolbar) handler and returns the table the grid shows. aviso is the one
    ''' message the screen may show on the way (Nothing: none).
    ''' </summary>
    Private Function Calcula(nombre As String, vzu As String, apt As String, Optional toolbar As Boolean = False,
                             Optional aviso As String = Nothing) As DataTable
        Dim t = Vigila()
        Dim f As Form = Nothing
        Try
            f = Calculada(nombre, vzu, apt, toolbar)
            If aviso Is Nothing Then
                Assert.True(avisos.Count = 0, nombre & ": " & String.Join(" | ", avisos))
            Else
                Assert.Single(avisos)
                Assert.Contains(aviso, avisos(0))
            End If
            Dim dt = Resultado(f)
            Assert.True(dt.Rows.Count > 0, nombre)
            ' A model row as the grid shows it: the flow typed, a noise level calculated.
            Dim l = dt.Rows(0)
            Assert.Equal(CInt(vzu), CInt(l("VZU")))
            Assert.True(CDbl(l("LWAst")) > 0, nombre)
            Return dt
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Function

    ''' <summary>Opens the screen from the main window, types flow and pressure and calculates.</summary>
    Private Shared Function Calculada(nombre As String, vzu As String, apt As String, Optional toolbar As Boolean = False) As Form
        Dim f = Abre(nombre)
        Escribe(f, "txtVzu", vzu)
        Escribe(f, "txtApt", apt)
        If toolbar Then Llama(f, "Calcula") Else Pulsa(f, "tsCalculo")
        Return f
    End Function

    <Fact>
    Public Sub VARS_CalculaDesdeLaPantalla()
        Calcula("frmVARS", "600", "100")
    End Sub

    <Fact>
    Public Sub VRAQ_CalculaDesdeLaPantalla()
        Calcula("frmVRAQnew", "600", "100")
    End Sub

    <Fact>
    Public Sub VRAPPS_CalculaDesdeLaPantalla()
        Calcula("frmVRAPPS", "600", "100")
    End Sub

    <Fact>
    Public Sub VMP_CalculaDesdeLaPantalla()
        Calcula("frmVMPR", "600", "100")
    End Sub

    <Fact>
    Public Sub VQEX_CalculaDesdeLaPantalla()
        Calcula("frmVQEX", "600", "100")
    End Sub

    <Fact>
    Public Sub VLV_CalculaYAvisaDeLaPresionMinima()
        ' With every size in the list, some sizes need more pressure than typed: the screen warns
        ' and still shows the sizes that work.
        Calcula("frmVLV", "500", "300", aviso:="pressure is below the minimum")
    End Sub

    <Fact>
    Public Sub PIANO_CalculaDesdeLaPantalla()
        Calcula("frmPIANONew", "600", "100")
    End Sub

    <Fact>
    Public Sub MBEP_CalculaDesdeLaPantalla()
        Calcula("frmMBEP", "400", "300", toolbar:=True)
    End Sub

    <Fact>
    Public Sub EBEP_CalculaDesdeLaPantalla()
        Calcula("frmEBEP", "400", "150", toolbar:=True)
    End Sub

    <Fact>
    Public Sub VRAantiguo_CalculaDesdeLaPantalla()
        Calcula("frmVRAPPSSSS", "600", "100")
    End Sub

    <Fact>
    Public Sub VAQS_CalculaDesdeLaPantalla()
        ' The flow limits come from the motors of the VAQS catalogue and the B x H sizes.
        Calcula("frmVAQS", "600", "100")
    End Sub

    <Fact>
    Public Sub VMPQ_CalculaDesdeLaPantalla()
        Calcula("frmVMPQ", "600", "100")
    End Sub

    <Fact>
    Public Sub VAS_CalculaDesdeLaPantalla()
        Calcula("frmVAS", "600", "100")
    End Sub

    <Fact>
    Public Sub PIANOantiguo_CalculaDesdeLaPantalla()
        Calcula("frmPIANO", "600", "100")
    End Sub

    <Fact>
    Public Sub MBM_CalculaDesdeLaPantalla()
        Calcula("frmMBM", "400", "300", toolbar:=True)
    End Sub

    ''' <summary>
    ''' The data sheet (tsFicha) of the model chosen in the grid: frmFichaREGnew shows its code and
    ''' its flow.
    ''' </summary>
    <Fact>
    Public Sub VARS_FichaMuestraElModeloElegido()
        Dim t = Vigila()
        Dim f As Form = Nothing
        Try
            f = Calculada("frmVARS", "600", "100")
            Dim codigo = CStr(Resultado(f).Rows(0)("CODIGO"))
            Pulsa(f, "tsFicha")
            Dim ficha = Application.OpenForms.OfType(Of frmFichaREGnew).Single
            Assert.Equal(codigo, Control(ficha, "txtProducto").Text)
            Assert.Equal("600", Control(ficha, "txtVZU").Text)
            ficha.Dispose()
            Assert.DoesNotContain(avisos, Function(a) a.StartsWith("frmAvisoNw"))
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' A double click on a model stores it (after the question); the store (tsAlmacen) lists it in
    ''' frmAlmacenREG and prints it through the report viewer.
    ''' </summary>
    <Fact>
    Public Sub VARS_AlmacenGuardaElModeloYLoImprime()
        Dim t = Vigila()
        Dim f As Form = Nothing
        Try
            f = Calculada("frmVARS", "600", "100")
            respuesta = DialogResult.Yes
            Dim dg = CType(Control(f, "dgSeleccion"), DataGridView)
            GetType(DataGridView).GetMethod("OnCellMouseDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).
                Invoke(dg, {New DataGridViewCellMouseEventArgs(1, 0, 1, 1, New MouseEventArgs(MouseButtons.Left, 2, 1, 1, 0))})
            Application.DoEvents()
            respuesta = DialogResult.OK
            Pulsa(f, "tsAlmacen")
            Dim almacen = Application.OpenForms.OfType(Of frmAlmacenREG).Single
            Assert.Equal("VARS", almacen.miProducto)
            Assert.Equal(1, CType(Control(almacen, "dgModels"), DataGridView).Rows.Count)

            avisos.Clear()
            Pulsa(almacen, "tsImprimir")
            Dim informe = Application.OpenForms.OfType(Of frmReportViewer).SingleOrDefault
            Assert.NotNull(informe)
            informe.Dispose()
            Assert.Empty(avisos)
            almacen.Dispose()
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The result handed on to the silencer screens (tsSD, answer "RS"): frmRSNM opens with the
    ''' regulator's flow and size.
    ''' </summary>
    <Fact>
    Public Sub VARS_PasaElResultadoAlSilenciador()
        Dim t = Vigila()
        Dim f As Form = Nothing
        Try
            f = Calculada("frmVARS", "600", "100")
            Dim nw = CInt(Resultado(f).Rows(0)("NW"))
            respuesta = DialogResult.Yes
            Pulsa(f, "tsSD")
            Dim sd = Application.OpenForms.OfType(Of frmRSNM).Single
            Assert.Equal("600", Control(sd, "txtVzu").Text)
            Assert.Equal(nw.ToString("#,##0"), Control(sd, "cmbNW").Text)
            sd.Dispose()
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The same hand-on from the toolbar screen MBEP (button 6, answer "RS"): frmRSNM reads the
    ''' regulator row's code to choose its noise bands, opens with its flow and size, and shows no error.
    ''' </summary>
    <Fact>
    Public Sub MBEP_PasaElResultadoAlSilenciador()
        Dim t = Vigila()
        Dim f As Form = Nothing
        Try
            f = Calculada("frmMBEP", "400", "300", toolbar:=True)
            Dim nw = CInt(Resultado(f).Rows(0)("D"))
            respuesta = DialogResult.Yes
            Dim tb = CType(Control(f, "tbTecnico"), ToolBar)
            GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.Instance Or BindingFlags.NonPublic).
                Invoke(tb, {New ToolBarButtonClickEventArgs(tb.Buttons(6))})
            Application.DoEvents()
            Dim sd = Application.OpenForms.OfType(Of frmRSNM).Single
            Assert.Equal("400", Control(sd, "txtVzu").Text)
            Assert.Equal(nw.ToString("#,##0"), Control(sd, "cmbNW").Text)
            sd.Dispose()
            ' The one question asked (RS or MW), and no error.
            Assert.True(avisos.Count = 1, String.Join(" | ", avisos))
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The model saved as a line of the open project (tsProyecto, frmProyectoLinea), and the line
    ''' reopened from the project window (frmProyecto, Detail): the screen comes back with the flow
    ''' typed and calculates again.
    ''' </summary>
    <Fact>
    Public Sub VARS_LineaDeProyectoSeGuardaYSeReabre()
        Dim t = Vigila()
        Dim f As Form = Nothing
        Dim pro As clsProyecto = Nothing
        Dim id As Integer = 0
        Try
            f = Calculada("frmVARS", "600", "100")
            ' The main window, opened with the screen, chooses the database (disco).
            pro = New clsProyecto(belvovia.controles.superFrm.disco)
            pro.FichaCab(0, New Date(2026, 3, 1), "Regulators " & Guid.NewGuid.ToString("N"), "", "", "", "", "", "", "", "", "",
                         "", "", "", "", "", "", "", "", "", "", "", "", "", "")
            id = CInt(pro.setCabecera(0))
            frmContainer.ProActID = id
            Dim codigo = CStr(Resultado(f).Rows(0)("CODIGO"))
            Pulsa(f, "tsProyecto")
            Dim lineas = New clsLineas(belvovia.controles.superFrm.disco).lineasProyecto(id)
            Assert.Equal(1, lineas.Rows.Count)
            Assert.Equal("VARS", CStr(lineas.Rows(0)("Grupo")))
            Assert.Equal(codigo, CStr(lineas.Rows(0)("Articulo")))
            f.Dispose() : f = Nothing

            avisos.Clear()
            reabierta = "frmVARS"
            Dim proyecto As New frmProyecto With {.MdiParent = Principal()}
            proyecto.Show()
            Application.DoEvents()
            CType(Control(proyecto, "dglINEAS"), DataGrid).CurrentRowIndex = 0
            Dim tb = CType(Control(proyecto, "tbLineas"), ToolBar)
            GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.Instance Or BindingFlags.NonPublic).
                Invoke(tb, {New ToolBarButtonClickEventArgs(tb.Buttons(0))})
            Application.DoEvents()
            proyecto.Dispose()
            Assert.Contains(avisos, Function(a) a.StartsWith("frmVARS: VZU=600 filas=") AndAlso Not a.EndsWith("filas=0"))
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
            If id > 0 Then pro.delProyecto(id)
            frmContainer.ProActID = 0
        End Try
    End Sub

End Class
