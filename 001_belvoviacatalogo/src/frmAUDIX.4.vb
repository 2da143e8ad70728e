' Drives the AUDIX selection form's results grid and detail view. Estilo builds the grid columns
' for the chosen air direction, moving between rows fills the detail panels through CARGAFICHA,
' and a confirmed double click copies the row into the shared Almacen list, which miAlmacen shows
' in a store window. fichaRevisada checks the inputs after limitesForm has loaded the model's
' limits. FILTRO and FiltroSi share _AudixFilter and the grid's data source: FiltroSi narrows the
' current list by the current cell and FILTRO displays the result. lanzame refills the inputs from
' a saved project row and recalculates.
Option Compare Text

Imports BELVOVIA.Luft.Documentation.API.Models
Imports BELVOVIA.PIM.API.Models
Imports TorraTec.Audix.DTOs
Imports TorraTec.Audix.DTOs.mappers
Imports TorraTec.Audix.Services
Imports belvovia.controles
Imports belvovia.datos.Excepcion
Imports System.ComponentModel
Imports System.IO
Imports BELVOVIA.Reports.Catalogo.DTO.Audix
Imports AutoMapper

Partial Public Class frmAUDIX
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Rebuilds the grid columns from scratch, so it must run again whenever cmbAire or the model
    ''' changes. Each miCol is created against df, and its local variable is not used again. The air
    ''' value decides the optional columns: "Z0" adds only the three supply (zu) columns, "A0" only
    ''' the three extract (ab) columns, and "ZA" adds both sets plus the combined Lwa column.
    ''' </summary>
    Sub Estilo(ByRef df As controles.miDGW)
        df.Columns.Clear()

        df.colorBelvovia = True

        df.miStilo(False, True, misFiltros, False)

        Dim colMod As New miCol(df, "CODIGO_GRID", "Mod.", 30, True, alin.centro, "", True, True, Nothing, "", False)
        Dim colH As New miCol(df, "H", "H", 25, True, alin.izqda, "", True, False, Nothing, "", False)
        Dim colL As New miCol(df, "L", "L", 25, True, alin.izqda, "", True, False, Nothing, "", False)

        If Me.cmbAire.SelectedValue.ToString().Contains("Z") Then Dim colVzu As New miCol(df, "VZU", "Vzu", 30, False, alin.dcha, "[m³/h]", True, False, Nothing, "", False)
        If Me.cmbAire.SelectedValue.ToString().Contains("Z") Then Dim colAptzu As New miCol(df, "APTZU", "Δpt(zu)", 30, False, alin.dcha, "[Pa]", True, False, Nothing, "", False)
        If Me.cmbAire.SelectedValue.ToString().Contains("Z") Then Dim colLwazu As New miCol(df, "LWAZU", "Lwa(zu)", 30, False, alin.dcha, "[dB(A)]", True, False, Nothing, "", False)
        If Me.cmbAire.SelectedValue.ToString().Contains("A") Then Dim colVab As New miCol(df, "VAB", "Vab", 30, False, alin.dcha, "[m³/h]", True, False, Nothing, "", False)
        If Me.cmbAire.SelectedValue.ToString().Contains("A") Then Dim colAptab As New miCol(df, "APTAB", "Δpt(ab)", 30, False, alin.dcha, "[Pa]", True, False, Nothing, "", False)
        If Me.cmbAire.SelectedValue.ToString().Contains("A") Then Dim colLwaab As New miCol(df, "LWAAB", "Lwa(ab)", 30, False, alin.dcha, "[dB(A)]", True, False, Nothing, "", False)

        ' Unlike the Contains checks above, this = comparison follows Option Compare Text, so it
        ' ignores case.
        If cmbAire.SelectedValue = "ZA" Then Dim colLwa As New miCol(df, "LWA", "Lwa", 30, False, alin.dcha, "[dB(A)]", True, False, Nothing, "", False)

        ' Rw is shown for every air direction.
        Dim colRw As New miCol(df, "RW", "Rw", 30, False, alin.dcha, "[dB]", True, False, Nothing, "", False)

        If CType(Me.iModel, iBaseAudix).VelocidadBocas Then Dim colVstutzen As New miCol(df, "Vstutzen", "*", 6, False, alin.izqda, "", True, False, Nothing, "", False)
        ' Column widths are set last, from the results panel width, once every column exists.
        df.reCol(spcGrande.Panel2.Width)


    End Sub

    ''' <summary>
    ''' Loads the detail view for each new current row. An empty grid is skipped because CurrentRow
    ''' would have nothing to load, and any error raised by CARGAFICHA is not shown from here.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModelsAUDIX.CurrentCellChanged
        Try
            If Me.dgModelsAUDIX.Rows.Count <= 0 Then Exit Sub
            CARGAFICHA(Me.dgModelsAUDIX.CurrentRow.DataBoundItem)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Header cells report -1 as their row or column index, so only double clicks on data cells ask
    ''' for confirmation. The whole action is skipped when superFrm.withBIMLinear is set.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModelsAUDIX.CellMouseDoubleClick
        If Not superFrm.withBIMLinear Then
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Dim frmMens As New frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)
                frmMens.ShowDialog()
                If frmMens.DialogResult = Windows.Forms.DialogResult.Yes Then
                    'cargarlo en el almacen
                    Dim itemNuevo = Mapper.Map(Of ListadoAudixDTO)(CType(Me.dgModelsAUDIX.CurrentRow.DataBoundItem, AudixDTO))
                    ' The new ID is one above the highest existing ID, written as four digits. For
                    ' example, a highest ID of 12 gives "0013".
                    itemNuevo.ID = (Almacen.Max(Function(item) item.ID) + 1).ToString().PadLeft(4, "0"c)
                    Almacen.Add(itemNuevo)
                End If
                frmMens.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each panel is shown only when its flow is positive, so a model with VZU 0 and VAB 350 shows
    ''' only the extract panel. Format "#0" rounds to a whole number without separators, so 123.6
    ''' becomes "124". Rw is always filled. Then the noise table is filled, and the button whose tag
    ''' is on spnResultado is clicked. clsError passes through unchanged, and other errors are
    ''' wrapped in the shared objError.
    ''' </summary>
    Public Sub CARGAFICHA(ByVal l As AudixDTO)
        Try

            Me.pnZU.Visible = False
            Me.pnAB.Visible = False
            If l.VZU > 0 Then
                Me.pnZU.Visible = True
                Me.rVzu.Text = l.VZU.ToString("#0")
                Me.rAptzu.Text = l.APTZU.ToString("#0")
                Me.rLwazu.Text = l.LWAZU.ToString("#0")
            End If
            If l.VAB > 0 Then
                Me.pnAB.Visible = True
                Me.rVab.Text = l.VAB.ToString("#0")
                Me.rAptab.Text = l.APTAB.ToString("#0")
                Me.rLwaab.Text = l.LWAAB.ToString("#0")
            End If
            Me.rRw.Text = l.RW.ToString("#0")

            TablaRuidos(l)

            Botonera.BontonClick(Me.spnResultado.Tag)

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub

    ''' <summary>
    ''' A path to a file that does not exist is not handed to the viewer. Errors are reported in
    ''' place rather than rethrown.
    ''' </summary>
    Private Sub Navegar(ByVal file As String)
        Try
            Me.visorHtml.Navigate(If(System.IO.File.Exists(file), file, ""))

        Catch ex As clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the inputs before a calculation. Limits are loaded first so LimitesMira tests
    ''' against the current model. Because the boxes are compared with the number 0, an empty box
    ''' would fail the conversion, which is why they are filled first. Zero boxes skip the limit
    ''' test, the boxes are tested in order H, L, Vzu, Lwazu, Aptzu, Vab, Lwaab, Aptab, and the
    ''' first failure focuses its box and throws.
    ''' </summary>
    Private Sub fichaRevisada()
        Try

            limitesForm()

            ' An empty box counts as 0; for H and L that means no size was given.
            If Me.txtH.Text = "" Then Me.txtH.Text = 0
            If Me.txtL.Text = "" Then Me.txtL.Text = 0
            If Me.txtVzu.Text = "" Then Me.txtVzu.Text = 0
            If Me.txtLwazu.Text = "" Then Me.txtLwazu.Text = 0
            If Me.txtAptzu.Text = "" Then Me.txtAptzu.Text = 0
            If Me.txtVab.Text = "" Then Me.txtVab.Text = 0
            If Me.txtLwaab.Text = "" Then Me.txtLwaab.Text = 0
            If Me.txtAptab.Text = "" Then Me.txtAptab.Text = 0
            If Me.txtH.Text <> 0 Then
                If Me.txtH.LimitesMira(0, 0, False) = False Then
                    Me.txtH.Focus()
                    Throw New Exception(Me.SacaError("5201", textosTB) & " H " & vbNewLine & vbNewLine &
                                        Me.txtH.limiteText
                                       )
                End If
            End If
            If Me.txtL.Text <> 0 Then
                If Me.txtL.LimitesMira(0, 0, False) = False Then
                    Me.txtL.Focus()
                    Throw New Exception(Me.SacaError("5201", textosTB) & " L " & vbNewLine & vbNewLine &
                                        Me.txtL.limiteText
                                            )
                End If
            End If

            If Me.txtVzu.Text <> 0 Then
                If Me.txtVzu.LimitesMira(0, 0, False) = False Then
                    Me.txtVzu.Focus()
                    Throw New Exception(Me.SacaError("5201", textosTB) & " Vzu " & vbNewLine & vbNewLine &
                                        Me.txtVzu.limiteText)
                End If
            End If
            If Me.txtLwazu.Text <> 0 Then
                If Me.txtLwazu.LimitesMira(0, 0, False) = False Then
                    Me.txtLwazu.Focus()
                    Throw New Exception(Me.SacaError("5201", textosTB) & " LWAZU " & vbNewLine & vbNewLine &
                                        Me.txtLwazu.limiteText)
                End If
            End If
            If Me.txtAptzu.Text <> 0 Then
                If Me.txtAptzu.LimitesMira(0, 0, False) = False Then
                    Me.txtAptzu.Focus()
                    Throw New Exception(Me.SacaError("5201", textosTB) & " Δpt (ZU) " & vbNewLine & vbNewLine &
                                        Me.txtAptzu.limiteText)
                End If
            End If
            If Me.txtVab.Text <> 0 Then
                If Me.txtVab.LimitesMira(0, 0, False) = False Then
                    Me.txtVab.Focus()
                    Throw New Exception(Me.SacaError("5201", textosTB) & " VAB " & vbNewLine & vbNewLine &
                                        Me.txtVab.limiteText)
                End If
            End If
            If Me.txtLwaab.Text <> 0 Then
                If Me.txtLwaab.LimitesMira(0, 0, False) = False Then
                    Me.txtLwaab.Focus()
                    Throw New Exception(Me.SacaError("5201", textosTB) & " LWAAB " & vbNewLine & vbNewLine &
                                        Me.txtLwaab.limiteText)
                End If
            End If
            If Me.txtAptab.Text <> 0 Then
                If Me.txtAptab.LimitesMira(0, 0, False) = False Then
                    Me.txtAptab.Focus()
                    Throw New Exception(Me.SacaError("5201", textosTB) & " Δpt (AB) " & vbNewLine & vbNewLine &
                                        Me.txtAptab.limiteText)
                End If
            End If

            ' H and L are not part of this rule. The check fails only when all six flow, pressure
            ' and sound boxes are zero.
            If Me.txtVzu.Text = 0 And Me.txtAptzu.Text = 0 And
                Me.txtLwazu.Text = 0 And Me.txtVab.Text = 0 And
                Me.txtAptab.Text = 0 And Me.txtLwaab.Text = 0 Then
                Me.txtVzu.Focus()
                Throw New Exception(Me.SacaError("5210", textosTB))

            End If

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub
    ''' <summary>
    ''' Copies each minimum and maximum from index 0 and 1 of the model's limit arrays. Supply and
    ''' extract sound share LwaLim, and H and L get no limits here.
    ''' </summary>
    Private Sub limitesForm()

        Try
            Me.txtVzu.limiteMinimo = Me.iModel.VZULim(0)
            Me.txtVzu.limiteMaximo = Me.iModel.VZULim(1)
            Me.txtAptzu.limiteMinimo = Me.iModel.AptZuLim(0)
            Me.txtAptzu.limiteMaximo = Me.iModel.AptZuLim(1)
            Me.txtLwazu.limiteMinimo = Me.iModel.LwaLim(0)
            Me.txtLwazu.limiteMaximo = Me.iModel.LwaLim(1)

            Me.txtVab.limiteMinimo = Me.iModel.VABLim(0)
            Me.txtVab.limiteMaximo = Me.iModel.VABLim(1)
            Me.txtAptab.limiteMinimo = Me.iModel.AptABLim(0)
            Me.txtAptab.limiteMaximo = Me.iModel.AptABLim(1)
            Me.txtLwaab.limiteMinimo = Me.iModel.LwaLim(0)
            Me.txtLwaab.limiteMaximo = Me.iModel.LwaLim(1)

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub

    ''' <summary>
    ''' With no project (Proyecto 0), an existing AUDIX store window among the MDI children is
    ''' restored and focused instead of opening a second one. Otherwise a new child is opened.
    ''' Inside a project, the store opens as a modal dialog and is disposed when it closes.
    ''' </summary>
    Sub miAlmacen()

        If Proyecto = 0 Then
            For Each fm As Form In Me.MdiParent.MdiChildren
                If TypeOf fm Is FrmAlmacenAudix AndAlso
                        CType(fm, FrmAlmacenAudix).miProducto = "AUDIX" Then
                    With CType(fm, FrmAlmacenAudix)
                        .Show()
                        .Focus()
                        .WindowState = FormWindowState.Normal
                    End With
                    Exit Sub
                End If
            Next

            Dim frm As New FrmAlmacenAudix(Almacen, "AUDIX", 0)
            frm.MdiParent = Me.ParentForm
            frm.Show()
            frm.Focus()
        Else
            Dim frm As New FrmAlmacenAudix(Almacen, "AUDIX", Proyecto)
            frm.ShowDialog()
            frm.Focus()
            frm.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' A blank or whitespace-only Texto replaces _AudixFilter with a fresh AudixDTO, which drops
    ''' every accumulated criterion. The total label shows the count of Valor after a colon.
    ''' </summary>
    Sub FILTRO(ByVal Valor As List(Of AudixDTO), Optional ByVal Texto As String = "")
        Try
            If String.IsNullOrEmpty(Texto) Or String.IsNullOrWhiteSpace(Texto) Then
                _AudixFilter = New AudixDTO
            End If

            Me.dgModelsAUDIX.DataSource = Valor
            Me.msjFiltro.Text = Texto
            Me.msjTotal.Text = Me.SacaError("5203", textosTB) & ":" & Valor.Count
        Catch ex As Exception
            Me.msgError(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Filters the list the grid already shows, so each call narrows the previous result. With
    ''' completo, the current cell's value is stored through reflection into the _AudixFilter
    ''' property named like its column, but only for columns listed in misFiltros. Only H and L are
    ''' applied, and 0 means no filter. For example, clicking H 300 and then L 600 leaves rows with
    ''' both values, with the text "H=300 L=600 ".
    ''' </summary>
    Private Sub FiltroSi(Optional ByVal completo As Boolean = True)
        Try
            If Me.dgModelsAUDIX.DataSource.Count < 1 Then Exit Sub
            Dim aFiltro As List(Of AudixDTO) = Me.dgModelsAUDIX.DataSource
            Dim Texto = Me.msjFiltro.Text
            If completo Then
                Dim prop As String
                With Me.dgModelsAUDIX.CurrentCell
                    prop = .DataGridView.Columns(.ColumnIndex).Name
                    Dim mText = .DataGridView.Columns(.ColumnIndex).HeaderText
                    If Not Array.Exists(Me.misFiltros, Function(f) f = prop) Then Exit Sub
                    Dim vProp As Reflection.PropertyInfo = _AudixFilter.GetType().GetProperty(prop)
                    vProp.SetValue(_AudixFilter, Convert.ChangeType(.Value, vProp.PropertyType), Nothing)
                    Texto &= String.Format("{0}={1} ", mText, .Value)
                End With
            End If
            If Not _AudixFilter.H.Equals(0) Then aFiltro = aFiltro.Where(Function(y) y.H.Equals(_AudixFilter.H)).ToList()
            If Not _AudixFilter.L.Equals(0) Then aFiltro = aFiltro.Where(Function(y) y.L.Equals(_AudixFilter.L)).ToList()

            ' An empty result restores the full _Audix list with blank text, which makes FILTRO
            ' reset the filter too.
            If aFiltro.Count > 0 Then
                Me.FILTRO(aFiltro, Texto)

            Else

                Me.FILTRO(Me._Audix, "")

            End If
        Catch ex As Exception
            Me.msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only when opened from frmProyecto. It loads the saved choices into the controls, then
    ''' calls Calcula with them.
    ''' </summary>
    Sub lanzame(l As DataRow)
        Try
            If Me.llamado.Name = "frmProyecto" Then
                Me.cmbTipo.SelectedValue = l.Item("TIPO")
                Me.cmbDifusor.SelectedValue = l.Item("DIFUSOR")
                Me.cmbAire.SelectedValue = l.Item("AIRE")
                Me.txtH.Text = l.Item("H").ToString()
                Me.txtL.Text = l.Item("L").ToString()
                Me.cmbCompuerta.SelectedValue = l.Item("COMPUERTA")
                ' "Z0" fills only the supply flow, "A0" only the extract flow, and any other value
                ' fills both. "#,##0" adds group separators, so 1500 shows as "1,500" under a
                ' culture that uses commas.
                Select Case l.Item("AIRE")
                    Case "Z0"
                        Me.txtVzu.Text = Format(CInt(l.Item("VZU").ToString()), "#,##0")
                    Case "A0"
                        Me.txtVab.Text = Format(CInt(l.Item("VAB").ToString()), "#,##0")
                    Case Else
                        Me.txtVzu.Text = Format(CInt(l.Item("VZU").ToString()), "#,##0")
                        Me.txtVab.Text = Format(CInt(l.Item("VAB").ToString()), "#,##0")
                End Select
                ' Keeps the saved code and sets _nwCode to False before recalculating.
                Me.miNwCode = l.Item("CODIGO")
                Me._nwCode = False

                Me.BringToFront()
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

End Class
