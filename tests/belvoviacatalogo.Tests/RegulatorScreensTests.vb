Imports belvovia.catalogo
Imports Xunit

''' <summary>
''' The regulator screens, opened from the main window as its menu opens them (cargaFrm), driven
''' through their own handlers: inputs typed, calculate, a model read from the grid.
''' </summary>
Public Class RegulatorScreensTests
    Inherits Pantallas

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
            Dim dt = Resultado(f, "dgSeleccion")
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

    ''' <summary>
    ''' Each regulator screen of the menu: flow and pressure typed give models of that flow. The VAQS
    ''' flow limits come from the motors of its catalogue and the B x H sizes.
    ''' </summary>
    <Theory>
    <InlineData("frmVARS", "600", "100", False)>
    <InlineData("frmVRAQnew", "600", "100", False)>
    <InlineData("frmVRAPPS", "600", "100", False)>
    <InlineData("frmVMPR", "600", "100", False)>
    <InlineData("frmVQEX", "600", "100", False)>
    <InlineData("frmPIANONew", "600", "100", False)>
    <InlineData("frmMBEP", "400", "300", True)>
    <InlineData("frmEBEP", "400", "150", True)>
    <InlineData("frmVRAPPSSSS", "600", "100", False)>
    <InlineData("frmVAQS", "600", "100", False)>
    <InlineData("frmVMPQ", "600", "100", False)>
    <InlineData("frmVAS", "600", "100", False)>
    <InlineData("frmPIANO", "600", "100", False)>
    <InlineData("frmMBM", "400", "300", True)>
    Public Sub Pantalla_CalculaDesdeLaPantalla(nombre As String, vzu As String, apt As String, toolbar As Boolean)
        Calcula(nombre, vzu, apt, toolbar)
    End Sub

    <Fact>
    Public Sub VLV_CalculaYAvisaDeLaPresionMinima()
        ' With every size in the list, some sizes need more pressure than typed: the screen warns
        ' and still shows the sizes that work.
        Calcula("frmVLV", "500", "50", aviso:="pressure is below the minimum")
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
            Dim codigo = CStr(Resultado(f, "dgSeleccion").Rows(0)("CODIGO"))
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
            DobleClic(dg, 1, 0)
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
            Dim nw = CInt(Resultado(f, "dgSeleccion").Rows(0)("NW"))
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
            Dim nw = CInt(Resultado(f, "dgSeleccion").Rows(0)("D"))
            respuesta = DialogResult.Yes
            Boton(f, "tbTecnico", 6)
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
    ''' typed and the actuator chosen, and calculates again.
    ''' </summary>
    <Theory>
    <InlineData("frmVARS", "VARS")>
    <InlineData("frmPIANO", "PIANO")>
    Public Sub LineaDeProyectoSeGuardaYSeReabre(nombre As String, grupo As String)
        Dim t = Vigila()
        Dim f As Form = Nothing
        Dim id As Integer = 0
        Try
            f = Abre(nombre)
            Dim motor = CType(Control(f, "cmbMotor"), ComboBox)
            motor.SelectedIndex = 1
            Escribe(f, "txtVzu", "600")
            Escribe(f, "txtApt", "100")
            Pulsa(f, "tsCalculo")
            ' The main window, opened with the screen, chooses the database (disco).
            id = NuevoProyecto("Regulators")
            Dim codigo = CStr(Resultado(f, "dgSeleccion").Rows(0)("CODIGO"))
            Pulsa(f, "tsProyecto")
            Dim lineas = LineasProyecto(id)
            Assert.Equal(1, lineas.Rows.Count)
            Assert.Equal(grupo, CStr(lineas.Rows(0)("Grupo")))
            Assert.Equal(codigo, CStr(lineas.Rows(0)("Articulo")))
            Dim actuador = motor.Text
            f.Dispose() : f = Nothing

            Dim vista = Reabre(nombre, Function(m) VzuYFilas(m) & " " & Control(m, "cmbMotor").Text)
            Assert.Contains(vista, Function(a) a.StartsWith(nombre & ": VZU=600 filas=") AndAlso Not a.Contains("filas=0") AndAlso a.EndsWith(" " & actuador))
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
            BorraProyecto(id)
        End Try
    End Sub

    ''' <summary>
    ''' Two velocities typed with decimals, the second the larger: the screen puts the larger one
    ''' first and keeps both as typed.
    ''' </summary>
    <Theory>
    <InlineData("frmVARS", False)>
    <InlineData("frmVAQS", False)>
    <InlineData("frmVLV", False)>
    <InlineData("frmVAS", False)>
    <InlineData("frmVREX", False)>
    <InlineData("frmVRARnew", False)>
    <InlineData("frmVRAPPSSSS", False)>
    <InlineData("frmMBEP", True)>
    Public Sub Pantalla_OrdenaLasVelocidadesSinRedondearlas(nombre As String, toolbar As Boolean)
        Dim t = Vigila()
        Dim f As Form = Nothing
        Try
            f = Abre(nombre)
            Escribe(f, "txtVs", "3,5")
            Escribe(f, "txtVsBis", "4,5")
            If toolbar Then Llama(f, "Calcula") Else Pulsa(f, "tsCalculo")
            Assert.Equal("4,5", Control(f, "txtVs").Text)
            Assert.Equal("3,5", Control(f, "txtVsBis").Text)
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' VMPQ calculates from the flow with the velocity box left empty, as it does with 0 there.
    ''' </summary>
    <Fact>
    Public Sub VMPQ_CalculaConLaVelocidadVacia()
        Dim t = Vigila()
        Dim f As Form = Nothing
        Try
            f = Abre("frmVMPQ")
            Escribe(f, "txtRs", "")
            Escribe(f, "txtVzu", "600")
            Escribe(f, "txtApt", "100")
            Pulsa(f, "tsCalculo")
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
            Assert.True(Resultado(f, "dgSeleccion").Rows.Count > 0)
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' MBEP with variable flow (the default) and a second, lower flow typed: the heating and cooling
    ''' ranges of the regulation panel run from that lower flow to the flow typed.
    ''' </summary>
    <Fact>
    Public Sub MBEP_CaudalVariable_MuestraElCaudalMinimoEnCalorYFrio()
        Dim t = Vigila()
        Dim f As Form = Nothing
        Try
            f = Abre("frmMBEP")
            Escribe(f, "txtVzu", "400")
            Escribe(f, "txtVzuBis", "300")
            Escribe(f, "txtApt", "300")
            Llama(f, "Calcula")
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
            Assert.Equal("300", Control(f, "txtVzuMinC").Text)
            Assert.Equal("400", Control(f, "txtVzuMaxC").Text)
            Assert.Equal("300", Control(f, "txtVzuMinV").Text)
            Assert.Equal("400", Control(f, "txtVzuMaxV").Text)
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Sub

End Class
