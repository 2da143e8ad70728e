' Shows a list of ListadoCnvaDTO rows in a grid, lets the user delete rows, and prints the list
' through a report viewer. The form holds the same BindingList object the caller passed in, so
' deleting rows, or clearing the list on close, changes the caller's data. The list must be
' supplied through the three-argument constructor before Load runs, because Load binds it to the
' grid. Load sets the form name and loads the language texts before binding. Each print closes the
' previous viewer and builds a new report from the current list.
Option Compare Text

Imports System.ComponentModel
Imports System.Linq
Imports BELVOVIA.Reports
Imports BELVOVIA.Reports.Catalogo.DTO.Lw.Cnva
Imports BELVOVIA.Reports.Catalogo.Manager.Lw.Cnva
Imports BELVOVIA.Reports.Common
Imports BELVOVIA.Reports.Enums
Imports BELVOVIA.Reports.Options
Imports BELVOVIA.Reports.Win
Imports belvovia.datos
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Excepcion
Imports belvovia.controles
Imports belvovia.datos.Proyectos
Imports BELVOVIA.Reports.Enums.eResourceCatalogo

''' <summary>
''' Window that edits and prints a caller-owned list of CNVA result rows.
''' </summary>
Public Class frmAlmacenCNVA
    Inherits belvovia.controles.frmBaseA
    ''' <summary>
    ''' Keeps the last report viewer opened, so the next print can close and dispose it.
    ''' </summary>
    Private _reportViewerCnva As frmReportViewer
    ''' <summary>
    ''' Report manager built for the viewer currently held in _reportViewerCnva.
    ''' </summary>
    Private _rptCnva As IReportManagerWinCnva
    Protected cosas As New belvovia.catalogo.cosas.clsCosas
    Protected modProyecto As New clsProyecto(controles.superFrm.disco)
    Protected modLineas As New clsLineas(controles.superFrm.disco)
    Protected idiomaForm As clsIdiomas

    ''' <summary>
    ''' The caller's list itself, not a copy, because BindingList is a reference type.
    ''' </summary>
    Protected Almacen As BindingList(Of ListadoCnvaDTO)
    Protected bloqueo As Integer = 0
    Public miProducto As String

    ''' <summary>
    ''' Me.New runs InitializeComponent first. Almacen is then set here, and only this overload sets
    ''' it, which Load depends on.
    ''' </summary>
    Public Sub New(ByRef almacen As BindingList(Of ListadoCnvaDTO), producto As String, Optional miBloqueo As Integer = 0)
        Me.New
        Me.Almacen = almacen
        Me.miProducto = producto
        Me.bloqueo = miBloqueo
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Columns are styled before DataSource is assigned, so binding uses the defined columns.
    ''' Errors here go to a plain MsgBox, not msgError.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As controles.miDGW, ByVal alm As BindingList(Of ListadoCnvaDTO))
        Try
            Estilo(dgw)

            dgw.DataSource = alm
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing the columns first means repeated calls rebuild the grid rather than stacking
    ''' columns. Each miCol gets df and a DTO property name. The _F fields are drawn in blue and the
    ''' _C fields in red, and those marked "N1" show one decimal.
    ''' </summary>
    Sub Estilo(ByRef df As controles.miDGW)
        With df
            .Columns.Clear()
            .colorBelvovia = True
            .miStilo(True, True, Nothing, False)

            With df
                Dim col As New controles.miCol(df, "ID", "Lfd", 35, True, controles.alin.cen, "", True, False, Nothing, "", False)
                Dim col0 As New controles.miCol(df, "MODELO", "Mod", 35, False, controles.alin.izq, "", True, False, Nothing, "", False)
                Dim col00 As New controles.miCol(df, "NL", "NL", 20, False, controles.alin.izq, "", True, False, Nothing, "", False)
                Dim col000 As New controles.miCol(df, "VENTRADA", "V", 30, False, controles.alin.izq, "[V]", True, False, Nothing, "", False)
                Dim col0000 As New controles.miCol(df, "RPM", "% rpm", 25, False, controles.alin.izq, "[%]", True, False, Nothing, "", False)
                Dim col00000 As New controles.miCol(df, "VR", "VL", 40, False, controles.alin.izq, "[m³/h]", True, False, Nothing, "", False)

                Dim col1 As New controles.miCol(df, "LWA", "LWA", 25, False, controles.alin.izq, "[W]", True, False, Nothing, "", False)

                Dim col2PW As New controles.miCol(df, "QTT_F", "QT", 30, False, controles.alin.izq, "[kW]", True, False, Color.Blue, "", False)
                Dim col2VW As New controles.miCol(df, "CW_F", "VW", 40, False, controles.alin.izq, "[l/h]", True, False, Color.Blue, "", False)
                Dim col2APW As New controles.miCol(df, "APW_F", "ΔpW", 40, False, controles.alin.izq, "[kPa]", True, False, Color.Blue, "N1", False)
                Dim col2tW2 As New controles.miCol(df, "TSW_F", "tW2", 40, False, controles.alin.izq, "[ºC]", True, False, Color.Blue, "N1", False)
                Dim col2tL2 As New controles.miCol(df, "TSA_F", "tL2", 40, False, controles.alin.izq, "[ºC]", True, False, Color.Blue, "N1", False)
                Dim col2HR As New controles.miCol(df, "HRS_F", "HR", 35, False, controles.alin.izq, "[%]", True, False, Color.Blue, "", False)

                Dim col1PW As New controles.miCol(df, "QTT_C", "QT", 45, False, controles.alin.izq, "[kW]", True, False, Color.Red, "", False)
                Dim col1VW As New controles.miCol(df, "CW_C", "VW", 40, False, controles.alin.izq, "[l/h]", True, False, Color.Red, "", False)
                Dim col1APW As New controles.miCol(df, "APW_C", "ΔpW", 40, False, controles.alin.izq, "[kPa]", True, False, Color.Red, "N1", False)
                Dim col1tWE As New controles.miCol(df, "TSW_C", "tW2", 40, False, controles.alin.izq, "[ºC]", True, False, Color.Red, "N1", False)
                Dim col1tAE As New controles.miCol(df, "TSA_C", "tL2", 40, False, controles.alin.izq, "[ºC]", True, False, Color.Red, "N1", False)
                Dim col1HR As New controles.miCol(df, "HRS_C", "HR", 35, False, controles.alin.izq, "[%]", True, False, Color.Red, "", False)
            End With
            ' Fits the column widths to Panel2's width, leaving 15 pixels of margin.
            .reCol(Me.Panel2.Width - 15)
        End With
    End Sub
    ''' <summary>
    ''' Dispatches on the clicked item's Name. Option Compare Text makes this match
    ''' case-insensitive, and unknown names do nothing.
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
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
            Me.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' The confirmation text shows the current row's ID, but Yes removes every selected row.
    ''' Because the grid is bound, removing a row removes its item from Almacen, which the count
    ''' check below relies on.
    ''' </summary>
    Private Sub BorraLinea()
        Try
            If dgModels.CurrentRow.Index >= 0 Then
                Using frm As New controles.frmAvisoNw(Me.SacaError("104", textosTB) & CType(dgModels.CurrentRow.DataBoundItem, ListadoCnvaDTO).ID,
                                          "Borrar",
                                          1, 1, Nothing)
                    frm.ShowDialog()

                    If frm.DialogResult = Windows.Forms.DialogResult.Yes Then
                        For Each dr As DataGridViewRow In dgModels.SelectedRows
                            dgModels.Rows.RemoveAt(dr.Index)
                        Next
                    End If
                End Using
            End If
            ' When the last line is deleted the window closes, with no exit prompt for the empty list.
            If Me.Almacen.Count = 0 Then
                Me.Close()
            End If
        Catch ex As clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    Private Sub Imprime()
        ' Refresh paints the notice before the report build blocks the UI thread. Finally hides it
        ' again even when printing fails.
        lblAviso.Visible = True
        Me.Refresh()

        Try
            ' An empty list prints nothing and opens no viewer.
            If Me.Almacen.Count > 0 Then
                ImprimeReportViewer(Me.Almacen.ToList, Me.miTitulo.Text, eResourceCatalogo.ListadoCnva, _reportViewerCnva)
            End If
        Catch ex As clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        Finally
            lblAviso.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' The form parameter is passed ByVal, so the new viewer is stored in _reportViewerCnva
    ''' explicitly. The chain loads the report definition embedded in the catalogue assembly, binds
    ''' the rows under the dataset name "dsCNVA", adds the parameters, enables external images and
    ''' then creates the report.
    ''' </summary>
    Private Sub ImprimeReportViewer(source As List(Of BELVOVIA.Reports.Catalogo.DTO.Lw.Cnva.ListadoCnvaDTO), mTitulo As String, report As eResourceCatalogo, form As frmReportViewer)
        Try
            If Not IsNothing(form) Then
                form.Close()
                form.Dispose()
            End If

            form = New frmReportViewer(Nothing, Nothing)
            _reportViewerCnva = form
            _rptCnva =
            (New ReportManagerWinCnva With {.LocalReport = form.ReportViewer.LocalReport}).WithReportAsAssemblyEmbeddedResource(ReportManagerOptionsCatalogo.
                                                                         Assembly(eAssembly.ReportingCatalogoV001),
                                                                         ReportManagerOptionsCatalogo.Resource(report)
                                                                         ).
            WithReportDataSources(New List(Of ReportDSource) From {New ReportDSource With {
                                                                            .DataSource = source,
                                                                            .DataSetName = "dsCNVA"}}).
            WithReportParameters(LoadParameters(mTitulo)).
            WithEnableExternalImages.
            CreateReport

            ' PrintLayout opens the viewer already showing page layout instead of the normal view.
            form.ReportViewer.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            form.Show()
        Catch ex As clsError
            ' Disposes the viewer if the report could not be built, before showing the error.
            If form IsNot Nothing Then form.Dispose()
            Me.msgError(ex)
        Catch ex As Exception
            If form IsNot Nothing Then form.Dispose()
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the report parameters by name. Each label is looked up in the "obj" column of the
    ''' language table. First throws if a key is missing, and in ImprimeReportViewer that exception
    ''' reaches the generic handler.
    ''' </summary>
    Public Function LoadParameters(titulo As String) As Dictionary(Of String, String)
        Dim clidiomas As clsIdiomas = New clsIdiomas(superFrm.idioma, "texto")
        Dim dtTextos As System.Data.DataTable = clidiomas.getListadoDT.Copy
        ' A null or empty title falls back to the window's header text.
        If String.IsNullOrEmpty(titulo) Then
            titulo = miTitulo.Text
        End If

        Dim params = New Dictionary(Of String, String) From {{"Titulo", titulo}}
        ' Because of Option Compare Text, these "obj" comparisons ignore case.
        params.Add("Frio", dtTextos.AsEnumerable.
                   Where(Function(dr) dr.Field(Of String)("obj") = "Frio").
                   First.Item("texto"))
        params.Add("Calor", dtTextos.AsEnumerable.
                   Where(Function(dr) dr.Field(Of String)("obj") = "Calor").
                   First.Item("texto"))
        ' The date uses the current culture's short date format.
        params.Add("Fecha", Date.Now.ToShortDateString)
        params.Add("Pagina", dtTextos.AsEnumerable.
                   Where(Function(dr) dr.Field(Of String)("obj") = "rptProPagina").
                   First.Item("texto"))
        params.Add("tFecha", dtTextos.AsEnumerable.
                   Where(Function(dr) dr.Field(Of String)("obj") = "rptProFecha").
                   First.Item("texto"))
        ' The version is trimmed of surrounding spaces before it is wrapped in the fixed label.
        params.Add("Version", "BELVOVIA Auslegungsprogramm Ver.(" & Trim(superFrm.version) & ")")

        Return params
    End Function

    ''' <summary>
    ''' Advances a running position by width plus gap and returns it. Because posicion is ByRef, the
    ''' caller's variable is also updated. Example: posicion 100, ancho 30 and the default separa 50
    ''' give 180, both returned and stored.
    ''' </summary>
    Public Function miPos(ByRef posicion As Integer, ancho As Integer, Optional separa As Integer = 50) As Integer
        posicion += ancho + separa
        Return posicion
    End Function

    Private Sub frmMemoria_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The name must be set before clsIdiomas is created, because it selects this form's text
        ' section.
        Me.Name = "frmAlmacenX"

        idiomaForm = New clsIdiomas(controles.superFrm.idioma, Me.Name)
        ' CargarIdiomas needs idiomaForm, so the language object is built first.
        CargarIdiomas()

        Me.Location = New System.Drawing.Point(0, 0)
        ' Binding happens last, after texts and position are set.
        actDatos(dgModels, Almacen)
    End Sub

    ''' <summary>
    ''' The prompt appears on close while the list has rows. Yes empties the caller's list.
    ''' </summary>
    Private Sub frmAlmacen_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        If Me.Almacen.Count > 0 Then
            ' The prompt text is code "107" from textosTB. Exit does not depend on the answer;
            ' only Yes clears the list.
            Using frm As New controles.frmAvisoNw(Me.SacaError("107", textosTB),
                                          "Exit",
                                          2, 1, Nothing)
                frm.ShowDialog()

                If frm.DialogResult = Windows.Forms.DialogResult.Yes Then
                    Me.Almacen.Clear()
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' cargaTextos runs first because SacaError reads textosTB. After the controls are translated,
    ''' the caption takes the translated header, and the header is then replaced by the "tCNVA"
    ''' text, so the caption and header can differ.
    ''' </summary>
    Private Sub CargarIdiomas()
        Try
            cargaTextos()
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)

            Me.Text = Me.miTitulo.Text
            Me.miTitulo.Text = Me.SacaError("tCNVA", textosTB)
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Fills textosTB, which SacaError uses for codes "104", "107" and "tCNVA".
    ''' </summary>
    Public Sub cargaTextos()
        Dim clidiomas As clsIdiomas = New clsIdiomas(superFrm.idioma, "TEXTO")
        textosTB = clidiomas.getListadoDT
    End Sub

End Class
