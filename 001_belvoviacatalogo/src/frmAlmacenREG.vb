' Shows a table of product models in a grid, lets the user delete rows and print them as a report,
' and offers to empty the table when the window closes. The caller passes in its DataTable, a
' product code and an optional parameter dictionary. The form keeps a reference to that same
' table, so deleting or clearing rows changes the caller's data. On load, language texts are read
' first, then Estilo builds the grid columns for the product code and actDatos binds the table
' sorted by ID. Imprime builds a report column layout for the same code and hands it to
' ImprimeReportViewer, which replaces any earlier report window. Option Compare Text makes the =
' tests and Select Case string matches below case-insensitive.
Option Compare Text

Imports belvovia.catalogo.cosas
Imports belvovia.controles
Imports belvovia.datos.Excepcion.clsError
Imports belvovia.datos.Aplicacion.Grupos
Imports BELVOVIA.Reports.Win
Imports BELVOVIA.Reports.Common
Imports BELVOVIA.Reports.Catalogo.Manager.Reg
Imports BELVOVIA.Reports.Options
Imports BELVOVIA.Reports.Enums

Public Class frmAlmacenREG
    Inherits frmBaseA

#Region "Variables"

    Protected cosas As New clsCosas
    ''' <summary>
    ''' Per-form language table, created in Load from Me.Name, so the name must be set before it is
    ''' built.
    ''' </summary>
    Protected idiomaForm As clsIdiomas
    ''' <summary>
    ''' The constructor replaces this with the caller's table. Its rows need an ID column, because
    ''' actDatos sorts on it and BorraLinea shows it in the delete prompt.
    ''' </summary>
    Protected dtAlmacen As New DataTable
    Protected bloqueo As Integer = 0
    ''' <summary>
    ''' Read only through the keys txtVsBis and txtVzuBis. Products whose layout branches on them
    ''' need both keys. EBEP, MBEP, MBM, VMPROQ and VMPROR never read them, so Nothing works for
    ''' those codes.
    ''' </summary>
    Protected _params As Dictionary(Of String, String)
    ''' <summary>
    ''' Product code that picks the grid columns, the report columns and the title. Matching with
    ''' Select Case ignores case, but the Equals and Contains checks are case-sensitive.
    ''' </summary>
    Public miProducto As String
    ''' <summary>
    ''' The report window opened by the last print, kept so the next print can close it first.
    ''' </summary>
    Private _reportViewerReg As frmReportViewer
    Private _rptReg As IReportManagerWinReg

#End Region

#Region "Constructor"
    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub
    ''' <summary>
    ''' The DataTable is a reference type, so dtAlmacen and the caller's variable point at one
    ''' object. Deletions and the Clear on exit are visible to the caller.
    ''' </summary>
    Public Sub New(ByRef Almacen As DataTable, producto As String, Optional miBloqueo As Integer = 0, Optional params As Dictionary(Of String, String) = Nothing)
        Me.New()

        dtAlmacen = Almacen
        miProducto = producto
        bloqueo = miBloqueo
        _params = params
    End Sub


#End Region

#Region "Menu"

    ''' <summary>
    ''' Texts must be loaded before actDatos, because Estilo builds its columns inside actDatos and
    ''' the titles come from textosTB.
    ''' </summary>
    Private Sub frmMemoria_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Name = "frmAlmacenREG" 'para seleccionar la ampliacion del Nombre del fichero de las imagenes de idiomas
        idiomaForm = New clsIdiomas(idioma, Me.Name)
        CargarIdiomas()

        Me.Location = New Point(0, 0)
        actDatos(dgModels, dtAlmacen)
    End Sub


    ''' <summary>
    ''' Errors here are reported through the shared objError with the "Tecnico" annex instead of
    ''' stopping the load.
    ''' </summary>
    Private Sub CargarIdiomas()
        Try

            ' textosTB must be filled first, because titPro below reads its title keys from it.
            cargaTextos()

            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            ' The caption takes the heading after translation. The label is then overwritten with
            ' the product title, so swapping these two lines would put the product title in the
            ' caption.
            Me.Text = miTitulo.Text
            miTitulo.Text = titPro(miProducto)
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the shared textosTB with the general text table. SacaError reads from it for the
    ''' titles, the delete prompt and the exit prompt.
    ''' </summary>
    Sub cargaTextos()
        textosTB = New clsIdiomas(idioma, "TEXTO").getListadoDT
    End Sub

    ''' <summary>
    ''' Rebuilds the columns, then binds the table. Any exception, including a missing _params key
    ''' raised in Estilo, is shown only as a message box.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As miDGW, ByVal tabla As DataTable)

        Try

            Estilo(dgw)

            ' An empty or missing table is bound without a sort. Sorting needs the ID column to
            ' exist.
            If Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then
                tabla.DefaultView.Sort = "ID"
            End If
            ' The grid shows the table's DefaultView. Grid row indexes therefore match DefaultView
            ' indexes in ID order, which BorraLinea relies on.
            dgw.DataSource = tabla
            dgw.Invalidate()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


#End Region

#Region "Metodos para Almacenar Modelos"

    ''' <summary>
    ''' Clears the grid's columns and adds one miCol per shown field, each built with the grid as
    ''' its first argument. The layout depends only on miProducto and, for most codes, on _params.
    ''' An unlisted code gets no columns.
    ''' </summary>
    Sub Estilo(ByRef df As miDGW)
        Dim col As miCol
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo()
        Select Case miProducto
            Case "EBEP"
                col = New miCol(df, "MODELO", "", 60, False, alin.centro, "", True)
                col = New miCol(df, "D", "NW", 40, False, alin.centro, "", True)
                col = New miCol(df, "AREA", "S (m²)", 50, False)
                col = New miCol(df, "VZU", "Vzu.", 50, False)
                col = New miCol(df, "VK", "Vs.", 50, False)
                col = New miCol(df, "AP", "Δpt", 45, False, , "", True)
                col = New miCol(df, "LWAst", "Lwa[st].", 45, False)
                col = New miCol(df, "LWAab", "Lwa[Ab].", 45, False)
            Case "MBEP"
                col = New miCol(df, "MODELO", "", 40, False, alin.centro, "")
                col = New miCol(df, "D", "NW", 50, False, , "", True)
                col = New miCol(df, "AREA", "S", 50, False)
                col = New miCol(df, "VZU", "Vzu", 50, False, , "", True)
                col = New miCol(df, "VK", "Vs", 45, False, , "", True)
                col = New miCol(df, "AP", "Δpt", 50, False, , "", True)
                col = New miCol(df, "LWAst", "Lwa[st]", 50, False, , "")
                col = New miCol(df, "LWAab", "Lwa[Ab]", 50, False, , "", True)
            Case "MBM"
                col = New miCol(df, "MODELO", "", 40, False, alin.centro, "", True)
                col = New miCol(df, "D", "NW.", 50, False, , "", True)
                col = New miCol(df, "AREA", "S (m²)", 50, False, , "", True)
                col = New miCol(df, "VZU", "Vzu.", 50, False, , "", True)
                col = New miCol(df, "Vs", "Vs", 45, False, , "", True)
                col = New miCol(df, "VK", "RS.", 45, False, , "", True)
                col = New miCol(df, "AP", "Δpt", 45, False, , "", True)
                col = New miCol(df, "LWAst", "Lwa[st].", 45, False, , "", True)
                col = New miCol(df, "LWAab", "Lwa[Ab].", 45, False, , "", True)

            Case "VRAQ", "VQEX"
                col = New miCol(df, "MODELO", "", 25, False, alin.centro, "")
                col = New miCol(df, "B", "B.", 25, False)
                col = New miCol(df, "H", "H.", 25, False)

                ' If both txtVsBis and txtVzuBis convert to 0, one V column is shown. Any other
                ' value, for example txtVzuBis = "5", shows a min/max pair: the _BIS column as "V
                ' -" and the plain column as "V +". And evaluates both sides, so both keys must
                ' exist. A non-numeric value throws.
                If _params("txtVsBis") = 0 And CInt(_params("txtVzuBis")) = 0 Then
                    col = New miCol(df, "VZU", "V", 25, False, , "[m³/h]", True)
                Else
                    col = New miCol(df, "VZU_BIS", "V -", 25, False, , "Vzu min [m³/h]", True)
                    col = New miCol(df, "VZU", "V +", 25, False, , "Vzu max [m³/h]")
                End If

                If _params("txtVsBis") = 0 And CInt(_params("txtVzuBis")) = 0 Then
                    col = New miCol(df, "VK", "vk", 25, False, , "[m/s]", True)
                Else
                    col = New miCol(df, "VK_BIS", "vk -", 25, False, , "Vs min [m³/h]", True)
                    col = New miCol(df, "VK", "vk +", 25, False, , "Vs max [m³/h]", True)
                End If

                col = New miCol(df, "AP", "Δpt", 25, False)

                If _params("txtVsBis") = 0 And CInt(_params("txtVzuBis")) = 0 Then
                    col = New miCol(df, "LWAst", "Lwa[st]", 35, False, , "[dB(A)]", True)
                    col = New miCol(df, "LWAab", "Lwa[Ab]", 35, False, , "[dB(A)]")
                Else
                    col = New miCol(df, "LWAst_bis", "Lwa[st] -", 35, False, , "[dB(A)]", True)
                    col = New miCol(df, "LWAst", "Lwa[st] +", 35, False, , "[dB(A)]")
                    col = New miCol(df, "LWAab_bis", "Lwa[Ab] -", 35, False, , "[dB(A)]", True)
                    col = New miCol(df, "LWAab", "Lwa[Ab] +", 35, False, , "[dB(A)]")
                End If

            Case "VRAR", "VAQS", "VRAPPS", "VLV", "VPEX", "VREX"
                col = New miCol(df, "MODELO", "", 35, False, alin.centro, "", True)
                If miProducto.Equals("VRAPPS") Then
                    col = New miCol(df, "NW", "NW", 40, False)
                ElseIf miProducto.Equals("VAQS") Then
                    col = New miCol(df, "B", "B.", 25, False, , "", True)
                    col = New miCol(df, "H", "H.", 25, False)
                Else
                    col = New miCol(df, "NW", "NW", 40, False, , "", True)
                End If

                ' The same two-key test as for VRAQ. Here B and H appear only for VAQS, while
                ' VRAPPS and the others show NW instead.
                If _params("txtVsBis") = 0 And CInt(_params("txtVzuBis")) = 0 Then
                    col = New miCol(df, "VZU", "V", 45, False, , "[m³/h]", True)
                Else
                    col = New miCol(df, "VZU_BIS", "V -", 45, False, , "Vzu min [m³/h]", True)
                    col = New miCol(df, "VZU", "V +", 45, False, , "Vzu max [m³/h]")
                End If
                If _params("txtVsBis") = 0 And CInt(_params("txtVzuBis")) = 0 Then
                    col = New miCol(df, "VK", "vk", 45, False, , "[m/s]", True)
                Else
                    col = New miCol(df, "VK_BIS", "vk -", 45, False, , "vk min [m/s]", True)
                    col = New miCol(df, "VK", "vk +", 45, False, , "vk max [m/s]", True)
                End If

                col = New miCol(df, "AP", "Δpt", 45, False, , "", True)

                If _params("txtVsBis") = 0 And CInt(_params("txtVzuBis")) = 0 Then
                    col = New miCol(df, "LWAst", "Lwa[st].", 45, False, , "", True)
                    col = New miCol(df, "LWAab", "Lwa[Ab].", 45, False, , "", True)
                Else
                    col = New miCol(df, "LWAst_BIS", "Lwa[st] -", 45, False, , "", True)
                    col = New miCol(df, "LWAst", "Lwa[st] +", 45, False, , "", True)
                    col = New miCol(df, "LWAab_BIS", "Lwa[Ab] -", 45, False, , "", True)
                    col = New miCol(df, "LWAab", "Lwa[Ab] +", 45, False, , "", True)
                End If

            Case "VARS", "PIANO", "VAS", "PIANONEW"
                col = New miCol(df, "MODELO", "", 35, False, alin.centro, "", True)
                col = New miCol(df, "NW", "NW", 40, False, , "", True)
                col = New miCol(df, "AREA", "S", 50, False, , "[m²]", True)

                ' These products add an AREA column before the flows. Apart from that, the min/max
                ' split follows the same rule as the cases above.
                If _params("txtVsBis") = 0 And CInt(_params("txtVzuBis")) = 0 Then
                    col = New miCol(df, "VZU", "V", 45, False, , "[m³/h]", True)
                Else
                    col = New miCol(df, "VZU_BIS", "V -", 45, False, , "Vzu min [m³/h]", True)
                    col = New miCol(df, "VZU", "V +", 45, False, , "Vzu MAX [m³/h]", True)
                End If

                If _params("txtVsBis") = 0 And CInt(_params("txtVzuBis")) = 0 Then
                    col = New miCol(df, "VK", "vk", 45, False, , "[m/s]", True)
                Else
                    col = New miCol(df, "VK_BIS", "vk -", 45, False, , "vk min [m/s]", True)
                    col = New miCol(df, "VK", "vk +", 45, False, , "vk max [m/s]", True)
                End If

                col = New miCol(df, "AP", "Δpt", 45, False, , "", True)

                If _params("txtVsBis") = 0 And CInt(_params("txtVzuBis")) = 0 Then
                    col = New miCol(df, "LWAst", "Lwa[st].", 45, False, , "[dB(A)]", True)
                    col = New miCol(df, "LWAab", "Lwa[Ab].", 45, False, , "[dB(A)]", True)
                Else
                    col = New miCol(df, "LWAst_BIS", "Lwa[st] -", 45, False, , "[dB(A)]", True)
                    col = New miCol(df, "LWAst", "Lwa[st] +", 45, False, , "[dB(A)]", True)
                    col = New miCol(df, "LWAab_BIS", "Lwa[Ab] -", 45, False, , "[dB(A)]", True)
                    col = New miCol(df, "LWAab", "Lwa[Ab] +", 45, False, , "[dB(A)]", True)
                End If

            Case "VMPROQ"
                'Variable Motor Protector Quadrado
                col = New miCol(df, "MODELO", "", 35, False, alin.centro, "")
                col = New miCol(df, "B", "B", 60, False)
                col = New miCol(df, "H", "H", 60, False)
                col = New miCol(df, "AREA", "S", 55, False, , "[m²]", True)
                col = New miCol(df, "VK", "RS", 45, False, , "[m/s]", True)
                col = New miCol(df, "VZU", "VZU", 55, False, , "[m³/h]", True)
                col = New miCol(df, "Vs", "Vs", 45, False, , "[m/s]", True)
                col = New miCol(df, "AP", "Δpt", 45, False, , "[Pa]", True)
                col = New miCol(df, "LWAst", "Lwa[st]", 45, False, , "[dB(A)]", True)
                col = New miCol(df, "LWAab", "Lwa[Ab]", 45, False, , "[dB(A)]", True)
            Case "VMPROR"
                'Variable Motor Protector Redondo
                col = New miCol(df, "MODELO", "", 35, False, alin.centro, "")
                col = New miCol(df, "D", "NW", 40, False, , "")
                col = New miCol(df, "AREA", "S", 40, False, , "[m²]", True)
                col = New miCol(df, "VK", "RS", 45, False, , "[m/s]", True)
                col = New miCol(df, "VZU", "VZU", 55, False, , "[m³/h]", True)
                col = New miCol(df, "Vs", "Vs", 45, False, , "[m/s]", True)
                col = New miCol(df, "AP", "Δpt", 45, False, , "[Pa]", True)
                col = New miCol(df, "LWAst", "Lwa[st]", 45, False, , "[dB(A)]", True)
                col = New miCol(df, "LWAab", "Lwa[Ab]", 45, False, , "[dB(A)]", True)
        End Select
        ' Runs after every Select branch, including an unknown product code. It receives the panel
        ' width less 15.
        df.reCol(Panel2.Width - 15)

    End Sub

    ''' <summary>
    ''' Dispatches on the ToolStrip item's Name. An exception from any action is reported through
    ''' objError.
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
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then removes the selected row from the shared table. If the table is
    ''' empty afterwards, the form closes.
    ''' </summary>
    Private Sub BorraLinea()
        Try
            ' CurrentRow is Nothing when the grid has no rows. The NullReferenceException then
            ' goes to the general catch below.
            If dgModels.CurrentRow.[Index] >= 0 Then
                ' The grid index is used on DefaultView, not on Rows, so the ID in the prompt
                ' belongs to the row shown in that position after the ID sort.
                Dim frm As New frmAvisoNw(SacaError("104", textosTB) + dtAlmacen.DefaultView(dgModels.CurrentRow.[Index]).Row("ID").ToString(), "Borrar", 1, 1)
                frm.ShowDialog()
                If frm.DialogResult = Windows.Forms.DialogResult.Yes Then
                    ' AcceptChanges right after Delete commits the deletion, so the row leaves
                    ' Rows and the count check below sees it gone.
                    dtAlmacen.DefaultView(dgModels.CurrentRow.[Index]).Row.Delete()
                    dtAlmacen.AcceptChanges()
                End If
                frm.Dispose()
            End If
            ' This runs whatever the answer. Closing with zero rows skips the exit prompt in
            ' frmAlmacen_Closed.
            If dtAlmacen.Rows.Count = 0 Then
                Me.Close()
            End If
        Catch ex As datos.Excepcion.clsError
            ' Application errors of type clsError are shown as they are. Any other exception is
            ' wrapped in objError with the "Configurador" annex.
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a list of report column descriptors that matches the grid layout for miProducto, then
    ''' opens the report. Nothing happens when the table is empty.
    ''' </summary>
    Private Sub Imprime()
        ' Refresh repaints at once, so the notice appears before the slow report build starts.
        lblAviso.Visible = True
        Me.Refresh()
        Try
            If dtAlmacen.Rows.Count > 0 Then
                'Precondicion
                'existe una variable dtALMACEN
                Dim valores As New ArrayList
                ' Each entry is {report field, source column, header, width, position, a last
                ' number}. The width slot holds the same value that miPos adds as ancho. The first
                ' entry is the model name.
                valores.Add(New Object() {"campo1", "MODELO", "Model", 1000, 800, 1})

                Select Case miProducto
                    Case "MBEP", "MBM", "EBEP"
                        valores.Add(New Object() {"campo2", "D", "NW", 1000, 1900, 2})
                        valores.Add(New Object() {"campo3", "AREA", "S", 1000, 3000, 3})
                    Case "VRAQ", "VQEX"
                        valores.Add(New Object() {"campo3", "B", "B", 600, 1800, 3})
                        valores.Add(New Object() {"campo4", "H", "H", 600, 2500, 3})
                    ' VAQS gets B and H. The other codes in this case get NW only.
                    Case "VRAR", "VAQS", "VLV", "VPEX", "VREX", "PIANO"

                        If miProducto.Equals("VAQS") Then

                            valores.Add(New Object() {"campo3", "B", "B", 600, 1800, 3})
                            valores.Add(New Object() {"campo5", "H", "H", 600, 2500, 3})
                        Else
                            valores.Add(New Object() {"campo4", "NW", "NW", 1000, 2300, 2})
                        End If


                    Case "VARS"
                        valores.Add(New Object() {"campo4", "NW", "NW", 1000, 2300, 2})
                        valores.Add(New Object() {"campo5", "AREA", "S", 1000, 3400, 3})

                    Case "PIANO"
                        valores.Add(New Object() {"campo5", "AREA", "S", 1000, 3400, 3})
                    Case "VAS", "PIANONEW"
                        valores.Add(New Object() {"campo4", "NW", "NW", 1000, 2300, 2})
                        valores.Add(New Object() {"campo5", "AREA", "S", 1000, 3400, 3})
                    Case "VRAPPS"
                        valores.Add(New Object() {"campo4", "NW", "NW", 1000, 2300, 2})
                    Case "VMPROQ"
                        'Variable Motor Protector Quadrado
                        valores.Add(New Object() {"campo3", "B", "B", 600, 1800, 3})
                        valores.Add(New Object() {"campo4", "H", "H", 600, 2500, 3})
                        valores.Add(New Object() {"campo5", "AREA", "S", 600, 3200, 3})
                    Case "VMPROR"
                        'Variable Motor Protector Redondo
                        valores.Add(New Object() {"campo2", "FORMA", "", 30, 1400, 2})
                        valores.Add(New Object() {"campo3", "D", "NW", 1000, 3000, 2})
                        valores.Add(New Object() {"campo4", "AREA", "S", 1000, 4100, 3})
                End Select

                ' The listed products follow the same two-key min/max rule as Estilo. Other codes
                ' always print a single Vzu column.
                Select Case miProducto
                    'NO quieren la D
                    Case "VRAQ", "VRAR", "VARS", "VAQS", "VRAPPS", "VLV", "VPEX", "VQEX", "VREX", "PIANO", "VAS", "PIANONEW"
                        If _params("txtVsBis") = 0 And CInt(_params("txtVzuBis")) = 0 Then

                            valores.Add(New Object() {"campo12", "VZU", "V", 700, 7300, 3})
                        Else
                            valores.Add(New Object() {"campo12", "VZU_BIS", "V -", 700, 7300, 3})
                            ' The min and max entries share one position value and differ only by
                            ' field name (campo12 and campo121).
                            valores.Add(New Object() {"campo121", "VZU", "V +", 700, 7300, 3})
                        End If
                    Case Else
                        valores.Add(New Object() {"campo12", "VZU", "Vzu", 700, 7300, 3})
                End Select

                ' EBEP and MBEP print VK as Vs. VMPROQ, VMPROR and MBM print both Vs and VK, with
                ' VK labelled Rs. Any other code gets only the VK entries of the first branch.
                Select Case miProducto
                    Case "VRAQ", "VRAR", "VARS", "VAQS", "VRAPPS", "VLV", "VPEX", "VQEX", "VREX", "PIANO", "VAS", "PIANONEW"
                        If _params("txtVsBis") = 0 And CInt(_params("txtVzuBis")) = 0 Then
                            valores.Add(New Object() {"campo13", "VK", "vk", 700, 8100, 3})
                        Else
                            valores.Add(New Object() {"campo13", "VK_BIS", "vk -", 700, 8100, 3})
                            valores.Add(New Object() {"campo131", "VK", "vk +", 700, 8100, 3})
                        End If

                    Case "EBEP", "MBEP"
                        valores.Add(New Object() {"campo13", "VK", "Vs", 700, 8100, 3})
                    Case "VMPROQ", "VMPROR", "MBM"
                        valores.Add(New Object() {"campo13", "Vs", "Vs", 700, 8100, 3})
                        valores.Add(New Object() {"campo14", "VK", "Rs", 700, 9000, 3})
                End Select

                valores.Add(New Object() {"campo11", "AP", "Δpt", 700, 6500, 3})

                Select Case miProducto
                    Case "VRAQ", "VRAR", "VARS", "VAQS", "VRAPPS", "VLV", "VPEX", "VQEX", "VREX", "PIANO", "VAS", "PIANONEW"

                        ' Sound power follows the same split: _bis columns become "-" entries and
                        ' plain columns "+" entries, each pair sharing a position.
                        If _params("txtVsBis") = 0 And CInt(_params("txtVzuBis")) = 0 Then
                            valores.Add(New Object() {"campo15", "LWAst", "Lwa[st]", 800, 10000, 3})
                            valores.Add(New Object() {"campo16", "LWAab", "Lwa[ab]", 800, 11000, 3})
                        Else
                            valores.Add(New Object() {"campo15", "LWAst_bis", "Lwa[st] -", 800, 10000, 3})
                            valores.Add(New Object() {"campo151", "LWAst", "Lwa[st] +", 800, 10000, 3})
                            valores.Add(New Object() {"campo16", "LWAab_bis", "Lwa[ab] -", 800, 11000, 3})
                            valores.Add(New Object() {"campo161", "LWAab", "Lwa[ab] +", 800, 11000, 3})
                        End If

                    Case Else
                        valores.Add(New Object() {"campo15", "LWAst", "Lwa[st]", 800, 10000, 3})
                        valores.Add(New Object() {"campo16", "LWAab", "Lwa[ab]", 800, 11000, 3})
                End Select

                ' String.Contains does an ordinal substring test. It is not affected by Option
                ' Compare Text. Codes absent from this list, such as EBEP, MBM, PIANO or VMPROR,
                ' also get VZUmin and VZUmax columns.
                If "VRAQ_VRAR_VARS_VAQS_VRAPPS_VLV_VPEX_VREX_VQEX".Contains(miProducto) = False Then
                    valores.Add(New Object() {"campo17", "VZUmin", "Vzu(min)", 900, 12500, 3})
                    valores.Add(New Object() {"campo18", "VZUmax", "Vzu(max)", 900, 13500, 3})
                End If


                ' Octave band columns all have width 600. miPos(posic, 600) adds 600 plus the
                ' default gap of 50 to posic, so each call moves it on by 650.
                Dim rota As Integer = 600
                Dim posic As Integer = 0
                ' A literal passed ByRef is copied to a temporary, so miPos(8625, 0, 0) returns
                ' 8625 and leaves posic at 0. The next call gives 650, then 1300, and so on.
                valores.Add(New Object() {"f63str", "f63str", "f63", rota, miPos(8625, 0, 0), 3})
                valores.Add(New Object() {"f125str", "f125str", "f125", rota, miPos(posic, rota), 3})
                valores.Add(New Object() {"f250str", "f250str", "f250", rota, miPos(posic, rota), 3})
                valores.Add(New Object() {"f500str", "f500str", "f500", rota, miPos(posic, rota), 3})
                valores.Add(New Object() {"f1000str", "f1000str", "f1K", rota, miPos(posic, rota), 3})
                valores.Add(New Object() {"f2000str", "f2000str", "f2K", rota, miPos(posic, rota), 3})
                valores.Add(New Object() {"f4000str", "f4000str", "f4K", rota, miPos(posic, rota), 3})
                valores.Add(New Object() {"f8000str", "f8000str", "f8K", rota, miPos(posic, rota), 3})

                ' The ab series keeps advancing the same posic from where the str series stopped.
                ' Its first entry again gets 8625.
                valores.Add(New Object() {"f63ab", "f63ab", "f63", rota, miPos(8625, 0, 0), 3})
                valores.Add(New Object() {"f125ab", "f125ab", "f125", rota, miPos(posic, rota), 3})
                valores.Add(New Object() {"f250ab", "f250ab", "f250", rota, miPos(posic, rota), 3})
                valores.Add(New Object() {"f500ab", "f500ab", "f500", rota, miPos(posic, rota), 3})
                valores.Add(New Object() {"f1000ab", "f1000ab", "f1K", rota, miPos(posic, rota), 3})
                valores.Add(New Object() {"f2000ab", "f2000ab", "f2K", rota, miPos(posic, rota), 3})
                valores.Add(New Object() {"f4000ab", "f4000ab", "f4K", rota, miPos(posic, rota), 3})
                valores.Add(New Object() {"f8000ab", "f8000ab", "f8K", rota, miPos(posic, rota), 3})

                ' The current viewer is passed in so it can be closed before the new report opens.
                ImprimeReportViewer(dtAlmacen, valores, miTitulo.Text, eResourceCatalogo.ListadoReg, _reportViewerReg)


            End If
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub


    ''' <summary>
    ''' Closes and disposes the earlier viewer, opens a new one and fills its LocalReport from an
    ''' embedded report definition.
    ''' </summary>
    Private Sub ImprimeReportViewer(dt As DataTable, valores As ArrayList, mTitulo As String, report As eResourceCatalogo, ByVal form As frmReportViewer)
        Try
            If Not IsNothing(form) Then
                form.Close()
                form.Dispose()
            End If
            ' form is ByVal, so the new window must be stored in _reportViewerReg explicitly.
            ' Without that, the next print could not close this one.
            form = New frmReportViewer(Nothing, Nothing)
            _reportViewerReg = form


            ' The data set name must match the data set declared in the embedded report.
            ' LimpiaTabla and CreaParametros both receive valores, so the data and the parameters
            ' follow the same column layout.
            _rptReg = _
                New ReportManagerWinReg _
                      With {.LocalReport = form.ReportViewer.LocalReport}. _
                          WithReportAsAssemblyEmbeddedResource( _
                                ReportManagerOptionsCatalogo.Assembly(eAssembly.ReportingCatalogoV001), _
                                ReportManagerOptionsCatalogo.Resource(report)). _
                          WithReportDataSources(New List(Of ReportDSource) From {
                                New ReportDSource With {
                                    .DataSource = ReportManagerWindRegConfiguration.LimpiaTabla(dt, valores),
                                    .DataSetName = "dsCompuerta"}}). _
                          WithReportParameters(ReportManagerWindRegConfiguration.CreaParametros(dt, valores, LoadParameters(mTitulo))). _
                          WithEnableExternalImages(). _
                          CreateReport()

            ' Opens in print layout, and Show is non-modal, so the user can keep working in the
            ' list while the report is open.
            form.ReportViewer.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            form.Show()
        Catch rEx As datos.Excepcion.clsError
            msgError(rEx)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the report's text parameters from a fresh copy of the language table. This local
    ''' textosTB hides the shared field of the same name.
    ''' </summary>
    Function LoadParameters(ByVal titulo As String) As Dictionary(Of String, String)
        Dim params As Dictionary(Of String, String)
        Dim textosTB As DataTable = New clsIdiomas(idioma, "texto").getListadoDT.Copy
        ' An empty or Nothing title falls back to the current heading label.
        If String.IsNullOrEmpty(titulo) Then titulo = miTitulo.Text
        ' Each First throws InvalidOperationException if its obj key is missing from the table.
        ' The caller's generic catch then reports it. The key comparisons ignore case because of
        ' Option Compare Text.
        params = New Dictionary(Of String, String) From
            {
                {"Titulo", titulo},
                {"RFlujo", (From dr As DataRow In textosTB Where dr.Field(Of String)("obj") = "Rflujo").First.Item("texto")},
                  {"RRadiado", (From dr As DataRow In textosTB Where dr.Field(Of String)("obj") = "Rradiado").First.Item("texto")},
                  {"Inter", (From dr As DataRow In textosTB Where dr.Field(Of String)("obj") = "Rinter").First.Item("texto")},
                  {"Fecha", DateTime.Now.ToShortDateString},
                  {"Pagina", (From dr As DataRow In textosTB Where dr.Field(Of String)("obj") = "rptProPagina").First.Item("texto")},
                  {"tFecha", (From dr As DataRow In textosTB Where dr.Field(Of String)("obj") = "rptProFecha").First.Item("texto")},
                  {"Version", "BELVOVIA Auslegungsprogramm Ver.(" & Trim(version) & ")"}
                  }
        Return params
    End Function
    ''' <summary>
    ''' Moves a running position forward and writes it back through ByRef. Example: posicion 650
    ''' with ancho 600 and the default separa 50 becomes 1300, which is also returned.
    ''' </summary>
    Function miPos(ByRef posicion As Integer, ByVal ancho As Integer, Optional ByVal separa As Integer = 50) As Integer
        posicion = posicion + ancho + separa
        Return posicion

    End Function

    ''' <summary>
    ''' Closed runs after the window is already closing, so the answer cannot keep it open. It only
    ''' decides whether the shared table is emptied.
    ''' </summary>
    Private Sub frmAlmacen_Closed(sender As Object, e As EventArgs) Handles Me.Closed

        ' The exit prompt shows only while the list has rows, so not when BorraLinea closes the
        ' form after removing the last line.
        If dtAlmacen.Rows.Count > 0 Then
            Dim frm As New frmAvisoNw(SacaError("107", textosTB), "Exit", 2, 1)
            frm.ShowDialog()
            ' Yes clears and commits, leaving the caller's table empty. Any other answer keeps the
            ' rows for later.
            If frm.DialogResult = Windows.Forms.DialogResult.Yes Then
                dtAlmacen.Clear()
                dtAlmacen.AcceptChanges()
            End If
            frm.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Maps the product code to a title key in textosTB. The VR key covers the VMPRO codes too, and
    ''' an unknown code gives an empty title. miPro is an Object, so the Case tests are late-bound
    ''' string comparisons.
    ''' </summary>
    Function titPro(ByVal miPro As Object) As String
        Dim mtitulo As String
        Select Case miPro
            Case "EBEP"

                mtitulo = SacaError("tEB", textosTB)
            Case "MBM", "MBEP"

                mtitulo = SacaError("tMB", textosTB)
            Case "PIANO", "PIANONEW", "VAS"

                mtitulo = SacaError("tPIANO", textosTB)
            Case "VRAQ", "VRAR", "VARS", "VLV", "VPEX", "VREX", "VQEX", "VAQS", "VRAPPS", "VMPROQ", "VMPROR"

                mtitulo = SacaError("tVR", textosTB)
            Case Else

                mtitulo = ""
        End Select
        Return mtitulo
    End Function

#End Region


End Class
