Option Compare Text

Imports belvovia.controles
Imports belvovia.datos.Excepcion

''' <summary>
''' Data sheet of a water unit (AQS, CULTRASL, NBS, D601, DISA): the product code and text, the
''' calculated values of the selected row and, when there is one, its picture. Copy to the
''' clipboard and print work as in frmFichaCNV (tsPortapapeles, tsImprimir, tsSalir).
''' </summary>
Public Class frmFichaUnidad
    Inherits frmBaseA

    ''' <summary>
    ''' Translated texts, looked up by this form's Name when Load runs.
    ''' </summary>
    Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas
    ''' <summary>
    ''' Language read from superFrm.idioma when the form is constructed.
    ''' </summary>
    Protected _idioma As String = superFrm.idioma
    ''' <summary>
    ''' Code, text, picture and value list that Load shows. Nothing in this class assigns them
    ''' except the empty misValores, so they must hold their data before the form loads.
    ''' </summary>
    Protected miCodigo As String
    Protected miTexto As String
    Protected miImagen As Image
    Protected misValores As New List(Of KeyValuePair(Of String, String))

    Friend WithEvents tsMenu As ToolStrip
    Friend WithEvents tsPortapapeles As ToolStripButton
    Friend WithEvents tsImprimir As ToolStripButton
    Friend WithEvents tsSalir As ToolStripButton
    Friend WithEvents pnPrint As Panel
    Friend WithEvents txtProducto As Label
    Friend WithEvents txtTexto As Label
    Friend WithEvents dgValores As DataGridView
    Friend WithEvents picFicha As PictureBox

    Public Sub New()
        ' The controls are built in code. The three buttons carry the Names that menu_ItemClicked
        ' compares, and the menu sits docked right in the base pnTitulo.
        tsMenu = New ToolStrip With {.Name = "tsMenu", .Dock = DockStyle.Right, .LayoutStyle = ToolStripLayoutStyle.HorizontalStackWithOverflow, .GripStyle = ToolStripGripStyle.Hidden}
        tsPortapapeles = New ToolStripButton("Clipboard") With {.Name = "tsPortapapeles"}
        tsImprimir = New ToolStripButton("Print") With {.Name = "tsImprimir"}
        tsSalir = New ToolStripButton("Exit") With {.Name = "tsSalir"}
        tsMenu.Items.AddRange(New ToolStripItem() {tsPortapapeles, tsImprimir, tsSalir})
        pnTitulo.Controls.Add(tsMenu)

        ' pnPrint fills pnTotal and holds everything that is copied or printed, so any field meant
        ' for the sheet must be placed inside it.
        pnPrint = New Panel With {.Name = "pnPrint", .Dock = DockStyle.Fill, .BackColor = Color.White, .AutoScroll = True}
        txtProducto = New Label With {.Name = "txtProducto", .Location = New Point(8, 8), .Size = New Size(600, 20), .Font = New Font("Tahoma", 10.0!, FontStyle.Bold)}
        txtTexto = New Label With {.Name = "txtTexto", .Location = New Point(8, 30), .Size = New Size(600, 60)}
        picFicha = New PictureBox With {.Name = "picFicha", .Location = New Point(620, 8), .Size = New Size(300, 200), .SizeMode = PictureBoxSizeMode.Zoom}
        ' Read-only, with no blank new-row line. The two columns, Var and Valor with empty
        ' headers, take the name and text of each value.
        dgValores = New DataGridView With {.Name = "dgValores", .Location = New Point(8, 96), .Size = New Size(600, 440),
            .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False, .BackgroundColor = Color.White,
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
        dgValores.Columns.Add("Var", "")
        dgValores.Columns.Add("Valor", "")
        pnPrint.Controls.AddRange(New Control() {txtProducto, txtTexto, picFicha, dgValores})
        pnTotal.Controls.Add(pnPrint)
        ClientSize = New Size(940, 600)
    End Sub

    ''' <summary>
    ''' The public properties of a result object, as name and text, in their declared order.
    ''' </summary>
    Protected Shared Function Valores(o As Object) As List(Of KeyValuePair(Of String, String))
        ' Reads every public property by reflection. A getter that throws makes the whole call
        ' throw.
        Dim l As New List(Of KeyValuePair(Of String, String))
        If o Is Nothing Then Return l
        For Each p In o.GetType().GetProperties()
            ' Indexed properties need arguments that GetValue is not given here, so they are
            ' skipped.
            If p.GetIndexParameters().Length > 0 Then Continue For
            Dim v = p.GetValue(o, Nothing)
            ' Strings are IEnumerable too, so this test keeps them while leaving out lists, arrays
            ' and Nothing values.
            If v Is Nothing OrElse (TypeOf v Is IEnumerable AndAlso Not TypeOf v Is String) Then Continue For
            ' Doubles use #0.## with the current culture's separator: 12.346 gives 12.35, 3.0
            ' gives 3 and 0.5 gives 0.5. Other types use their own ToString.
            l.Add(New KeyValuePair(Of String, String)(p.Name, If(TypeOf v Is Double, CDbl(v).ToString("#0.##"), v.ToString)))
        Next
        Return l
    End Function

    ''' <summary>
    ''' The columns of a result row, as name and text.
    ''' </summary>
    Protected Shared Function Valores(r As DataRow) As List(Of KeyValuePair(Of String, String))
        Dim l As New List(Of KeyValuePair(Of String, String))
        ' Unlike the object overload, this lists every column, CODIGO and TEXTO included, and
        ' skips only DBNull cells.
        If r Is Nothing Then Return l
        For Each c As DataColumn In r.Table.Columns
            If Not IsDBNull(r(c)) Then l.Add(New KeyValuePair(Of String, String)(c.ColumnName, If(TypeOf r(c) Is Double, CDbl(r(c)).ToString("#0.##"), r(c).ToString)))
        Next
        Return l
    End Function

    Private Sub frmFichaUnidad_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            idiomaForm = New belvovia.datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)
            Call revisaIdioma(Me, idiomaForm.getListadoDT)
            Me.Text = miTitulo.Text
            Me.Location = New Point(0, 0)
            txtProducto.Text = miCodigo
            txtTexto.Text = miTexto
            picFicha.Image = miImagen
            ' The picture box is hidden when there is no image, so the copied or printed panel
            ' shows no empty frame.
            picFicha.Visible = miImagen IsNot Nothing
            dgValores.Rows.Clear()
            For Each kv In misValores
                ' One grid row per pair, in list order: the key goes to Var and the value to
                ' Valor.
                dgValores.Rows.Add(kv.Key, kv.Value)
            Next
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsPortapapeles"
                    My.Computer.Clipboard.SetImage(CaptureCuadro(Me.pnPrint))
                Case "tsImprimir"
                    ' Prints the panel itself through Print_Cuadro; no report viewer is used here.
                    Print_Cuadro(Me.pnPrint)
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
End Class
