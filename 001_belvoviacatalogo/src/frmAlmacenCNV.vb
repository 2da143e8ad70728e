' Shows a list of ListadoCnvDTO rows in the dgModels grid and lets the user delete rows, print
' them as a report, or close the window. The caller passes in its own BindingList, so every
' removal or clear made here is visible to the caller afterwards. On load, the language texts are
' set up first and then the grid is styled and bound to the list. Printing builds a new report
' viewer each time and closes the previous one; the report is fed from the list as data set
' "dsCNV" plus title, date and version parameters. Closing with rows still present asks whether to
' empty the list.
Option Compare Text
Imports System.ComponentModel
Imports BELVOVIA.Reports.Catalogo
Imports BELVOVIA.Reports.Catalogo.Manager.Lw.Cnv
Imports BELVOVIA.Reports
Imports belvovia.datos
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Excepcion
Imports belvovia.controles
Imports belvovia.catalogo.cosas
Imports belvovia.catalogo.utilidades
Imports BELVOVIA.Reports.Catalogo.DTO.Lw.Cnv
Imports BELVOVIA.Reports.Win
Public Class frmAlmacenCNV
    Inherits frmBaseA

    ''' <summary>
    ''' Holds the viewer opened by the last print, so the next print can close and dispose it before
    ''' opening a new one.
    ''' </summary>
    Private _reportViewerCnv As frmReportViewer
    Private _rptAqs As IReportManagerWinCnv
    Protected cosas As New clsCosas
    Protected modProyecto As New clsProyecto(superFrm.disco)
    Protected modLineas As New clsLineas(superFrm.disco)
    Protected idiomaForm As clsIdiomas

    Protected Almacen As BindingList(Of ListadoCnvDTO)
    Protected bloqueo As Integer = 0
    Public miProducto As String

    ''' <summary>
    ''' Only the reference is stored, not a copy, so Remove and Clear in this form change the
    ''' caller's list directly.
    ''' </summary>
    Public Sub New(ByRef almacen As BindingList(Of BELVOVIA.Reports.Catalogo.DTO.Lw.Cnv.ListadoCnvDTO), ByVal producto As String, Optional miBloqueo As Integer = 0)
        Me.New()
        Me.Almacen = almacen
        miProducto = producto
        Me.bloqueo = miBloqueo
    End Sub

    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
    End Sub

#Region "Datos"

    ''' <summary>
    ''' Estilo runs before the DataSource is assigned, so the grid already has its columns when
    ''' binding happens.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As miDGW, ByVal alm As BindingList(Of ListadoCnvDTO))
        Try
            Estilo(dgw)
            dgw.DataSource = alm
            dgw.Invalidate()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub Estilo(ByRef df As miDGW)

        ' Columns are cleared before being defined again, so calling Estilo more than once does
        ' not duplicate them.
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(True, True)

        Dim mi As System.Windows.Forms.DataGridViewTextBoxColumn

        With df
            mi = New miCol(df, "ID", "Lfd", 35, True, alin.centro)

            mi = New miCol(df, "MODELO", "Mod", 30, False, alin.izqu)

            mi = New miCol(df, "H", "H", 20, False, alin.izqu)

            mi = New miCol(df, "B", "B", 30, False, alin.izqu, "[rpm]")

            mi = New miCol(df, "L", "L", 25, False, alin.izqu, "[m³/h]")

            mi = New miCol(df, "Qk_c", "QT", 30, False, alin.izqu, "[W]")

            mi = New miCol(df, "Vw_c", "VW", 30, False, alin.izqu, "[l/h]")

            mi = New miCol(df, "Apw_c", "ΔpW", 30, False, alin.izqu, "[kPa]")

            mi = New miCol(df, "Atw_c", "ΔtW", 30, False, alin.izqu, "[ºC]")

            mi = New miCol(df, "Tew_c", "tW1", 30, False, alin.izqu, "[ºC]")

            mi = New miCol(df, "Tsw_c", "tW2", 30, False, alin.izqu, "[ºC]")

            mi = New miCol(df, "Traum_c", "tR", 30, False, alin.izqu, "[ºC]")
        End With

        df.reCol(Panel2.Width - 15)
    End Sub

    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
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
            msgError(objError)

        End Try
    End Sub

    Private Sub BorraLinea()
        Try
            ' Borra linea en dg y en collection
            If dgModels.CurrentRow IsNot Nothing AndAlso dgModels.CurrentRow.Index >= 0 Then
                ' The prompt text is the "104" message from superFrm.textosTB followed by the
                ' row's ID, so cargaTextos must have run before this.
                Dim avs As New belvovia.controles.frmAvisoNw(SacaError("104", superFrm.textosTB) & DirectCast(dgModels.CurrentRow.DataBoundItem, ListadoCnvDTO).ID, "Borrar", 1, 1)
                avs.ShowDialog()
                If avs.DialogResult = Windows.Forms.DialogResult.Yes Then
                    ' The line named in the question is the one removed from the list; the grid follows it.
                    Almacen.Remove(CType(dgModels.CurrentRow.DataBoundItem, ListadoCnvDTO))
                End If
                ' The dialog is disposed only after its DialogResult has been read.
                avs.Dispose()
            End If
            ' Closing when the list is empty means the Closed handler will not ask whether to
            ' clear it.
            If Almacen.Count = 0 Then Me.Close()
        Catch ex1 As clsError
            msgError(ex1)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub Imprime()

        ' Refresh paints the notice label before the report is built; the Finally block hides it
        ' again even if printing fails.
        lblAviso.Visible = True
        Refresh()
        Try
            If Almacen.Count > 0 Then

                ImprimeReportViewer(Almacen.ToList, miTitulo.Text, Reports.Enums.eResourceCatalogo.ListadoCnv, _reportViewerCnv)

            End If
        Catch ex1 As clsError
            msgError(ex1)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        Finally
            lblAviso.Visible = False

        End Try

    End Sub

    Private Sub ImprimeReportViewer(ByVal source As List(Of ListadoCnvDTO), ByVal mTitulo As String, ByVal report As BELVOVIA.Reports.Enums.eResourceCatalogo, ByVal form As frmReportViewer)
        Try
            ' The form argument is the previous viewer from _reportViewerCnv. It is closed here so
            ' only one viewer from this window stays open.
            If Not IsNothing(form) Then
                form.Close()
                form.Dispose()
            End If
            form = New frmReportViewer(Nothing, Nothing)
            ' The new viewer is stored at once, so a later print can close it even if building the
            ' report below throws.
            _reportViewerCnv = form
            ' The manager draws into this viewer's LocalReport, so the report appears in the
            ' viewer shown on the next lines.
            Dim rptManager As New ReportManagerWinCnv() With {.LocalReport = form.ReportViewer.LocalReport}
            _rptAqs = rptManager _
                .WithReportAsAssemblyEmbeddedResource(BELVOVIA.Reports.Options.ReportManagerOptionsCatalogo.Assembly(BELVOVIA.Reports.Enums.eAssembly.ReportingCatalogoV001), BELVOVIA.Reports.Options.ReportManagerOptionsCatalogo.Resource(report)) _
                .WithReportDataSources(New List(Of BELVOVIA.Reports.Common.ReportDSource) From {
                    New BELVOVIA.Reports.Common.ReportDSource With {.DataSource = source, .DataSetName = "dsCNV"}
                }) _
                .WithReportParameters(LoadParameters(mTitulo)) _
                .WithEnableExternalImages() _
                .CreateReport()
            form.ReportViewer.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            form.Show()

        Catch ex1 As clsError
            msgError(ex1)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    Public Function LoadParameters(ByVal titulo As String) As Dictionary(Of String, String)
        ' Both tables are copied, so the LINQ lookups below read a private copy of the language
        ' data.
        Dim textosFichero As DataTable = New clsIdiomas(superFrm.idioma, "texto").getListadoDT.Copy
        Dim textosForm As DataTable = New clsIdiomas(superFrm.idioma, "frmFichaCNV").getListadoDT.Copy

        ' An empty title falls back to the "miTitulo" text of the "frmFichaCNV" language table.
        ' First throws if that row is missing, and the callers' Catch blocks report the error.
        If String.IsNullOrEmpty(titulo) Then
            titulo = textosForm.AsEnumerable().Where(Function(dr) dr.Field(Of String)("obj") = "miTitulo").First.Item("texto")
        End If

        Dim reportParameters As New Dictionary(Of String, String) From {
    {"Titulo", titulo}
}
        ' The date is today's, formatted in the current culture's short date pattern.
        reportParameters.Add("Fecha", Date.Now.ToShortDateString)
        reportParameters.Add("Pagina", textosFichero.AsEnumerable().Where(Function(dr) dr.Field(Of String)("obj") = "rptProPagina").First.Item("texto"))
        reportParameters.Add("tFecha", textosFichero.AsEnumerable().Where(Function(dr) dr.Field(Of String)("obj") = "rptProFecha").First.Item("texto"))

        reportParameters.Add("Version", "BELVOVIA Auslegungsprogramm Ver.(" & Trim(superFrm.version) & ")")

        Return reportParameters

    End Function

    ''' <summary>
    ''' Adds the width and the gap to posicion in place and returns it. For example, 100 with ancho
    ''' 30 and the default separa 50 becomes 180.
    ''' </summary>
    Public Function miPos(ByRef posicion As Integer, ByVal ancho As Integer, Optional ByVal separa As Integer = 50) As Integer
        posicion += ancho + separa
        Return posicion
    End Function

#End Region

    Private Sub frmMemoria_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The name is changed before clsIdiomas is created, so the form's texts are looked up
        ' under "frmAlmacenX" and not under the class name.
        Me.Name = "frmAlmacenX"
        idiomaForm = New clsIdiomas(superFrm.idioma, Me.Name)
        CargarIdiomas()
        Me.Location = New Point(0, 0)

        Call actDatos(dgModels, Almacen)

    End Sub

    Private Sub frmAlmacen_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' Because the list is shared with the caller, answering Yes empties the caller's list as
        ' well.
        If Almacen.Count > 0 Then
            ' Cierra el almacen
            Dim avs As New belvovia.controles.frmAvisoNw(SacaError("107", superFrm.textosTB), "Exit", 2, 1)
            avs.ShowDialog()
            If avs.DialogResult = Windows.Forms.DialogResult.Yes Then
                Almacen.Clear()
            End If
            avs.Dispose()
        End If
    End Sub

#Region "Idiomas"

    Private Sub CargarIdiomas()
        Try
            ' textosTB has to be reloaded first, because SacaError below and in BorraLinea reads
            ' from it.
            cargaTextos()
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            ' The caption takes miTitulo's translated text before miTitulo itself is overwritten
            ' with the "tCNV" message.
            Me.Text = Me.miTitulo.Text
            Me.miTitulo.Text = SacaError("tCNV", superFrm.textosTB)
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    Public Sub cargaTextos()
        superFrm.textosTB = New clsIdiomas(superFrm.idioma, "TEXTO").getListadoDT
    End Sub

#End Region

End Class
