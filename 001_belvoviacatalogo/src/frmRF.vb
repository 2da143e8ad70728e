' A screen for choosing grilles of a product: the user types air and acoustic values, the
' late-bound calculator in modelos checks them against its limits and returns matching models, and
' the models are shown in a sortable, filterable grid. Each value box is tracked in misCuadros;
' the rules in camfor decide which boxes lock once others hold values, and revisa applies the
' result on every text change. From the grid a row can be copied into the product's store or saved
' as a project line under a lock held by modLineas. Calcula is the single path that validates,
' computes, rebinds the grid and reapplies any active filter. Option Compare Text makes the code's
' string comparisons, such as the form name check in lanzame, ignore case.
Option Compare Text

Imports System.Math
Imports BELVOVIA.Catalogo.calculo


Public Class frmRF
    Inherits controles.frmBase

    ''' <summary>
    ''' State of one value box, keyed in misCuadros by its Tag in upper case: e means the box holds
    ''' a non-zero number, b and c are set by the camfor rules, and x is the box itself so revisa
    ''' can enable or disable it.
    ''' </summary>
    Protected Structure cuadro
        Dim nombre As String
        Dim e As Boolean
        Dim b As Boolean
        Dim c As Boolean
        Dim x As TextBox

        ''' <summary>
        ''' Overwrites every field at once, so callers rebuild the whole value from the old one and
        ''' then store it back in the Hashtable.
        ''' </summary>
        Sub mete(ByVal campo As String, ByVal ee As Boolean, ByVal bb As Boolean, ByVal cc As Boolean, ByRef xx As TextBox)
            nombre = campo
            e = ee
            b = bb
            c = cc
            x = xx
        End Sub

        ''' <summary>
        ''' Joins the name and the three flags with commas, e.g. "VZU,True,False,False" for a box
        ''' holding a value that no rule has locked.
        ''' </summary>
        Function saca() As String
            Return nombre & "," & e & "," & b & "," & c
        End Function

    End Structure

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' A non-empty modelo is sent to the calculator as TIPO in place of producto.
    ''' </summary>
    Sub New(ByVal modelo As String)
        Me.New()
        miModelo = modelo
    End Sub

    ''' <summary>
    ''' Opened with a row to replay: the row is applied by lanzame during Load, and the project
    ''' fields are carried into GrabarLinea's line dialog.
    ''' </summary>
    Sub New(ByVal datosIni As DataRow, ByVal formu As Form, Optional ByVal Proyecto As Integer = 0, Optional ByVal linProyecto As Integer = 0, Optional ByVal Unidades As Integer = 0, Optional ByVal Precio As Integer = 0, Optional ByVal Pos1 As String = "", Optional ByVal Pos2 As String = "", Optional ByVal Observa As String = "")
        Me.New()
        Me.datosIni = datosIni
        Me.llamado = formu
        Me.Proyecto = Proyecto
        Me.linProyecto = linProyecto
        Me.Unidades = Unidades
        Me.precio = Precio
        Me.Pos1 = Pos1
        Me.Pos2 = Pos2
        Me.Observa = Observa
    End Sub
    Protected idiomaForm As datos.Aplicacion.Grupos.clsIdiomas
    Protected miXml As New calculo.clsXml
    'Objeto datos
    Protected cosas As New cosas.clsCosas
    ' The grilles' store; the shutter screens (frmALA, frmUK) put the shutters' one here.
    Protected almacenRF As Object = New clsREJalmacen(idioma)
    Protected modProyecto As New clsProyecto(disco)
    Protected modLineas As New clsLineas(disco)
    ' The calculator and product name; frmFDW, frmFGHV, frmALA and frmUK put their own here.
    Protected modelos As Object = New ZenlaTo.REJILLAS.clsRF
    Protected producto As String = "RF"
    Dim dtRejillas As New DataTable
    Dim xlimites As New DataTable
    ''' <summary>
    ''' Empty means "use producto"; lanzame overwrites it from the project line's TIPO.
    ''' </summary>
    Dim miModelo As String = ""
    ''' <summary>
    ''' miL, miH and miB are given to the calculator once by Calcula and set back to 0 there, so
    ''' only the first calculation after lanzame is narrowed to the line's dimensions.
    ''' </summary>
    Dim miL As Integer = 0
    Dim miH As Integer = 0
    Dim miB As Integer = 0
    'nuevas variables de entrada
    Dim Pos1 As String = ""
    Dim Pos2 As String = ""
    Dim Observa As String = ""
    Dim Proyecto As Integer = 0
    Dim linProyecto As Integer = 0
    Dim Unidades As Integer = 0
    Dim precio As Integer = 0
    Dim datosIni As DataRow
    Dim llamado As Form
    ''' <summary>
    ''' Cuadro values keyed by upper-cased Tag; a Hashtable is case-sensitive, which is why every
    ''' key is built with ToUpper.
    ''' </summary>
    Protected misCuadros As New Hashtable
    ''' <summary>
    ''' Rules from the calculator: each row names a target box in "cuadro" and a comma-separated
    ''' list of source keys in "funcion".
    ''' </summary>
    Protected camfor As New DataTable

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Runs first so misCuadros and camfor are filled before ReseteaCh writes zeros into
            ' the boxes and raises their TextChanged handler.
            llenaCua()

            '2.- Informamos los valores de los literales del formulario actual
            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(idioma, Me.Name)
            '3.- Realizamos el reemplazo
            CargarIdiomas()

            Navegar(rutaGaleria & "HELP\" & producto & ".mht")
            ' carga la imagen del rf
            picRF.Image = RFImg.Images.Item("RF.GIF")
            '/*Capas*/
            iniciaCapas(Me.pnTotal)

            Botonera.VB_Load(False)

            Me.Tabulame()
            ReseteaCh() 'resetea los limites al cargar la pantalla

            'si no viene el equipo de detras carga los datos de la pantalla de proyecto
            If miModelo = "" Then
                'carga los limites
                '(no hace falta por el reset)

            Else
                'nos han llamado desde proyecto para un producto existente
            End If 'si no nos llaman desde proyecto para modificar

            ' The row is deleted from its table once lanzame has applied its values.
            If Not datosIni Is Nothing Then
                Me.lanzame(datosIni)
                datosIni.Delete()
            End If

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
            Return
        Catch ex As Exception
            ' Unexpected exceptions are wrapped in objError with this label; errors that are
            ' already clsError are shown as they are.
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)
            Return
        End Try


    End Sub
    Private Sub CargarIdiomas()
        Try

            '4.1. Realizamos el remplazo de idiomas en funcion del control
            Me.revisaIdioma(Me, idiomaForm.getListadoDT())
            Me.revisaTT(Me, idiomaForm.getListadoDT)

            ' The title names the product of the screen (RF, or the product of a screen built on it).
            Me.miTitulo.Text = Me.miTitulo.Text.Replace("[T]", producto)
            Me.Text = miTitulo.Text

        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Only direct children of pnl are visited; each panel with a non-empty Tag is moved to (10,40)
    ''' and sized as a layer, 744x400 for spnImg and 744x91 for the rest.
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each ctrl As Control In pnl.Controls
            If TypeOf ctrl Is Panel Then
                If CType(ctrl, Panel).Tag <> "" Then
                    CType(ctrl, Panel).Location = New Point(10, 40)
                    If CType(ctrl, Panel).Name = "spnImg" Then
                        CType(ctrl, Panel).Size = New Size(744, 400)
                    Else
                        CType(ctrl, Panel).Size = New Size(744, 91)
                    End If

                End If
            End If
        Next
    End Sub
    Private Sub pnDimension_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnDimension.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub
    Private Sub pnArriba_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub
    ''' <summary>
    ''' pnImagen is also handled by frmLINEA_Paint, so it gets this border and the orange line as
    ''' well.
    ''' </summary>
    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnGrid.Paint, pnImagen.Paint, dgSeleccion.Paint, spnImg.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub
    Private Sub frmLINEA_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnImagen.Paint
        Using lapiz As New Pen(Color.Orange, 2)
            e.Graphics.DrawLine(lapiz, New Point(15, 150), New Point(210, 150))
        End Using
    End Sub
    Private Sub btnTV_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.picRF.Image = Me.RFImg.Images.Item(sender.Tag)
    End Sub
    Public Sub Tabulame()
        Me.txtVstirn.TabIndex = 0
        Me.txtVzu.TabIndex = 1
        Me.txtLwa.TabIndex = 2
        Me.txtApt.TabIndex = 3

    End Sub
    Public Sub clear_txtFiltro()
        Try

            Me.txtVstirn.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
            Me.txtVzu.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
            Me.txtLwa.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)
            Me.txtApt.ForeColor = System.Drawing.Color.FromArgb(0, 159, 89)

            ' Zero in every box leaves each cuadro's e flag False, so no rule locks anything after
            ' a reset.
            Me.txtVstirn.Text = Format(0, "0.0")
            Me.txtVzu.Text = Format(0, "#,##0")
            Me.txtLwa.Text = Format(0, "#0")
            Me.txtApt.Text = Format(0, "#0")


        Catch ex As datos.Excepcion.clsError
            msgError(ex)
            Return
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)
            Return
        End Try
    End Sub
    Public Sub clear_taFiltro()
        Try
            Me.taVstirn.Text = Format(0, "0.0")
            Me.taVzu.Text = Format(0, "#,##0")
            Me.taLwa.Text = Format(0, "#0")
            Me.taApt.Text = Format(0, "#0")


        Catch ex As datos.Excepcion.clsError
            msgError(ex)
            Return
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)
            Return
        End Try
    End Sub
    ''' <summary>
    ''' These three boxes take whole numbers; txtVstirn, formatted "0.0", is the only box that
    ''' passes True as Deci's first flag.
    ''' </summary>
    Private Sub txtRIsd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVzu.KeyPress, txtApt.KeyPress, txtLwa.KeyPress
        MyBase.Deci(sender, e, False, False)
    End Sub
    Private Sub txtRICd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVstirn.KeyPress
        MyBase.Deci(sender, e, True, False)
    End Sub
    Private Sub txtFiltro_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVstirn.Leave, txtVzu.Leave, txtApt.Leave, txtLwa.Leave
        MyBase.txtOut(sender, e)
    End Sub
    Private Sub txtFiltro_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVstirn.GotFocus, txtVzu.GotFocus, txtApt.GotFocus, txtLwa.GotFocus
        MyBase.txtIn(sender, e)
    End Sub
    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds this box's cuadro and then reruns the whole rule chain, because a change in one box
    ''' can lock or unlock others.
    ''' </summary>
    Private Sub txt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVstirn.TextChanged, txtVzu.TextChanged, txtApt.TextChanged, txtLwa.TextChanged
        If IsNumeric(sender.Text) Then
            ' The text is compared as a number, so "0.0" or "0" counts as empty and sets e to
            ' False, while "12" sets it to True.
            If sender.Text <> 0 Then
                Dim laCalve As New cuadro
                laCalve.mete(sender.Tag.ToString.ToUpper, True, False, False, sender)
                misCuadros.Item(sender.Tag.ToString.ToUpper) = laCalve

            Else
                Dim laCalve As New cuadro
                laCalve.mete(sender.Tag.ToString.ToUpper, False, False, False, sender)
                misCuadros.Item(sender.Tag.ToString.ToUpper) = laCalve 'sustituimos el dato
            End If
        Else
            Dim laCalve As New cuadro
            laCalve.mete(sender.Tag.ToString.ToUpper, False, False, False, sender)
            misCuadros.Item(sender.Tag.ToString.ToUpper) = laCalve
            'lo ha puesto vacio entonces lo borramos y pasamos controles
        End If
        ' The order matters: resetCua clears stale b and c flags, revBlo sets b, revCal reads b,
        ' revTot reads b and c, and only then does revisa enable or disable the boxes.
        Me.resetCua()
        Me.revBlo(sender)
        Me.revCal(sender)
        Me.revTot(sender)
        Me.revisa()
        ' Returns focus to the box being typed in after revisa may have changed which boxes are
        ' enabled.
        sender.focus()
    End Sub
    ''' <summary>
    ''' Sets b on a rule's target box when every source box holds a value; e.g. with funcion "A,B"
    ''' the target locks only once both A and B are non-zero.
    ''' </summary>
    Public Sub revBlo(ByVal sender As Object)

        For Each row As DataRow In camfor.Rows
            Dim cua As String = row("cuadro")
            Dim func() As String = Split(row("funcion"), ",")
            Dim ok As Boolean = True
            For Each funci As String In func
                ' A key missing from misCuadros returns Nothing, which reads as a cuadro with
                ' every flag False and so fails the rule.
                Dim kk As cuadro = misCuadros.Item(funci)
                If Not kk.e Then
                    ok = False
                    Exit For
                End If
            Next
            If ok Then
                ' The Hashtable holds a boxed copy of the structure; the local variable is a
                ' separate copy, so it must be written back or the change is lost.
                Dim laCalve As cuadro = misCuadros.Item(cua)
                laCalve.mete(cua, laCalve.e, True, laCalve.c, laCalve.x)
                misCuadros.Item(cua) = laCalve
            End If
        Next
    End Sub
    ''' <summary>
    ''' Sets c on a target once each source either holds a value or has itself been locked by
    ''' revBlo, so locks carry one step along a chain of rules.
    ''' </summary>
    Public Sub revCal(ByVal sender As Object)

        For Each row As DataRow In camfor.Rows
            Dim cua As String = row("cuadro")
            Dim func() As String = Split(row("funcion"), ",")
            Dim ok As Boolean = True
            For Each funci As String In func
                Dim kk As cuadro = misCuadros.Item(funci)
                If Not kk.e And Not kk.b Then
                    ok = False
                    Exit For
                End If
            Next
            If ok Then
                Dim laCalve As cuadro = misCuadros.Item(cua)
                laCalve.mete(cua, laCalve.e, laCalve.b, True, laCalve.x)
                misCuadros.Item(cua) = laCalve
            End If
        Next
    End Sub
    ''' <summary>
    ''' Like revCal but also accepts sources whose c is already set, so a lock reaches targets that
    ''' depend only on computed boxes.
    ''' </summary>
    Public Sub revTot(ByVal sender As Object)

        For Each row As DataRow In camfor.Rows
            Dim cua As String = row("cuadro")
            Dim func() As String = Split(row("funcion"), ",")
            Dim ok As Boolean = True
            For Each funci As String In func
                Dim kk As cuadro = misCuadros.Item(funci)
                If Not kk.e And Not kk.b And Not kk.c Then
                    ok = False
                    Exit For
                End If
            Next
            If ok Then
                Dim laCalve As cuadro = misCuadros.Item(cua)
                laCalve.mete(cua, laCalve.e, laCalve.b, True, laCalve.x)
                misCuadros.Item(cua) = laCalve
            End If
        Next
    End Sub
    ''' <summary>
    ''' Applies the flags: a box is disabled only when it has no value of its own and some rule has
    ''' set b or c; a box the user filled stays enabled.
    ''' </summary>
    Public Sub revisa()
        '14/01/11 revisamos los cuadros  de opcion
        Try
            For Each xx As DictionaryEntry In misCuadros
                If Not IsNothing(xx.Value.x) Then
                    If xx.Value.e <> True And (xx.Value.b = True Or xx.Value.c = True) Then
                        xx.Value.x.Enabled = False
                    Else
                        xx.Value.x.Enabled = True
                    End If
                End If
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Registers each TextBox directly inside pnDimension with all flags False, then loads the
    ''' rules from the calculator.
    ''' </summary>
    Public Sub llenaCua()
        Try
            'metemos todos los cuadros el Hash activos y accesibles
            For Each ctr As Control In Me.pnDimension.Controls
                If TypeOf ctr Is TextBox Then
                    Dim laCalve As New cuadro
                    laCalve.mete(ctr.Tag.ToString.ToUpper, False, False, False, ctr)
                    ' Hashtable.Add throws on a duplicate key, so two boxes with the same Tag stop
                    ' the loop and leave camfor unloaded.
                    misCuadros.Add(ctr.Tag.ToString.ToUpper, laCalve)
                End If
            Next
            camfor = modelos.campofuncion("X")
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Clears b and c only on boxes that are rule targets; e is kept because it reflects what the
    ''' user typed.
    ''' </summary>
    Public Sub resetCua()
        'resetea todos los cuadros para luego pasar los controles
        Try
            For Each row As DataRow In camfor.Rows
                Dim laCalve As cuadro = misCuadros.Item(row("cuadro"))
                laCalve.mete(laCalve.nombre, laCalve.e, False, False, laCalve.x)
                misCuadros.Item(row("cuadro")) = laCalve
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Buttons are identified by position in the toolbar, so inserting or moving a button shifts
    ''' every case below; indices not listed do nothing.
    ''' </summary>
    Protected Sub tbTecnico_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbTecnico.ButtonClick
        Dim buttonIndex As Integer
        Try
            buttonIndex = tbTecnico.Buttons.IndexOf(e.Button)
            Select Case buttonIndex

                Case 0 'limites
                    Dim xtitulo As New Hashtable
                    For Each ctrl As Control In Me.pnDimension.Controls
                        ' Every visible control whose name starts with "txt" goes to the limits
                        ' window, keyed and valued by its name, together with the limits last
                        ' built by limitesForm.
                        If ctrl.Name.StartsWith("txt") And ctrl.Visible Then
                            xtitulo.Add(ctrl.Name, ctrl.Name)
                        End If
                    Next
                    'y pasaselas al formulario de propiedades de controles.
                    Dim frmLimites As Form = nuevosLimites(xtitulo, xlimites)
                    frmLimites.MdiParent = Me.ParentForm
                    frmLimites.Show()

                Case 2 'calculo
                    Calcula()

                Case 3 'LIMPIA
                    ReseteaCh()

                Case 5 'filtro ON
                    FiltroSi()

                Case 6 'filtro off
                    FILTRO("", "")


                Case 8 'conforts
                    Dim miconfort As New frmComfort()
                    miconfort.Show()


                Case 9 'linea
                    ' The row is taken from DefaultView because the grid shows the sorted and
                    ' filtered view, so its row index does not match dtRejillas.Rows.
                    If dtRejillas.Rows.Count > 0 Then
                        GrabarLinea(dtRejillas.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row)
                    End If

                Case 10  'informa
                    If dtRejillas.Rows.Count > 0 Then
                        InformaRF()
                    End If

                Case 11 'MyAlmacen

                    ' The store window is opened only when the store already holds rows.
                    If almacenRF.getAlmacen.Rows.Count > 0 Then
                        miAlmacen()
                    End If

                Case 12
                    ' ABRIMOS EL FORMULARIO de documentos
                    Dim frmXDocumentos As New frmDocumentos(producto)
                    frmXDocumentos.Show()

                Case 14 'salir
                    Me.Close()
            End Select

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
            Return
        Catch ex As Exception
            objError.MsgAnexo = "Silenciadores"
            objError.Excepcion = ex
            msgError(objError)
            Return
        End Try

    End Sub



    'LIMPIA
    Private Sub ReseteaCh()
        ' Errors are rethrown rather than shown, so Load and the toolbar handler report them.
        Try
            lblContador.Text = ""
            lblFiltroText.Text = ""
            FILTRO("", "")

            'LIMPIA LAS CAJAS
            clear_txtFiltro()
            clear_taFiltro()
            'carga limites
            limitesForm()
            Botonera.BontonClick(spnInicio.Tag)
            'pone el foco
            Me.txtVstirn.Focus()

        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Private Sub InformaRF()
        Try

            Dim frmFicha As New frmFichaREJ(dtRejillas.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row, producto)
            frmFicha.Show()
            frmFicha.BringToFront()
            frmFicha.Focus()
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
            Return
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
            Return
        End Try
    End Sub
    ''' <summary>
    ''' Needs an active project: if the current one is not valid, the user is warned and asked to
    ''' open one, and the method gives up if none is chosen.
    ''' </summary>
    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then
                frmContainer.ProActID = 0
            End If
            If frmContainer.ProActID = 0 Then
                Dim avis As New controles.frmAvisoNw(SacaError("202", textosTB), "", 0, 1, Nothing)
                avis.ShowDialog()
                avis.Dispose()
                Me.cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            ' The line is edited only while its lock is held; the Finally below releases it
            ' whatever the dialog does.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                ' creaCd returns the article code at index 0 and the description at index 1; it is
                ' called once for each.
                Dim Art As String = almacenRF.creaCd(Lin)(0)
                Dim Desc As String = almacenRF.creaCd(Lin)(1)
                ' A price is offered only when an existing line is being edited; a new line starts
                ' at 0.
                Dim pre As Double = IIf(linProyecto <> 0, CType(precio, Double), 0)
                Dim modificando As Boolean = False
                Using miFicha As New frmProyectoLinea(Pos1, Pos2, Art, Desc, Observa, Unidades, pre, modificando, producto, Lin)
                miFicha.ShowDialog()
                If miFicha.estado Then
                    ' When editing, answering Yes unlocks the old line and sets linProyecto to 0,
                    ' so FichaLin and setLinea below run with 0 instead of the old line number.
                    If linProyecto <> 0 Then
                        Dim fAviso As New controles.frmAvisoNw(SacaError("5211", textosTB) & "?", "", 3, 1, Nothing)
                        fAviso.ShowDialog()
                        If fAviso.DialogResult = DialogResult.Yes Then
                            Call modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        fAviso.Dispose()
                    End If
                    ' The units and price text are converted with CType to Double, so non-numeric
                    ' input throws and is rethrown to the toolbar handler.
                    Call modLineas.FichaLin(linProyecto, frmContainer.ProActID, miFicha.txtPos1.Text, miFicha.txtPos2.Text, miFicha.txtArticulo.Text, miFicha.txtDescripcion.Text, CType(miFicha.txtUnidades.Text, Double), CType(miFicha.txtPrecio.Text, Double), Lin("TIPO").ToString.Trim, miFicha.txtObservaciones.Text, "", filaXML(Lin), "", miFicha.comercialXML)
                    Call modLineas.setLinea(linProyecto)
                    '18/1/17 añadido para revisar la modificacion del proyecto
                    Call cosas.revisaLP(Me, llamado)
                End If
                End Using
                Finally
                ' Unlocks with the current linProyecto, which is 0 if the user chose to save as a
                ' new line above.
                Call modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", textosTB))
                Exit Sub
            End If
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar is hidden and disabled while the calculator runs and is restored in Finally,
    ''' even when validation throws.
    ''' </summary>
    Private Sub Calcula()
        Try
            Me.tbTecnico.Enabled = False
            Me.tbTecnico.Visible = False
            dtRejillas.Clear()
            lblContador.Text = SacaError("5205", textosTB)
            Me.Refresh()

            'revisa que se hayan tecleado las dimensiones
            fichaRevisada()
            ' The rest of the path to the calculator: model, optional dimensions, the four values
            ' as text, then misModelos, after which getModelos returns the result table.
            modelos.TIPO = If(miModelo = "", producto, miModelo)
            ' Each dimension is handed over and reset in one step, so it is used by one
            ' calculation only.
            modelos.L = miL : miL = 0
            modelos.H = miH : miH = 0
            modelos.B = miB : miB = 0

            'pasamos las dimensiones y carac ambientales siempre
            modelos.VSTIRN = txtVstirn.Text
            modelos.VZU = txtVzu.Text
            modelos.LWA = txtLwa.Text
            modelos.APT = txtApt.Text
            modelos.misModelos()

            'rejillasFiltro en el formulario
            Dim miFiltro As String = dtRejillas.DefaultView.RowFilter


            'rejillasFiltro en el Objeto
            dtRejillas = modelos.getModelos

            'aplicamos el filtro de nuevo
            If Not rFiltro(miFiltro, dtRejillas) Then
                lblFiltroText.Text = ""
                FILTRO("", "")
            End If

            lblContador.Text = SacaError("5203", textosTB) & ":" & dtRejillas.DefaultView.Count

            'en principio NO los ponemos en el estado recalculado
            If dtRejillas.Rows.Count > 0 Then
                actSeleccion()
            Else
                ' An empty result is raised as an exception so the catch below shows it as a
                ' message.
                Throw New Exception(SacaError("5204", textosTB))
            End If

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
            Return
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)
            Return
        Finally
            Me.tbTecnico.Enabled = True
            Me.tbTecnico.Visible = True
        End Try
    End Sub


    ''' <summary>The store window of the product; the shutter screens (frmALA, frmUK) use the shutters' one.</summary>
    Protected Overridable Function nuevoAlmacen(xalmacen As DataTable, bloqueo As Integer) As Form
        ' bloqueo is 0 when the store opens on its own and 9 when it opens modally from a project,
        ' as passed by miAlmacen.
        Return New frmAlmacenREJ(xalmacen, producto, bloqueo)
    End Function

    ''' <summary>The limits window of the product; the shutter screens use the shutters' one.</summary>
    Protected Overridable Function nuevosLimites(xtitulo As Hashtable, xlimites As DataTable) As Form
        Return New frmLimitesREJ(xtitulo, producto, xlimites)
    End Function

    Public Sub miAlmacen()
        'Revisa si esta en un proyecto y busca si esta abierto
        Dim formu As Form
        ' Outside a project the store opens as an MDI child, and an already open store of the product is
        ' brought forward instead of opening a second one. Inside a project it opens modally.
        If Proyecto = 0 Then 'si se abre como excel
            ' The screen must be an MDI child here; an open store of the same product, of either
            ' store type, is reused instead of opening a second one.
            For Each formu In Me.MdiParent.MdiChildren
                If TypeOf (formu) Is frmAlmacenREJ OrElse TypeOf (formu) Is frmAlmacenOBT Then
                    If CObj(formu).miProducto = producto Then
                        Dim form1 As Form = formu
                        form1.Show()
                        form1.Focus()
                        form1.WindowState = FormWindowState.Normal
                        Exit Sub
                    End If
                End If
            Next
            Dim xalmacen As DataTable = almacenRF.getAlmacen
            Dim frmXalmacen As Form = nuevoAlmacen(xalmacen, 0)
            frmXalmacen.MdiParent = Me.ParentForm
            frmXalmacen.Show()
            frmXalmacen.Focus()
        Else 'si se abre como proyecto
            ' Inside a project the store is modal and disposed once closed, so no store window
            ' stays open behind the project.
            Dim xalmacen As DataTable = almacenRF.getAlmacen
            Dim frmXalmacen As Form = nuevoAlmacen(xalmacen, 9)
            frmXalmacen.ShowDialog()
            frmXalmacen.Focus()
            frmXalmacen.Dispose()
        End If

    End Sub
    Private Sub Navegar(ByVal file As String)
        Try

            ' With no help file for the product, the viewer is navigated to an empty address.
            If IO.File.Exists(file) Then
                visorHtml.Navigate(file)
            Else
                visorHtml.Navigate("")

            End If


        Catch ex As datos.Excepcion.clsError
            msgError(ex)
            Return
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
            Return
        End Try
    End Sub
    Private Sub fichaRevisada()
        Try
            limitesForm()

            ' Empty boxes become 0 so the numeric comparisons below do not fail on "".
            If txtVstirn.Text = "" Then txtVstirn.Text = 0
            If txtVzu.Text = "" Then txtVzu.Text = 0
            If txtApt.Text = "" Then txtApt.Text = 0
            If txtLwa.Text = "" Then txtLwa.Text = 0

            ' Only non-zero values are checked against their limits; a failure focuses the box and
            ' throws a message that includes the allowed range from LimTex.
            If txtVstirn.Text <> 0 Then
                If Not Me.LimitesMira("txtVstirn", txtVstirn.Text, 0, 0) Then
                    txtVstirn.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vstirn " & vbNewLine & vbNewLine & Me.LimTex("txtVstirn"))
                End If
            End If

            If txtVzu.Text <> 0 Then
                If Not Me.LimitesMira("txtVzu", txtVzu.Text, 0, 0) Then
                    txtVzu.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vzu " & vbNewLine & vbNewLine & Me.LimTex("txtVzu"))
                End If
            End If

            If txtApt.Text <> 0 Then
                If Not Me.LimitesMira("txtApt", txtApt.Text, 0, 0) Then
                    txtApt.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Δpt" & vbNewLine & vbNewLine & Me.LimTex("txtApt"))
                End If
            End If

            If txtLwa.Text <> 0 Then
                If Not Me.LimitesMira("txtLwa", txtLwa.Text, 0, 0) Then
                    txtLwa.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Lwa" & vbNewLine & vbNewLine & Me.LimTex("txtLwa"))
                End If
            End If

            ' At least one of the four values must be given.
            If txtVstirn.Text = 0 And txtVzu.Text = 0 And txtApt.Text = 0 And txtLwa.Text = 0 Then
                txtVzu.Focus()
                Throw New Exception(SacaError("5210", textosTB))
            End If

        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub limitesForm()
        Try
            'Los limites vendran en  las siguientes variables
            Dim vstirnminim As Double
            Dim vstirnmaxim As Double
            Dim vzumin As Double
            Dim Vzumaxim As Double


            ' Apt and Lwa limits are held in Integer variables, so non-whole limits are rounded
            ' before being registered.
            Dim Aptmin As Integer
            Dim Aptmaxim As Integer
            Dim LwaMin As Integer
            Dim LwaMaxim As Integer

            ' Each limit method returns a pair: index 0 is the minimum, index 1 the maximum.
            vstirnminim = modelos.VSTIRNLim(0)
            vstirnmaxim = modelos.VSTIRNLim(1)

            vzumin = modelos.VZULim(0)
            Vzumaxim = modelos.VZULim(1)

            Aptmin = modelos.AptLim(0)
            Aptmaxim = modelos.AptLim(1)


            LwaMin = modelos.LwaLim(0)
            LwaMaxim = modelos.LwaLim(1)

            'Hay que poner los limites permitidos por la combinacion y cargamos los textos
            Me.LimitesAdd("txtVstirn", vstirnminim, vstirnmaxim, ">=" & vstirnminim & ";<=" & vstirnmaxim)
            Me.LimitesAdd("txtVzu", vzumin, Vzumaxim, ">=" & vzumin & ";<=" & Vzumaxim)

            Me.LimitesAdd("txtApt", Aptmin, Aptmaxim, ">=" & Aptmin & ";<=" & Aptmaxim)
            Me.LimitesAdd("txtLwa", LwaMin, LwaMaxim, ">=" & LwaMin & ";<=" & LwaMaxim)

            '/* actualiza los Tooltip*/

            'Ponemos en el ToolTip Los limites de los cuadros de dimensiones
            Me.ttForm.SetToolTip(txtVstirn, Me.LimTex("txtVstirn"))
            Me.ttForm.SetToolTip(txtVzu, Me.LimTex("txtVzu"))
            Me.ttForm.SetToolTip(txtApt, Me.LimTex("txtApt"))
            Me.ttForm.SetToolTip(txtLwa, Me.LimTex("txtLwa"))
            ' Snapshot of the registered limits, handed to the limits window by toolbar button 0.
            xlimites = Me.sacaLimites()

        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Public Sub lanzame(ByVal laLinea As DataRow)
        'si viene lanzado desde proyecto hay que poner condiciones cambiadas
        If llamado.Name = "frmProyecto" Then
            ' Only a call from frmProyecto replays the line; any other caller leaves the screen as
            ' it is.
            miModelo = laLinea("TIPO").ToString
            ' A shutter line has its width in B and no L.
            miL = Val(laLinea("L").ToString)
            ' L and B go through Val, which gives 0 for empty text, while H goes through CInt,
            ' which throws on empty text.
            miB = Val(laLinea("B").ToString)
            miH = CInt(laLinea("H").ToString)
            ' Each assignment raises TextChanged and reruns the rules, so a box locked by values
            ' already filled above is skipped by its Enabled check.
            If txtVzu.Enabled Then txtVzu.Text = Format(CInt(laLinea("VZU").ToString), "#,##0")
            If txtLwa.Enabled Then txtLwa.Text = Format(CInt(laLinea("LWA").ToString), "#0")
            If txtApt.Enabled Then txtApt.Text = Format(CInt(laLinea("APT").ToString), "#0")
            If txtVstirn.Enabled Then txtVstirn.Text = Format(CDbl(laLinea("VSTIRN").ToString), "#0.0")
            ' Applies the final enabled state before Calcula validates and computes with the
            ' replayed values.
            Me.revisa()
            Calcula()
        End If

    End Sub
    Protected Sub actSeleccion()
        Try
            ' The column is added only when missing, and AcceptChanges marks the new table as
            ' unchanged before binding.
            If Not dtRejillas.Columns.Contains("RELLENO") Then dtRejillas.Columns.Add("RELLENO")
            dtRejillas.AcceptChanges()
            Me.dgSeleccion.DataSource = dtRejillas
            ' Sorted by model, then H, then L; AllowNew False stops the grid from showing an empty
            ' row for new entries.
            Me.dgSeleccion.DataSource.DefaultView.Sort = "TIPO,H,L"
            Me.dgSeleccion.DataSource.DefaultView.AllowNew = False 'para que no añada una fila vacia

            Me.dgSeleccion.TableStyles.Clear()
            Dim miStilo As New DataGridTableStyle
            ' The style applies only if the bound table is named "REJILLAS", since
            ' DataGridTableStyle matches on the table name.
            miStilo.MappingName = "REJILLAS"

            Me.dgSeleccion.Stilo(miStilo, False, False)
            Dim col1 As New controles.miColColor(miStilo, "TIPO", "Mod.", 50, "I", "", "", 1)
            Dim col2 As New controles.miColColor(miStilo, "H", "H", 35, "I", "", "", 1)
            Dim col3 As New controles.miColColor(miStilo, "L", "L", 35, "I", "", "", 1)

            Dim col4 As New controles.miColColor(miStilo, "VSTIRN", "Vstirn", 35, "D", "", "N1", 0)
            Dim col5 As New controles.miColColor(miStilo, "VZU", "Vab", 35, "D", "", "N0", 0)

            Dim col6 As New controles.miColColor(miStilo, "LWA", "Lwa", 30, "D", "", "N0", 0)

            Dim col7 As New controles.miColColor(miStilo, "APT", "Δpt", 30, "D", "", "N0", 0)
            Me.dgSeleccion.relleno(miStilo)
            Me.dgSeleccion.TableStyles.Add(miStilo)
            Me.dgSeleccion.Refresh()

            ' Fills the read-out boxes from the grid's current row as soon as the grid is bound.
            CARGAFICHA(dtRejillas.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row)

        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Private Sub Grid_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgSeleccion.MouseDown
        Try
            ' With no results there is no row to act on.
            If dtRejillas.Rows.Count <= 0 Then Exit Sub

            Select Case e.Clicks
                Case 1
                Case 2

                    Dim avisa As New controles.frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)
                    avisa.ShowDialog()
                    If avisa.DialogResult = DialogResult.Yes Then
                        ' Only a double click, after the user confirms, copies the current row
                        ' into the store; a single click does nothing here.
                        almacenRF.cargaUno(dtRejillas.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row)
                    End If
                    avisa.Dispose()
            End Select

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
            Return
        Catch ex As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex
            msgError(objError)
            Return
        End Try
    End Sub
    Private Sub dgSeleccion_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgSeleccion.CurrentCellChanged
        CARGAFICHA(dtRejillas.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row)
    End Sub
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try

            clear_taFiltro()
            ' CInt rounds half to even, so a VZU of 1234.5 becomes 1234 and is shown as "1,234"
            ' where the culture's group separator is a comma; taVstirn keeps the "0.0" left by
            ' clear_taFiltro.
            taVzu.Text = Format(CInt(Lin("VZU").ToString), "#,##0")
            taLwa.Text = Format(CInt(Lin("LWA").ToString), "#0")
            taApt.Text = Format(CInt(Lin("APT").ToString), "#0")
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Public Sub FILTRO(ByVal Valor As String, ByVal Texto As String)
        Try

            'compruebo el estado de la seleccion
            'antes compruebo el estado seleccionado
            If Valor = "" Then
                ' An empty Valor removes every filter and clears both labels; the counter is set
                ' again below either way, so it shows ":0" when the view is empty.
                dtRejillas.DefaultView.RowFilter = ""
                lblFiltroText.Text = ""
                lblContador.Text = ""

                If dtRejillas.DefaultView.Count > 0 Then
                    lblContador.Text = SacaError("5203", textosTB) & ":" & dtRejillas.DefaultView.Count
                End If

            Else
                lblFiltroText.Text &= Texto
                If dtRejillas.DefaultView.RowFilter <> "" Then
                    Valor = " AND " & Valor
                End If
                ' Filters add up with AND: a TIPO filter of "TIPO ='A'" followed by an L filter
                ' becomes "TIPO ='A' AND L =600", and the label text is appended the same way.
                dtRejillas.DefaultView.RowFilter &= Valor
            End If
            lblContador.Text = SacaError("5203", textosTB) & ":" & dtRejillas.DefaultView.Count


        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Private Sub FiltroSi()
        Try
            If dtRejillas.DefaultView.Count < 1 Then Exit Sub
            Dim xfiltro As String = ""
            Dim xtextofiltro As String = ""
            Dim xcelda As DataGridCell
            xcelda = dgSeleccion.CurrentCell
            ' The column is found through the first table style, the one actSeleccion installs, so
            ' only the TIPO, L and H columns produce a filter.
            Dim xx As String = dgSeleccion.TableStyles.Item(0).GridColumnStyles(xcelda.ColumnNumber).MappingName.ToString
            If xx = "TIPO" Then
                ' TIPO is text and is quoted in the filter expression, while L and H are compared
                ' as numbers.
                xfiltro = "TIPO ='" & dtRejillas.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row("TIPO") & "'"
                xtextofiltro = "MOD=" & dtRejillas.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row("TIPO") & " "
            ElseIf xx = "L" Then
                xfiltro = "L =" & dtRejillas.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row("L")
                xtextofiltro = "L=" & dtRejillas.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row("L") & " "
            ElseIf xx = "H" Then
                xfiltro = "H =" & dtRejillas.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row("H")
                xtextofiltro = "H=" & dtRejillas.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row("H") & " "
            End If

            ' A click on any other column adds no filter.
            If xfiltro <> "" Then FILTRO(xfiltro, xtextofiltro)

        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

End Class
