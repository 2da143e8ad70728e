Imports SelroLix
Imports belvovia.catalogo.cosas
Imports belvovia.controles
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.bbdd


Public Class frmAlmacenDISA
    Inherits belvovia.controles.frmBase

    ''' <summary>
    ''' Created in Load with the application language rather than at construction; GrabarLinea uses
    ''' it to build the article code from a row.
    ''' </summary>
    Protected mDisa As SelroLix.disa.clsDISA
    Protected calGen As New calculo.clsGeneral
    Protected cosas As New cosas.clsCosas
    ''' <summary>
    ''' Both project helpers receive the shared superFrm.disco value; modProyecto validates the
    ''' current project and modLineas locks and writes its lines.
    ''' </summary>
    Protected modProyecto As New clsProyecto(belvovia.controles.superFrm.disco)
    Protected modLineas As New clsLineas(belvovia.controles.superFrm.disco)
    Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas
    ''' <summary>
    ''' Starts as an empty table, but the parameterised constructor replaces it with the caller's
    ''' table, so every change made here is seen by the caller.
    ''' </summary>
    Protected dtAlmacen As New DataTable
    ''' <summary>
    ''' A value of 9 disables the Proyecto control on load; any other value leaves it enabled.
    ''' </summary>
    Protected bloqueo As Integer = 0
    Public miProducto As String


    ''' <summary>
    ''' Runs the parameterless constructor first so the designer controls exist, then keeps the
    ''' table, the product text used in the title and the lock value.
    ''' </summary>
    Public Sub New(ByRef Almacen As DataTable, ByVal producto As String, Optional ByVal miBloqueo As Integer = 0)
        Me.New()
        dtAlmacen = Almacen
        Me.miProducto = producto
        bloqueo = miBloqueo
    End Sub

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregue cualquier inicialización después de la llamada a InitializeComponent()

    End Sub


#Region "VARIABLES GLOBALES"

#End Region

#Region "PROPIEDADES"

#End Region

#Region "SUBRUTINAS"
    Private Sub frmMemoria_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mDisa = New SelroLix.disa.clsDISA
        mDisa.Idioma = belvovia.controles.superFrm.idioma

        ' The language helper on the next line is constructed with Me.Name, so the name must be
        ' set first; the helper receives frmAlmacenAgua whatever this class is called.
        Me.Name = "frmAlmacenAgua"
        idiomaForm = New belvovia.datos.Aplicacion.Grupos.clsIdiomas(belvovia.controles.superFrm.idioma, Me.Name)
        CargarIdiomas()
        Me.Location = New Point(0, 0)

        ' The toolbar handler is attached before the grid is bound; cargaGrid may request Close
        ' when the table is empty.
        IniTBLineas()
        cargaGrid()
        actGrid()
        If bloqueo = 9 Then
            Proyecto.Enabled = False
        End If
    End Sub

    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, Me.idiomaForm.getListadoDT)
            revisaTT(Me, Me.idiomaForm.getListadoDT)
            ' Composed after revisaIdioma and revisaTT have run, so it uses whatever text they
            ' leave in miTitulo; a title X with product P gives "X - P".
            Me.Text = miTitulo.Text & " - " & miProducto
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub cargaGrid()
        Try
            ' Close only requests closing; the rest of the method still runs and binds the empty
            ' table.
            If Me.dtAlmacen.Rows.Count = 0 Then Me.Close()

            ' Commits any pending row states so the grid starts from a table with no pending
            ' changes.
            Me.dtAlmacen.AcceptChanges()
            Me.dgAlmacen.DataSource = Me.dtAlmacen
            ' DataSource is typed Object, so these members are resolved late and need a DataTable
            ' to be bound.
            With dgAlmacen.DataSource
                ' Sorting by ID makes grid row indexes follow the view order, not dtAlmacen.Rows
                ' order; the handlers below therefore read rows through DefaultView.
                .DefaultView.Sort = "ID"
                ' The view is read-only; rows only leave through BorraLinea or the clear offered
                ' on close.
                .DefaultView.AllowNew = False
                .DefaultView.AllowDelete = False
                .DefaultView.AllowEdit = False
            End With
        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Protected Sub actGrid()
        Try
            ' The filler column is added only when absent, so calling this again does not fail on
            ' a duplicate column name.
            If Not dtAlmacen.Columns.Contains("RELLENO") Then dtAlmacen.Columns.Add("RELLENO")
            dtAlmacen.AcceptChanges()
            dgAlmacen.TableStyles.Clear()
            Dim ts As New DataGridTableStyle
            ' A DataGrid applies a table style only when its MappingName matches the bound table's
            ' name, so the caller's table must be named DISA for these columns to show.
            ts.MappingName = "DISA"

            dgAlmacen.Stilo(ts, False, False)


            ' Each column object receives ts together with the field name, header and width; the
            ' headers are units and symbols, not language texts.
            Dim col As DataGridTextBoxColumn = New miColColor(ts, "LINEA", "", "35")

            col = New miColColor(ts, "MODELO", "Mod.", "60")
            col = New miColColor(ts, "RANURAS", "S", "15")
            col = New miColColor(ts, "TOBERAS", "N", "15")
            col = New miColColor(ts, "LONGITUD", "L(mm)", "40", "D")
            col = New miColColor(ts, "CONEXIONES", "S", "15")
            col = New miColColor(ts, "DIAMETRO", "Ø(mm)", "40", "D")
            col = New miColColor(ts, "Ps", "Ps[Pa]", "30", "D")
            col = New miColColor(ts, "Vls", "V[l/s]", "35", "D")
            col = New miColColor(ts, "Vmh", "V[m3/h]", "35", "D")
            col = New miColColor(ts, "Lwa", "Lp[dB(A)]", "40", "D")
            ' The _f group passes a final argument of 1 that the _c group from T1_c onward omits;
            ' both groups bind the same kinds of fields with different suffixes.
            col = New miDisaColor(ts, "T1_f", "tPr[ºC]", "30", "D", "", "", 1)
            col = New miDisaColor(ts, "T2_f", "tR[ºC]", "30", "D", "", "", 1)
            col = New miDisaColor(ts, "Tw_f", "tWV[ºC]", "30", "D", "", "", 1)
            col = New miDisaColor(ts, "Vw_f", "Vw [l/h]", "30", "D", "", "", 1)
            col = New miDisaColor(ts, "PotenciaTotal_f", "Q[W]", "35", "D", "", "", 1)
            col = New miDisaColor(ts, "PotenciaAire_f", "QL[W]", "35", "D", "", "", 1)
            col = New miDisaColor(ts, "PotenciaAgua_F", "Qw[W]", "35", "D", "", "", 1)
            col = New miDisaColor(ts, "SaltoTermicoAgua_f", "Δtw[K]", "35", "D", "", "", 1)
            col = New miDisaColor(ts, "PerdidaCargaAgua_f", "Δpw[kPa]", "35", "D", "", "", 1)
            col = New miDisaColor(ts, "T1_c", "tPr[ºC]", "30", "D", "", "")
            col = New miDisaColor(ts, "T2_c", "tR[ºC]", "30", "D", "", "")
            col = New miDisaColor(ts, "Tw_c", "tWV[ºC]", "30", "D", "", "")
            col = New miDisaColor(ts, "Vw_c", "Vw[l/h]", "30", "D", "", "")
            col = New miDisaColor(ts, "PotenciaTotal_c", "Q[W]", "35", "D", "", "")
            col = New miDisaColor(ts, "PotenciaAire_c", "QL[W]", "35", "D", "", "")
            col = New miDisaColor(ts, "PotenciaAgua_C", "QW[W]", "35", "D", "", "")
            col = New miDisaColor(ts, "SaltoTermicoAgua_c", "Δtw[K]", "35", "D", "", "")
            col = New miDisaColor(ts, "PerdidaCargaAgua_c", "Δpw[kPa]", "35", "D", "", "")
            col = New miColColor(ts, "DIFUSOR", "", "15")
            col = New miColColor(ts, "CONAIREPOS", "", "15")
            col = New miColColor(ts, "CONAIRE", "", "15")
            col = New miColColor(ts, "CONAGUA", "", "15")
            col = New miColColor(ts, "CAJON", "", "30")
            col = New miColColor(ts, "REMATE", "", "15")
            col = New miColColor(ts, "GD", "", "15")

            ' relleno is applied after all columns are created and before the style is added to
            ' the grid.
            Me.dgAlmacen.relleno(ts)
            Me.dgAlmacen.TableStyles.Add(ts)
            dgAlmacen.Refresh()

        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniTBLineas()

        AddHandler Me.tbDatos.ButtonClick, AddressOf tbDatos_ButtonClick

    End Sub

    Protected Sub tbDatos_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)
        ' Buttons are matched by position, so reordering the toolbar changes what each click does;
        ' index 3 and any index above 4 do nothing.
        Select Case tbDatos.Buttons.IndexOf(e.Button)
            Case 0                      'GRABAR LINEA EN PROYECTO
                ' The row is taken from DefaultView at the grid's current index, so it is the row
                ' shown there under the ID sort.
                If dtAlmacen.Rows.Count > 0 Then GrabarLinea(dtAlmacen.DefaultView.Item(Me.dgAlmacen.CurrentRowIndex).Row)
            Case 1
                BorraLinea()
            Case 2
                Imprime()
            Case 4
                Me.Close()
        End Select

    End Sub

    Private Sub BorraLinea()
        Try
            If dgAlmacen.CurrentRowIndex >= 0 Then

                ' The confirmation text is message 104 followed by the LINEA value of the selected
                ' row.
                Dim auxiTexto As String = SacaError("104", superFrm.textosTB)
                Dim frmAviso As New belvovia.controles.frmAvisoNw(auxiTexto & dgAlmacen.DataSource.DefaultView(dgAlmacen.CurrentRowIndex)("LINEA").ToString, "Borrar", 1)
                frmAviso.ShowDialog()
                If frmAviso.DialogResult = Windows.Forms.DialogResult.Yes Then
                    ' Deleting through the view and then calling AcceptChanges removes the row
                    ' from the shared table at once.
                    dgAlmacen.DataSource.DefaultView(dgAlmacen.CurrentRowIndex).Row.Delete()
                    dtAlmacen.AcceptChanges()
                End If
                frmAviso.Dispose()
            End If
            ' Runs even when nothing was deleted; once the table is empty the form closes and the
            ' closing question is skipped because it needs rows.
            If dtAlmacen.Rows.Count = 0 Then Me.Close()
        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try

            ' A stored project id that okProyecto rejects is reset to 0, so an unknown project and
            ' a missing one both lead to the notice and the project dialog.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim frmAviso As New belvovia.controles.frmAvisoNw(SacaError("202", superFrm.textosTB))
                frmAviso.ShowDialog()
                frmAviso.Dispose()
                ' abreProDia is given this form; if ProActID is still 0 afterwards, the save is
                ' abandoned.
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            'CARGA LINEA DE PRODUCTO EN PROYECTO
            If modLineas.lockLinea(frmContainer.ProActID, 0) Then
                Try
                ' The article code comes from mDisa for this row; the description starts empty and
                ' the dialog gets quantity 0 and price 0.0.
                Dim CodLinea As String = mDisa.creaCodigo(Lin)
                Dim des As String = ""

                Using frmLin As New frmProyectoLinea("", "", CodLinea, des, "", 0, 0.0R)
                frmLin.ShowDialog()

                ' estado True means the user accepted the dialog; only then is the line written,
                ' with type DISA and the whole row serialised by varios.filaXML.
                If frmLin.estado Then
                    modLineas.FichaLin(0, frmContainer.ProActID, frmLin.txtPos1.Text, frmLin.txtPos2.Text, frmLin.txtArticulo.Text, frmLin.txtDescripcion.Text, frmLin.txtUnidades.Text, frmLin.txtPrecio.Text, "DISA", frmLin.txtObservaciones.Text, "", varios.filaXML(Lin), "", frmLin.comercialXML)
                    ' setLinea(0) and revisaLP run only after FichaLin has written the line.
                    modLineas.setLinea(0)
                    cosas.revisaLP(Me)
                End If

                End Using
                Finally
                modLineas.unlockLinea(frmContainer.ProActID, 0)
                End Try
            Else
                ' Reached when lockLinea returns False; shows message 930 and writes nothing.
                msgError(SacaError("930", superFrm.textosTB))
            End If

        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    Private Sub Imprime()
        ' Shown and painted with Refresh before the work starts; the Finally hides it again.
        Me.lblAviso.Visible = True
        Me.Refresh()
        Try
            If dgAlmacen.CurrentRowIndex >= 0 Then
                Dim miListado As New ArrayList
                Dim ancho As Integer = 600
                Dim posicion As Integer = 0

                ' Each entry holds a key, the source column, a header, a width, a horizontal
                ' position and a final code; the first ten positions are fixed literals.
                miListado.Add({"campo1", "MODELO", "Model", 2000, 1000, 1})
                miListado.Add({"campo2", "RANURAS", "S", 600, 3000, 3})
                miListado.Add({"campo3", "TOBERAS", "N", 600, 4000, 3})
                miListado.Add({"campo4", "LONGITUD", "L(mm)", 600, 5000, 3})
                miListado.Add({"campo5", "CONEXIONES", "S", 600, 6000, 3})
                miListado.Add({"campo6", "DIAMETRO", "D(mm)", 600, 7000, 3})


                miListado.Add({"campo11", "Ps", "Ps[Pa]", 1000, 9000, 3})
                miListado.Add({"campo12", "Vls", "V[l/s]", 1000, 10300, 3})
                miListado.Add({"campo13", "Vmh", "V[m3/h]", 1000, 11600, 3})
                miListado.Add({"campo14", "Lwa", "Lp[dB(A)]", 1000, 13000, 3})

                ' A literal passed to miPos's ByRef parameter goes through a temporary, so this
                ' returns 8625 and leaves posicion unchanged. Each later miPos(posicion, ancho)
                ' adds 600 plus the default gap of 50, so posicion runs 650, 1300, 1950 and so on.
                miListado.Add({"T1_f", "T1_f", "", ancho, miPos(8625, 0, 0), 3})
                miListado.Add({"T2_f", "T2_F", "", ancho, miPos(posicion, ancho), 3})
                miListado.Add({"Tw_f", "Tw_f", "", ancho, miPos(posicion, ancho), 3})
                miListado.Add({"Vw_f", "Vw_f", "", ancho, miPos(posicion, ancho), 3})
                miListado.Add({"PT_f", "PotenciaTotal_f", "", ancho, miPos(posicion, ancho), 3})
                miListado.Add({"PA_f", "PotenciaAire_f", "", ancho, miPos(posicion, ancho), 3})
                miListado.Add({"PAA_f", "PotenciaAgua_F", "", ancho, miPos(posicion, ancho), 3})
                miListado.Add({"ST_f", "SaltoTermicoAgua_f", "", ancho, miPos(posicion, ancho), 3})
                miListado.Add({"PC_f", "PerdidaCargaAgua_f", "", ancho, miPos(posicion, ancho), 3})
                miListado.Add({"T1_c", "T1_c", "", ancho, miPos(8625, 0, 0), 3})
                miListado.Add({"T2_c", "T2_c", "", ancho, miPos(posicion, ancho), 3})
                miListado.Add({"Tw_c", "Tw_c", "", ancho, miPos(posicion, ancho), 3})
                miListado.Add({"Vw_c", "Vw_c", "", ancho, miPos(posicion, ancho), 3})
                miListado.Add({"PT_c", "PotenciaTotal_c", "", ancho, miPos(posicion, ancho), 3})
                miListado.Add({"PA_c", "PotenciaAire_c", "", ancho, miPos(posicion, ancho), 3})
                miListado.Add({"PAA_c", "PotenciaAgua_C", "", ancho, miPos(posicion, ancho), 3})
                miListado.Add({"ST_c", "SaltoTermicoAgua_c", "", ancho, miPos(posicion, ancho), 3})
                miListado.Add({"PC_c", "PerdidaCargaAgua_c", "", ancho, miPos(posicion, ancho), 3})

                Dim txtAux As String = SacaError("tDISA", superFrm.textosTB)
            End If
        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        Finally
            Me.lblAviso.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Advances posicion in place by ancho plus separa and returns the new value; posicion 1300,
    ''' ancho 600 and the default separa of 50 give 1950.
    ''' </summary>
    Public Function miPos(ByRef posicion As Integer, ByVal ancho As Integer, Optional ByVal separa As Integer = 50) As Integer
        posicion += ancho + separa
        Return posicion
    End Function

    Private Sub frmAlmacen_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' The question appears only while the list has rows.
        If dtAlmacen.Rows.Count > 0 Then
            ' Answering Yes empties the shared table and commits, so the caller gets it back with
            ' no rows; any other answer leaves it as it is.
            Dim frmCuest As New belvovia.controles.frmAvisoNw(SacaError("107", superFrm.textosTB), "Borrar", 2)
            frmCuest.ShowDialog()
            If frmCuest.DialogResult = Windows.Forms.DialogResult.Yes Then
                dtAlmacen.Clear()
                dtAlmacen.AcceptChanges()
            End If
            frmCuest.Dispose()
        End If
    End Sub

#End Region


End Class
