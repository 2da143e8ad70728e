' Builds a three-level tree of groups, families and products from the clsMenu tables, shows a help
' HTML page for the chosen node and offers up to three buttons that open the matching product
' form. Load calls lanzame, which must run first because it creates miMenu and the translations
' before cargaFam fills the tree. Clicking or selecting a node runs carganodo, which calls Navegar
' and then lanzaproducto to write "form,argument" into the button tags. btn_Click parses the tag
' of the pressed button to create the form. Option Compare Text makes the = and Select Case string
' tests case-insensitive, but not Equals, StartsWith or Contains.
Option Compare Text

Imports System.Windows.Forms
Imports belvovia.datos.Aplicacion
Imports belvovia.datos.Excepcion
Imports belvovia.datos
Imports belvovia.catalogo.cosas
Imports System.Security.Policy
Imports System.IO
Imports belvovia.controles
Imports Unity

Public Class frmDirectorio


    ''' <summary>
    ''' instacias de clases de negocio 
    ''' </summary>

    Protected idiomaForm As Aplicacion.Grupos.clsIdiomas
    Protected cosas As New cosas.clsCosas
    ''' <summary>
    ''' Created in lanzame; cargaFam and lanzaproducto read it, so neither may run before lanzame.
    ''' </summary>
    Protected miMenu As clsMenu


    Private Sub frmDocumentos_Load(sender As Object, e As EventArgs) Handles Me.Load
        lanzame(idioma)
    End Sub

    Public Sub lanzame(xIdioma As String)
        idioma = xIdioma


        miMenu = New clsMenu(idioma, withBIMTrimble)

        ' Passing Me.Name limits the translation list to this form's texts.
        idiomaForm = New Aplicacion.Grupos.clsIdiomas(idioma, Me.Name)
        CargarIdiomas()

        MyBase.CargaAyuda("General.mht")

        'investigando 
        Inicio_test()
    End Sub


#Region "investigando"

    Private Sub Inicio_test()
        cargaFam()
    End Sub

#End Region


#Region "base"

    Private Sub CargarIdiomas()
        Try
            ' Any failure while applying texts or tooltips is reported with the "Tecnico" annex
            ' and does not stop the rest of lanzame.
            MyBase.revisaIdioma(Me, idiomaForm.getListadoDT)
            MyBase.revisaTT(Me, idiomaForm.getListadoDT)
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' A clsError is shown as raised; any other exception is wrapped in objError with the
    ''' "Configurador" annex.
    ''' </summary>
    Private Sub Proyectos(s As Object, e As EventArgs)
        Try
            cosas.abrePro(Me)
        Catch exp As clsError
            MyBase.msgError(exp)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try
    End Sub

    Private Sub Documentos(s As Object, e As EventArgs)
        Try
            Dim frmDoc As New frmDocumentos
            frmDoc.Show()
        Catch exp As clsError
            MyBase.msgError(exp)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try
    End Sub


#End Region

#Region "Metodos"

    Public Sub cargaFam()
        lisFam.Nodes.Clear()
        ' BeginUpdate and EndUpdate bracket the three nested loops so the tree is not redrawn for
        ' every added node.
        lisFam.BeginUpdate()
        For Each row As DataRow In miMenu.listaGrupos.Rows 'cargamos las familias
            ' The node key is the uppercased name and the text keeps the original case, so
            ' btnBusca can search with an uppercased string. Tags "xx" and "yy" mark groups and
            ' families.
            Dim PrimerNodo As TreeNode = lisFam.Nodes.Add(row(0).ToString.ToUpper, row(0))
            PrimerNodo.Tag = "xx"
            PrimerNodo.ForeColor = Color.DimGray
            For Each eacho As DataRow In miMenu.listaFamilias(row(0)).Rows 'cargamos los productos
                Dim SegundoNodo As New TreeNode
                SegundoNodo = PrimerNodo.Nodes.Add(eacho(0).ToString.ToUpper, eacho(0))
                SegundoNodo.Tag = "yy"
                SegundoNodo.ForeColor = Color.FromArgb(0, 95, 63)
                ' Products are listed per group and family pair. Column 1 becomes the tag that
                ' carganodo reads as a help file name.
                For Each pepe As DataRow In miMenu.listaProductos(row(0), eacho(0)).Rows
                    Dim UltimoNodo As New TreeNode
                    UltimoNodo = SegundoNodo.Nodes.Add(pepe(0).ToString.ToUpper, pepe(0))
                    UltimoNodo.Tag = pepe(1)
                    UltimoNodo.ForeColor = Color.FromArgb(0, 153, 102)
                Next pepe
            Next eacho
        Next row
        lisFam.EndUpdate()
    End Sub

    ''' <summary>
    ''' Both the click and the AfterSelect event call carganodo, so selections made by keyboard or
    ''' by btnBusca also load a node.
    ''' </summary>
    Private Sub Arbol_click(sender As Object, e As TreeNodeMouseClickEventArgs) Handles lisFam.NodeMouseClick
        carganodo(e.Node)
    End Sub

    Private Sub lisFam_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles lisFam.AfterSelect
        carganodo(e.Node)
    End Sub

    Public Sub carganodo(node As TreeNode)
        Try
            ' Hiding the buttons first clears those of the previous product. lanzaproducto shows
            ' only the ones the new product needs.
            btnPrincipal.Visible = False
            btnUno.Visible = False
            btnDos.Visible = False
            ' Exit Try skips the handlers, so a null node leaves all three buttons hidden.
            If node Is Nothing Then Exit Try
            ' For example, a tag of " abc.mht " gives rutaGaleria & "help\abc.mht". If no such
            ' file exists, the viewer panel is hidden and no buttons appear.
            If File.Exists(rutaGaleria & "help\" & node.Tag.ToString.Trim) Then
                Navegar(rutaGaleria & "help\" & node.Tag.ToString.Trim)
                lanzaproducto(node.Text)
            Else
                pnVisor.Visible = False
            End If
        Catch exp As clsError
            MyBase.msgError(exp)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try
    End Sub

    Public Sub lanzaproducto(producto As String)
        Dim retorno As String() = miMenu.unProducto(producto)
        ' Not binds tighter than And. With {"frmX","","p"}, only btnPrincipal shows, with tag
        ' "frmX,p". With both names set, btnUno gets "A,True" and btnDos gets "B,False". An empty
        ' first entry shows nothing.
        If Not (retorno(0) = "") And (retorno(1) = "") Then
            btnPrincipal.Visible = True
            btnPrincipal.Tag = retorno(0) & "," & retorno(2)
        ElseIf Not (retorno(0) = "") And Not (retorno(1) = "") Then
            btnUno.Visible = True
            btnUno.Tag = retorno(0) & ",True"
            btnDos.Visible = True
            btnDos.Tag = retorno(1) & ",False"
        End If

    End Sub

    Private Sub btnBusca_Click(sender As Object, e As EventArgs) Handles btnBusca.Click

        lisFam.CollapseAll()
        Dim cadenaAbuscar As String = txtBusca.Text.ToString.ToUpper
        ' The recursive Find checks node keys, so it finds only names that match the whole search
        ' text.
        Dim nodos As TreeNode() = lisFam.Nodes.Find(cadenaAbuscar, True)
        If nodos.Length > 0 Then 'hemos encontrado coincidencias
            txtBusca.Text = ""
            lisFam.SelectedNode = nodos(0)
            lisFam.SelectedNode.Expand()
            Exit Sub
        End If

        ' The first pass uses the full text and each later pass drops its last character. For
        ' example, "VALVU" is tried as "VALVU", "VALV", "VAL" and "VA", and the loop stops when
        ' "V" is reached. Groups and families must start with the text, while products only need
        ' to contain it. Each group is checked, then its families, and each family's products
        ' before the next family.
        Dim long1, bucle As Integer 'vamos a cortar la cadena por la izquierda
        long1 = cadenaAbuscar.Length
        For bucle = 0 To long1  'incrementamos desde la longitud a la soluicion
            cadenaAbuscar = cadenaAbuscar.Substring(0, IIf(bucle = 0, cadenaAbuscar.Length, cadenaAbuscar.Length - 1)) 'reducimos la cadena en 1
            If cadenaAbuscar.Length < 2 Then Exit For
            For Each nodoPrincipal As TreeNode In lisFam.Nodes
                If nodoPrincipal.Text.Trim.ToUpper.StartsWith(cadenaAbuscar) Then
                    txtBusca.Text = ""
                    lisFam.CollapseAll()
                    lisFam.SelectedNode = nodoPrincipal
                    lisFam.SelectedNode.Expand()
                    Exit Sub
                End If
                For Each nodoSegundo As TreeNode In nodoPrincipal.Nodes
                    If nodoSegundo.Text.Trim.ToUpper.StartsWith(cadenaAbuscar) Then
                        txtBusca.Text = ""
                        lisFam.CollapseAll()
                        lisFam.SelectedNode = nodoSegundo
                        lisFam.SelectedNode.Expand()
                        Exit Sub
                    End If
                    For Each nodoHijo As TreeNode In nodoSegundo.Nodes
                        If nodoHijo.Text.Trim.ToUpper.Contains(cadenaAbuscar) Then
                            txtBusca.Text = ""
                            lisFam.CollapseAll()
                            lisFam.SelectedNode = nodoHijo
                            lisFam.SelectedNode.Expand()
                            Exit Sub
                        End If
                    Next nodoHijo
                Next nodoSegundo
            Next nodoPrincipal
        Next bucle
    End Sub

    Private Sub txtBusca_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBusca.KeyPress
        ' Character 13 is Enter. Marking it handled stops the key from reaching the text box after
        ' the search runs.
        If Asc(e.KeyChar) = 13 Then
            btnBusca.PerformClick()
            e.Handled = True
        End If
    End Sub

    Friend Sub Navegar(file As String)
        Try
            pnVisor.Visible = True
            visorHtml.Navigate(If(System.IO.File.Exists(file), file, ""))

        Catch exp As clsError
            MyBase.msgError(exp)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try
    End Sub

    Private Sub btn_Click(sender As Object, e As EventArgs) Handles btnUno.Click, btnPrincipal.Click, btnDos.Click
        Try
            ' The tag must hold a comma, or index 1 does not exist. Tags from btnUno and btnDos
            ' always carry "True" or "False" and go to the Select Case branch. The btnPrincipal
            ' tag goes to the reflection branch only when its second part is empty.
            Dim retorno As String() = sender.tag.split(",")
            If retorno(1) = "" Then
                Dim o As Form = Nothing
                ' "frmCNVA" is resolved by that name from the Unity container as IFrmProducts. If
                ' the result is not a Form, the InvalidCastException handler below shows its fixed
                ' message.
                If retorno(0).Equals("frmCNVA") Then
                    o = BelvoviaApplication.UnityContainer.Resolve(Of IFrmProducts)(retorno(0))
                Else
                    ' The name must be a class in this assembly's belvovia.catalogo namespace with
                    ' a parameterless constructor.
                    o = Activator.CreateInstance(System.Reflection.Assembly.GetExecutingAssembly().GetType("belvovia.catalogo." & retorno(0)))
                End If

                ' The new form becomes a child of the same MDI parent as this form.
                o.MdiParent = MyBase.MdiParent
                o.Show()
            Else
                ' A name that is not listed below leaves this plain new Form, which is still
                ' shown.
                Dim [of] As New Form
                Select Case retorno(0)
                    Case "frmDISA"
                        [of] = New frmDisa(retorno(1))
                    Case "frmFDW"
                        [of] = New frmFDW(retorno(1))
                    Case "frmBSG"
                        [of] = New frmBSG(retorno(1))
                    Case "frmFGHV"
                        [of] = New frmFGHV(retorno(1))
                    Case "frmALA"
                        [of] = New frmALA(retorno(1))
                    Case "frmDQJ"
                        [of] = New frmDQJ(retorno(1))
                    Case "frmCompuerta"
                        [of] = New frmCompuerta(retorno(1))
                    Case "frmMAKS"
                        ' These forms take a Boolean. Under Option Compare Text, "true" in any
                        ' case gives True and any other text gives False.
                        [of] = New frmMAKS(IIf(retorno(1).Trim = "True", True, False))
                    Case "frmMWSK"
                        [of] = New frmMWSK(IIf(retorno(1).Trim = "True", True, False))
                    Case "frmRSNM"
                        [of] = New frmRSNM(IIf(retorno(1).Trim = "True", True, False))
                End Select
                [of].MdiParent = MyBase.MdiParent
                [of].Show()
                ' TopMost and BringToFront are set after Show, so the new form opens above the
                ' others.
                [of].TopMost = True
                [of].BringToFront()

            End If
        Catch exexexep As InvalidCastException
            MsgBox("el error malo ;-)")
        Catch exep As Exception
            ' The message joins the outer message, any inner message and the stack trace with no
            ' separators.
            MsgBox(exep.Message & If(exep.InnerException IsNot Nothing, exep.InnerException.Message, "") & exep.StackTrace)
        End Try
    End Sub

#End Region


End Class
