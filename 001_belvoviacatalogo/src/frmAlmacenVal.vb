' Shows a caller-supplied table of valve rows in a read-only grid sorted by ORD, where the user
' can delete rows one at a time, print the whole table through an embedded report, and on close
' choose to empty the list. The table is the caller's own object, so deletions and the final Clear
' change the data the caller holds. On load the form sets its name, which keys the language texts,
' then wires the toolbar, binds the grid and applies the column style. Printing builds layout
' blocks and a parameter dictionary and passes both, with the table, to the report builder. The
' last viewer is kept in a field and is closed before the next one is opened.
Option Compare Text

Imports System.Windows.Forms
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Excepcion

Imports BELVOVIA.Reports.Catalogo
Imports BELVOVIA.Reports.Catalogo.Manager
Imports BELVOVIA.Reports.Enums
Imports BELVOVIA.Reports.Options
Imports BELVOVIA.Reports.Catalogo.Manager.Val
Imports BELVOVIA.Reports.Win

Imports belvovia.controles
Imports belvovia.catalogo.calculo
Imports belvovia.catalogo.cosas

Public Class frmAlmacenVal
    Inherits belvovia.controles.frmBase
    Protected calGen As New clsGeneral
    Protected cosas As New clsCosas
    Public miProducto As String
    Protected idiomaForm As clsIdiomas
    Protected dtAlmacen As New DataTable
    Protected bloqueo As Integer = 0
    Private _reportViewerDif As frmReportViewer
    Private _rptDif As IReportManagerWinVal

    ''' <summary>
    ''' The reference to Almacen is stored as it is, not copied, so every later change to dtAlmacen
    ''' is made to the caller's table. miBloqueo defaults to 0.
    ''' </summary>
    Sub New(ByRef Almacen As DataTable, producto As String, Optional miBloqueo As Integer = 0)
        Me.New()
        dtAlmacen = Almacen
        miProducto = producto
        bloqueo = miBloqueo
    End Sub
#Region " Código generado por el Diseñador de Windows Forms "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

#End Region

    Private Sub frmMemoria_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The name must be set before clsIdiomas is built, because Me.Name is the key used to look
        ' up this form's texts.
        Me.Name = "frmAlmacenX"
        idiomaForm = New clsIdiomas(superFrm.idioma, Me.Name)

        CargarIdiomas()
        Me.Location = New System.Drawing.Point(0, 0)
        IniTBLineas()
        cargaGrid()
        actGrid()
    End Sub

    Private Sub CargarIdiomas()
        Try
            MyBase.revisaIdioma(Me, idiomaForm.getListadoDT)
            Me.revisaTT(Me, idiomaForm.getListadoDT)
            ' The window title is the translated caption in miTitulo followed by the product code,
            ' for example "<caption> - SVA-F".
            Me.Text = miTitulo.Text + " - " + miProducto
        Catch ex As Exception
            'Throw error
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    Public Sub cargaGrid()

        Try
            If dtAlmacen.Rows.Count = 0 Then
                Me.Close()
            End If
            ' Commits pending edits so that every row reads as unchanged before it is bound.
            dtAlmacen.AcceptChanges()

            dgAlmacen.DataSource = dtAlmacen
            ' The ORD column must exist in the table; if it does not, the exception goes to the
            ' general handler.
            dgAlmacen.DataSource.DefaultView.Sort = "ORD"
            ' The view is read-only. Rows can only be removed through BorraLinea, which deletes
            ' the underlying row.
            dgAlmacen.DataSource.DefaultView.AllowNew = False
            dgAlmacen.DataSource.DefaultView.AllowDelete = False
            dgAlmacen.DataSource.DefaultView.AllowEdit = False

        Catch ex As clsError
            'Throw error
            msgError(ex)
        Catch ex As Exception
            'Throw error
            objError.MsgAnexo = "Configurador"

            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Protected Sub actGrid()
        Try
            ' The Contains check means repeated calls add the RELLENO column only once.
            If Not dtAlmacen.Columns.Contains("RELLENO") Then dtAlmacen.Columns.Add("RELLENO")
            dtAlmacen.AcceptChanges()
            dgAlmacen.TableStyles.Clear()

            Dim miTablaEstilo As New DataGridTableStyle
            ' A DataGridTableStyle takes effect only when its MappingName equals the bound table's
            ' name, so the table is expected to be named VALVULAS.
            miTablaEstilo.MappingName = "VALVULAS"

            dgAlmacen.Stilo(miTablaEstilo, False, False)

            ' Under Option Compare Text this match ignores case. For any other product no columns
            ' are defined here.
            If miProducto = "SVA-F" Then
                ' The column objects are never added to the style in this method, so passing
                ' miTablaEstilo to the constructor is what attaches them.
                Dim miColumna As New miColColor(miTablaEstilo, "TIPO", "Mod.", "50", "I", , , 0)
                Dim miColumna2 As New miColColor(miTablaEstilo, "NW", "NW", "35", "I", , , 0)
                Dim miColumna2b As New miColColor(miTablaEstilo, "SEPARA", "S", "35", "I", , , 0)
                Dim miColumna3 As New miColColor(miTablaEstilo, "VZU", "Vab.", "35", "D", , , 0)
                Dim miColumna4 As New miColColor(miTablaEstilo, "LWA", "Lwa", "30", "D", , , 0)
                Dim miColumna5 As New miColColor(miTablaEstilo, "APT", "Δpt", "30", "D", , , 0)
            End If

            dgAlmacen.relleno(miTablaEstilo)

            dgAlmacen.TableStyles.Add(miTablaEstilo)
            CargarIdiomas()
            dgAlmacen.Refresh()
        Catch ex As clsError
            'Throw error
            msgError(ex)
        Catch ex As Exception
            'Throw error
            objError.MsgAnexo = "Configurador"

            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniTBLineas()
        AddHandler Me.tbDatos.ButtonClick, AddressOf tbDatos_ButtonClick
    End Sub
    Protected Sub tbDatos_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)
        ' The action follows the button's position in the toolbar: 0 deletes, 1 prints, 2 does
        ' nothing and 3 closes. Reordering the buttons changes these actions.
        Select Case tbDatos.Buttons.IndexOf(e.Button)
            Case 0
                BorraLinea()
            Case 1
                Imprime()
            Case 2
            Case 3
                Me.Close()
        End Select
    End Sub
    Private Sub BorraLinea()

        Try
            ' CurrentRowIndex is -1 when no row is selected, so nothing is asked.
            If dgAlmacen.CurrentRowIndex >= 0 Then
                Dim mt As String = SacaError("104", superFrm.textosTB)
                ' The index refers to the sorted DefaultView, not to dtAlmacen.Rows, so the TIPO
                ' shown belongs to the row the user sees highlighted.
                Dim frm As New frmAvisoNw(mt & dgAlmacen.DataSource.DefaultView(dgAlmacen.CurrentRowIndex)("TIPO").ToString, "Borrar", 1, 1, Nothing)
                frm.ShowDialog()
                If frm.DialogResult = DialogResult.Yes Then
                    Me.dgAlmacen.DataSource.DefaultView(Me.dgAlmacen.CurrentRowIndex).Row.Delete()
                    ' AcceptChanges removes the deleted row from the table at once, instead of
                    ' leaving it in the Deleted state.
                    dtAlmacen.AcceptChanges()
                End If
                frm.Dispose()
            End If
            ' Deleting the last row closes the form. The Closed handler then finds no rows and
            ' asks nothing.
            If dtAlmacen.Rows.Count = 0 Then
                Me.Close()
            End If

        Catch ex As clsError
            'Throw error
            msgError(ex)
        Catch ex As Exception
            'Throw error
            objError.MsgAnexo = "Configurador"

            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub Imprime()
        ' The UI thread is busy while the report is built, so Refresh forces the notice to paint
        ' first. The Finally block hides it again even on error.
        lblAviso.Visible = True
        Me.Refresh()
        Try
            ' A selected row is required, yet the whole of dtAlmacen is printed.
            If dgAlmacen.CurrentRowIndex >= 0 Then
                Dim miLista As New ArrayList
                If miProducto = "SVA-F" Then
                    ' Each block is an array of a name, a source column, a caption and three
                    ' numbers, and it is read by ReportManagerWindValConfiguration.
                    Dim miBloque2 As Object = {"campo1", "TIPO", "TYP", 1000, 800, 1}
                    miLista.Add(miBloque2)
                    Dim miBloque3 As Object = {"campo2", "NW", "NW", 600, 1800, 2}
                    miLista.Add(miBloque3)
                    Dim miBloque3b As Object = {"campo3", "SEPARA", "S", 600, 2500, 2}
                    miLista.Add(miBloque3b)
                End If

                ' Each unit-text block, which has an empty column name, repeats the fourth and
                ' fifth values of the field it labels, such as 650 and 6950 for VZU.
                Dim miBloque4 As Object = {"texto111", "", "m³/h", 650, 6950, 3}
                miLista.Add(miBloque4)
                Dim miBloque5 As Object = {"campo11", "VZU", "Vzu", 650, 6950, 3}
                miLista.Add(miBloque5)
                Dim miBloque7 As Object = {"texto121", "", "dB(A)", 500, 7800, 3}
                miLista.Add(miBloque7)
                Dim miBloque9 As Object = {"texto131", "", "Pa", 500, 8400, 3}
                miLista.Add(miBloque9)

                Dim miBloque8 As Object = {"campo12", "LWA", "Lwa", 500, 7800, 3}
                miLista.Add(miBloque8)
                Dim miBloque10 As Object = {"campo13", "APT", "Δpt", 500, 8400, 3}
                miLista.Add(miBloque10)

                ImprimeReportViewer(dtAlmacen, miLista, miTitulo.Text, eResourceCatalogo.ListadoVal, _reportViewerDif)
            End If
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        Finally
            lblAviso.Visible = False
        End Try
    End Sub

    Private Sub ImprimeReportViewer(ByVal dt As DataTable, ByVal valores As ArrayList, ByVal mTitulo As String, ByVal report As eResourceCatalogo, ByVal form As frmReportViewer)
        Try
            ' form is passed by value. The viewer created below is also kept in the field for the
            ' next call.
            If Not IsNothing(form) Then
                ' Closing the previous viewer keeps at most one viewer from this form open at a
                ' time.
                form.Close()
                form.Dispose()
            End If

            form = New frmReportViewer(Nothing, Nothing)
            _reportViewerDif = form
            ' The builder takes the viewer's LocalReport, loads the embedded report chosen by the
            ' report value, binds the cleaned table, sets the parameters, allows external images
            ' and then renders.
            _rptDif = (New ReportManagerWinVal With {
                .LocalReport = form.ReportViewer.LocalReport
                }).WithReportAsAssemblyEmbeddedResource(ReportManagerOptionsCatalogo.Assembly(eAssembly.ReportingCatalogoV001), ReportManagerOptionsCatalogo.Resource(report)) _
                .WithReportDataSources(New List(Of BELVOVIA.Reports.Common.ReportDSource) From {
                                           New BELVOVIA.Reports.Common.ReportDSource() With {
                                               .DataSource = ReportManagerWindValConfiguration.LimpiaTabla(dt, valores),
                                                .DataSetName = "dsDifusor"
                                               }
                                           }) _
                .WithReportParameters(ReportManagerWindValConfiguration.CreaParametros(dt, valores, LoadParameters(mTitulo))) _
                .WithEnableExternalImages().CreateReport()
            ' PrintLayout shows the report as paged, printable output instead of the continuous
            ' interactive view.
            form.ReportViewer.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            form.Show()
        Catch ex As clsError
            'Throw error
            msgError(ex)
        Catch ex As Exception
            'Throw error
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Function LoadParameters(titulo As String) As Dictionary(Of String, String)
        ' This local variable hides the form's idiomaForm field and loads the shared "texto" list,
        ' not this form's own texts.
        Dim idiomaForm As clsIdiomas = New clsIdiomas(superFrm.idioma, "texto")
        Dim dt As DataTable = idiomaForm.getListadoDT().Copy()
        ' A null or empty title falls back to the form's caption.
        If String.IsNullOrEmpty(titulo) Then
            titulo = miTitulo.Text
        End If
        Dim rptParameters As Dictionary(Of String, String) = New Dictionary(Of String, String) From {
                {"Titulo", titulo},
                {"Fecha", Date.Now.ToShortDateString()},
                {"Pagina", (From dr In dt Where dr.Field(Of String)("obj") = "rptProPagina").First()("texto")},
                {"tFecha", (From dr In dt Where dr.Field(Of String)("obj") = "rptProFecha").First()("texto")},
                {"Version", "BELVOVIA Auslegungsprogramm Ver.(" & Trim(superFrm.version) & ")"}
            }
        Return rptParameters
    End Function
    ''' <summary>
    ''' Moves posicion forward in place by the width plus the gap and returns the new value. For
    ''' example, with posicion 100, ancho 600 and the default gap of 50, the result is 750.
    ''' </summary>
    Public Function miPos(ByRef posicion As Integer, ByVal ancho As Integer, Optional ByVal separa As Integer = 50) As Integer
        posicion = posicion + ancho + separa
        Return posicion
    End Function
    Private Sub frmAlmacen_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' The question is asked on close only while the list has rows.
        If dtAlmacen.Rows.Count > 0 Then
            Dim miMsg As String = SacaError("107", superFrm.textosTB)
            Dim frm As New frmAvisoNw(miMsg, "Borrar", 2, 1, Nothing)
            frm.ShowDialog()
            If frm.DialogResult = DialogResult.Yes Then
                ' Answering Yes empties the caller's table, because it is the same object. Any
                ' other answer leaves the rows for the caller.
                dtAlmacen.Clear()
                dtAlmacen.AcceptChanges()
            End If
            frm.Dispose()
        End If
    End Sub


End Class
