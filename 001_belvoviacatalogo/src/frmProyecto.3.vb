' Edits, validates and displays the lines and header of the current project on a form whose state
' is shared through dtLin (the lines table bound to dglINEAS) and IdProyecto. Lineas reloads dtLin
' and rebuilds the grid style. A double click checks with estadoProyecto and estadoLinea that the
' project and the line are still valid, then hands off to ModificaLinea, which locks the line,
' edits it in a dialog, saves it, unlocks it and reloads both tabs. CargaFicha, limpiaCab and
' desBloqueaCab fill, clear and enable the header fields, and revisaPrincipal publishes the
' current project to frmContainer. Option Compare Text makes every string comparison in the file
' case-insensitive.
Option Compare Text

Imports System.Windows.Forms
Imports Jet.OleDb
Imports belvovia.controles
Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports belvovia.catalogo.clsProyecto
Imports belvovia.catalogo.clsLineas
Imports belvovia.catalogo.clases
Imports belvovia.catalogo.clases.clsDicio

Partial Public Class frmProyecto
    Inherits belvovia.controles.frmBase

#Region " mantenimiento lineas "

    ''' <summary>
    ''' Loads the line from the grid's current row rather than from idLin. Its only caller,
    ''' Grid_Click, passes that same row's Id, so both refer to one line. Every edit happens between
    ''' lockLinea and unlockLinea.
    ''' </summary>
    Private Sub ModificaLinea(ByVal idPro As Integer, ByVal idLin As Integer)
        Try
            ' Or evaluates both sides. An empty lines table or an id of 0 means there is nothing
            ' to edit, so the method returns before trying to lock.
            If dtLin.Rows.Count = 0 Or idLin = 0 Then Exit Sub
            Dim ds As DataSet

            ' When the lock cannot be taken, no dialog opens and only message 930 is shown.
            If modLineas.lockLinea(idPro, idLin) Then
                Try
                ' CurrentRowIndex indexes dtLin.DefaultView, which Lineas sorts by Pos1,Pos2.
                ' Indexing dtLin.Rows instead would pick the wrong line once the sort reorders
                ' rows.
                ds = modLineas.getLinea(CInt(dtLin.DefaultView.Item(Me.dglINEAS.CurrentRowIndex)("Id").ToString))
                Dim posicion1 As String = ds.Tables(0).Rows(0)("Pos1").ToString
                Dim posicion2 As String = ds.Tables(0).Rows(0)("Pos2").ToString
                Dim articulo As String = ds.Tables(0).Rows(0)("Articulo").ToString
                Dim descrip As String = ds.Tables(0).Rows(0)("Descripcion").ToString
                Dim observ As String = ds.Tables(0).Rows(0)("Observaciones").ToString
                ' CInt and CDbl over ToString throw on a DBNull column, because it yields an empty
                ' string. The Finally below still unlocks, and the outer handler reports the
                ' error.
                Dim idProyectoLin As Integer = CInt(ds.Tables(0).Rows(0)("Id_Proyecto").ToString)
                Dim id1 As Integer = CInt(ds.Tables(0).Rows(0)("Id").ToString)
                Dim unidades As Integer = CInt(ds.Tables(0).Rows(0)("Unidades").ToString)
                Dim precio As Double = CDbl(ds.Tables(0).Rows(0)("Precio").ToString)
                Dim sGrupo As String = ds.Tables(0).Rows(0)("Grupo").ToString
                Dim sTecnico As String = ds.Tables(0).Rows(0)("Tecnico").ToString
                Dim sComercial As String = ds.Tables(0).Rows(0)("comercialTexto").ToString
                ' bb stays False whichever way sTecnico and sComercial are filled. It is passed as
                ' the eighth argument of frmProyectoLinea.
                Dim bb As Boolean = False
                If sTecnico <> "" Then
                    bb = False
                End If
                If sComercial <> "" Then
                    bb = False
                End If
                ' The dialog's text boxes are read inside the Using block, because the form is
                ' disposed at End Using.
                Using fpl As New frmProyectoLinea(posicion1, posicion2, articulo, descrip, observ, unidades, precio, bb, "", Nothing)
                fpl.ShowDialog()
                ' estado True means the user accepted. Position, article, description, units,
                ' price and observations come from the dialog, while Grupo, Tecnico and
                ' comercialTexto are written back unchanged from the loaded row. CDbl throws on
                ' non-numeric unit or price text.
                If fpl.estado Then
                    modLineas.FichaLin(CInt(idLin), IdProyecto, fpl.txtPos1.Text, fpl.txtPos2.Text, fpl.txtArticulo.Text, fpl.txtDescripcion.Text, CDbl(fpl.txtUnidades.Text), CDbl(fpl.txtPrecio.Text), sGrupo, fpl.txtObservaciones.Text, "", sTecnico, "", sComercial)
                    ' Message 114 is shown with the text returned by setLinea appended to it.
                    msgError(SacaError("114", belvovia.controles.superFrm.textosTB) & modLineas.setLinea(CInt(idLin)))

                End If
                End Using
                Finally
                ' The Finally releases the lock even when loading, the dialog or the save throws,
                ' so the line is not left locked.
                modLineas.unlockLinea(idPro, idLin)
                End Try

                ' Reloads the header tab and then the lines tab through the toolbar handler. This
                ' is reached only after a successful lock.
                Botonera.BontonClick(spnCabecera.Tag)
                Botonera.BontonClick(spnLineas.Tag)
            Else
                msgError(SacaError("930", belvovia.controles.superFrm.textosTB))
            End If

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            ' Any unexpected exception is wrapped in objError with an annex label; clsError errors
            ' above are shown as they are.
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Fetches the project's lines, rebinds the grid with a fresh table style, and shows the
    ''' technical text of the current row.
    ''' </summary>
    Friend Sub Lineas()
        Try
            Botonera.BontonClick(Me.spnLineas.Tag)
            ' The old table is emptied before the reference is replaced by the new one from
            ' lineasProyecto.
            dtLin.Clear()

            dtLin = modLineas.lineasProyecto(IdProyecto)


            dglINEAS.DataSource = dtLin
            ' DataSource is typed Object, so these settings bind late. The Pos1,Pos2 sort defines
            ' the row order that every CurrentRowIndex lookup in this file depends on.
            dglINEAS.DataSource.DefaultView.Sort = "Pos1,Pos2"
            dglINEAS.DataSource.DefaultView.AllowNew = False
            dglINEAS.DataSource.DefaultView.allowdelete = False
            dglINEAS.TableStyles.Clear()
            Dim myTSGridLin As New DataGridTableStyle
            ' A DataGridTableStyle applies only when MappingName equals the bound table's name, so
            ' lineasProyecto must return a table named LINEAS.
            myTSGridLin.MappingName = "LINEAS"
            Me.dglINEAS.Stilo(myTSGridLin, False, False)

            ' The constants are passed by position as the fourth miColColor argument: idCli for
            ' Pos1, codPro for Pos2, diam for Articulo, unid and prec for Unidades and Precio.
            Const idCli As String = "102"
            Const codPro As String = "102"
            Const diam As String = "365"
            Const unid As String = "85"
            Const prec As String = "85"
            Const strColor As String = ""
            Const strImage As String = ""
            Dim colCodPOS1 As New miColColor(myTSGridLin, "Pos1", "Pos1", idCli, "I", strColor, strImage, 0)
            Dim colCodPOS2 As New miColColor(myTSGridLin, "Pos2", "Pos2", codPro, "I", strColor, strImage, 0)
            Dim colarticulo As New miColColor(myTSGridLin, "Articulo", "Articulo", diam, "I", strColor, strImage, 0)
            Dim colUnidades As New miColColor(myTSGridLin, "Unidades", "Unidades", unid, "D", strColor, strImage, 0)
            ' The format string has .NET's positive;negative;zero sections. For example, 1234.5 is
            ' shown with the first section, #,###.00.
            Dim ColPrecio As New miColColor(myTSGridLin, "Precio", "Precio", prec, "D", strColor, "#,###.00;#.###;#.##", 0)

            ' The style is added after its columns are created on it, so the grid picks them up
            ' together.
            dglINEAS.TableStyles.Add(myTSGridLin)

            Call CargarIdiomas()

            dglINEAS.Refresh()


            ' Runs only when rows exist, because indexing the view of an empty table would throw.
            ' Unlike revisaLinea, it fills the label without checking that Tecnico is non-empty.
            If dtLin.Rows.Count > 0 Then
                LineaTecnico(dtLin.DefaultView.Item(Me.dglINEAS.CurrentRowIndex).Row)
            End If

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    ''' <summary>
    ''' Handles MouseDown, so e.Clicks tells single from double clicks. A single click does nothing
    ''' here, since row changes go through CurrentCellChanged.
    ''' </summary>
    Private Sub Grid_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dglINEAS.MouseDown
        Try
            If dtLin.Rows.Count <= 0 Then Exit Sub

            Dim ncli As Integer = e.Clicks
            Select Case ncli
                Case 1

                Case 2
                    ' The project is checked before the line. When the project is invalid,
                    ' estadoProyecto clears the whole form and the line is never checked.
                    If estadoProyecto(IdProyecto) Then
                        If estadoLinea(CInt(dtLin.DefaultView.Item(Me.dglINEAS.CurrentRowIndex)("ID").ToString)) Then
                            ModificaLinea(IdProyecto, CInt(dtLin.DefaultView.Item(Me.dglINEAS.CurrentRowIndex)("ID").ToString))
                        End If
                    End If
            End Select
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Silenciadores"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the technical label each time the selected cell moves.
    ''' </summary>
    Private Sub dgSeleccion_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dglINEAS.CurrentCellChanged
        revisaLinea(dtLin.DefaultView.Item(Me.dglINEAS.CurrentRowIndex).Row)
    End Sub

    ''' <summary>
    ''' Clears the label first, so a row with an empty tecnico value leaves it blank.
    ''' </summary>
    Private Sub revisaLinea(ByVal xLin As DataRow)
        lblTecnico.Text = ""
        If xLin("tecnico").ToString <> "" Then
            LineaTecnico(xLin)
        Else
        End If
    End Sub

    ''' <summary>
    ''' DataRow column lookup ignores case by default, so TECNICO and tecnico name the same column.
    ''' The text shown is what forProductos.leeXMl builds from the Tecnico and Grupo values with
    ''' miDic.
    ''' </summary>
    Private Sub LineaTecnico(ByVal xLin As DataRow)
        lblTecnico.Text = forProductos.leeXMl(xLin("TECNICO").ToString, xLin("GRUPO").ToString, miDic)
    End Sub

#Region " DatosCliente "


    Private Sub dp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDatosProyecto.Click
        pulsaDatosPro()
    End Sub

    Private Sub dc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDatosCliente.Click
        pulsaDatosCli()
    End Sub

    ''' <summary>
    ''' The fonts are shared by all instances. The inactive tab label uses 8.25 pt bold and the
    ''' active one 9 pt bold.
    ''' </summary>
    Private Shared ReadOnly fuentePestana As New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Private Shared ReadOnly fuentePestanaActiva As New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    ''' <summary>
    ''' Acts like a tab switch: the client panel comes forward with the larger font, and the project
    ''' panel is hidden at the same location and size.
    ''' </summary>
    Public Sub pulsaDatosCli()
        Me.lblDatosCliente.BringToFront()

        Me.lblDatosProyecto.Font = fuentePestana
        Me.lblDatosCliente.Font = fuentePestanaActiva
        pnCliente.Visible = True
        pnProyecto.Visible = False
        Me.pnCliente.Location = New System.Drawing.Point(4, 35)
        Me.pnCliente.Size = New System.Drawing.Size(740, 340)
        Me.txtMachtCode_C.Focus()
    End Sub

    ''' <summary>
    ''' The mirror of pulsaDatosCli for the project panel. Only one panel is visible at a time.
    ''' </summary>
    Public Sub pulsaDatosPro()
        Me.lblDatosProyecto.BringToFront()

        Me.lblDatosCliente.Font = fuentePestana
        Me.lblDatosProyecto.Font = fuentePestanaActiva
        pnProyecto.Visible = True
        pnCliente.Visible = False
        Me.pnProyecto.Location = New System.Drawing.Point(4, 35)
        Me.pnProyecto.Size = New System.Drawing.Size(740, 340)
        Me.txtProyecto.Focus()
    End Sub

    ''' <summary>
    ''' Fills the header and client fields from getCabecera. The check counts tables, not rows, so
    ''' an empty PROYECTOS table makes Rows.Item(0) throw into the generic handler.
    ''' </summary>
    Public Sub CargaFicha(ByVal ID As Integer)
        Try
            Dim ds As DataSet = modProyecto.getCabecera(ID)
            If ds.Tables.Count > 0 Then
                Dim miRow As DataRow = ds.Tables("PROYECTOS").Rows.Item(0)
                With miRow
                    ' A null Fecha shows today's date instead of failing the CDate conversion.
                    If IsDBNull(miRow("Fecha")) Then
                        fechaProyecto.Value = Today
                    Else
                        fechaProyecto.Value = CDate(miRow("Fecha"))
                    End If
                    txtProyecto.Text = .Item("Proyecto").ToString
                    txtMachtCode.Text = .Item("MachtCode").ToString
                    txtNombre.Text = .Item("Nombre").ToString
                    txtDireccion.Text = .Item("Direccion").ToString
                    txtCP.Text = .Item("CPostal").ToString
                    txtPoblacion.Text = .Item("Poblacion").ToString
                    txtProvincia.Text = .Item("Provincia").ToString
                    txtCpais.Text = .Item("CPais").ToString
                    txtPais.Text = .Item("Pais").ToString
                    txtObservaciones.Text = .Item("Observaciones").ToString
                    txtMachtCode_C.Text = .Item("c_MachtCode").ToString
                    txtNombre_C.Text = .Item("c_Nombre").ToString
                    txtDireccion_c.Text = .Item("c_Direccion").ToString
                    txtCP_C.Text = .Item("c_CP").ToString
                    txtPoblacion_C.Text = .Item("c_Poblacion").ToString
                    txtProvincia_c.Text = .Item("c_Provincia").ToString
                    txtCPais_C.Text = .Item("c_CPais").ToString
                    txtPais_C.Text = .Item("c_Pais").ToString
                    txtCPAP_C.Text = .Item("c_CPAP").ToString
                    txtAP_C.Text = .Item("c_AP").ToString
                    txtTelefono_C.Text = .Item("c_Telefono").ToString
                    txtFax_C.Text = .Item("c_Fax").ToString
                    txtMovil_C.Text = .Item("c_Movil").ToString
                    txtMail_C.Text = .Item("c_Mail").ToString

                End With
                ' Builds the project code, ten spaces, and the date, which is shown only when the
                ' code is non-blank, followed by the client name. IIf evaluates both branches.
                Me.lblDatosPro.Text = txtProyecto.Text & Space(10) & IIf(txtProyecto.Text.Trim = "", "", fechaProyecto.Value) & vbCrLf & txtNombre.Text & vbCrLf
                Me.lblTecnico.Text = ""
            Else
                ' With no tables returned, the header and lines are cleared and IdProyecto becomes
                ' 0.
                limpiaCab()
                limpiaLin()
            End If
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Also resets IdProyecto to 0, so later calls such as Lineas or revisaPrincipal work against
    ''' project 0.
    ''' </summary>
    Public Sub limpiaCab()
        IdProyecto = 0
        fechaProyecto.Value = Today
        txtProyecto.Text = ""
        txtMachtCode.Text = ""
        txtNombre.Text = ""
        txtDireccion.Text = ""
        txtCP.Text = ""
        txtPoblacion.Text = ""
        txtProvincia.Text = ""
        txtCpais.Text = ""
        txtPais.Text = ""
        txtObservaciones.Text = ""
        txtMachtCode_C.Text = ""
        txtNombre_C.Text = ""
        txtDireccion_c.Text = ""
        txtCP_C.Text = ""
        txtPoblacion_C.Text = ""
        txtProvincia_c.Text = ""
        txtCPais_C.Text = ""
        txtPais_C.Text = ""
        txtCPAP_C.Text = ""
        txtAP_C.Text = ""
        txtTelefono_C.Text = ""
        txtFax_C.Text = ""
        txtMovil_C.Text = ""
        txtMail_C.Text = ""
        lblDatosPro.Text = ""
        lblTecnico.Text = ""
    End Sub

    ''' <summary>
    ''' Empties the bound table without replacing it, so the grid keeps its binding and style.
    ''' </summary>
    Public Sub limpiaLin()
        dtLin.Clear()
        Me.lblTecnico.Text = ""
    End Sub

    ''' <summary>
    ''' Project fields run 101–111 and client fields 201–214, so tabbing stays in field order within
    ''' each panel.
    ''' </summary>
    Public Sub tabula()
        Me.txtProyecto.TabIndex = 101
        Me.fechaProyecto.TabIndex = 102
        Me.txtMachtCode.TabIndex = 103
        Me.txtNombre.TabIndex = 104
        Me.txtDireccion.TabIndex = 105
        Me.txtCP.TabIndex = 106
        Me.txtPoblacion.TabIndex = 107
        Me.txtProvincia.TabIndex = 108
        Me.txtCpais.TabIndex = 109
        Me.txtPais.TabIndex = 110
        Me.txtObservaciones.TabIndex = 111
        Me.txtMachtCode_C.TabIndex = 201
        Me.txtNombre_C.TabIndex = 202
        Me.txtDireccion_c.TabIndex = 203
        Me.txtCP_C.TabIndex = 204
        Me.txtPoblacion_C.TabIndex = 205
        Me.txtProvincia_c.TabIndex = 206
        Me.txtCPais_C.TabIndex = 207
        Me.txtPais_C.TabIndex = 208
        Me.txtCPAP_C.TabIndex = 209
        Me.txtAP_C.TabIndex = 210
        Me.txtTelefono_C.TabIndex = 211
        Me.txtFax_C.TabIndex = 212
        Me.txtMovil_C.TabIndex = 213
        Me.txtMail_C.TabIndex = 214
    End Sub

    ''' <summary>
    ''' Bloqueo True enables the fields. Enabling also reloads them from the database, which
    ''' replaces any unsaved text.
    ''' </summary>
    Private Sub desBloqueaCab(ByVal Bloqueo As Boolean)
        Me.fechaProyecto.Enabled = Bloqueo
        Me.txtProyecto.Enabled = Bloqueo
        Me.txtMachtCode.Enabled = Bloqueo
        Me.txtNombre.Enabled = Bloqueo
        Me.txtDireccion.Enabled = Bloqueo
        Me.txtCP.Enabled = Bloqueo
        Me.txtPoblacion.Enabled = Bloqueo
        Me.txtProvincia.Enabled = Bloqueo
        Me.txtCpais.Enabled = Bloqueo
        Me.txtPais.Enabled = Bloqueo
        Me.txtObservaciones.Enabled = Bloqueo
        Me.txtMachtCode_C.Enabled = Bloqueo
        Me.txtNombre_C.Enabled = Bloqueo
        Me.txtDireccion_c.Enabled = Bloqueo
        Me.txtCP_C.Enabled = Bloqueo
        Me.txtPoblacion_C.Enabled = Bloqueo
        Me.txtProvincia_c.Enabled = Bloqueo
        Me.txtCPais_C.Enabled = Bloqueo
        Me.txtPais_C.Enabled = Bloqueo
        Me.txtCPAP_C.Enabled = Bloqueo
        Me.txtAP_C.Enabled = Bloqueo
        Me.txtTelefono_C.Enabled = Bloqueo
        Me.txtFax_C.Enabled = Bloqueo
        Me.txtMovil_C.Enabled = Bloqueo
        Me.txtMail_C.Enabled = Bloqueo

        If Bloqueo Then
            CargaFicha(IdProyecto)
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Disables every toolbar button; nothing in this file turns them back on.
    ''' </summary>
    Public Sub tbdatosOFF()
        For Each bot As ToolBarButton In Me.tbProyecto.Buttons
            bot.Enabled = False
        Next
    End Sub

    ''' <summary>
    ''' Publishes the current project's id, code and summary on frmContainer, then asks the MDI
    ''' parent to redisplay it when the parent is a frmContainer.
    ''' </summary>
    Public Sub revisaPrincipal()
        Try
            Me.Text = miTitulo.Text & " " & txtProyecto.Text
            frmContainer.ProActID = IdProyecto
            frmContainer.ProActCod = txtProyecto.Text.Trim

            ' The same header, date, name and phone layout that ImprimirPro uses for its print
            ' heading.
            frmContainer.ProActDatos = txtProyecto.Text.Trim & Space(10) & _
            fechaProyecto.Value.ToString.Trim & vbCrLf & _
            txtNombre.Text.Trim & vbCrLf & _
            txtTelefono_C.Text.Trim

            If TypeOf Me.MdiParent Is frmContainer Then
                CType(Me.MdiParent, frmContainer).datosProyecto()
            End If

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' When okProyecto fails, the form is cleared and frmContainer is told the current project is
    ''' now 0 before message 116 is shown.
    ''' </summary>
    Public Function estadoProyecto(ByVal Id As Integer) As Boolean
        If modProyecto.okProyecto(Id) Then
            estadoProyecto = True
        Else
            IdProyecto = 0
            limpiaCab()
            limpiaLin()
            revisaPrincipal()
            msgError(SacaError("116", belvovia.controles.superFrm.textosTB))
            estadoProyecto = False
        End If
    End Function

    ''' <summary>
    ''' Returns okLinea's result and shows message 117 when it is False; it changes no form state.
    ''' </summary>
    Public Function estadoLinea(ByVal Id As Integer) As Boolean
        If modLineas.okLinea(Id) Then
            estadoLinea = True
        Else
            msgError(SacaError("117", belvovia.controles.superFrm.textosTB))
            estadoLinea = False
        End If
    End Function

    ''' <summary>
    ''' Opens the project listing with the same summary header as revisaPrincipal and with the data
    ''' from llenaProyecto for IdProyecto.
    ''' </summary>
    Private Sub ImprimirPro()
        Try

            Dim sCab As String = txtProyecto.Text.Trim & Space(10) & _
             fechaProyecto.Value.ToString.Trim & vbCrLf & _
                txtNombre.Text.Trim & vbCrLf & _
                txtTelefono_C.Text.Trim
            Dim fmc As New frmProyectoLis(sCab, modProyecto.llenaProyecto(IdProyecto))
            fmc.ShowDialog()
            fmc.Dispose()

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

End Class
