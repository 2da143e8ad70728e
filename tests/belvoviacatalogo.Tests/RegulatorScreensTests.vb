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
                                       avisos.Add(f.GetType.Name & ": " & Textos(f))
                                       f.DialogResult = DialogResult.OK
                                       f.Close()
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
            f = Abre(nombre)
            Escribe(f, "txtVzu", vzu)
            Escribe(f, "txtApt", apt)
            If toolbar Then Llama(f, "Calcula") Else Pulsa(f, "tsCalculo")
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

End Class
