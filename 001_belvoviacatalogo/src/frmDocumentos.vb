' Shows a tree of product documents: either the whole catalogue, as groups, then families, then
' products, then documents, or just the one product named in generico. Documents come from the
' documentation web service when GetDocumentationUrl is set, and otherwise from files in a
' language-specific gallery folder. Each document leaf keeps its URL or full path in Tag. A double
' click passes that Tag to buscaVisorAPI or buscaVisor to open it. On Load, the gallery path is
' adjusted first, then the language texts are applied, and only then is the tree built.
Option Compare Text
Imports System.IO
Imports belvovia.controles
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports BELVOVIA.PIM.API.Client
Imports BELVOVIA.PIM.API.Models
Imports BELVOVIA.Luft.Documentation.API.Client
Imports BELVOVIA.Luft.Documentation.API.Models

Public Class frmDocumentos
    Inherits controles.frmBaseA
    Protected idiomaForm As clsIdiomas
    Protected generico As String
    ''' <summary>
    ''' Set when the form is created. Load may then replace it with a path for another language.
    ''' </summary>
    Protected rutaDoc As String = superFrm.rutaGaleria
    Protected miMenu As New clsDox(superFrm.idioma)
    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="generico">Identificador (cadena de registro)</param>
    Sub New(ByVal generico As String)
        'despues de cada llamada InitializeComponent()
        Me.New()
        Me.generico = generico
    End Sub
    Sub New()
        'despues de cada llamada InitializeComponent()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmDocumentos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If superFrm.idioma = "IT" Then
            ' String.Replace ignores Option Compare Text and is case-sensitive. If the segment is
            ' not in the path, the path stays unchanged.
            rutaDoc = superFrm.rutaGaleria.Replace("\IT\", "\EN\")
        End If
        If superFrm.idioma = "NL" Then
            rutaDoc = superFrm.rutaGaleria.Replace("\EN\", "\NL\")
        End If

        ' Must be built before CargarIdiomas, which reads its list.
        idiomaForm = New clsIdiomas(superFrm.idioma, Me.Name)
        CargarIdiomas()
        Me.Location = New Point(2, 50)
        ' Under VB string comparison Nothing equals "", so a form built with the parameterless
        ' constructor shows the whole catalogue.
        If generico = "" Then
            cargaArbolTodo()
        Else
            cargaArbolUno()
        End If
        Me.Text = miTitulo.Text
    End Sub

    ''' <summary>
    ''' Errors here are shown to the user instead of being thrown, so Load goes on to build the
    ''' tree.
    ''' </summary>
    Private Sub CargarIdiomas()
        Try
            'Comprueba idiomas
            revisaIdioma(Me, idiomaForm.getListadoDT())
            revisaTT(Me, idiomaForm.getListadoDT())

            Me.Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub cargaArbolTodo()
        Dim productos As New List(Of ProductDocumentUrl)
        ' Any status other than 200 leaves productos empty, so products get no document leaves and
        ' no error is raised.
        If GetDocumentationUrl Then
            Dim response = BelvoviaDocumentationClient.GetAllDocumentUrlByLanguage(superFrm.idioma)
            Select Case response.StatusCode
                Case 200
                    productos = response.DocumentUrls
            End Select
        End If
        miArbol.Nodes.Clear()
        miArbol.BeginUpdate()
        ' Node keys are the names in upper case. The Tag "xx" marks a group node and "yy" a family
        ' node. A product node's Tag holds its code, dr2(1), which is used as the folder name or
        ' as the API product filter.
        For Each drw As DataRow In miMenu.listaGrupos.Rows
            Dim node As TreeNode
            node = miArbol.Nodes.Add(drw(0).ToString.ToUpper, drw(0))
            node.Tag = "xx"
            node.ForeColor = Color.DimGray
            For Each dr As DataRow In miMenu.listaFamilias(drw(0)).Rows
                Dim nodeFamilia As TreeNode = New TreeNode
                nodeFamilia = node.Nodes.Add(dr(0).ToString.ToUpper, dr(0))
                nodeFamilia.Tag = "yy"
                nodeFamilia.ForeColor = Color.FromArgb(0, 95, 63)

                For Each dr2 As DataRow In miMenu.listaProductos(drw(0), dr(0)).Rows
                    Dim Producto As TreeNode = New TreeNode
                    Producto = nodeFamilia.Nodes.Add(dr2(0).ToString.ToUpper, dr2(0))
                    Producto.Tag = dr2(1)
                    Producto.ForeColor = Color.FromArgb(0, 153, 102)
                    If GetDocumentationUrl Then
                        Dim codProducto As String = dr2(1)
                        ' Product codes are matched without regard to case, and each product
                        ' receives only its own documents.
                        cargaDocApi(Producto, productos.Where(Function(x) x.Product.Equals(codProducto, StringComparison.InvariantCultureIgnoreCase)).ToList)
                    ElseIf Directory.Exists(rutaDoc & Producto.Tag & "\") Then 'si no existe son solo grupos
                        ' The folder is rutaDoc plus the product code plus "\", so rutaGaleria
                        ' must end with a path separator.
                        cargaDoc(Producto, rutaDoc & Producto.Tag & "\", 99)
                    End If

                Next
            Next
        Next
        miArbol.EndUpdate()
    End Sub

    Public Sub cargaArbolUno()
        Try
            miArbol.Nodes.Clear()
            miArbol.BeginUpdate()
            Dim node As TreeNode
            ' Builds a single root node whose text and Tag are both generico. Nodes(0) below is
            ' that root.
            node = miArbol.Nodes.Add(generico)
            node.Tag = generico
            node.ForeColor = Color.FromArgb(0, 0, 154)
            If GetDocumentationUrl Then
                Dim response = BelvoviaDocumentationClient.GetAllDocumentUrlByProductLanguage(generico, superFrm.idioma)
                ' Leaves are added only when the status is 200 and at least one URL comes back.
                If response.StatusCode.Equals(200) Then
                    If response.DocumentUrls.Count > 0 Then
                        cargaDocApi(node, response.DocumentUrls)
                    End If
                End If
            ElseIf Directory.Exists(rutaDoc & generico.ToString.Trim & "\") Then 'si no existe son solo grupos
                cargaDoc(node, rutaDoc & generico.ToString.Trim & "\", 99)
            End If
            miArbol.EndUpdate()
            miArbol.Nodes(0).ExpandAll()
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Handles both MouseDown and MouseUp, so the node under the pointer is selected at once, even
    ''' before the click finishes. A document opens only when the event reports two clicks. Group
    ''' and family Tags ("xx", "yy") are neither URLs nor file paths, so double-clicking those nodes
    ''' does nothing.
    ''' </summary>
    Private Sub miArbol_click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles miArbol.MouseDown, miArbol.MouseUp
        Try
            Dim treeview As TreeView = CType(sender, TreeView)
            Dim pointerPosition As Point = New Point(e.X, e.Y)
            Dim clickedNode As TreeNode = treeview.GetNodeAt(pointerPosition)
            treeview.SelectedNode = clickedNode
            If clickedNode IsNot Nothing Then
                If GetDocumentationUrl Then
                    Dim file As String = clickedNode.Tag
                    If e.Clicks = 2 Then
                        buscaVisorAPI(file)
                    End If
                ElseIf e.Clicks = 2 Then
                    Dim file As String = clickedNode.Tag
                    buscaVisor(file)
                End If
            End If
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Carga los documentos
    ''' </summary>
    ''' <param name="childnode">Nodo del arbol</param>
    ''' <param name="ruta">Ruta donde estan los docuementos</param>
    Public Sub cargaDoc(ByRef childnode As TreeNode, ByVal ruta As String, ByVal elTipo As Integer)
        Try
            Dim strTipo As String = ""
            ' elTipo selects the search pattern. Callers in this form always pass 99, which lists
            ' every file.
            Select Case elTipo
                Case 1 'IMAGENES
                    strTipo = "*.gif"
                Case 2 'PDF DOCS
                    strTipo = "*.pdf"
                Case 3 'PLANOS
                    strTipo = "*.dxf"
                Case 4 'TEXTOS
                    strTipo = "*.mht"
                Case 5 'LINKS
                Case 6 'ARCHIVOS WORD
                    ' In Directory.GetFiles a trailing "?" matches zero or one character, so both
                    ' .doc and .docx are found.
                    strTipo = "*.doc?"
                Case 99 'TODOS
                    strTipo = "*.*"
            End Select

            Dim backArray As String() = Directory.GetFiles(ruta, strTipo)
            For Each strFile As String In backArray
                Dim fi As IO.FileInfo = New IO.FileInfo(strFile)
                ' The leaf shows the file name, and its Tag keeps the full path that buscaVisor
                ' opens.
                Dim leaf As TreeNode = childnode.Nodes.Add(fi.Name)
                leaf.Tag = fi.FullName
                leaf.ForeColor = Color.FromArgb(0, 100, 154)
                ' Image 2 is used for .pdf, 6 for .doc or .docx, and 0 for anything else. Option
                ' Compare Text makes these tests case-insensitive, so "REPORT.PDF" also gets 2.
                leaf.ImageIndex = If(fi.Extension = ".pdf", 2, If(fi.Extension = ".doc" Or fi.Extension = ".docx", 6, 0))
                leaf.SelectedImageIndex = leaf.ImageIndex
            Next

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' As opposed to find path on local computer, method sets file/path from web server
    ''' </summary>
    Public Sub cargaDocApi(ByRef childnode As TreeNode, ByVal documentos As List(Of ProductDocumentUrl))

        Try
            ' Entries with an empty URL are skipped. Select Case also obeys Option Compare Text,
            ' so "PDF" matches "pdf". A DocType outside the three cases adds no leaf.
            For Each item In documentos.Where(Function(t) t.Url.Length > 0)
                Select Case item.DocType
                    Case "schakoweb"
                        Dim lnkName As String = item.Url.Substring(item.Url.LastIndexOf("/") + 1)
                        ' A web entry shows the service's FileName instead of a name taken from
                        ' the URL, and uses image 4.
                        Dim leaf As TreeNode = childnode.Nodes.Add(item.FileName)
                        leaf.Tag = item.Url
                        leaf.ForeColor = Color.FromArgb(0, 100, 154)
                        leaf.ImageIndex = 4
                        leaf.SelectedImageIndex = leaf.ImageIndex
                    Case "doc"
                        Dim fileName As String = item.Url.Substring(item.Url.LastIndexOf("/") + 1)
                        ' A last URL segment without a dot is shown whole, with no extension. For example,
                        ' ".../manual.v2.pdf" shows "manual.v2" with extension ".pdf".
                        Dim punto As Integer = fileName.LastIndexOf(".")
                        Dim fileNameS As String = If(punto >= 0, fileName.Substring(0, punto), fileName)
                        Dim fileExtension As String = If(punto >= 0, fileName.Substring(punto), "")
                        Dim leaf As TreeNode = childnode.Nodes.Add(fileNameS)
                        leaf.Tag = item.Url
                        leaf.ForeColor = Color.FromArgb(0, 100, 154)
                        ' Under Option Compare Text ".DOCX" also gets image 6.
                        leaf.ImageIndex = If(fileExtension = ".doc" Or fileExtension = ".docx", 6, 0)
                        leaf.SelectedImageIndex = leaf.ImageIndex
                    Case "pdf"
                        Dim fileName As String = item.Url.Substring(item.Url.LastIndexOf("/") + 1)
                        Dim punto As Integer = fileName.LastIndexOf(".")
                        Dim fileNameS As String = If(punto >= 0, fileName.Substring(0, punto), fileName)
                        Dim fileExtension As String = If(punto >= 0, fileName.Substring(punto), "")
                        Dim leaf As TreeNode = childnode.Nodes.Add(fileNameS)
                        leaf.Tag = item.Url
                        leaf.ForeColor = Color.FromArgb(0, 100, 154)
                        ' A "pdf" entry always gets image 2, whatever its URL extension is.
                        leaf.ImageIndex = 2
                        leaf.SelectedImageIndex = leaf.ImageIndex
                End Select
            Next
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Carga el documento respectivo
    ''' </summary>
    Public Sub buscaVisor(ByVal file As String)
        Try
            ' A Tag that is not an existing file is ignored without any message. An existing file
            ' is opened with the program Windows associates with it.
            If Not IO.File.Exists(file) Then Exit Sub
            Process.Start(file)
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Public Sub buscaVisorAPI(ByVal file As String)
        Try
            ' Any Tag that contains "http" anywhere, in any case, is passed to Process.Start,
            ' which opens it in its default handler. All other Tags are ignored.
            If file.IndexOf("http", StringComparison.OrdinalIgnoreCase) >= 0 Then
                Process.Start(file)
            End If
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
End Class
