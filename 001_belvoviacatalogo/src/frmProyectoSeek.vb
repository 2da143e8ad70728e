' Lists projects in a sorted, filterable grid and reports the chosen project's id when the form
' closes. Load builds the language and project helpers from superFrm, then fills the grid. The
' filter panel narrows the grid's default view. On close, the id in actual is handed to
' frmContainer.ProActID. If nothing is sent, that is the id given to the constructor, or 0.
Option Compare Text
Imports belvovia.datos.Aplicacion.Grupos

Public Class frmProyectoSeek
    Inherits belvovia.controles.frmBase

    Public Sub New(ByVal idProyecto As Integer)
        ' Runs the parameterless constructor first, so the controls exist before the preselected
        ' id is stored.
        MyClass.New()
        actual = idProyecto
    End Sub

    Public Sub New()
        MyBase.New(False)
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Id handed back on close; it changes only when a row is sent from the toolbar.
    ''' </summary>
    Private actual As Integer

    Private dv As New System.Data.DataView
    Private ds As New System.Data.DataSet

    Private dt As New System.Data.DataTable
    Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas
    Private modProyecto As clsProyecto
    Private Sub frmProyectosSeek_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        idiomaForm = New clsIdiomas(belvovia.controles.superFrm.idioma, Name)
        modProyecto = New clsProyecto(belvovia.controles.superFrm.disco)
        ' A form without a parent is top-level, and its minimize box is hidden.
        If IsNothing(Parent) Then
            MinimizeBox = False
        End If
        actProyectos()
        CargarIdiomas()
        Me.Text = miTitulo.Text
    End Sub
    Protected Sub actProyectos()
        Try
            Me.ds = modProyecto.listaProyectos
            ' An empty project list closes the form at once, so the id handed back stays
            ' unchanged.
            If Me.ds.Tables("PROYECTOS").Rows.Count = 0 Then Me.Close()
            Me.dgProyectos.DataSource = Me.ds.Tables("PROYECTOS")

            ' Tables(0) is taken to be the PROYECTOS table: the sort, the style mapping and the id
            ' lookup in the toolbar handler all depend on this.
            Me.ds.Tables(0).DefaultView.Sort = "Fecha"


            ' Stops the grid from showing an empty row for adding records.
            Me.dgProyectos.DataSource.DefaultView.AllowNew = False
            Me.dgProyectos.TableStyles.Clear()
            Dim miTS As New DataGridTableStyle
            ' The style only applies when MappingName equals the bound table's name.
            miTS.MappingName = Me.ds.Tables(0).TableName
            Me.dgProyectos.Stilo(miTS, False, False)

            Dim Col As belvovia.controles.miColColor
            Col = New belvovia.controles.miColColor(miTS, "Fecha", "Fecha", "70", "I", "", "", 0)
            Col = New belvovia.controles.miColColor(miTS, "Proyecto", "Proyecto", "120", "I", "", "", 0)
            ' The Nombre and c_Nombre fields are also the ones the Empresa and Cliente filter
            ' boxes search.
            Col = New belvovia.controles.miColColor(miTS, "Nombre", "Empresa", "200", "I", "", "", 0)
            Col = New belvovia.controles.miColColor(miTS, "c_Nombre", "Cliente", "140", "I", "", "", 0)

            Me.dgProyectos.TableStyles.Add(miTS)
            ' Runs the language pass again after the grid style has been rebuilt.
            Me.CargarIdiomas()
            Me.dgProyectos.Refresh()

            ' Clearing first is required, because a second binding on the same Text property would
            ' throw.
            Me.lblProyecto.DataBindings.Clear()
            Me.lblProyecto.DataBindings.Add("Text", Me.dgProyectos.DataSource, "Proyecto")
        Catch ex As belvovia.datos.Excepcion.clsError
            Me.msgError(ex)
        Catch ex As Exception
            ' Errors of other types are wrapped in objError so msgError can show them in one form.
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try

    End Sub
#Region " Toolbar series..."
    Public Sub IniTbProSeek()
        AddHandler Me.tbProSeek.ButtonClick, AddressOf Me.tbProSeek_ButtonClick
    End Sub

    Protected Sub tbProSeek_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbProSeek.ButtonClick
        Try
            Select Case Me.tbProSeek.Buttons.IndexOf(e.Button)
                Case 0  'busca
                    Me.Busca()
                Case 2  'enviar
                    ' CurrentRowIndex indexes the default view, so it follows the current sort and
                    ' filter. A null id leaves the form open. An empty grid gives -1, and the
                    ' lookup fails into the error handler.
                    If Not IsDBNull(ds.Tables("PROYECTOS").DefaultView.Item(dgProyectos.CurrentRowIndex).Item("id")) Then
                        Me.actual = CInt(Me.ds.Tables("PROYECTOS").DefaultView.Item(dgProyectos.CurrentRowIndex).Item("id"))
                        Me.Close()
                    End If
            End Select
        Catch ex As belvovia.datos.Excepcion.clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    Private Sub CargaFicha(ByVal miProyecto As Integer)
        Try
            ' This assignment is how the choice leaves the form; it runs from the Closed handler.
            frmContainer.ProActID = miProyecto

        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    Private Sub Busca()
        Try

            ' Disables the grid and toolbar while the filter panel is open, so the user must
            ' either apply or cancel.
            Me.grpFiltro.Visible = True
            Me.dgProyectos.Enabled = False
            Me.tbProSeek.Enabled = False
            ' Resets the filter boxes to their defaults before each search.
            Me.btnLimpia.PerformClick()
            Me.txtProyecto.Focus()
        Catch ex As belvovia.datos.Excepcion.clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    Private Sub btnFiltro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFiltro.Click
        Try
            ' The filter is cleared first, so a failure while building the new one leaves all rows
            ' visible.
            Me.ds.Tables("PROYECTOS").DefaultView.RowFilter() = ""
            Dim filtro As String = ""
            ' Each non-empty box adds one condition, joined with AND. Single quotes are doubled so
            ' they stay literal. For example, a project of ab'c and a client of x give: proyecto
            ' like '%ab''c%' AND c_Nombre like '%x%'.
            If Not Me.txtProyecto.Text.Trim = "" Then filtro = "proyecto like '%" & Me.txtProyecto.Text.Trim.Replace("'", "''") & "%'"
            If Not Me.txtEmpresa.Text.Trim = "" Then
                If Not filtro = "" Then filtro &= " AND "
                filtro &= "nombre like '%" & Me.txtEmpresa.Text.Trim.Replace("'", "''") & "%'"
            End If
            If Not Me.txtCliente.Text.Trim = "" Then
                If Not filtro = "" Then filtro &= " AND "
                filtro &= "c_Nombre like '%" & Me.txtCliente.Text.Trim.Replace("'", "''") & "%'"
            End If
            If Not Me.deFecha.Text = "" Then
                If Not filtro = "" Then filtro &= " AND "
                ' Both date limits are strict, so rows dated exactly on a limit are excluded.
                filtro &= "fecha > '#" & Me.deFecha.Text.Trim & "#'"
            End If
            If Not Me.aFecha.Text = "" Then
                If Not filtro = "" Then filtro &= " AND "
                filtro &= "fecha < '#" & Me.aFecha.Text.Trim & "#'"
            End If
            Me.ds.Tables("PROYECTOS").DefaultView.RowFilter() = filtro
            Me.lblProyecto.DataBindings.Clear()
            Me.lblProyecto.DataBindings.Add("Text", Me.dgProyectos.DataSource, "Proyecto")
            Me.grpFiltro.Visible = False
            Me.dgProyectos.Enabled = True
            Me.tbProSeek.Enabled = True
            Me.dgProyectos.Refresh()
            Me.dgProyectos.Focus()
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    Private Sub btnLimpia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLimpia.Click
        ' The defaults fill both date boxes, so a reset search keeps only dates between these two,
        ' limits excluded.
        Me.deFecha.Text = "01-01-2000"
        Me.aFecha.Text = "31-12-" & CStr(Year(Today))
        Me.txtProyecto.Text = ""
        Me.txtEmpresa.Text = ""
        Me.txtCliente.Text = ""
    End Sub
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancelling keeps whatever row filter was applied before.
        Me.grpFiltro.Visible = False
        Me.dgProyectos.Enabled = True
        Me.tbProSeek.Enabled = True
        Me.dgProyectos.Focus()
    End Sub
#End Region
    Private Sub CargarIdiomas()
        Try
            ' Translates the form's controls from the language table, then copies the translated
            ' title into the caption.
            Me.revisaIdioma(Me, Me.idiomaForm.getListadoDT())

            Me.Text = Me.miTitulo.Text

        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    Private Sub frmProyectoSeek_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Runs on every close, including the early close when the list is empty.
        Me.CargaFicha(actual)
    End Sub

End Class
