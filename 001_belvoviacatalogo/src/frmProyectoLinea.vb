Imports belvovia.datos.Excepcion
Imports belvovia.datos.Aplicacion.Grupos

''' <summary>
''' Saves a line to the project: positions, article, description, units, price and notes, as the
''' product forms propose them. The caller reads the boxes when estado is True.
''' </summary>
Public Class frmProyectoLinea
    Inherits belvovia.controles.frmBase

    ''' <summary>
    ''' True once the user accepted the line.
    ''' </summary>
    Public estado As Boolean = False
    Private grupo As String = ""
    Private lin As DataRow
    Protected idiomaForm As clsIdiomas

    ''' <summary>
    ''' libre: the article and description can be typed (a line without product data); otherwise
    ''' they are the product's and stay read-only. lin is the product's result row, if any.
    ''' </summary>
    Public Sub New(ByVal Pos1 As String, ByVal Pos2 As String, ByVal articulo As String, ByVal descripcion As String, ByVal observaciones As String,
                   ByVal unidades As Double, ByVal precio As Double, Optional ByVal libre As Boolean = False, Optional ByVal grupo As String = "",
                   Optional ByVal lin As DataRow = Nothing)
        MyBase.New(True)
        InitializeComponent()
        txtPos1.Text = Pos1
        txtPos2.Text = Pos2
        txtArticulo.Text = articulo
        txtDescripcion.Text = descripcion
        txtObservaciones.Text = observaciones
        ' A new line proposes one unit.
        txtUnidades.Text = IIf(unidades = 0, 1, unidades).ToString
        txtPrecio.Text = precio.ToString
        txtArticulo.ReadOnly = Not libre
        txtDescripcion.ReadOnly = Not libre
        Me.grupo = grupo
        Me.lin = lin
    End Sub

    ''' <summary>
    ''' The commercial data of a product line (group, article, description, units, price) as
    ''' XML, stored with the line; empty for a line without product data.
    ''' </summary>
    Public ReadOnly Property comercialXML As String
        Get
            If lin Is Nothing Then Return ""
            Dim dt As New DataTable("COMERCIAL")
            For Each c As String In {"Grupo", "Articulo", "Descripcion", "Unidades", "Precio"}
                dt.Columns.Add(c, GetType(String))
            Next
            dt.Rows.Add(grupo, txtArticulo.Text, txtDescripcion.Text, txtUnidades.Text, txtPrecio.Text)
            Return varios.filaXML(dt.Rows(0))
        End Get
    End Property

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            idiomaForm = New clsIdiomas(idioma, Me.Name)
            revisaIdioma(Me, idiomaForm.getListadoDT)
            Me.Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub num_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtUnidades.KeyPress, txtPrecio.KeyPress
        Deci(sender, e, True, False)
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' Units and price must read as numbers: the callers store them with CDbl.
        If Not IsNumeric(txtUnidades.Text) Then
            txtUnidades.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtPrecio.Text) Then
            txtPrecio.Focus()
            Exit Sub
        End If
        estado = True
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        estado = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
