' Shows a caller's list of Audix result rows in a grid, where the user can delete a row, print the
' list as an embedded report, or close the form. The constructor keeps the caller's BindingList by
' reference and binds it straight to the grid, so deleting a row and clearing the list on close
' change the caller's list. On load the form renames itself, loads its language texts and then
' binds the grid. Each print closes the previous report window and builds a new one. Closing with
' rows left asks whether to empty the list.
Option Compare Text

Imports belvovia.clases
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.controles
Imports belvovia.datos.Aplicacion.Config
Imports belvovia.datos.Excepcion
Imports BELVOVIA.Reports.Catalogo.DTO.Audix
Imports BELVOVIA.Reports
Imports BELVOVIA.Reports.Common
Imports BELVOVIA.Reports.Catalogo
Imports BELVOVIA.Reports.Catalogo.Manager.Lw
Imports BELVOVIA.Reports.Catalogo.Manager.Dif
Imports BELVOVIA.Reports.Win
Imports BELVOVIA.Reports.Options
Imports BELVOVIA.Reports.Enums


Public Class FrmAlmacenAudix
    Inherits frmBaseA

#Region "Declarations"
    ''' <summary>
    ''' 25/11/2020 RPT 319
    ''' In config, the report is changed to belvovia.Reports, which are located in the Calculations module, so if you want to view them from here
    ''' the files must be copied into Catalogo so that they can be accessed by the .vb
    ''' </summary>
    Private _reportViewerAdx As frmReportViewer
    ''' <summary>
    ''' Report manager of the latest viewer; each print replaces it together with _reportViewerAdx.
    ''' </summary>
    Private _rptAdx As IReportManagerWinDif
#End Region

    Protected cosas As New cosas.clsCosas
    Protected modProyecto As New clsProyecto(superFrm.disco)
    Protected modLineas As New clsLineas(superFrm.disco)
    Protected idiomaForm As clsIdiomas
    Protected Almacen As System.ComponentModel.BindingList(Of ListadoAudixDTO)
    Protected bloqueo As Integer = 0
    Public miProducto As String

    ''' <summary>
    ''' Calls the parameterless constructor first, so the designer controls exist before the fields
    ''' are set.
    ''' </summary>
    Sub New(ByRef almacen As ComponentModel.BindingList(Of ListadoAudixDTO), producto As String, Optional miBloqueo As Integer = 0)
        Me.New()
        Me.Almacen = almacen
        Me.miProducto = producto
        bloqueo = miBloqueo
    End Sub

    Sub New()
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' Estilo defines the columns before the list is bound, so the binding fills those columns. Any
    ''' error only shows a message box.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As miDGW, ByVal alm As System.ComponentModel.BindingList(Of ListadoAudixDTO))
        Try
            Estilo(dgw)
            dgw.DataSource = alm
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    'BELVOVIA.Reports.Catalogo.DTO.Audix.ListadoAudixDTO
    Public Sub Estilo(ByRef df As miDGW)
        ' Clearing first keeps a repeated call from adding a second set of columns.
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(True, True, Nothing, False)
        ' The second argument must match a ListadoAudixDTO property name, or the column stays empty.
        Dim colId As New belvovia.controles.miCol(df, "ID", "Lfd", 35, True, alin.centro, "", True, False, Nothing, "", False)
        Dim colCodigo As New belvovia.controles.miCol(df, "CODIGO_GRID", "Mod", 86, False, alin.izquierda, "", True, False, Nothing, "", False)
        Dim colH As New belvovia.controles.miCol(df, "H", "H", 30, False, alin.izquierda, "[mm]", True, False, Nothing, "", False)
        Dim colL As New belvovia.controles.miCol(df, "L", "L", 30, False, alin.izquierda, "[mm]", True, False, Nothing, "", False)
        ' Supply (Zu) columns are blue and extract (Ab) columns are red; the total Lwa and Rw
        ' columns have no colour.
        Dim colVzu As New belvovia.controles.miCol(df, "VZU", "Vzu", 30, False, alin.izquierda, "[m³/h]", True, False, Color.Blue, "", False)
        Dim colAptZu As New belvovia.controles.miCol(df, "APTZU", "Δpt", 30, False, alin.izquierda, "[Pa]", True, False, Color.Blue, "N1", False)
        Dim colLwaZu As New belvovia.controles.miCol(df, "LWAZU", "Lwa", 30, False, alin.izquierda, "[dB(A)]", True, False, Color.Blue, "N0", False)
        Dim colVab As New belvovia.controles.miCol(df, "VAB", "Vab", 30, False, alin.izquierda, "[m³/h]", True, False, Color.Red, "", False)
        Dim colAptAb As New belvovia.controles.miCol(df, "APTAB", "Δpt", 30, False, alin.izquierda, "[Pa]", True, False, Color.Red, "N1", False)
        Dim colLwaAb As New belvovia.controles.miCol(df, "LWAAB", "Lwa", 30, False, alin.izquierda, "[dB(A)]", True, False, Color.Red, "N0", False)
        Dim colLwa As New belvovia.controles.miCol(df, "LWA", "Lwa", 30, False, alin.izquierda, "[dB(A)]", True, False, Nothing, "N0", False)
        Dim colRw As New belvovia.controles.miCol(df, "RW", "Rw", 30, False, alin.izquierda, "[dB]", True, False, Nothing, "N0", False)

        df.reCol(Me.Panel2.Width - 15)
    End Sub

    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            ' The cases must match the names of the tool strip items; an unmatched name does
            ' nothing.
            Select Case e.ClickedItem.Name
                Case "tsBorrar"
                    BorraLinea()
                Case "tsImprimir"
                    Imprime()
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub BorraLinea()
        Try
            If dgModels.CurrentRow.Index >= 0 Then
                ' The question is text 104 followed by the ID of the current row.
                Dim dialogo As New frmAvisoNw(SacaError("104", superFrm.textosTB) & CType(dgModels.CurrentRow.DataBoundItem, BELVOVIA.Reports.Catalogo.DTO.Audix.ListadoAudixDTO).ID, "Borrar", 1, 1, Nothing)
                dialogo.ShowDialog()
                If dialogo.DialogResult = Windows.Forms.DialogResult.Yes Then
                    ' The line named in the question is the one removed from the list; the grid follows it.
                    Almacen.Remove(CType(dgModels.CurrentRow.DataBoundItem, BELVOVIA.Reports.Catalogo.DTO.Audix.ListadoAudixDTO))
                End If
                dialogo.Dispose()
            End If
            ' When the list is empty, the Closed handler skips its prompt.
            If Almacen.Count = 0 Then
                Me.Close()
            End If
        Catch ex As clsError
            msgError(ex)
            Exit Sub
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub Imprime()

        ' Refresh paints the notice before the report is built; Finally hides it again whether or
        ' not the report is built.
        lblAviso.Visible = True
        Refresh()

        Try
            ' An empty list prints nothing.
            If Almacen.Count > 0 Then
                ' The current viewer is passed in so it can be closed before the new one opens.
                ImprimeReportViewer(Almacen.ToList(), Me.miTitulo.Text, eResourceCatalogo.ListadoAdx, _reportViewerAdx)
            End If

        Catch ex As clsError
            msgError(ex)
            Exit Sub
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        Finally
            lblAviso.Visible = False
        End Try
    End Sub

    Private Sub ImprimeReportViewer(ByVal source As List(Of ListadoAudixDTO), ByVal mTitulo As String, ByVal report As eResourceCatalogo, ByVal form As frmReportViewer)

        Try

            ' Closing and disposing the old viewer leaves at most one report window open from this
            ' form.
            If Not IsNothing(form) Then
                form.Close()
                form.Dispose()
            End If

            form = New frmReportViewer(Nothing, Nothing)
            ' The parameter is ByVal, so only this field carries the new viewer to the next print.
            _reportViewerAdx = form


            ' "dsAUDIX" and the parameter keys from LoadParameters must match the names defined in
            ' the embedded report.
            _rptAdx = New ReportManagerWinDif() With {.LocalReport = form.ReportViewer.LocalReport} _
                .WithReportAsAssemblyEmbeddedResource(ReportManagerOptionsCatalogo.Assembly(eAssembly.ReportingCatalogoV001), ReportManagerOptionsCatalogo.Resource(report)) _
                    .WithReportDataSources(New List(Of ReportDSource)() From {
                        New ReportDSource() With {.DataSource = source, .DataSetName = "dsAUDIX"}
                    }).WithReportParameters(LoadParameters(mTitulo)).WithEnableExternalImages().CreateReport()

            form.ReportViewer.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            form.Show()

        Catch ex As clsError
            msgError(ex)
            Exit Sub
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try


    End Sub

    ''' <summary>
    ''' Texts come from the language table "texto". First throws if a key is missing, and the
    ''' generic Exception branch of ImprimeReportViewer reports it. An empty title falls back to the
    ''' form's title label.
    ''' </summary>
    Public Function LoadParameters(ByVal titulo As String) As Dictionary(Of String, String)
        Dim dtTextos As DataTable = New clsIdiomas(superFrm.idioma, "texto").getListadoDT.Copy
        If String.IsNullOrEmpty(titulo) Then titulo = Me.miTitulo.Text
        Dim prmValues As Dictionary(Of String, String) = New Dictionary(Of String, String) From {
            {"Titulo", titulo}
        }
        prmValues.Add("Frio", dtTextos.AsEnumerable().Where(Function(dr) dr.Field(Of String)("obj") = "Frio").First()("texto"))
        prmValues.Add("Calor", dtTextos.AsEnumerable().Where(Function(dr) dr.Field(Of String)("obj") = "Calor").First()("texto"))
        ' The date is taken when the report is built and formatted in the current culture.
        prmValues.Add("Fecha", DateTime.Now.ToShortDateString())
        prmValues.Add("Pagina", dtTextos.AsEnumerable().Where(Function(dr) dr.Field(Of String)("obj") = "rptProPagina").First()("texto"))
        prmValues.Add("tFecha", dtTextos.AsEnumerable().Where(Function(dr) dr.Field(Of String)("obj") = "rptProFecha").First()("texto"))
        prmValues.Add("Version", "BELVOVIA Auslegungsprogramm Ver.(" + Trim(superFrm.version) + ")")
        Return prmValues
    End Function

    ''' <summary>
    ''' Moves posicion past a column and its gap and returns the new value. For example, posicion
    ''' 100 with ancho 30 and the default separa 50 gives 180.
    ''' </summary>
    Public Function miPos(ByRef posicion As Integer, ByVal ancho As Integer, Optional ByVal separa As Integer = 50) As Integer
        posicion = posicion + ancho + separa
        Return posicion
    End Function


    Private Sub frmMemoria_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The name must be set before clsIdiomas reads this form's texts, because they are keyed
        ' by it.
        Me.Name = "frmAlmacenX" ' para que pueda localizarlo en los textos
        idiomaForm = New clsIdiomas(superFrm.idioma, Me.Name)
        ' The texts load before the grid is bound.
        CargarIdiomas()
        Me.Location = New Point(0, 0)
        actDatos(dgModels, Me.Almacen)
    End Sub
    ''' <summary>
    ''' This also runs after BorraLinea closes the form; in that case the list is empty and no
    ''' prompt appears.
    ''' </summary>
    Private Sub frmAlmacen_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Closed
        If Almacen.Count > 0 Then
            Dim dialogo As New frmAvisoNw(SacaError("107", superFrm.textosTB), "Exit", 2, 1, Nothing)
            dialogo.ShowDialog()
            If dialogo.DialogResult = Windows.Forms.DialogResult.Yes Then
                ' This empties the caller's list, not a copy.
                Almacen.Clear()
            End If
            dialogo.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' cargaTextos runs first because SacaError reads superFrm.textosTB. The caption takes the
    ''' translated title before the label is replaced with the tAUDIX text.
    ''' </summary>
    Private Sub CargarIdiomas()
        Try
            cargaTextos()
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = Me.miTitulo.Text
            miTitulo.Text = SacaError("tAUDIX", superFrm.textosTB)
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub cargaTextos()
        ' This refreshes the shared table that the delete and exit prompts also read.
        superFrm.textosTB = New clsIdiomas(superFrm.idioma, "TEXTO").getListadoDT
    End Sub

End Class
