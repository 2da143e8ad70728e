' Option Compare Text makes every string comparison in this file case-insensitive, including the
' Select Case tests and the LINQ key lookups. The form shows a list of selected units, held in a
' DataTable the caller passes in, as a styled grid, and lets the user delete lines, print the
' list, or close. Because the form keeps a reference to the caller's table, deleting a line or
' confirming the exit prompt changes the caller's data. On load, the texts and titles are prepared
' before the grid is bound. Printing maps the grid's columns to report fields and opens a report
' window that stays open without blocking the form.
Option Compare Text

Imports BELVOVIA.Reports.Catalogo.Manager.Dif
Imports BELVOVIA.Reports.Options
Imports BELVOVIA.Reports.Common
Imports BELVOVIA.Reports
Imports BELVOVIA.Reports.Catalogo
Imports BELVOVIA.Reports.Enums
Imports belvovia.datos.Aplicacion.Grupos
Imports BELVOVIA.Reports.Win
Imports belvovia.controles

Public Class frmAlmMino
    Inherits controles.frmBaseA
    Protected cosas As New cosas.clsCosas
    Protected modProyecto As clsProyecto = New clsProyecto(disco)
    Protected modLineas As clsLineas = New clsLineas(disco)
    Protected idiomaForm As clsIdiomas


    ''' <summary>
    ''' The caller's table when the parameterised constructor is used; otherwise an empty table, so
    ''' Rows.Count checks still work.
    ''' </summary>
    Protected dtAlmacen As DataTable = New DataTable
    Protected bloqueo As Integer = 0

    ''' <summary>
    ''' Report window from the last print, kept so the next print can close it first.
    ''' </summary>
    Private _reportViewerDif As frmReportViewer
    Private _rptDif As IReportManagerWinDif
    ''' <summary>
    ''' Product code that titPro turns into the heading shown in miTitulo.
    ''' </summary>
    Public miProducto As String

    ''' <summary>
    ''' Me.New() runs InitializeComponent first, so the designer controls exist before any data is
    ''' stored.
    ''' </summary>
    Public Sub New(ByRef Almacen As DataTable, producto As String, Optional miBloqueo As Integer = 0)
        Me.New()
        Me.dtAlmacen = Almacen
        miProducto = producto
        bloqueo = miBloqueo
    End Sub

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    ''' <summary>
    ''' The name is set before clsIdiomas is built because Me.Name is passed as the key for this
    ''' form's language table.
    ''' </summary>
    Private Sub frmMemoria_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Name = "frmAlmacenX"
        idiomaForm = New clsIdiomas(superFrm.idioma, Me.Name)
        CargarIdiomas()
        Me.Location = New Point(0, 0)
        actDatos(dgModels, dtAlmacen)

    End Sub

    ''' <summary>
    ''' The order matters: titPro reads superFrm.textosTB, so cargaTextos must run first. The
    ''' caption is copied from the translated miTitulo before miTitulo is replaced with the
    ''' product-specific title.
    ''' </summary>
    Private Sub CargarIdiomas()
        Try

            cargaTextos()
            revisaIdioma(Me, idiomaForm.getListadoDT())
            revisaTT(Me, idiomaForm.getListadoDT())
            Me.Text = miTitulo.Text
            miTitulo.Text = titPro(miProducto)
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Sub cargaTextos()
        superFrm.textosTB = New clsIdiomas(superFrm.idioma, "TEXTO").getListadoDT
    End Sub
    ''' <summary>
    ''' A grid bound to a DataTable shows its DefaultView, so sorting by ID here sets the row order
    ''' that BorraLinea's DefaultView indexing depends on. Estilo rebuilds the columns on every
    ''' call, before the data source is set.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As controles.miDGW, ByVal tabla As DataTable)
        Try

            Estilo(dgw)
            If Not IsNothing(tabla) Then
                If tabla.Rows.Count > 0 Then
                    tabla.DefaultView.Sort = "ID"
                End If
            End If
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Each miCol binds a table column to a header and a width. The column names here must match
    ''' the table columns used in Imprime's mapping. reCol fits the columns to Panel2's width, less
    ''' 15.
    ''' </summary>
    Sub Estilo(ByRef df As controles.miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, Nothing, False)
        Dim colTipo As New controles.miCol(df, "TIPO", "Mod.", 50, False, controles.alin.Centrada, "", True, False, Nothing, "", False)
        Dim colNW As New controles.miCol(df, "NW", "NW", 40, False, controles.alin.Centrada, "", True, False, Nothing, "", False)
        Dim colVzu As New controles.miCol(df, "VZU", "Vzu", 30, False, controles.alin.A_derecha, "[m³/h]", True, False, Nothing, "", False)
        Dim colApt As New controles.miCol(df, "APT", "Δpt", 35, False, controles.alin.A_derecha, "[Pa]", True, False, Nothing, "", False)
        Dim colLwa As New controles.miCol(df, "LWA", "Lwa", 35, False, controles.alin.A_derecha, "[dB(A)]", True, False, Nothing, "", False)
        Dim colX As New controles.miCol(df, "X", "x+y", 25, False, controles.alin.A_derecha, "[m]", True, False, Nothing, "", False)
        Dim colVmax As New controles.miCol(df, "VMAX", "Vmax", 25, False, controles.alin.A_derecha, "[m]", True, False, Nothing, "", False)
        Dim colAtk As New controles.miCol(df, "ATk", "ΔtK", 25, False, controles.alin.A_derecha, "[k]", True, False, Nothing, "", False)
        Dim colXkr As New controles.miCol(df, "XKR", "Xkr", 25, False, controles.alin.A_derecha, "[m]", True, False, Nothing, "", False)
        Dim colI As New controles.miCol(df, "I", "I", 30, False, controles.alin.A_derecha, "", True, False, Nothing, "", False)
        Dim colTV As New controles.miCol(df, "TV", "TV", 35, False, controles.alin.A_derecha, "", True, False, Nothing, "", False)
        df.reCol(Panel2.Width - 15)

    End Sub

    ''' <summary>
    ''' Dispatches on the clicked item's Name. Items with any other name are ignored.
    ''' </summary>
    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try

            Select Case e.ClickedItem.Name
                Case "tsBorrar"
                    BorraLinea()
                Case "tsImprimir"
                    Imprime()
                Case Is = "tsSalir"
                    Me.Close()
            End Select
        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' The grid index is resolved through DefaultView rather than Rows because the grid shows rows
    ''' in sorted view order. The confirmation text is message 104 followed by the row's LINEA
    ''' value.
    ''' </summary>
    Private Sub BorraLinea()
        Try
            If (dgModels.CurrentRow.Index >= 0) Then
                Dim frmA As New controles.frmAvisoNw(SacaError("104", superFrm.textosTB) & dtAlmacen.DefaultView.Item(dgModels.CurrentRow.Index).Row("LINEA").ToString, "Borrar", 1, 1, Nothing)
                frmA.ShowDialog()
                If (frmA.DialogResult = DialogResult.Yes) Then
                    dtAlmacen.DefaultView.Item(dgModels.CurrentRow.Index).Row.Delete()
                    ' AcceptChanges commits the deletion, so the row leaves Rows and the count
                    ' check below sees the new total.
                    dtAlmacen.AcceptChanges()
                End If
                frmA.Dispose()
            End If
            ' Deleting the last line closes the window; with no rows left it asks nothing.
            If (dtAlmacen.Rows.Count = 0) Then
                Me.Close()
            End If
        Catch dbErr As datos.Excepcion.clsError
            msgError(dbErr)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Making lblAviso visible and calling Refresh paints the notice before the slow report build
    ''' starts. The Finally block hides it again, even if the build fails.
    ''' </summary>
    Private Sub Imprime()
        lblAviso.Visible = True
        Me.Refresh()
        Try
            If dtAlmacen.Rows.Count > 0 Then
                ' Each entry is {report field, table column, header}, in the same order as the
                ' grid columns.
                Dim valores As New ArrayList
                Dim dobj As Object() = {"campo1", "TIPO", "MOD"}
                valores.Add(dobj)
                Dim dobj2 As Object() = {"campo2", "NW", "NW"}
                valores.Add(dobj2)
                Dim dobj3 As Object() = {"campo3", "VZU", "Vzu"}
                valores.Add(dobj3)
                Dim dobj4 As Object() = {"campo5", "APT", "Δpt"}
                valores.Add(dobj4)
                Dim dobj5 As Object() = {"campo6", "LWA", "Lwa"}
                valores.Add(dobj5)
                Dim dobj8 As Object() = {"campo9", "X", "x+y"}
                valores.Add(dobj8)
                Dim dobj9 As Object() = {"campo10", "VMAX", "Vmax"}
                valores.Add(dobj9)
                Dim dobj10 As Object() = {"campo11", "ATk", "ΔtK"}
                valores.Add(dobj10)
                Dim dobj12 As Object() = {"campo12", "XKR", "Xkr"}
                valores.Add(dobj12)
                Dim dobj13 As Object() = {"campo13", "I", "I"}
                valores.Add(dobj13)
                Dim dobj14 As Object() = {"campo14", "TV", "TV"}
                valores.Add(dobj14)
                ImprimeReportViewer(dtAlmacen, valores, miTitulo.Text, eResourceCatalogo.ListadoDif, _reportViewerDif)
            End If
        Catch dbErr As datos.Excepcion.clsError
            msgError(dbErr)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        Finally
            lblAviso.Visible = False
        End Try
    End Sub
    ''' <summary>
    ''' form is passed ByVal, so the new window is also stored in _reportViewerDif; otherwise the
    ''' next print could not close it.
    ''' </summary>
    Private Sub ImprimeReportViewer(dt As DataTable, valores As ArrayList, mTitulo As String, report As eResourceCatalogo, form As frmReportViewer)
        Try
            If Not IsNothing(form) Then
                form.Close()
                form.Dispose()
            End If
            ' Every print opens a new report window without blocking; it is kept so the next
            ' print closes it.
            form = New frmReportViewer(Nothing, Nothing)
            _reportViewerDif = form

            ' Builds the report from an embedded resource in the catalogue reporting assembly. The
            ' report's single data source, "dsDifusor", is the table filtered through the column
            ' mapping, and the parameters come from the mapping plus LoadParameters.
            _rptDif = New ReportManagerWinDif With {
              .LocalReport = form.ReportViewer.LocalReport
            }.
              WithReportAsAssemblyEmbeddedResource(ReportManagerOptionsCatalogo.Assembly(eAssembly.ReportingCatalogoV001),
                                                   ReportManagerOptionsCatalogo.Resource(report)).
              WithReportDataSources(New List(Of ReportDSource) From {
                                    New ReportDSource With {
                                    .DataSource = ReportManagerWindDifConfiguration.LimpiaTabla(dt, valores),
                                    .DataSetName = "dsDifusor"
                                    }
                                    }).
                                    WithReportParameters(ReportManagerWindDifConfiguration.CreaParametros(dt, valores, LoadParameters(mTitulo))).
                                    WithEnableExternalImages.CreateReport()
            form.ReportViewer.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            form.Show()
        Catch dbErr As datos.Excepcion.clsError
            msgError(dbErr)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Works on a copy of the language text table. If the title is empty, the current miTitulo text
    ''' is used instead.
    ''' </summary>
    Function LoadParameters(titulo As String) As Generic.Dictionary(Of String, String)
        Dim dtPrep = New clsIdiomas(superFrm.idioma, "texto").getListadoDT.Copy
        If String.IsNullOrEmpty(titulo) Then
            titulo = miTitulo.Text
        End If
        Dim listaPar As New Generic.Dictionary(Of String, String) From
          {
            {"Titulo", titulo},
            {"Fecha", DateTime.Now.ToShortDateString}
          }
        ' First() throws if no row has the key "rptProPagina". ImprimeReportViewer's general
        ' handler reports that error, and no report is shown.
        listaPar.Add("Pagina", (From dr In dtPrep
                  Where dr.Field(Of String)("obj") = "rptProPagina").First().Item("texto"))
        listaPar.Add("tFecha", (From dr In dtPrep
                                Where dr.Field(Of String)("obj") = "rptProFecha").First().Item("texto"))
        ' The version text is trimmed before it is embedded in the footer string.
        listaPar.Add("Version", "BELVOVIA Auslegungsprogramm Ver.(" & Trim(superFrm.version) & ")")
        Return listaPar
    End Function
    ''' <summary>
    ''' Moves a running coordinate forward and returns it. For example, posicion 100, ancho 40 and
    ''' the default separa of 50 give 190, and the caller's variable also becomes 190 because it is
    ''' passed ByRef.
    ''' </summary>
    Public Function miPos(ByRef posicion As Integer, ancho As Integer, Optional separa As Integer = 50) As Integer
        posicion = posicion + ancho + separa
        Return posicion
    End Function
    ''' <summary>
    ''' This prompt appears on close only while the list has rows.
    ''' </summary>
    Private Sub frmAlmacen_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        If dtAlmacen.Rows.Count > 0 Then
            Dim frmA As New controles.frmAvisoNw(SacaError("107", superFrm.textosTB), "Exit", 2, 1, Nothing)
            frmA.ShowDialog()
            If (frmA.DialogResult = DialogResult.Yes) Then
                ' Clearing empties the caller's shared table. AcceptChanges leaves it with no
                ' pending row states.
                dtAlmacen.Clear()
                dtAlmacen.AcceptChanges()
            End If
            frmA.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' miPro is untyped, so it is compared as an Object. Any unmatched code produces an empty
    ''' heading.
    ''' </summary>
    Function titPro(miPro) As String
        Select Case miPro
            Case "MINODSA"
                Return SacaError("tDSA", superFrm.textosTB)
            Case "MINODSX"
                Return SacaError("tMINODSX", superFrm.textosTB)
            Case "MINOPAB"
                Return SacaError("tBDN", superFrm.textosTB)
            Case Else
                Return ""
        End Select
    End Function
End Class
