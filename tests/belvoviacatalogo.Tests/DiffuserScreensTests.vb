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
                                       avisos.Add(f.Controls.Cast(Of Control).Aggregate(f.Text, Function(s, c) s & " " & c.Text))
                                       f.DialogResult = DialogResult.OK
                                       f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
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

    ''' <summary>Opens the screen, types the flow, calculates from the toolbar and returns the models shown.</summary>
    Private Function Calcula(nombre As String, vzu As String) As DataTable
        Dim t = Vigila()
        Dim f As Form = Nothing
        Try
            f = Abre(nombre)
            Escribe(f, "txtVZU", vzu)
            CType(Control(f, "tsMenu"), ToolStrip).Items("tsCalculo").PerformClick()
            Application.DoEvents()
            Dim dt = Resultado(f, "dgModels")
            Assert.True(avisos.Count = 0, nombre & ": " & String.Join(" | ", avisos))
            Assert.NotNull(dt)
            Assert.True(dt.Rows.Count > 0, nombre)
            Return dt
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Function

    <Theory>
    <InlineData("frmDQJ")>
    <InlineData("frmDQJF")>
    <InlineData("frmDQJSL")>
    <InlineData("frmDQF")>
    <InlineData("frmDHV")>
    <InlineData("frmDQJAR")>
    <InlineData("frmDQJSLC")>
    <InlineData("frmBDA")>
    <InlineData("frmDO")>
    <InlineData("frmPIL")>
    <InlineData("frm4DE")>
    <InlineData("frm4DF")>
    <InlineData("frmDBB")>
    <InlineData("frmIKA")>
    <InlineData("frmIDA")>
    <InlineData("frmDAV")>
    <InlineData("frmIGA")>
    <InlineData("frmCDD")>
    <InlineData("frmDSC")>
    <InlineData("frmDSCP")>
    <InlineData("frmDSCPLASTER")>
    <InlineData("frmDSCCURV")>
    <InlineData("frmDSCL")>
    <InlineData("frmDSCXL")>
    <InlineData("frmDSCXLS")>
    <InlineData("frmDSX")>
    <InlineData("frmDSXL")>
    <InlineData("frmDSXW")>
    <InlineData("frmLWD")>
    <InlineData("frmDSA")>
    <InlineData("frmPUSH")>
    <InlineData("frmQA")>
    <InlineData("frmSARQP")>
    <InlineData("frmWDA")>
    <InlineData("frmSTV")>
    <InlineData("frmTVO")>
    <InlineData("frmSIA")>
    Public Sub Pantalla(nombre As String)
        Dim dt = Calcula(nombre, "300")
        Assert.All(dt.Rows.Cast(Of DataRow), Sub(r) Assert.True(CInt(r("VZU")) > 0))
    End Sub
End Class
