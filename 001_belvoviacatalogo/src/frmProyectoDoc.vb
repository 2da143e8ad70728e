' Lists a project's documents in a grid and lets the user add, edit and delete them, keeping each
' document's file in a FileStore folder beside the catalogue file. actDoc loads the table and
' selects its last row, and cargaDoc copies the selected row into the detail fields and sets
' idDoc, where 0 marks a document not yet saved. Adding runs lanzame, then modificaDoc, then
' GrabarDoc and graba; editing runs modificaDoc, then GrabarDoc or cancelDoc. modificaDoc takes a
' lock through clsDocumento, which saving, cancelling and deleting release. While an edit is open,
' only Grabar and Cancelar are enabled and the grid is disabled, so the selection cannot move.
Option Compare Text

Imports belvovia.controles
Imports belvovia.datos.Aplicacion.Documentacion
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Excepcion
Imports System.IO

Public Class frmProyectoDoc

    '------- Declaraciones -----------
    Private idPro As Integer
    ''' <summary>
    ''' Id of the document shown in the detail fields; limpiadoc resets it to 0, which graba treats
    ''' as a new document whose file must be copied into the store.
    ''' </summary>
    Private idDoc As Integer
    ''' <summary>
    ''' Full store path of the selected document, built by cargaDoc and opened on a double click.
    ''' </summary>
    Private ArchivoReal As String
    Private dv As New DataView ' vista de datos
    Private dt As New DataTable
    ''' <summary>
    ''' File picked in lanzame for a new document; graba uses its name, extension and contents.
    ''' </summary>
    Private fi As FileInfo ' info del archivo del disco

    Protected Shadows idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas
    Private modDoc As clsDocumento

    ' constructor de la ventana vacia
    Sub New(ByVal idProyecto As Integer)
        Me.New()
        Me.idPro = idProyecto
    End Sub
    Sub New()
        MyBase.New(False)
        'llamada necesaria para el diseñador
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' With no parent the window cannot be minimised. The detail fields start read-only and
    ''' Grabar/Cancelar disabled until modificaDoc opens an edit.
    ''' </summary>
    Private Sub frmProyectosSeek_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        idiomaForm = New belvovia.datos.Aplicacion.Grupos.clsIdiomas(idioma, Me.Name)
        modDoc = New clsDocumento(disco)

        If IsNothing(Me.Parent) Then
            Me.MinimizeBox = False
        End If

        ' Carga idioma
        Call CargarIdiomas()
        Me.Text = miTitulo.Text
        lblDatosPro.Text = frmContainer.ProActDatos
        actDoc()

        desBloquea(False)
        btnGrabar.Enabled = False
        btnCancel.Enabled = False
    End Sub
    Private Sub CargarIdiomas()
        Try

            revisaIdioma(Me, idiomaForm.getListadoDT())
            Me.Text = miTitulo.Text
        Catch oEx As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = oEx
            msgError(objError)
        End Try
    End Sub
    Protected Sub actDoc()
        Try
            ' The grid is bound even when the project has no documents: a DataGrid without a
            ' source fails under Mono when it loses the focus.
            dt.Clear()
            ' The grid shows this table's DefaultView, so the Fecha sort set below decides row
            ' order and the index that marcaDoc and Grid_Click read.
            dt = modDoc.DocumentoProyecto(Me.idPro)
            dgProyectos.DataSource = dt
            dt.DefaultView.Sort = "Fecha"
            dgProyectos.DataSource.DefaultView.AllowNew = False
            ' With no documents the fields are cleared and every toolbar button except btnBusca is
            ' disabled, and no column styles are built.
            If dt.Rows.Count = 0 Then
                limpiadoc()
                tbdatosOFF()
                btnBusca.Enabled = True
                Exit Sub
            End If
            dgProyectos.TableStyles.Clear()
            Dim ts As New DataGridTableStyle
            ts.MappingName = dt.TableName

            Call dgProyectos.Stilo(ts, False, False)

            ' Each column style is created against ts before ts is added to the grid.
            Dim col1 As New miColColor(ts, "Nombre", "File", "120", "I", "", "", 0)
            Dim col2 As New miColColor(ts, "NombreDesc", "Text", "300", "I", "", "", 0)
            Dim col3 As New miColColor(ts, "Tamano", "Long", "50", "D", "", "", 0)
            Dim col4 As New miColColor(ts, "Fecha", "Date", "50", "", "", "dd-MM-yy", 0)


            dgProyectos.TableStyles.Add(ts)

            If dt.Rows.Count > 0 Then
                Call marcaDoc(0)
            End If
            dgProyectos.Refresh()
        Catch Ex As clsError
            Call msgError(Ex)
        Catch oEx As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = oEx
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Runs on MouseDown. One click loads the row under the grid's current index, and two clicks
    ''' open that document's stored file.
    ''' </summary>
    Private Sub Grid_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgProyectos.MouseDown
        Try
            If dt.Rows.Count > 0 Then
                Select Case e.Clicks
                    Case 1 ' un click
                        Call cargaDoc(CInt(dt.DefaultView(dgProyectos.CurrentRowIndex())("ID").ToString))
                    Case 2 ' doble click
                        Call lanzame(ArchivoReal)
                End Select
            End If


        Catch Ex As clsError
            Call msgError(Ex)
        Catch oEx As Exception
            objError.MsgAnexo = "Silenciadores"
            objError.Excepcion = oEx
            msgError(objError)
        End Try
    End Sub
    Public Sub marcaDoc(ByVal id As Integer)
        Try
            ' Only id 0 does anything: it selects the last row of the date-sorted view, normally
            ' the latest-dated document, and loads it into the fields.
            If id = 0 Then
                dgProyectos.CurrentCell = New DataGridCell(dt.Rows.Count - 1, 0)
                dgProyectos.Select(dt.Rows.Count - 1)
                Call cargaDoc(CInt(dt.DefaultView(dgProyectos.CurrentRowIndex())("ID").ToString))
            End If

        Catch Ex As clsError
            Call msgError(Ex)
        Catch oEx As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = oEx
            msgError(objError)
        End Try
    End Sub
    Public Sub IniTbProSeek()
        ' iniciar eventos
        AddHandler tbProDoc.ButtonClick, AddressOf tb_ButtonClick
    End Sub
    Protected Sub tb_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbProDoc.ButtonClick
        Try

            ' Buttons are identified by position, so reordering the toolbar changes which action
            ' runs; indices without a case do nothing.
            Select Case tbProDoc.Buttons.IndexOf(e.Button)
                Case 0 ' añadir doc
                    Call lanzame("")
                Case 1 ' modificar doc
                    Call modificaDoc()
                Case 2 ' Borrar
                    Call BorraPro()
                Case 4 ' Grabar
                    Call GrabarDoc()
                Case 5 ' Cancelar
                    Call cancelDoc()
                Case 8 'Salir
                    Me.Close()
            End Select
        Catch Ex As clsError
            Call msgError(Ex)
        Catch oEx As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = oEx
            msgError(objError)
        End Try
    End Sub
    Public Sub modificaDoc()

        ' The lock is per project and document; on success every button is disabled except Grabar
        ' and Cancelar, and the grid is frozen so idDoc cannot change mid-edit.
        If modDoc.lockDocumento(Me.idPro, Me.idDoc) Then
            tbdatosOFF()
            btnGrabar.Enabled = True
            btnCancel.Enabled = True
            dgProyectos.Enabled = False
            desBloquea(True)
            txtNombre.Focus()
        Else
            ' estado con otro User
            msgError(SacaError("930", textosTB))
        End If
    End Sub
    Public Sub cancelDoc()
        modDoc.unlockDocumento(Me.idPro, Me.idDoc)
        tbdatosOFF()
        btnBusca.Enabled = True
        btnModifica.Enabled = True
        btnBorra.Enabled = True
        btnGrabar.Enabled = False
        btnCancel.Enabled = False
        btnSalir.Enabled = True

        dgProyectos.Enabled = True
        ' Reloading from the store throws away whatever was typed in the fields.
        cargaDoc(Me.idDoc)
        desBloquea(False)
    End Sub
    Private Sub GrabarDoc()
        Try
            tbdatosOFF()
            btnBusca.Enabled = True
            btnModifica.Enabled = True
            btnBorra.Enabled = True
            btnGrabar.Enabled = False
            btnCancel.Enabled = False
            btnSalir.Enabled = True

            dgProyectos.Enabled = True
            ' graba reports its own errors, so the unlock and the reload still run after a failed
            ' save; actDoc then reselects the last row.
            graba()
            modDoc.unlockDocumento(Me.idPro, Me.idDoc)
            desBloquea(False)
            actDoc()
        Catch Ex As clsError
            Call msgError(Ex)
        Catch oEx As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = oEx
            msgError(objError)
        End Try
    End Sub
    Public Sub graba()
        Try


            ' A new file whose name is already in the store (another document's, perhaps from another
            ' folder) is stored as name(1).ext, name(2).ext, ..., and the entry records that name.
            Dim n As Integer = 0
            ' The base name is taken from fi every time, so suffixes do not pile up: if report.pdf
            ' and report(1).pdf both exist, the file is stored as report(2).pdf. The store folder
            ' is disco with "xFile.skc" replaced, e.g. C:\cat\xFile.skc gives C:\cat\FileStore\.
            While Me.idDoc = 0 AndAlso File.Exists(Replace(disco, "xFile.skc", "FileStore\") & lblArchivo.Text)
                n += 1
                lblArchivo.Text = Path.GetFileNameWithoutExtension(fi.Name) & "(" & n & ")" & fi.Extension
            End While
            ' Size and date come back from the labels, so they must hold text that CInt and CDate
            ' can parse.
            modDoc.FichaDoc(Me.idDoc, Me.idPro, lblArchivo.Text, txtNombre.Text, txtDescripcion.Text, 0, CInt(lblTam.Text), "\FileStore\", CDate(lblFecha.Text))

            msgError(SacaError("118", textosTB) & modDoc.setDocumento(Me.idDoc))

            ' crear directorio fileStore
            If Me.idDoc = 0 Then
                If Not Directory.Exists(Replace(disco, "xFile.skc", "FileStore\")) Then
                    Directory.CreateDirectory(Replace(disco, "xFile.skc", "FileStore\"))
                End If
                ' copiar archivo dentro del directorio FileStore
                fi.CopyTo(Replace(disco, "xFile.skc", "FileStore\") & lblArchivo.Text, True)
            End If

        Catch oEx As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = oEx
            msgError(objError)
        End Try
    End Sub
    Public Sub BorraPro()
        Dim avis As frmAvisoNw = Nothing
        Try
            ' Needs a project; the document is locked while the confirmation is open, and it is
            ' deleted only on Yes.
            If Me.idPro > 0 Then
                If modDoc.lockDocumento(Me.idPro, Me.idDoc) Then
                    avis = New frmAvisoNw(SacaError("120", textosTB) & vbCrLf & Me.lblArchivo.Text, "Borrar", 1, 1, Nothing)
                    avis.ShowDialog()
                    If avis.DialogResult = System.Windows.Forms.DialogResult.Yes Then msgError(SacaError("119", textosTB) & modDoc.delDocumento(Me.idDoc))
                    avis.Dispose()
                    modDoc.unlockDocumento(Me.idPro, Me.idDoc)
                    actDoc()
                Else
                    msgError(SacaError("930", textosTB))
                End If
            End If
        Catch Ex As clsError
            ' Any failure releases the lock so the document does not stay locked to this user.
            modDoc.unlockDocumento(Me.idPro, Me.idDoc)
            msgError(SacaError("121", textosTB))
        Catch oEx As Exception
            If avis IsNot Nothing Then avis.Dispose()
            modDoc.unlockDocumento(Me.idPro, Me.idDoc)
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = oEx
            msgError(objError)
        End Try
    End Sub
    Public Sub lanzame(ByVal elfichero As String)
        Try
            ' An empty name opens the picker to add a new file; a non-empty one must still exist
            ' on disk, otherwise the thrown message is shown through the handler below.
            If elfichero <> "" Then
                If Not (File.Exists(elfichero)) Then Throw New System.Exception("Deberia borrar esta ficha ya que el enlace con su archivo esta roto")
            End If

            Dim preco As New frmProyectoRec(elfichero)
            preco.ShowDialog()
            ' Under Option Compare Text this comparison ignores case, so choosing the same name in
            ' another case does not start a new document.
            If preco.elFilenuevo <> "" And preco.elFilenuevo <> lblArchivo.Text Then
                ' limpiamos datos para grabar uno nuevo
                limpiadoc()
                fi = New FileInfo(preco.elFilenuevo)
                lblArchivo.Text = fi.Name
                ' The culture's short date, which graba reads back with CDate.
                lblFecha.Text = Format(fi.LastWriteTime, "d")
                lblTam.Text = fi.Length

                ' Opens an edit at once so the user can enter the description before saving.
                modificaDoc()
            End If
            preco.Dispose()

        Catch Ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = Ex
            msgError(objError)
        End Try
    End Sub
    Public Sub cargaDoc(ByVal id As Integer)
        Dim ds As DataSet = modDoc.getDocumento(id)
        ' With no table returned the fields are cleared and idDoc becomes 0.
        If ds.Tables.Count > 0 Then
            Dim dr As DataRow = ds.Tables("Documentos").Rows(0)
            idDoc = CInt(dr("Id").ToString)
            ' A record without a date shows today's date, so graba's CDate still has a value to
            ' read.
            If IsDBNull(dr("Fecha")) Then
                lblFecha.Text = Today
            Else
                lblFecha.Text = CDate(dr("Fecha"))
            End If
            lblArchivo.Text = dr("Nombre").ToString
            lblTam.Text = dr("Tamano").ToString
            txtNombre.Text = dr("NombreDesc").ToString
            txtDescripcion.Text = dr("Descripcion").ToString
            ArchivoReal = Replace(disco, "xFile.skc", "FileStore\") & dr("Nombre").ToString.Trim
        Else
            limpiadoc()
        End If

    End Sub
    Public Sub limpiadoc()
        idDoc = 0
        lblFecha.Text = ""
        lblArchivo.Text = ""
        lblTam.Text = ""
        txtNombre.Text = ""
        txtDescripcion.Text = ""
    End Sub
    ''' <summary>
    ''' True makes the name and description editable; false makes them read-only.
    ''' </summary>
    Private Sub desBloquea(ByVal Bloqueo As Boolean)
        txtNombre.Enabled = Bloqueo
        txtDescripcion.Enabled = Bloqueo

    End Sub

    Public Sub tbdatosOFF()
        Dim o As ToolBarButton
        For Each o In tbProDoc.Buttons
            o.Enabled = False
        Next
    End Sub

End Class
