' Drives a project editing screen: it loads one project header and its lines, and moves the
' toolbars between browsing, editing and saving states. Load builds the data models from the
' shared disk path, takes the active project id from frmContainer.ProActID and enables buttons
' depending on that id. Editing or deleting a project or a line first takes a lock through the
' model and releases it on save, cancel or after the delete prompt. IdProyecto is the shared
' state: 0 means a new or unloaded project, and CargaPro writes the loaded id back to
' frmContainer.ProActID. Option Compare Text makes the = and <> string tests here
' case-insensitive, such as the panel name check in pn_Paint.
Option Compare Text

Imports belvovia.datos.Excepcion
Imports belvovia.controles

Partial Public Class frmProyecto
    Inherits controles.frmBase


#Region "Atributos"

#End Region

#Region "Propiedades"


#End Region

#Region "FORMULARIO"

    Private Sub frmProyecto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The models must exist before the language setup and the project loading below, since
        ' later steps call into modProyecto and modLineas.
        Me.modProyecto = New clsProyecto(SuperFrm.disco)
        Me.modLineas = New clsLineas(SuperFrm.disco)
        ' The active id set elsewhere in the application decides whether a project is loaded at
        ' start; 0 or less leaves the header empty.
        Me.IdProyecto = frmContainer.ProActID

        ' idiomaForm must be assigned before CargarIdiomas, which reads its listing.
        Me.idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(SuperFrm.idioma, Me.Name)
        Me.CargarIdiomas()
        Me.CargaAyuda("Proyecto.mht")
        ' Runs before the first BontonClick so all tagged panels already share the same position
        ' and size.
        Call iniciaCapas(pnTotal)

        Botonera.VB_Load(False)

        Call pulsaDatosPro()
        Call tabula()

        ' SOLO PARA EL CATALOGO
        If IsNothing(Me.Parent) Then
            ' A form with no parent control cannot edit lines, so the lines toolbar is both
            ' disabled and hidden.
            tbLineas.Enabled = False
            tbLineas.Visible = False
            Me.MinimizeBox = False

        End If

        Call tbdatosOFF()

        ' NUEVO SIEMPRE PODEMOS CREAR UNO
        btnProNuevo.Enabled = True

        ' BUSCAR SIEMPRE PODEMOS TENER BUSCAR
        btnProBusca.Enabled = True

        ' IMPORTAR SIEMPRE PODEMOS CREAR UNO
        btnProImporta.Enabled = True


        ' Actions on an existing project need a positive id and a true estadoProyecto result; only
        ' then are the header and lines loaded.
        If IdProyecto > 0 AndAlso estadoProyecto(IdProyecto) Then
            btnProModifica.Enabled = True
            btnProBorra.Enabled = True
            btnProImprime.Enabled = True
            btnProDocumenta.Enabled = True
            btnProExporta.Enabled = True

            Call CargaFicha(IdProyecto)
            Call Lineas()
        End If

        btnProSalir.Enabled = True

        Call desBloqueaCab(False)

        Call Botonera.BontonClick(Me.spnCabecera.Tag)

        ' The lines panel follows only the id, not estadoProyecto, so an id that fails that check
        ' still enables the panel.
        If IdProyecto > 0 Then
            spnLineas.Enabled = True
        Else
            spnLineas.Enabled = False
        End If


    End Sub

    Private Sub CargarIdiomas()

        Try

            Me.miDic = New clases.clsDicio(SuperFrm.idioma, "")

            ' Passes the form itself so revisaIdioma can walk its controls with the text listing
            ' for this form's name.
            Call Me.revisaIdioma(Me, Me.idiomaForm.getListadoDT)

            ' Set once: under Mono, changing the caption of this MDI child again when the lines are
            ' reloaded after a line's screen closes throws inside Form.Text.
            Me.Text = miTitulo.Text
        Catch ex As Exception
            ' Errors are reported here rather than thrown, so a language failure does not stop
            ' Load.
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Call Me.msgError(objError)
        End Try

    End Sub

#End Region

#Region "DISE?O"
    ''' <summary>
    ''' Only direct children of pnl are checked, not nested panels.
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each c As Control In pnl.Controls
            If TypeOf c Is Panel Then
                ' Panels with no Tag are left where the designer placed them.
                If CType(c, Panel).Tag <> "" Then
                    ' Every tagged panel gets the same rectangle, so they overlap and only their
                    ' visibility tells them apart.
                    CType(c, Panel).Location = New System.Drawing.Point(3, 45)
                    CType(c, Panel).Size = New System.Drawing.Size(770, 440)
                End If
            End If
        Next
    End Sub
    Private Sub pn_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnCliente.Paint, pnProyecto.Paint
        Dim LineGraphicsPath As New System.Drawing.Drawing2D.GraphicsPath
        Dim Rec As Rectangle
        ' sender is used late-bound, so this works for any control with Width and Height.
        Rec = New Rectangle(0, 0, sender.Width, sender.Height)
        LineGraphicsPath.AddRectangle(Rec)
        ' A 4-pixel pen centred on the edge leaves about half its width inside the panel as a
        ' thick border.
        Using lapiz As New Pen(Color.FromArgb(102, 102, 102), 4)
            e.Graphics.DrawPath(lapiz, LineGraphicsPath)
        End Using
        ' Only pnCliente gets a vertical divider; with Option Compare Text the name match ignores
        ' case.
        If sender.name = "pnCliente" Then
            Dim l As Pen = New Pen(Color.FromArgb(255, 204, 0), 2)
            Dim G As Graphics
            G = sender.CreateGraphics()

            G.DrawLine(l, sender.Width \ 2 + 12, 20, sender.Width \ 2 + 12, sender.Height - 20)
            G.Dispose()
            l.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the lines on every repaint of pnGrid while a project id is set; pnGrid also gets its
    ''' border from frm_Paint2.
    ''' </summary>
    Private Sub dg_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnGrid.Paint
        If Me.IdProyecto <> 0 Then
            Me.Lineas()
        End If
    End Sub

    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spnCabecera.Paint, spnLineas.Paint
        Dim myPen As New Pen(System.Drawing.Color.DarkGray, 2)
        ' A 2-pixel pen inset by 1 and shrunk by 2 keeps the whole border inside the control.
        e.Graphics.DrawRectangle(myPen, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        myPen.Dispose()
    End Sub

    Private Sub frm_Paint2(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnGrid.Paint, lblDatosPro.Paint, lblTecnico.Paint
        Dim myPen As New Pen(System.Drawing.Color.DarkGray, 1)
        ' With a 1-pixel pen the rectangle must end at Width-1 and Height-1 or the right and
        ' bottom edges are clipped.
        e.Graphics.DrawRectangle(myPen, New Rectangle(0, 0, sender.Width - 1, sender.Height - 1))
        myPen.Dispose()
    End Sub

#End Region

#Region "PROYECTO"

    Protected Sub tbDatos_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbProyecto.ButtonClick
        ' Buttons are chosen by index, so adding or moving a toolbar button shifts these cases;
        ' indexes not listed, such as 2, 7, 10 and 13, do nothing.
        Select Case Me.tbProyecto.Buttons.IndexOf(e.Button)
            Case 0
                ' btn Nuevo
                Call Me.NuevoPro()
                Call revisaPrincipal()
            Case 1
                'Buscar Proyecto
                Call Me.RecuperaPro()
                Call revisaPrincipal()

            Case 3
                ' Modificar proyecto
                If IdProyecto > 0 AndAlso estadoProyecto(IdProyecto) Then
                    Call Me.ModificaPro()
                End If
            Case 4
                ' proyecto borra
                If IdProyecto > 0 AndAlso estadoProyecto(IdProyecto) Then
                    Call Me.BorraPro()
                End If

                Call revisaPrincipal()
            Case 5
                ' imprimir proyecto
                If IdProyecto > 0 AndAlso dtLin.Rows.Count > 0 Then
                    Call Me.ImprimirPro()
                End If
            Case 6
                ' Documentacion
                If IdProyecto > 0 Then
                    Call Me.documentaPro(IdProyecto)
                End If
            Case 8
                ' exportar proyecto
                If IdProyecto > 0 Then
                    Call Me.exportaPro(IdProyecto)
                End If
            Case 9
                ' importar proyecto
                Call Me.importaPro(IdProyecto)
                Call revisaPrincipal()
            Case 11
                Call Me.GrabarPro()
                Call revisaPrincipal()

            Case 12
                Call Me.CancelPro()
                Call revisaPrincipal()


            Case 14
                ' revisaPrincipal runs before Close so it still sees the form's final state.
                Call revisaPrincipal()
                Me.Close()
        End Select
    End Sub
    Private Sub documentaPro(ByVal proyecto As Integer)
        Dim frmProDoc As New frmProyectoDoc(proyecto)
        ' The dialog is modal, so Dispose runs only after it closes.
        frmProDoc.ShowDialog()
        frmProDoc.Dispose()
    End Sub
    Private Sub exportaPro(ByVal proyecto As Integer)
        Dim miPath As String
        ' The id is padded to four digits for the suggested file name: project 42 gives
        ' SPIO0042.spx.
        miPath = String.Format("SPIO{0:0000}.spx", Me.IdProyecto)

        Dim SaveFileDialog1 As New System.Windows.Forms.SaveFileDialog()
        SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)


        SaveFileDialog1.Filter = "Jaldatec Input Output (*.spx)|*.spx"
        SaveFileDialog1.ValidateNames = True
        SaveFileDialog1.DefaultExt = "spx"
        SaveFileDialog1.FileName = miPath

        SaveFileDialog1.RestoreDirectory = True

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            miPath = SaveFileDialog1.FileName
            ' The documents folder comes from the database path by replacing its file name:
            ' C:\data\xFile.skc becomes C:\data\FileStore\.
            clsSPIO.SPIO_PathDocumentos = Replace(SuperFrm.disco, "xFile.skc", "FileStore\")
            clsSPIO.PathBBDD = SuperFrm.disco
            ' Nothing is exported when the user cancels the dialog.
            Call clsSPIO.ExportProyecto(proyecto, miPath)
        End If
    End Sub
    Private Sub importaPro(ByVal proyecto As Integer)
        Try
            clsSPIO.PathBBDD = SuperFrm.disco

            Dim miNom As String
            Dim AbrirFichero As New OpenFileDialog()
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Filtramos que la ruta del Open file dialog nos muestre unas extensiones
            'determinadas de archivo.
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            AbrirFichero.Filter = "Jaldatec Input Output (*.spx)|*.spx"
            AbrirFichero.ValidateNames = True
            AbrirFichero.DefaultExt = "spx"

            ''''''''''''''''''''''''''''''''''''''''
            'Abrimos el cuadro de dialogo
            ''''''''''''''''''''''''''''''''''''''''
            AbrirFichero.ShowDialog()

            ' The dialog result is not checked; a cancelled dialog is detected by its empty file
            ' name instead.
            If AbrirFichero.FileName = "" Then
                Exit Sub
            End If

            ' The name stored in the file is offered for editing before import, and only a Yes
            ' answer continues.
            miNom = clsSPIO.dimeProyecto(AbrirFichero.FileName)
            Dim fich As New frmProyectoNom
            fich.txtNombre.Text = miNom
            fich.ShowDialog()
            If fich.DialogResult = Windows.Forms.DialogResult.Yes Then
                miNom = fich.txtNombre.Text.Trim()

                clsSPIO.SPIO_PathDocumentos = Replace(SuperFrm.disco, "xFile.skc", "FileStore\")

                Dim codigo As Integer

                ' The checkbox decides whether today's date is passed to the import or an empty
                ' value.
                codigo = clsSPIO.ImportProyecto(AbrirFichero.FileName, miNom, IIf(fich.chkFecha.Checked, Today.ToString, ""))
                ' A non-zero code counts as true and is taken as the new project's id, which is
                ' then loaded and made active.
                If codigo Then
                    Call Me.CargaPro(CStr(codigo))
                End If

            End If
            fich.Dispose()


        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Call Me.msgError(objError)
        End Try
    End Sub

    Private Sub NuevoPro()
        Try

            Call tbdatosOFF()

            Me.btnProGraba.Enabled = True
            Me.btnProCancela.Enabled = True

            ' Setting the id to 0 marks the header as new, so grabaCabecera will treat the next
            ' save as a new project.
            Me.IdProyecto = 0
            Call Me.limpiaCab()
            Call Me.limpiaLin()

            Call desBloqueaCab(True)

            ' Lines stay unavailable until the header has been saved and has an id.
            Me.spnLineas.Enabled = False

            Me.txtProyecto.Focus()


        Catch ex As clsError
            ' Unlike the other actions, errors here are passed up to the caller instead of being
            ' shown.
            Throw ex
        Catch ex As Exception
            Me.objError.Excepcion = ex
            Throw Me.objError
        End Try
    End Sub

    Private Sub GrabarPro()
        Try
            Call tbdatosOFF()
            Me.btnProNuevo.Enabled = True
            Me.btnProBusca.Enabled = True

            Me.btnProModifica.Enabled = True

            Me.btnProBorra.Enabled = True

            Me.btnProImprime.Enabled = True
            Me.btnProDocumenta.Enabled = True
            Me.btnProExporta.Enabled = True

            Me.btnProImporta.Enabled = True

            Me.btnProSalir.Enabled = True
            ' grabaCabecera shows its own errors and does not rethrow, so the unlock and the
            ' button states below run even if saving fails.
            Call Me.grabaCabecera()
            ' Uses the id after saving, which for a new project is the one just returned by
            ' setCabecera.
            Me.modProyecto.unlockProyecto(Me.IdProyecto)
            Call desBloqueaCab(False)

            ' A failed save of a new project leaves the id at 0, so the lines panel stays
            ' disabled.
            If IdProyecto > 0 Then
                spnLineas.Enabled = True
            Else
                spnLineas.Enabled = False
            End If


        Catch ex As clsError
            Call Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Call Me.msgError(objError)
        End Try

    End Sub
    Public Sub grabaCabecera()
        ' hay que mirara si existe el proyecto
        Dim proActivo As Integer

        Try
            ' An empty project name saves nothing and shows no message.
            If Me.txtProyecto.Text.Trim <> "" Then
                ' Names must be unique. A new project fails on any match; an existing one fails
                ' only when the match has another id: editing project 7 named A passes if the
                ' lookup returns 7 and fails with text 203 if it returns 9.
                If Me.IdProyecto = 0 Then
                    proActivo = Me.modProyecto.buscaProyecto(Me.txtProyecto.Text)
                    ' Any non-zero id converts to True, meaning a project with this name already
                    ' exists.
                    If proActivo Then
                        Throw New Exception(Me.SacaError("203", SuperFrm.textosTB))
                    End If
                Else
                    proActivo = Me.modProyecto.buscaProyecto(Me.txtProyecto.Text)
                    If proActivo <> 0 AndAlso Me.IdProyecto <> proActivo Then
                        Throw New Exception(Me.SacaError("203", SuperFrm.textosTB))
                    End If
                End If

                ' FichaCab only loads the field values into the model; setCabecera below writes
                ' them and returns the resulting id.
                Me.modProyecto.FichaCab(Me.IdProyecto,
                                    Me.fechaProyecto.Value,
                                    Me.txtProyecto.Text,
                                    Me.txtObservaciones.Text,
                                    Me.txtMachtCode.Text,
                                    Me.txtNombre.Text,
                                    Me.txtDireccion.Text,
                                    Me.txtCP.Text,
                                    Me.txtPoblacion.Text,
                                    Me.txtProvincia.Text,
                                    Me.txtCpais.Text,
                                    Me.txtPais.Text,
                                    Me.txtMachtCode_C.Text,
                                    Me.txtNombre_C.Text,
                                    Me.txtDireccion_c.Text,
                                    Me.txtCP_C.Text,
                                    Me.txtPoblacion_C.Text,
                                    Me.txtProvincia_c.Text,
                                    Me.txtCPais_C.Text,
                                    Me.txtPais_C.Text,
                                    Me.txtCPAP_C.Text,
                                    Me.txtAP_C.Text,
                                    Me.txtTelefono_C.Text,
                                    Me.txtFax_C.Text,
                                    Me.txtMovil_C.Text,
                                    Me.txtMail_C.Text)
                Me.IdProyecto = Me.modProyecto.setCabecera(Me.IdProyecto)
                ' The confirmation text 112 is shown with the saved id appended.
                Me.msgError(Me.SacaError("112", SuperFrm.textosTB) & Me.IdProyecto)
            End If
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Call Me.msgError(objError)
        End Try
    End Sub

    Private Sub CancelPro()

        Try

            ' Releases the lock taken by ModificaPro; after a cancelled new project the id is 0.
            Me.modProyecto.unlockProyecto(Me.IdProyecto)

            Call tbdatosOFF()
            Me.btnProNuevo.Enabled = True
            Me.btnProBusca.Enabled = True

            Me.btnProImporta.Enabled = True

            ' With no project loaded only New, Search, Import and Exit stay usable.
            If IdProyecto > 0 Then
                Me.btnProModifica.Enabled = True
                Me.btnProBorra.Enabled = True
                Me.btnProImprime.Enabled = True
                Me.btnProDocumenta.Enabled = True
                Me.btnProExporta.Enabled = True

            Else
                Me.btnProModifica.Enabled = False
                Me.btnProBorra.Enabled = False
                Me.btnProImprime.Enabled = False

                Me.btnProDocumenta.Enabled = False
                Me.btnProExporta.Enabled = False

            End If

            Me.btnProSalir.Enabled = True

            ' The header is rebuilt from the current id, replacing whatever was typed while
            ' editing.
            Call Me.CargaFicha(Me.IdProyecto)
            Call Me.desBloqueaCab(False)

            If IdProyecto > 0 Then
                spnLineas.Enabled = True
            Else
                spnLineas.Enabled = False
            End If


        Catch ex As clsError
            Call Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Call Me.msgError(objError)
        End Try


    End Sub

    Private Sub ModificaPro()
        Try

            ' Editing only starts if the lock is obtained; otherwise text 930 is shown and the
            ' form stays in browse mode.
            If Me.modProyecto.lockProyecto(Me.IdProyecto) Then
                Call tbdatosOFF()

                Me.btnProGraba.Enabled = True
                Me.btnProCancela.Enabled = True

                Call desBloqueaCab(True)
                ' Lines are blocked while the header is being edited and re-enabled by GrabarPro
                ' or CancelPro.
                spnLineas.Enabled = False

                Me.txtProyecto.Focus()
            Else
                Me.msgError(Me.SacaError("930", SuperFrm.textosTB))
            End If

        Catch ex As clsError
            Call Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Call Me.msgError(objError)
        End Try
    End Sub

    Private Sub RecuperaPro()
        Try

            ' The search form receives the current id and hands back its choice through
            ' frmContainer.ProActID.
            Dim tabla As New frmProyectoSeek(Me.IdProyecto)
            Call tabla.ShowDialog()

            ' Loads whatever ProActID holds after the dialog, so closing it without a choice
            ' reloads the id already active.
            Call Me.CargaPro(CStr(frmContainer.ProActID))

            tabla.Dispose()

        Catch ex As clsError
            Call Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Call Me.msgError(objError)
        End Try

    End Sub

    Private Sub BorraPro()

        Try

            If Me.IdProyecto > 0 Then
                ' The lock is taken before asking, so nobody else can change the project while the
                ' prompt is open.
                If Me.modProyecto.lockProyecto(Me.IdProyecto) Then
                    ' Le preguntamos si quiere borrarlo

                    Dim frm As New controles.frmAvisoNw(Me.SacaError("103", SuperFrm.textosTB) & vbCrLf & Me.txtProyecto.Text, "Borrar", 1, 1, Nothing)
                    frm.ShowDialog()
                    If frm.DialogResult = DialogResult.Yes Then
                        ' Text 113 is shown with the value returned by delProyecto appended.
                        Me.msgError(Me.SacaError("113", SuperFrm.textosTB) & Me.modProyecto.delProyecto(Me.IdProyecto))

                    End If
                    frm.Dispose()

                    ' The lock is released whether the user answered Yes or not.
                    Me.modProyecto.unlockProyecto(Me.IdProyecto)

                    ' The header and lines are cleared after either answer, and only New, Search
                    ' and Import are enabled afterwards.
                    Call Me.limpiaCab()
                    Call Me.limpiaLin()

                    Call Me.desBloqueaCab(False)
                    Call Me.tbdatosOFF()
                    ' BUTTON admite nuevo, buscar, importar
                    Me.btnProNuevo.Enabled = True
                    Me.btnProBusca.Enabled = True
                    Me.btnProImporta.Enabled = True

                Else
                    Me.msgError(Me.SacaError("930", SuperFrm.textosTB))
                End If

            End If

        Catch ex As clsError
            Call Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Call Me.msgError(objError)
        End Try
    End Sub

    Private Sub CargaPro(ByVal elProyecto As String)
        Try
            ' The string id is converted to the integer property here, so a non-numeric value
            ' throws into the generic handler.
            Me.IdProyecto = elProyecto
            Call Me.CargaFicha(Me.IdProyecto)
            Call Me.Lineas()

            ' Any non-zero id counts as loaded and switches the form to browse mode with all
            ' project actions enabled.
            If IdProyecto Then
                Call Botonera.BontonClick(Me.spnCabecera.Tag)
                Call Me.tbdatosOFF()

                Me.btnProNuevo.Enabled = True
                Me.btnProBusca.Enabled = True

                Me.btnProModifica.Enabled = True

                Me.btnProBorra.Enabled = True

                Me.btnProImprime.Enabled = True
                Me.btnProDocumenta.Enabled = True
                Me.btnProExporta.Enabled = True

                Me.btnProImporta.Enabled = True

                Me.btnProSalir.Enabled = True
                Call desBloqueaCab(False)

                ' The outer check also accepts negative ids, so the panel is enabled only for
                ' positive ones.
                If IdProyecto > 0 Then
                    spnLineas.Enabled = True
                Else
                    spnLineas.Enabled = False
                End If

            End If
            ' The active id is updated even when it is 0, so other screens see that no project is
            ' loaded.
            frmContainer.ProActID = elProyecto

        Catch ex As clsError
            Call Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Call Me.msgError(objError)
        End Try
    End Sub

#End Region

#Region "LINEAS"

    Protected Sub tbLineas_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbLineas.ButtonClick
        ' Every action on an existing line needs a selected row and true results from both
        ' estadoProyecto and estadoLinea; AndAlso stops before reading the row when the index is
        ' -1.
        Select Case Me.tbLineas.Buttons.IndexOf(e.Button)
            Case 0
                ' btn Detalle
                If dglINEAS.CurrentRowIndex >= 0 AndAlso
                     estadoProyecto(Me.IdProyecto) AndAlso
                     estadoLinea(CInt(dtLin.DefaultView.Item(Me.dglINEAS.CurrentRowIndex).Item("ID").ToString)) Then

                    Call Me.CalculosLinea(IdProyecto, CInt(dtLin.DefaultView.Item(Me.dglINEAS.CurrentRowIndex).Item("ID").ToString))
                End If
            Case 1
                If estadoProyecto(Me.IdProyecto) Then
                    Call Me.NuevaLinea()
                End If
            Case 2
                If dglINEAS.CurrentRowIndex >= 0 AndAlso
                     estadoProyecto(Me.IdProyecto) AndAlso
                     estadoLinea(CInt(dtLin.DefaultView.Item(Me.dglINEAS.CurrentRowIndex).Item("ID").ToString)) Then

                    Call Me.ModificaLinea(IdProyecto, CInt(dtLin.DefaultView.Item(Me.dglINEAS.CurrentRowIndex).Item("ID").ToString))
                End If

            Case 3
                If dglINEAS.CurrentRowIndex >= 0 AndAlso
                     estadoProyecto(Me.IdProyecto) AndAlso
                     estadoLinea(CInt(dtLin.DefaultView.Item(Me.dglINEAS.CurrentRowIndex).Item("ID").ToString)) Then

                    Call Me.BorraLinea(IdProyecto, CInt(dtLin.DefaultView.Item(Me.dglINEAS.CurrentRowIndex).Item("ID").ToString))
                End If
        End Select
        ' The lines are reloaded after any button, including ones that did nothing.
        Call Me.Lineas()
    End Sub

    Private Sub BorraLinea(ByVal idPro As Integer, ByVal idLin As Integer)

        Try
            ' Without the lock, text 930 is shown and nothing is deleted.
            If Me.modLineas.lockLinea(idPro, idLin) Then
                ' The inner Finally releases the line lock even if the prompt or the delete
                ' throws; the outer handlers then report the error.
                Try
                ' The article name comes from the currently selected row, which must still be the
                ' row whose id was passed in.
                Dim frm As New controles.frmAvisoNw(Me.SacaError("104", SuperFrm.textosTB) & vbCrLf & Me.dtLin.DefaultView.Item(Me.dglINEAS.CurrentRowIndex).Item("Articulo").ToString, "Borrar", 1, 1, Nothing)

                frm.ShowDialog()
                If frm.DialogResult = DialogResult.Yes Then
                    ' Text 115 is shown with the value returned by delLinea appended.
                    Me.msgError(Me.SacaError("115", SuperFrm.textosTB) & Me.modLineas.delLinea(idLin))

                End If
                frm.Dispose()
                Finally
                Me.modLineas.unlockLinea(idPro, idLin)
                End Try
            Else
                Me.msgError(Me.SacaError("930", SuperFrm.textosTB))
            End If

        Catch ex As clsError
            Call Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Call Me.msgError(objError)
        End Try
    End Sub
    Private Sub NuevaLinea()

        Try

            ' The line form opens with blank values; its estado flag tells whether the user
            ' confirmed it.
            Dim frm As New frmProyectoLinea("", "", "", "", "", 0, 0, True, "", Nothing)
            frm.ShowDialog()

            ' The project check runs again after the dialog because its result may have changed
            ' while the form was open.
            If frm.estado AndAlso estadoProyecto(Me.IdProyecto) Then


                ' Units and price go through CDbl, so non-numeric text throws and is reported by
                ' the generic handler; id 0 makes setLinea(0) store it as a new line.
                Me.modLineas.FichaLin(0, Me.IdProyecto, frm.txtPos1.Text, frm.txtPos2.Text, frm.txtArticulo.Text, frm.txtDescripcion.Text, CDbl(frm.txtUnidades.Text), CDbl(frm.txtPrecio.Text), "", frm.txtObservaciones.Text, "", "", "", "")
                ' Text 114 is shown with the value returned by setLinea appended.
                Me.msgError(Me.SacaError("114", SuperFrm.textosTB) & Me.modLineas.setLinea(0))
            End If
            frm.Dispose()
        Catch ex As clsError
            Call Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Call Me.msgError(objError)
        End Try
    End Sub

#End Region

End Class
