Imports System.Reflection
Imports System.IO
Imports belvovia.catalogo
Imports Unity
Imports Xunit

''' <summary>
''' The shell: the start through the Unity container, a project's round trip through the project
''' window's classes (clsProyecto, clsLineas) and a project's export and import (clsSPIO), on a
''' copy of the shipped database that 001's build writes to galery\zFile.skc.
''' </summary>
Public Class ShellTests

    ''' <summary>
    ''' A fresh copy of the shipped database, so each test starts from the same data.
    ''' </summary>
    Private Shared Function CopiaDB() As String
        Dim destino As String = Path.Combine(Path.GetTempPath(), "shell" & Guid.NewGuid.ToString("N"), "xFile.skc")
        Directory.CreateDirectory(Path.GetDirectoryName(destino))
        File.Copy(BaseEnviada(), destino)
        Return destino
    End Function

    ''' <summary>
    ''' The shipped database that 001's build writes beside the program.
    ''' </summary>
    Private Shared Function BaseEnviada() As String
        Dim dir As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Dim origen As String = Nothing
        While dir IsNot Nothing AndAlso origen Is Nothing
            Dim f As String = Path.Combine(dir.FullName, "001_belvoviacatalogo", "src", "bin", "Debug", "galery", "zFile.skc")
            If File.Exists(f) Then origen = f
            dir = dir.Parent
        End While
        Assert.NotNull(origen)
        Return origen
    End Function

    Private Shared puesta As Boolean

    ''' <summary>
    ''' The test host is not the program's folder: once a run, the shipped database of this build is
    ''' placed in the data folder as the program's first start does from galery, and the working copy
    ''' that an earlier run left is removed, so the start makes it anew from this build's texts.
    ''' </summary>
    Friend Shared Sub PonBaseEnviada()
        If puesta Then Exit Sub
        Dim datos As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "belvovia-luft")
        Directory.CreateDirectory(datos)
        File.Copy(BaseEnviada(), Path.Combine(datos, "zFile.skc"), True)
        File.Delete(Path.Combine(datos, "xFile.skc"))
        puesta = True
    End Sub

    Private Shared Function NuevoProyecto(disco As String, nombre As String) As Integer
        Dim pro As New clsProyecto(disco)
        pro.FichaCab(0, New Date(2026, 3, 1), nombre, "obs", "M1", "Acme Clima", "Calle 1", "28001", "Madrid", "Madrid", "ES", "Spain",
                     "C1", "Cliente SA", "Av. 2", "08001", "Barcelona", "Barcelona", "ES", "Spain", "", "Ana", "930000000", "", "", "ana@example.com")
        Return CInt(pro.setCabecera(0))
    End Function

    Friend Shared Sub NuevaLinea(disco As String, idPro As Integer, articulo As String, unidades As Double, precio As Double)
        Dim lin As New clsLineas(disco)
        lin.FichaLin(0, idPro, "1", "A", articulo, "Diffuser " & articulo, unidades, precio, "DQJ", "", "",
                     "<NewDataSet><DATOS><TIPO>DQJ</TIPO><VZU>300</VZU></DATOS></NewDataSet>", "", "")
        lin.setLinea(0)
    End Sub

    <Fact>
    Public Sub Start_ContainerResolvesTheMainWindow_AndItLoads()
        PonBaseEnviada()
        Dim c As New Unity.UnityContainer
        BelvoviaApplication.ConfigureServices(c)
        Dim f As Form = CType(c.Resolve(Of IfrmContainer)("frmContainer"), Form)
        Try
            Assert.IsType(Of frmContainer)(f)
            f.Show()
            Application.DoEvents()
            ' The load placed the databases, read the language and texts and built the menu.
            Assert.False(String.IsNullOrEmpty(belvovia.controles.superFrm.disco))
            Assert.NotNull(belvovia.controles.superFrm.textosTB)
            Assert.Contains(f.MdiChildren, Function(m) TypeOf m Is frmDirectorio)
        Finally
            f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Every flag of the language window chooses a language that the shipped database holds with
    ''' the English text keys (menu, messages, each screen's controls) and that the product tree
    ''' (clsMenu) lists with the English groups.
    ''' </summary>
    <Fact>
    Public Sub Language_EveryFlagOfTheLanguageWindow_HasTheEnglishTextKeysAndProductTree()
        Dim bd As New belvovia.datos.BD.clsDatos(CopiaDB())
        Dim claves = Function(idioma As String) bd.SQL_Consultar("SELECT parte, obj FROM tbl_Idiomas WHERE idioma = ?", "T", False, , New Object() {idioma}) _
                         .Tables(0).AsEnumerable.Select(Function(r) r("parte").ToString & "|" & r("obj").ToString).OrderBy(Function(s) s, StringComparer.Ordinal).ToArray
        Dim antes As String = belvovia.controles.superFrm.idioma
        Dim idiomas As New List(Of String)
        Try
            ' A flag's choice closes the window, so each flag is pressed in a window of its own.
            Dim banderas As List(Of String)
            Using f As New frmIdioma
                banderas = f.Controls.Find("pnTotal", False)(0).Controls.OfType(Of belvovia.controles.miBoton).Select(Function(b) b.Name).ToList
            End Using
            For Each nombre In banderas
                Using f As New frmIdioma
                    Dim b As Control = f.Controls.Find(nombre, True)(0)
                    b.GetType.GetMethod("picBoton_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(b, {Nothing, EventArgs.Empty})
                    idiomas.Add(belvovia.controles.superFrm.idioma)
                End Using
            Next
        Finally
            belvovia.controles.superFrm.idioma = antes
        End Try
        Assert.Equal(8, idiomas.Distinct.Count)
        Dim ingles = claves("EN")
        Dim grupos As Integer = New clsMenu("EN").listaGrupos.Rows.Count
        For Each idioma In idiomas
            Assert.True(ingles.SequenceEqual(claves(idioma)), idioma)
            Assert.Equal(grupos, New clsMenu(idioma).listaGrupos.Rows.Count)
        Next
    End Sub

    <Fact>
    Public Sub Project_RoundTrip_HeaderAndLinesAreStoredReadAndDeleted()
        Dim disco As String = CopiaDB()
        Dim id As Integer = NuevoProyecto(disco, "Oficinas Norte")
        Assert.True(id > 0)
        NuevaLinea(disco, id, "DQJ-SL 600", 12, 85.5)

        Dim pro As New clsProyecto(disco)
        Assert.Equal(id, pro.buscaProyecto("Oficinas Norte"))
        Dim cab As DataRow = pro.getCabecera(id).Tables("PROYECTOS").Rows(0)
        Assert.Equal("Acme Clima", cab("Nombre").ToString)

        Dim lineas As DataTable = New clsLineas(disco).lineasProyecto(id)
        Assert.Single(lineas.Rows)
        Assert.Equal("DQJ-SL 600", lineas.Rows(0)("Articulo").ToString)
        Assert.Equal(12.0, CDbl(lineas.Rows(0)("Unidades")))

        ' The print data: header and lines of the project.
        Dim ds As DataSet = pro.llenaProyecto(id)
        Assert.Equal(1, ds.Tables(1).Rows.Count)

        pro.delProyecto(id)
        Assert.False(pro.okProyecto(id))
        Assert.Empty(New clsLineas(disco).lineasProyecto(id).Rows)
    End Sub

    <Fact>
    Public Sub Project_ExportAndImport_GiveANewProjectWithTheSameLines()
        Dim disco As String = CopiaDB()
        Dim id As Integer = NuevoProyecto(disco, "Hotel Sur")
        NuevaLinea(disco, id, "VRA 200", 3, 240)
        NuevaLinea(disco, id, "DQJ 400", 8, 55)

        Dim spx As String = Path.Combine(Path.GetDirectoryName(disco), "SPIO.spx")
        clsSPIO.SPIO_PathDocumentos = Path.Combine(Path.GetDirectoryName(disco), "FileStore") & Path.DirectorySeparatorChar
        clsSPIO.PathBBDD = disco
        clsSPIO.ExportProyecto(id, spx)
        Assert.Equal("Hotel Sur", clsSPIO.dimeProyecto(spx))

        Dim nuevo As Integer = clsSPIO.ImportProyecto(spx, "Hotel Sur 2")
        Assert.True(nuevo > 0 AndAlso nuevo <> id)
        Dim pro As New clsProyecto(disco)
        Assert.Equal(nuevo, pro.buscaProyecto("Hotel Sur 2"))
        Dim lineas As DataTable = New clsLineas(disco).lineasProyecto(nuevo)
        Assert.Equal({"DQJ 400", "VRA 200"}, lineas.AsEnumerable.Select(Function(r) r("Articulo").ToString).OrderBy(Function(s) s).ToArray)
    End Sub

    ''' <summary>
    ''' The project's documents (frmProyectoDoc through clsDocumento): a file attached with the
    ''' date that the window shows is listed for its project and goes with the project.
    ''' </summary>
    <Fact>
    Public Sub Project_Document_IsListedForItsProject_AndDeletedWithIt()
        Dim disco As String = CopiaDB()
        Dim id As Integer = NuevoProyecto(disco, "Nave Este")
        Dim docs As New clsDocumento(disco)
        docs.FichaDoc(0, id, "ficha.txt", "Ficha", "Ficha técnica", 0, 18, "\FileStore\", CDate(Format(New Date(2026, 3, 14), "d")))
        docs.setDocumento(0)

        Dim lista As DataTable = docs.DocumentoProyecto(id)
        Assert.Single(lista.Rows)
        Assert.Equal("ficha.txt", lista.Rows(0)("Nombre").ToString)
        Assert.Equal(New Date(2026, 3, 14), CDate(lista.Rows(0)("Fecha")))

        Dim pro As New clsProyecto(disco)
        pro.delProyecto(id)
        Assert.Empty(docs.DocumentoProyecto(id).Rows)
    End Sub

    ''' <summary>The password window takes the ResPass setting as written: the same letters in upper case are refused.</summary>
    <Fact>
    Public Sub PasswordWindow_TakesItsPasswordAsWritten()
        Using f As New frmResPass
            f.Show()
            f.Controls.Find("txtPass", True)(0).Text = "SKC"
            f.Close()
            Assert.Equal(DialogResult.Cancel, f.DialogResult)
        End Using
        Using f As New frmResPass
            f.Show()
            f.Controls.Find("txtPass", True)(0).Text = "skc"
            f.Close()
            Assert.Equal(DialogResult.Yes, f.DialogResult)
        End Using
    End Sub

    ''' <summary>The row converter (varios.GetItem, the D601 data sheet's) reports a row with a null cell instead of handing back Nothing.</summary>
    <Fact>
    Public Sub RowConverter_ReportsARowWithANullCell()
        Dim dt As New DataTable
        dt.Columns.Add("X", GetType(Double))
        dt.Rows.Add(DBNull.Value)
        Dim conv = GetType(clsProyecto).Assembly.GetType("belvovia.catalogo.varios").GetMethod("GetItem").MakeGenericMethod(GetType(SelroLix.D601.D601DTO))
        Assert.Throws(Of TargetInvocationException)(Function() conv.Invoke(Nothing, {dt.Rows(0)}))
    End Sub
End Class

''' <summary>
''' The program's culture (BelvoviaApplication.Start sets it on the UI thread) as the screens use
''' it, and the project window and its search window driven through their own handlers.
''' </summary>
Public Class ProjectScreensTests
    Inherits Pantallas

    ''' <summary>CNVA: a dot typed into a number box is the decimal comma, and 21,5 °C calculates as 21.5, not 215 (out of range).</summary>
    <Fact>
    Public Sub NumberBox_ADotIsTheDecimalComma_AndTheScreenReadsIt()
        Dim t = Vigila()
        Dim f As Form = Nothing
        Try
            f = Abre("frmCNVA")
            Escribe(f, "txtTR_C", "21")
            Dim tecla As New KeyPressEventArgs("."c)
            Evento(Control(f, "txtTR_C"), "OnKeyPress", tecla)
            Assert.False(tecla.Handled)
            Assert.Equal(","c, tecla.KeyChar)
            Escribe(f, "txtTR_C", "21,5")
            Pulsa(f, "tsCalculo")
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
            Assert.True(CType(Control(f, "dgModels"), DataGridView).Rows.Count > 0)
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The project search: Search sets the dates day first (01-01-2000 to 31-12 of this year) and
    ''' the filter finds the project by its client; two searches that find nothing, then the grid
    ''' is left.
    ''' </summary>
    <Fact>
    Public Sub ProjectSearch_ReadsItsDates_FindsTheClient_AndSurvivesEmptySearches()
        Dim t = Vigila()
        Principal()
        Dim pro As New clsProyecto(belvovia.controles.superFrm.disco)
        pro.FichaCab(0, New Date(2026, 3, 1), "Busca " & Guid.NewGuid.ToString("N"), "", "", "", "", "", "", "", "", "",
                     "", "Cliente Busca", "", "", "", "", "", "", "", "", "", "", "", "")
        Dim id = CInt(pro.setCabecera(0))
        Dim f = Abre(New frmProyectoSeek(id))
        Try
            Boton(f, "tbProSeek", 0)
            Assert.Equal(New Date(2000, 1, 1), CType(Control(f, "deFecha"), DateTimePicker).Value.Date)
            Escribe(f, "txtCliente", "Cliente Busca")
            CType(Control(f, "btnFiltro"), Button).PerformClick()
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
            Dim dg = CType(Control(f, "dgProyectos"), DataGrid)
            Assert.Contains(CType(dg.DataSource, DataTable).DefaultView.Cast(Of DataRowView), Function(r) CInt(r("Id")) = id)
            For Each nada In {"Nadie", "Nadie tampoco"}
                Boton(f, "tbProSeek", 0)
                Escribe(f, "txtCliente", nada)
                CType(Control(f, "btnFiltro"), Button).PerformClick()
            Next
            Assert.Equal(0, CType(dg.DataSource, DataTable).DefaultView.Count)
            Evento(dg, "OnLeave", EventArgs.Empty)
        Finally
            t.Stop()
            BorraProyecto(id)
        End Try
    End Sub

    ''' <summary>The project window's line Edit (tbLineas), accepted unchanged: the line keeps its price.</summary>
    <Fact>
    Public Sub ProjectWindow_EditedLineKeepsItsPrice()
        Dim t = Vigila()
        Principal()
        Dim id = NuevoProyecto("Precio")
        Try
            ShellTests.NuevaLinea(belvovia.controles.superFrm.disco, id, "DQJ-SL 600", 2, 85.5)
            Dim f = Abre(New frmProyecto)
            CType(Control(f, "dglINEAS"), DataGrid).CurrentRowIndex = 0
            Boton(f, "tbLineas", 2)
            Assert.Equal(85.5, CDbl(LineasProyecto(id).Rows(0)("Precio")))
        Finally
            t.Stop()
            BorraProyecto(id)
        End Try
    End Sub

    ''' <summary>
    ''' The project's documents window: two files of the same name from two folders, each chosen
    ''' (as lanzame takes it) and saved; each entry then opens its own file's contents.
    ''' </summary>
    <Fact>
    Public Sub ProjectDocuments_SameFileNameFromAnotherFolder_EachEntryOpensItsOwnFile()
        Dim t = Vigila()
        Principal()
        Dim id = NuevoProyecto("Docs")
        Dim nombre = "plano" & Guid.NewGuid.ToString("N") & ".txt"
        Dim guardados As New List(Of String)
        Try
            Dim f = Abre(New frmProyectoDoc(id))
            For Each contenido In {"uno", "dos"}
                Dim origen = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N"))
                Directory.CreateDirectory(origen)
                File.WriteAllText(Path.Combine(origen, nombre), contenido)
                Dim fi As New FileInfo(Path.Combine(origen, nombre))
                CType(f, frmProyectoDoc).limpiadoc()
                GetType(frmProyectoDoc).GetField("fi", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(f, fi)
                Control(f, "lblArchivo").Text = fi.Name
                Control(f, "lblFecha").Text = Format(fi.LastWriteTime, "d")
                Control(f, "lblTam").Text = fi.Length.ToString
                CType(f, frmProyectoDoc).modificaDoc()
                Boton(f, "tbProDoc", 4)
            Next
            Dim filas = New clsDocumento(belvovia.controles.superFrm.disco).DocumentoProyecto(id).AsEnumerable.OrderBy(Function(r) CInt(r("Id"))).ToList
            Assert.True(filas.Count = 2, String.Join(" | ", avisos))
            Dim leidos As New List(Of String)
            For Each r In filas
                CType(f, frmProyectoDoc).cargaDoc(CInt(r("Id")))
                guardados.Add(Campo(Of String)(f, "ArchivoReal"))
                leidos.Add(File.ReadAllText(guardados.Last))
            Next
            Assert.Equal({"uno", "dos"}, leidos.ToArray)
        Finally
            t.Stop()
            BorraProyecto(id)
            For Each g In guardados
                If File.Exists(g) Then File.Delete(g)
            Next
        End Try
    End Sub

    ''' <summary>The project window: the client data label shows the client panel, which paints its divider.</summary>
    <Fact>
    Public Sub ProjectWindow_ClientDataPanelPaints()
        Dim f = Abre(New frmProyecto)
        Evento(Control(f, "lblDatosCliente"), "OnClick", EventArgs.Empty)
        Dim panel = Control(f, "pnCliente")
        Assert.True(panel.Visible)
        Using g = panel.CreateGraphics
            Evento(panel, "OnPaint", New PaintEventArgs(g, panel.ClientRectangle))
        End Using
    End Sub
End Class
