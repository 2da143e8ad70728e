Imports System.Reflection
Imports belvovia.catalogo
Imports Xunit

''' <summary>
''' The grille, shutter, combi and mino screens, opened from the main window as its menu opens
''' them (cargaFrm), driven through their own handlers: a flow typed, calculate, the models read
''' from the grid.
''' </summary>
Public Class GrilleScreensTests
    Inherits Pantallas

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

    ''' <summary>The RF-generation screens: a flow typed, and the empty result grid (a nuevoDG) left before anything is calculated.</summary>
    <Theory>
    <InlineData("frmRF")>
    <InlineData("frmFGHV")>
    <InlineData("frmUKU")>
    Public Sub RFGeneration_EmptyResultGridIsLeft(nombre As String)
        Dim f = Abre(nombre)
        Try
            Escribe(f, "txtVzu", "300")
            Evento(Control(f, "dgSeleccion"), "OnLeave", EventArgs.Empty)
        Finally
            f.Dispose()
        End Try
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
        CodigoSoloAlAceptar(Function(l) New frmKGcode(l), "KG-Q-08", "KG-Q-15", "grille")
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
            Dim almacen = Campo(Of clsSPBalmacen)(f, "almacenSPB")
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
            Boton(f, "tbTecnico", 10)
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
    <InlineData("frmRF", "RF", "RF", "900")>
    <InlineData("frmFDW", "FG-D-M", "FG-D-M", "900")>
    <InlineData("frmFGHV", "FG-W-L", "FG-W-L", "900")>
    Public Sub Shutter_ProjectLineIsSavedAndReopened(nombre As String, grupo As String, articulo As String, vzu As String)
        Dim t = Vigila()
        Dim f As Form = Nothing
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
            id = NuevoProyecto("Shutters")
            Boton(f, "tbTecnico", 9)
            Dim lineas = LineasProyecto(id)
            Assert.Equal(1, lineas.Rows.Count)
            Assert.Equal(grupo, CStr(lineas.Rows(0)("Grupo")))
            Assert.StartsWith(articulo, CStr(lineas.Rows(0)("Articulo")))
            f.Dispose() : f = Nothing

            Dim vista = Reabre(nombre, AddressOf VzuYFilas)
            Assert.Contains(vista, Function(a) a.StartsWith(nombre & ": VZU=" & vzu & " filas=") AndAlso Not a.EndsWith("filas=0"))
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
            BorraProyecto(id)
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
    <InlineData("frmDSC", "DSC", "300")>
    <InlineData("frmDSCP", "DSCP", "300")>
    <InlineData("frmDSCPLASTER", "DSCPL", "300")>
    <InlineData("frmDSX", "DSX", "300")>
    <InlineData("frmDSXL", "DSXL", "300")>
    <InlineData("frmSARQP", "SAR", "300")>
    <InlineData("frmDBB", "DBB", "150")>
    <InlineData("frmBKPEN", "BK", "600")>
    <InlineData("frmKGRR", "KGRR", "300")>
    <InlineData("frmLWD", "LWD", "300")>
    Public Sub ProjectLineIsSavedAndReopened(nombre As String, grupo As String, vzu As String)
        Dim vista = LineaReabierta(nombre, grupo, vzu, AddressOf VzuYFilas)
        Assert.Contains(vista, Function(a) a.StartsWith(nombre & ": VZU=" & vzu & " filas=") AndAlso Not a.EndsWith("filas=0"))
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

    ''' <summary>
    ''' A box whose value locked other boxes, cleared again: the locks are worked out anew, as for a
    ''' 0, so the boxes that only its value had fixed can be typed into again.
    ''' </summary>
    <Theory>
    <InlineData("frmKG")>
    <InlineData("frmLK")>
    <InlineData("frmKGRR")>
    <InlineData("frmKWBx")>
    <InlineData("frmCOMBIDSC")>
    Public Sub ClearingABox_FreesTheBoxesItsValueLocked(nombre As String)
        Dim t = Vigila()
        Dim f As Form = Nothing
        Try
            f = Abre(nombre)
            Dim cajas = Control(f, "pnCalculo").Controls.OfType(Of belvovia.controles.mCaja).Where(Function(c) c.Name.StartsWith("txt")).ToList
            Dim cerradas = Function() String.Join(",", cajas.Where(Function(c) Not c.Enabled).Select(Function(c) c.Name))
            Escribe(f, "txtVZU", "300")
            Dim antes = cerradas()
            Dim probadas = 0
            For Each caja In cajas.Where(Function(c) c.Visible AndAlso c.Enabled AndAlso c.Name <> "txtVZU" AndAlso c.Name <> "txtL").ToList
                Dim texto = caja.Text
                Escribe(f, caja.Name, "2")
                If cerradas() <> antes Then
                    probadas += 1
                    Escribe(f, caja.Name, "")
                    Assert.True(antes = cerradas(), nombre & "." & caja.Name & " cleared: " & cerradas() & " <> " & antes)
                End If
                Escribe(f, caja.Name, texto)
            Next
            Assert.True(probadas > 0, nombre)
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Sub
End Class
