Imports System.Reflection
Imports belvovia.catalogo
Imports Unity
Imports Xunit

''' <summary>
''' What the screen tests share: the main window as the program starts it, a screen opened as the
''' menu opens it, typing into its boxes, its toolbar's buttons, its grids read back, the watcher
''' (Vigila) that answers the dialogs a screen opens and keeps what they showed in avisos, and a
''' line's way through a project and back.
''' </summary>
Public MustInherit Class Pantallas
    Implements IDisposable

    Private Shared contenedor As frmContainer
    ''' <summary>What the message boxes and the other dialogs answered by Vigila showed.</summary>
    Protected ReadOnly avisos As New List(Of String)
    ''' <summary>The answer given to the questions the screen asks (frmAvisoNw).</summary>
    Protected respuesta As DialogResult = DialogResult.OK
    ''' <summary>The screens that Abre(Form) showed, disposed after the test.</summary>
    Protected ReadOnly abiertos As New List(Of Form)
    ''' <summary>The screen that the project window reopens as a dialog, and how Vigila reads it.</summary>
    Private reabierta As String
    Private lee As Func(Of Form, String)
    Private ReadOnly vista As New List(Of String)

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In abiertos
            If Not f.IsDisposed Then f.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' A main window as BelvoviaApplication starts it: resolved through the Unity container, shown
    ''' and loaded (its Load places the databases, reads the language and the BIM globals).
    ''' </summary>
    Protected Shared Function NuevaPrincipal() As frmContainer
        ShellTests.PonBaseEnviada()
        GetType(BelvoviaApplication).GetMethod("ConfigureCulture", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, Nothing)
        Globalization.CultureInfo.DefaultThreadCurrentCulture = Threading.Thread.CurrentThread.CurrentCulture
        Dim c As New Unity.UnityContainer
        BelvoviaApplication.ConfigureServices(c)
        Dim p = CType(c.Resolve(Of IfrmContainer)("frmContainer"), frmContainer)
        p.Show()
        Application.DoEvents()
        Return p
    End Function

    ''' <summary>The main window that the screens open in, started once.</summary>
    Protected Shared Function Principal() As frmContainer
        If contenedor Is Nothing OrElse contenedor.IsDisposed Then contenedor = NuevaPrincipal()
        Return contenedor
    End Function

    ''' <summary>
    ''' Answers every dialog of the program that opens while a screen works, as the user would: a
    ''' message box (frmAvisoNw) gets respuesta; the screen that the project window reopens (Reabre)
    ''' is read once no message shows over it, then closed; any other dialog has its accepting
    ''' button pressed (Aceptar, Yes, OK) or is closed. What the message boxes and the dialogs
    ''' without an Aceptar button showed is kept in avisos. The system's own dialogs (print) are
    ''' left to the test.
    ''' </summary>
    Protected Function Vigila() As Timer
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If Not f.Visible Then Continue For
                                   If TypeOf f Is belvovia.controles.frmAvisoNw Then
                                       avisos.Add(f.GetType.Name & ": " & Textos(f))
                                       f.DialogResult = respuesta
                                       f.Close()
                                   ElseIf Not f.Modal OrElse f.GetType.Assembly Is GetType(Form).Assembly Then
                                       Continue For
                                   ElseIf f.GetType.Name = reabierta Then
                                       If Application.OpenForms.OfType(Of belvovia.controles.frmAvisoNw).Any(Function(a) a.Visible) Then Continue For
                                       Dim leido = lee(f)
                                       If leido Is Nothing Then Continue For
                                       vista.Add(leido)
                                       f.Close()
                                   Else
                                       Dim acepta = Botones(f).FirstOrDefault(Function(b) b.Name = "btnAceptar" OrElse b.DialogResult = DialogResult.Yes OrElse b.Text = "OK")
                                       If acepta Is Nothing OrElse acepta.Name <> "btnAceptar" Then avisos.Add(f.GetType.Name & ": " & Textos(f))
                                       If acepta IsNot Nothing Then
                                           GetType(Button).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(acepta, {EventArgs.Empty})
                                       Else
                                           f.DialogResult = respuesta
                                       End If
                                       If f.Visible Then f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    Protected Shared Function Textos(c As Control) As String
        Return c.Controls.Cast(Of Control).Aggregate(c.Text, Function(s, h) s & " " & Textos(h)).Trim
    End Function

    Private Shared Function Botones(c As Control) As IEnumerable(Of Button)
        Return c.Controls.OfType(Of Button).Concat(c.Controls.Cast(Of Control).SelectMany(Function(h) Botones(h)))
    End Function

    ''' <summary>A screen opened from the main window as its menu opens it (cargaFrm).</summary>
    Protected Shared Function Abre(nombre As String) As Form
        Dim p = Principal()
        p.cargaFrm(nombre, p)
        Application.DoEvents()
        Return p.MdiChildren.Last(Function(m) m.GetType.Name = nombre)
    End Function

    ''' <summary>A screen shown as an MDI child of the main window, as cargaFrm and fSD show it.</summary>
    Protected Function Abre(f As Form) As Form
        f.MdiParent = Principal()
        f.Show()
        Application.DoEvents()
        abiertos.Add(f)
        Return f
    End Function

    Protected Shared Function Control(f As Form, nombre As String) As Control
        Dim c = f.Controls.Find(nombre, True)
        Assert.True(c.Length > 0, f.Name & "." & nombre)
        Return c(0)
    End Function

    ''' <summary>A value typed into a box, or chosen by its text in a list.</summary>
    Protected Shared Sub Escribe(f As Form, nombre As String, valor As String)
        Dim c = Control(f, nombre)
        If TypeOf c Is ComboBox Then
            Dim cb = CType(c, ComboBox)
            cb.SelectedIndex = Enumerable.Range(0, cb.Items.Count).First(Function(i) cb.GetItemText(cb.Items(i)) = valor)
        Else
            c.Text = valor
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' A toolbar item clicked: the strip raises ItemClicked, which the screen handles (PerformClick
    ''' does not raise it under Mono).
    ''' </summary>
    Protected Shared Sub Pulsa(f As Form, item As String)
        Dim ts = CType(Control(f, "tsMenu"), ToolStrip)
        GetType(ToolStrip).GetMethod("OnItemClicked", BindingFlags.Instance Or BindingFlags.NonPublic).
            Invoke(ts, {New ToolStripItemClickedEventArgs(ts.Items(item))})
        Application.DoEvents()
    End Sub

    ''' <summary>A control's own event raised as Windows Forms raises it (OnLeave, OnClick, ...).</summary>
    Protected Shared Sub Evento(c As Control, metodo As String, e As EventArgs)
        GetType(Control).GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {e})
        Application.DoEvents()
    End Sub

    ''' <summary>A button of an old tool bar (ToolBar) clicked: the bar raises ButtonClick.</summary>
    Protected Shared Sub Boton(f As Form, barra As String, i As Integer)
        Dim tb = CType(Control(f, barra), ToolBar)
        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.Instance Or BindingFlags.NonPublic).
            Invoke(tb, {New ToolBarButtonClickEventArgs(tb.Buttons(i))})
        Application.DoEvents()
    End Sub

    ''' <summary>A double click on a cell of the grid.</summary>
    Protected Shared Sub DobleClic(dg As DataGridView, columna As Integer, fila As Integer)
        GetType(DataGridView).GetMethod("OnCellMouseDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).
            Invoke(dg, {New DataGridViewCellMouseEventArgs(columna, fila, 1, 1, New MouseEventArgs(MouseButtons.Left, 2, 1, 1, 0))})
        Application.DoEvents()
    End Sub

    ''' <summary>Calls a method of the screen, also one that a base screen (frmRF) declares as Private.</summary>
    Protected Shared Sub Llama(f As Form, metodo As String)
        Dim t As Type = f.GetType
        While t.GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly) Is Nothing
            t = t.BaseType
        End While
        t.GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly).Invoke(f, Nothing)
        Application.DoEvents()
    End Sub

    ''' <summary>The table that a grid shows.</summary>
    Protected Shared Function Resultado(f As Form, grid As String) As DataTable
        Dim ds As Object = CType(Control(f, grid), Object).DataSource
        If TypeOf ds Is DataView Then Return CType(ds, DataView).ToTable
        Return CType(ds, DataTable)
    End Function

    Protected Shared Function Campo(Of T)(o As Object, nombre As String) As T
        Dim fi = o.GetType.GetField(nombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.IgnoreCase)
        Return CType(fi.GetValue(o), T)
    End Function

    ''' <summary>
    ''' A new project, made the open one (ProActID) as the project window makes it; the main window
    ''' must have started, so that the data folder (disco) is known.
    ''' </summary>
    Protected Shared Function NuevoProyecto(nombre As String) As Integer
        Dim pro As New clsProyecto(belvovia.controles.superFrm.disco)
        pro.FichaCab(0, New Date(2026, 3, 1), nombre & " " & Guid.NewGuid.ToString("N"), "", "", "", "", "", "", "", "", "",
                     "", "", "", "", "", "", "", "", "", "", "", "", "", "")
        Dim id = CInt(pro.setCabecera(0))
        frmContainer.ProActID = id
        Return id
    End Function

    Protected Shared Function LineasProyecto(id As Integer) As DataTable
        Return New clsLineas(belvovia.controles.superFrm.disco).lineasProyecto(id)
    End Function

    ''' <summary>The project deleted, and no project open.</summary>
    Protected Shared Sub BorraProyecto(id As Integer)
        If id > 0 Then
            Dim pro As New clsProyecto(belvovia.controles.superFrm.disco)
            pro.delProyecto(id)
        End If
        frmContainer.ProActID = 0
    End Sub

    ''' <summary>
    ''' The project window opened on the open project, its first line chosen and its Detail button
    ''' pressed: the line's screen (nombre) comes back as a dialog, which Vigila (running) hands to
    ''' lee and closes once lee gives what it read (Nothing: not yet); antes sees the project window
    ''' before the button is pressed. Gives what was read.
    ''' </summary>
    Protected Function Reabre(nombre As String, lee As Func(Of Form, String), Optional antes As Action(Of frmProyecto) = Nothing) As List(Of String)
        vista.Clear()
        reabierta = nombre
        Me.lee = lee
        Dim proyecto As New frmProyecto With {.MdiParent = Principal()}
        Try
            proyecto.Show()
            Application.DoEvents()
            If antes IsNot Nothing Then antes(proyecto)
            CType(Control(proyecto, "dglINEAS"), DataGrid).CurrentRowIndex = 0
            Boton(proyecto, "tbLineas", 0)
        Finally
            proyecto.Close() : proyecto.Dispose()
            reabierta = Nothing
        End Try
        Return vista
    End Function

    ''' <summary>
    ''' A line's round trip from a screen of the menu: the flow typed (also as extract flow where the
    ''' screen asks for one), calculated, saved into a new project with the toolbar's line button
    ''' under its group, and reopened from the project window: gives what lee read from the screen
    ''' that came back. elige sets the screen's other inputs before the flow is typed.
    ''' </summary>
    Protected Function LineaReabierta(nombre As String, grupo As String, vzu As String, lee As Func(Of Form, String), Optional elige As Action(Of Form) = Nothing) As List(Of String)
        Dim t = Vigila()
        Dim f As Form = Nothing
        Dim id As Integer = 0
        Try
            f = Abre(nombre)
            If elige IsNot Nothing Then elige(f)
            Escribe(f, "txtVZU", vzu)
            If f.Controls.Find("txtVAB", True).Any(Function(c) c.Enabled) Then Escribe(f, "txtVAB", vzu)
            Pulsa(f, "tsCalculo")
            Assert.True(avisos.Count = 0, nombre & ": " & String.Join(" | ", avisos))
            id = NuevoProyecto(grupo)
            Pulsa(f, "tsProyecto")
            Assert.Equal(grupo, CStr(LineasProyecto(id).Rows.Cast(Of DataRow).Single()("Grupo")))
            f.Close() : f.Dispose() : f = Nothing
            Return Reabre(nombre, lee)
        Finally
            t.Stop()
            If f IsNot Nothing Then f.Dispose()
            BorraProyecto(id)
        End Try
    End Function

    ''' <summary>What a reopened screen shows: the flow in its box and the rows of its result grid.</summary>
    Protected Shared Function VzuYFilas(f As Form) As String
        Dim grid = If(f.Controls.Find("dgSeleccion", True).Length > 0, "dgSeleccion", "dgModels")
        Dim dt = Resultado(f, grid)
        Return f.GetType.Name & ": VZU=" & Control(f, "txtVzu").Text & " filas=" & If(dt Is Nothing, 0, dt.Rows.Count)
    End Function

    ''' <summary>
    ''' A code dialog (frmDifCode) on a line: OK writes the edited code into the line, Cancel leaves
    ''' it and says no.
    ''' </summary>
    Protected Shared Sub CodigoSoloAlAceptar(dialogo As Func(Of DataRow, frmDifCode), codigo As String, nuevo As String, texto As String)
        Dim dt As New DataTable
        dt.Columns.Add("CODIGO") : dt.Columns.Add("TEXTO")
        Dim l = dt.Rows.Add(codigo, texto)
        Using d = dialogo(l)
            d.Show()
            Control(d, "txtCodigo").Text = nuevo
            CType(Control(d, "btnAceptar"), Button).PerformClick()
            Assert.True(d.estado)
        End Using
        Assert.Equal(nuevo, l("CODIGO"))
        Using d = dialogo(l)
            d.Show()
            Control(d, "txtCodigo").Text = "X"
            CType(Control(d, "btnCancelar"), Button).PerformClick()
            Assert.False(d.estado)
        End Using
        Assert.Equal(nuevo, l("CODIGO"))
    End Sub
End Class
