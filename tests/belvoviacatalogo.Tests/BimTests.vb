Imports System.IO
Imports belvovia.catalogo
Imports belvovia.controles
Imports Xunit

''' <summary>
''' The BIM mode: the program started by a BIM host with a product code, a language and the file
''' that receives the export (the globals of Program that frmContainer reads), opening the one
''' screen of that code and exporting its calculated model.
''' </summary>
Public Class BimTests
    Inherits Pantallas

    ''' <summary>
    ''' Sets the BIM globals as Program.Main sets them from the host's command line.
    ''' </summary>
    Private Shared Sub Arranque(codigo As String, idioma As String, servidor As Object)
        Dim programa = GetType(frmContainer).Assembly.GetType("belvovia.catalogo.Program")
        programa.GetField("xForm").SetValue(Nothing, codigo)
        programa.GetField("xIdioma").SetValue(Nothing, idioma)
        programa.GetField("Server").SetValue(Nothing, servidor)
    End Sub

    ''' <summary>
    ''' Leaves the program as a plain start finds it: no BIM globals and no BIM mode, so the other
    ''' test classes see the normal screens.
    ''' </summary>
    Private Shared Sub Restablece()
        Arranque("", "", Nothing)
        superFrm.withBIM = False : superFrm.withBIMLinear = False : superFrm.withBIMTrimble = False
    End Sub

    ''' <summary>
    ''' Every code that a host may name opens its screen: most are "frm" and the code, six are
    ''' named otherwise.
    ''' </summary>
    <Fact>
    Public Sub frmLinearBIM_OpensTheScreenOfEachCode()
        Dim otros As New Dictionary(Of String, String) From {
            {"DSCPL", "frmDSCPLASTER"}, {"VRAR", "frmVRARnew"}, {"VRAQ", "frmVRAQnew"},
            {"PIANO", "frmPIANONew"}, {"MWKS", "frmMWSK"}, {"CSL", "frmCULTRASL"}}
        Dim codigos = ("BKAEN BKPEN BSKRPR BSKRPREU SVAFF SVAFS DQJ DO DQF DHV DQJSL DQJSLC DQJAR DQJF COMBIDQJ PIL COMBIPIL " &
                       "BDA MINOPAB SARQP DSC DSCL DSCPL DSCXL DSCXLS DSX DSXL DSXW COMBIDSC MINODSX PUSH QA 4DF 4DE DBB IKA " &
                       "IDA DAV IGA CDD DSA MINODSA TVO STV WDA VPEX VQEX VREX VLV VMPR VMPQ VRAR VRAQ VARS VAQS PIANO VAS " &
                       "MAKS MWKS RSNM AUDIX KG KGRR IBQ IBR AL BSG PA LK DBBRR WGA LWD HK JK FKF FKU FKW CNVA CNV AQS CTT " &
                       "NBS CSL D601").Split(" "c)
        Dim t = Vigila()
        Dim p As frmContainer = Nothing
        Dim abiertas As New List(Of String)
        ' The file that would receive an export: nothing is exported here.
        Dim servidor = Path.Combine(Path.GetTempPath(), "bim-linear.xml")
        Try
            Arranque(codigos(0), "EN", servidor)
            p = NuevaPrincipal()
            For Each codigo In codigos
                For Each m In p.MdiChildren : m.Dispose() : Next
                Arranque(codigo, "EN", servidor)
                p.frmLinearBIM()
                Application.DoEvents()
                Dim esperada = If(otros.ContainsKey(codigo), otros(codigo), "frm" & codigo)
                abiertas.Add(codigo & "=" & String.Join("+", p.MdiChildren.Select(Function(m) m.GetType.Name)))
                Assert.True(p.MdiChildren.Length = 1 AndAlso p.MdiChildren(0).GetType.Name = esperada, abiertas.Last)
            Next
        Finally
            t.Stop()
            If p IsNot Nothing Then
                For Each m In p.MdiChildren : m.Dispose() : Next
                p.Dispose()
            End If
            Restablece()
        End Try
    End Sub

    ''' <summary>
    ''' The host's start for a product: the BIM mode read from the globals, the screen opened alone
    ''' with its BIM button; the flow (and pressure) typed, calculate, the first model's BIM button
    ''' (LK asks for its code first). The export of that model reaches the file that Server names.
    ''' </summary>
    <Theory>
    <InlineData("VARS", GetType(frmVARS), "txtVzu=600;txtApt=100", "dgSeleccion", "600")>
    <InlineData("LK", GetType(frmLK), "txtVZU=300", "dgModels", "300")>
    Public Sub Export_OfTheCalculatedModel_ReachesTheFileThatServerNames(codigoHost As String, pantalla As Type, entradas As String, rejilla As String, caudal As String)
        Dim salida = Path.Combine(Path.GetTempPath(), "bim" & Guid.NewGuid.ToString("N") & ".xml")
        Dim t = Vigila()
        Dim p As frmContainer = Nothing
        Try
            Restablece()
            p = NuevaPrincipal()
            Arranque(codigoHost, "EN", salida)
            p.revisaBIM()
            Assert.True(superFrm.withBIMLinear)
            p.frmLinearBIM()
            Application.DoEvents()
            Dim f = Assert.Single(p.MdiChildren.Where(Function(m) Not TypeOf m Is frmDirectorio))
            Assert.IsType(pantalla, f)
            Dim menu = CType(Control(f, "tsMenu"), ToolStrip)
            Assert.True(menu.Items("tsBIM").Visible)
            Assert.False(menu.Items("tsProyecto").Visible)

            For Each entrada In entradas.Split(";"c)
                Escribe(f, entrada.Split("="c)(0), entrada.Split("="c)(1))
            Next
            Pulsa(f, "tsCalculo")
            Dim dg = CType(Control(f, rejilla), DataGridView)
            Assert.True(dg.Rows.Count > 0, String.Join(" | ", avisos))
            Dim codigo = CStr(CType(dg.Rows(0).DataBoundItem, DataRowView)("CODIGO"))

            ' In the linear mode OutBIM also ends the program (Application.Exit), which would stop
            ' the message handling of the tests that run after this one: the hand-over is tested
            ' without that end.
            superFrm.withBIMLinear = False
            Pulsa(f, "tsBIM")
            Assert.True(File.Exists(salida), String.Join(" | ", avisos))
            Dim export = Xml.Linq.XDocument.Load(salida).Root
            Assert.Equal(codigo, export.Element("orderCode").Value)
            Assert.Equal(caudal, export.Descendants("attribute").First(Function(a) a.Element("name").Value = "airFlow").Element("value").Value)
        Finally
            t.Stop()
            If p IsNot Nothing Then p.Dispose()
            Restablece()
            If File.Exists(salida) Then File.Delete(salida)
        End Try
    End Sub
End Class
