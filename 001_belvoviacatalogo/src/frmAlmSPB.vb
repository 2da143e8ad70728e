' Shows a read-only, sorted grid of rows from a DataTable supplied by the caller. From the grid
' the user can delete a row, add the selected row as a line of the active project, print or exit.
' The constructor stores the table, a product text used in the title and an optional integer, and
' Load then loads translated texts and builds the grid. The table object is shared with the
' caller, so deletions made here, and the clearing offered when the form closes, also change the
' caller's table. Option Compare Text makes string comparisons in the file, including the menu
' item names, case-insensitive.
Option Compare Text
Imports belvovia.controles
Imports belvovia.catalogo.cosas
Public Class frmAlmSPB
    Inherits frmBaseA
    Protected cosas As New clsCosas
    Protected modProyecto As New clsProyecto(disco)
    Protected modLineas As New clsLineas(disco)
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    ''' <summary>
    ''' Holds the caller's table object itself, not a copy, so row changes made here affect the
    ''' caller.
    ''' </summary>
    Protected dtAlmacen As New DataTable
    ''' <summary>
    ''' Set from the optional constructor argument, which is 0 when omitted.
    ''' </summary>
    Protected bloqueo As Integer = 0
    Public miProducto As String
    Protected almacenSPB As New clsSPBalmacen
    ''' <summary>
    ''' Me.New runs first so InitializeComponent creates the controls before the caller's data is
    ''' stored; Load fires later and uses these fields.
    ''' </summary>
    Public Sub New(ByRef Almacen As DataTable, producto As String, Optional miBloqueo As Integer = 0)
        Me.New()
        dtAlmacen = Almacen
        miProducto = producto
        bloqueo = miBloqueo
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmMemoria_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Name must be set before the clsIdiomas object is built, because that object receives
        ' Me.Name to select this form's texts.
        Me.Name = "frmAlmacenAgua"
        idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(idioma, Me.Name)
        CargarIdiomas()
        Me.Location = New Point(0, 0)

        cargaGrid()
        actGrid()
    End Sub

    Private Sub CargarIdiomas()
        Try
            ' Loads textosTB first, because SacaError reads it for every later message in this
            ' form.
            cargaTextos()
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            ' The window title is the translated title followed by the product passed in, for
            ' example "Title - ABC".
            Me.Text = miTitulo.Text + " - " + miProducto

        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub cargaTextos()
        textosTB = New datos.Aplicacion.Grupos.clsIdiomas(idioma, "TEXTO").getListadoDT()
    End Sub

    Public Sub cargaGrid()
        Try
            ' An empty table leaves nothing to show, so the form is asked to close.
            If dtAlmacen.Rows.Count = 0 Then
                Me.Close()
            End If
            ' Marks every row Unchanged, so a later Delete followed by AcceptChanges removes the
            ' row from the table instead of leaving it as Deleted.
            dtAlmacen.AcceptChanges()

            dgAlmacen.DataSource = dtAlmacen
            dgAlmacen.DataSource.DefaultView.Sort = "ID"

            ' The default view rejects adding, deleting and editing, so the grid cannot change the
            ' table directly; deletion goes through BorraLinea instead.
            dgAlmacen.DataSource.DefaultView.AllowNew = False
            dgAlmacen.DataSource.DefaultView.AllowDelete = False
            dgAlmacen.DataSource.DefaultView.AllowEdit = False

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Protected Sub actGrid()
        Try

            ' Rebuilds the columns from scratch each time, so repeated calls do not duplicate
            ' them.
            dgAlmacen.Columns.Clear()
            dgAlmacen.miStilo()
            With dgAlmacen
                Dim c1 As New miCol(dgAlmacen, "MODELO", "Mod.", 35, , alin.izquierda, , , True)
                Dim c2 As New miCol(dgAlmacen, "L", " Länge", 25, , , "[mm]", True, True)
                Dim c3 As New miCol(dgAlmacen, "H", " Höhe", 25, , , "[mm]", True, True)
                Dim c4 As New miCol(dgAlmacen, "Traum_F", "  Tr", 25, , , "[ºC]", True)
                Dim c5 As New miCol(dgAlmacen, "Tew_F", "  Tw1", 25, , , "[ºC]", True)
                Dim c6 As New miCol(dgAlmacen, "Atw_F", " ΔTw", 25, , , "[k]", True)
                Dim c7 As New miCol(dgAlmacen, "Tsw_F", "  Tw2", 25, , , "[ºC]", True)
                Dim c8 As New miCol(dgAlmacen, "Vw_F", "  Vw", 25, , , "[l/h]", True)
                Dim c9 As New miCol(dgAlmacen, "Qk_f", "  Qk", 25, , , "[W]", True)
                Dim c10 As New miCol(dgAlmacen, "Apw_F", "  Δpw", 25, , , "[kPa]", True)
                Dim c11 As New miCol(dgAlmacen, "HR_F", "  Rf", 25, , , "[%]", True)

            End With

            dgAlmacen.reCol(pnGrid.Width - 18) 'le quitamos el ancho del scroll

            If Not IsNothing(dtAlmacen) Then

                If dtAlmacen.Rows.Count > 0 Then
                    ' Replaces the ID sort set in cargaGrid, so rows appear ordered by model, then
                    ' length, then height.
                    dtAlmacen.DefaultView.Sort = "MODELO,L,H"
                End If
            End If
            ' Rebinds the table after the columns are rebuilt, so the grid fills the new columns.
            dgAlmacen.DataSource = dtAlmacen

            dgAlmacen.Invalidate()

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub menu_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                '''''''''   P R O Y E C T O
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                Case "tsProyecto"
                    ' The row behind the grid's current line is taken from its DataRowView, so the
                    ' correct table row is used even when the view is sorted.
                    If dgAlmacen.CurrentRow IsNot Nothing Then GrabarLinea(CType(dgAlmacen.CurrentRow.DataBoundItem, DataRowView).Row)
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    '''''''''   B O R R A R    L I N E A
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                Case "tsBorrar"
                    BorraLinea()
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    '''''''''   I M P R I M I R
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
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
            ' The confirmation text is message 104 followed by the LINEA value of the current row.
            ' It reads that value through the sorted default view at the grid index, which matches
            ' because the grid shows the view in the same order.
            If dgAlmacen.CurrentRow.Index >= 0 Then
                'pide confirmacion borrar model
                Dim aviso As New frmAvisoNw(SacaError("104", textosTB) + dgAlmacen.DataSource.DefaultView(dgAlmacen.CurrentRow.Index)("LINEA").ToString, "Borrar", 1, 1)
                aviso.ShowDialog()
                If aviso.DialogResult = Windows.Forms.DialogResult.Yes Then
                    ' Delete followed by AcceptChanges removes the row from the shared table at
                    ' once.
                    CType(dgAlmacen.CurrentRow.DataBoundItem, DataRowView).Row.Delete()
                    dtAlmacen.AcceptChanges()
                End If
                aviso.Dispose()
            End If
            ' If the last row has been deleted, the form closes.
            If dtAlmacen.Rows.Count = 0 Then
                Me.Close()
            End If
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub GrabarLinea(Lin As DataRow)
        Try
            ' A project ID that okProyecto rejects is reset to 0, so the next step treats it as if
            ' no project were selected.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then
                frmContainer.ProActID = 0
            End If
            If frmContainer.ProActID = 0 Then
                Dim mensaje As New frmAvisoNw(SacaError("202", textosTB), "", 0, 1)
                mensaje.ShowDialog()
                mensaje.Dispose()
                ' Asks the user to choose or open a project. If frmContainer.ProActID is still 0
                ' after this, nothing is saved.
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then
                    Exit Sub
                End If
            End If

            If modLineas.lockLinea(frmContainer.ProActID, 0) Then
                Try
                'const producto
                Dim lclProducto As String = almacenSPB.creaCodigo(Lin)
                Dim lclDescripcion As String = ""

                'pregunta nueva/existente/cancelar
                Using linea As New frmProyectoLinea("", "", lclProducto, lclDescripcion, "", 0, 0, False, "")
                linea.ShowDialog()
                If linea.estado Then 'si no ha cancelado
                    ' Saves the line with type "SPB" and the whole selected row serialised by
                    ' filaXML, using the positions, article, description, units, price and remarks
                    ' typed in the dialog.
                    modLineas.FichaLin(0, frmContainer.ProActID, linea.txtPos1.Text, linea.txtPos2.Text, linea.txtArticulo.Text, linea.txtDescripcion.Text, linea.txtUnidades.Text, linea.txtPrecio.Text, "SPB", linea.txtObservaciones.Text, "", varios.filaXML(Lin), "", linea.comercialXML)
                    modLineas.setLinea(0)
                    cosas.revisaLP(Me)
                End If
                End Using
                Finally
                modLineas.unlockLinea(frmContainer.ProActID, 0)
                End Try
            Else
                msgError(SacaError("930", textosTB))
            End If
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub Imprime()
        ' The notice is shown and the form repainted before the work begins, so it is visible
        ' during the work; Finally hides it again.
        lblAviso.Visible = True
        Me.Refresh()
        Try
            If dgAlmacen.CurrentRow.Index >= 0 Then
                Dim ListadoCampos As New Collections.ArrayList
                Dim miAncho As Integer = 600
                Dim posicion As Integer = 0
                ''''''''''''''''''''''''''''
                'Definición del Modelo
                ''''''''''''''''''''''''''''
                'con esto definimos los datos del nombre y el titulo de cada campo
                'con esto definimos las posiciones y anchos del texto del campo


                Dim campo1 As Object() = {"campo1", "CODIGO", "", 2000, 1000, 2}
                ListadoCampos.Add(campo1)
                Dim campo2 As Object() = {"campo2", "L", "Länge[mm]", 1000, 3100, 3}
                ListadoCampos.Add(campo2)
                Dim campo3 As Object() = {"campo3", "H", "Höhe[mm]", 1000, 4100, 3}
                ListadoCampos.Add(campo3)
                ' Each miPos call moves posicion on by the width plus 50. With width 600, Traum_F
                ' is placed at 650, Tew_F at 1300, and so on up to HR_F at 5200.
                Dim Traum_F As Object() = {"Traum_F", "Traum_F", "", miAncho, miPos(posicion, miAncho), 3}
                ListadoCampos.Add(Traum_F)
                Dim Tew_F As Object() = {"Tew_F", "Tew_F", "", miAncho, miPos(posicion, miAncho), 3}
                ListadoCampos.Add(Tew_F)
                Dim Atw_F As Object() = {"Atw_F", "Atw_F", "", miAncho, miPos(posicion, miAncho), 3}
                ListadoCampos.Add(Atw_F)
                Dim Tsw_F As Object() = {"Tsw_F", "Tsw_F", "", miAncho, miPos(posicion, miAncho), 3}
                ListadoCampos.Add(Tsw_F)
                Dim Vw_F As Object() = {"Vw_F", "Vw_F", "", miAncho, miPos(posicion, miAncho), 3}
                ListadoCampos.Add(Vw_F)
                Dim Qk_f As Object() = {"Qk_f", "Qk_f", "", miAncho, miPos(posicion, miAncho), 3}
                ListadoCampos.Add(Qk_f)
                Dim Apw_F As Object() = {"Apw_F", "Apw_F", "", miAncho, miPos(posicion, miAncho), 3}
                ListadoCampos.Add(Apw_F)
                Dim HR_F As Object() = {"HR_F", "HR_F", "", miAncho, miPos(posicion, miAncho), 3}
                ListadoCampos.Add(HR_F)


                Dim aviso As String


                aviso = SacaError("tSPB", textosTB)

            End If
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
            Exit Sub
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
            Exit Sub
        Finally
            ' Finally runs even after the Exit Sub in either Catch, so the notice never stays
            ' visible.
            lblAviso.Visible = False

        End Try
    End Sub
    ''' <summary>
    ''' Returns the running position and also writes it back through ByRef. Starting from 0 with
    ''' width 600 and the default gap of 50, the first call gives 650 and the second gives 1300.
    ''' </summary>
    Public Function miPos(ByRef posicion As Integer, ancho As Integer, Optional separa As Integer = 50) As Integer
        posicion = posicion + ancho + separa
        Return posicion
    End Function

    Private Sub frmAlmacen_Closed(sender As System.Object, e As System.EventArgs) Handles Me.Closed
        ' Runs after the form has closed. If rows remain, message 107 asks whether to discard
        ' them.
        If dtAlmacen.Rows.Count > 0 Then

            Dim aviso As New frmAvisoNw(SacaError("107", textosTB), "Exit", 2, 1)
            aviso.ShowDialog()
            If aviso.DialogResult = Windows.Forms.DialogResult.Yes Then
                ' Clear plus AcceptChanges empties the shared table, so the caller sees no rows
                ' afterwards.
                dtAlmacen.Clear()
                dtAlmacen.AcceptChanges()
            End If
            aviso.Dispose()
        End If
    End Sub
End Class
