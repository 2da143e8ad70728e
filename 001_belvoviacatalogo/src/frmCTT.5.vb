' Builds the option lists of the cmbCnxW, cmbPosCnxW, cmbCnxElectrica, cmbControl, cmbBandeja and
' cmbFiltro combos and keeps them consistent through SelectedValueChanged handlers. A change to
' cmbPosCnxW rebuilds cmbCnxElectrica, and a change to that combo or to cmbFiltro rebuilds
' cmbBandeja. The file also swaps the four picture boxes by cmbMontaje and cmbUso, shows or hides
' toolbar items by a BIM type, and routes toolbar clicks to calculation, reset, filtering, a
' detail form, saving the selected row as a project line, or other forms. ReseteaCh clears the
' grid and reinitialises every combo in dependency order. Option Compare Text makes the =, <> and
' Select Case string tests below case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports System.Linq
Imports System.Linq.Expressions

Imports AutoMapper

Imports belvovia.controles
Imports belvovia.controles.comun
Imports SelroLix.CTT.DTOs
Imports BELVOVIA.Reports.Catalogo.DTO.Lw.Ctt
Partial Public Class frmCTT
    Inherits frmBaseA

    ''' <summary>
    ''' Fills cmbCnxW with 84 fixed codes, each with an empty second field, and passes "K0A", one of
    ''' those codes, as the third argument; the list reads no other combo, so it can be rebuilt at
    ''' any point.
    ''' </summary>
    Public Sub IniCmbCnxW()
        ' Every exception here is caught and dropped, so a failure never reaches the caller; the
        ' other IniCmb methods in this file do the same.
        Try
            Dim lst As New List(Of cmbItems)
            lst.Add(New cmbItems("000", ""))
            lst.Add(New cmbItems("K0A", ""))
            lst.Add(New cmbItems("K0B", ""))
            lst.Add(New cmbItems("G1A", ""))
            lst.Add(New cmbItems("G1B", ""))
            lst.Add(New cmbItems("G1C", ""))
            lst.Add(New cmbItems("G1D", ""))
            lst.Add(New cmbItems("G1E", ""))
            lst.Add(New cmbItems("G1F", ""))
            lst.Add(New cmbItems("G1G", ""))
            lst.Add(New cmbItems("G1I", ""))
            lst.Add(New cmbItems("G1K", ""))
            lst.Add(New cmbItems("G2A", ""))
            lst.Add(New cmbItems("G2B", ""))
            lst.Add(New cmbItems("G2C", ""))
            lst.Add(New cmbItems("G2D", ""))
            lst.Add(New cmbItems("G2E", ""))
            lst.Add(New cmbItems("G2F", ""))
            lst.Add(New cmbItems("G2G", ""))
            lst.Add(New cmbItems("G2I", ""))
            lst.Add(New cmbItems("G2K", ""))
            lst.Add(New cmbItems("G3A", ""))
            lst.Add(New cmbItems("G3B", ""))
            lst.Add(New cmbItems("G3C", ""))
            lst.Add(New cmbItems("G3D", ""))
            lst.Add(New cmbItems("G3E", ""))
            lst.Add(New cmbItems("G3F", ""))
            lst.Add(New cmbItems("G3G", ""))
            lst.Add(New cmbItems("G3I", ""))
            lst.Add(New cmbItems("G3K", ""))
            lst.Add(New cmbItems("I1A", ""))
            lst.Add(New cmbItems("I1B", ""))
            lst.Add(New cmbItems("I1C", ""))
            lst.Add(New cmbItems("I1D", ""))
            lst.Add(New cmbItems("I1E", ""))
            lst.Add(New cmbItems("I1F", ""))
            lst.Add(New cmbItems("I1G", ""))
            lst.Add(New cmbItems("I1I", ""))
            lst.Add(New cmbItems("I1K", ""))
            lst.Add(New cmbItems("I2A", ""))
            lst.Add(New cmbItems("I2B", ""))
            lst.Add(New cmbItems("I2C", ""))
            lst.Add(New cmbItems("I2D", ""))
            lst.Add(New cmbItems("I2E", ""))
            lst.Add(New cmbItems("I2F", ""))
            lst.Add(New cmbItems("I2G", ""))
            lst.Add(New cmbItems("I2I", ""))
            lst.Add(New cmbItems("I2K", ""))
            lst.Add(New cmbItems("I3A", ""))
            lst.Add(New cmbItems("I3B", ""))
            lst.Add(New cmbItems("I3C", ""))
            lst.Add(New cmbItems("I3D", ""))
            lst.Add(New cmbItems("I3E", ""))
            lst.Add(New cmbItems("I3F", ""))
            lst.Add(New cmbItems("I3G", ""))
            lst.Add(New cmbItems("I3I", ""))
            lst.Add(New cmbItems("I3K", ""))
            lst.Add(New cmbItems("K1A", ""))
            lst.Add(New cmbItems("K1B", ""))
            lst.Add(New cmbItems("K1C", ""))
            lst.Add(New cmbItems("K1D", ""))
            lst.Add(New cmbItems("K1E", ""))
            lst.Add(New cmbItems("K1F", ""))
            lst.Add(New cmbItems("K1G", ""))
            lst.Add(New cmbItems("K1I", ""))
            lst.Add(New cmbItems("K1K", ""))
            lst.Add(New cmbItems("K2A", ""))
            lst.Add(New cmbItems("K2B", ""))
            lst.Add(New cmbItems("K2C", ""))
            lst.Add(New cmbItems("K2D", ""))
            lst.Add(New cmbItems("K2E", ""))
            lst.Add(New cmbItems("K2F", ""))
            lst.Add(New cmbItems("K2G", ""))
            lst.Add(New cmbItems("K2I", ""))
            lst.Add(New cmbItems("K2K", ""))
            lst.Add(New cmbItems("K3A", ""))
            lst.Add(New cmbItems("K3B", ""))
            lst.Add(New cmbItems("K3C", ""))
            lst.Add(New cmbItems("K3D", ""))
            lst.Add(New cmbItems("K3E", ""))
            lst.Add(New cmbItems("K3F", ""))
            lst.Add(New cmbItems("K3G", ""))
            lst.Add(New cmbItems("K3I", ""))
            lst.Add(New cmbItems("K3K", ""))
            IniCombo(cmbCnxW, lst, "K0A")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills cmbPosCnxW with W1 to W4; the resulting SelectedValueChanged rebuilds cmbCnxElectrica,
    ''' so this should run before anything that reads that combo.
    ''' </summary>
    Public Sub IniCmbPosCnxW()
        Try
            Dim lst As New List(Of cmbItems)
            lst.Add(New cmbItems("W1", ""))
            lst.Add(New cmbItems("W2", ""))
            lst.Add(New cmbItems("W3", ""))
            lst.Add(New cmbItems("W4", ""))
            IniCombo(cmbPosCnxW, lst, "W1")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmbPosCnxW_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbPosCnxW.SelectedValueChanged
        InicmbCnxElectrica()
    End Sub

    ''' <summary>
    ''' Offers S1 to S4 minus the one whose number matches the selected W position, so for W3 the
    ''' list is S1, S2, S4.
    ''' </summary>
    Public Sub InicmbCnxElectrica()
        Try
            Dim lst As New List(Of cmbItems)
            If cmbPosCnxW.SelectedValue <> "W1" Then lst.Add(New cmbItems("S1", ""))
            If cmbPosCnxW.SelectedValue <> "W2" Then lst.Add(New cmbItems("S2", ""))
            If cmbPosCnxW.SelectedValue <> "W3" Then lst.Add(New cmbItems("S3", ""))
            If cmbPosCnxW.SelectedValue <> "W4" Then lst.Add(New cmbItems("S4", ""))
            ' The third argument always names a listed item: S1, unless W1 is selected, which
            ' removes S1 from the list, in which case S2.
            IniCombo(cmbCnxElectrica, lst, If(cmbPosCnxW.SelectedValue <> "W1", "S1", "S2"))

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A new cmbCnxElectrica value rebuilds cmbBandeja, because the K3 and K4 options depend on it.
    ''' </summary>
    Private Sub cmbCnxElectrica_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbCnxElectrica.SelectedValueChanged
        IniCmbBandeja()
    End Sub

    ''' <summary>
    ''' Fixed options 0, 1 and 2, with 1 passed as the third argument; no other combo affects this
    ''' list.
    ''' </summary>
    Public Sub InicmbControl()
        Try
            Dim lst As New List(Of cmbItems)
            lst.Add(New cmbItems("0", ""))
            lst.Add(New cmbItems("1", ""))
            lst.Add(New cmbItems("2", ""))
            IniCombo(cmbControl, lst, "1")
        Catch ex As Exception
        End Try
    End Sub

    Public Sub IniCmbBandeja()
        Try
            Dim lst As New List(Of cmbItems)
            lst.Add(New cmbItems("K0", ""))
            ' K3 and K4 are added only when all four tests hold; for example, V, G2, S2 and W1
            ' gives K0, K3, K4, while W3 instead of W1 leaves only K0. The Contains calls are
            ' case-sensitive substring tests on the literal lists, unlike the = tests.
            If (cmbMontaje.SelectedValue = "V" And cmbFiltro.SelectedValue = "G2" And "S1,S2".Contains(cmbCnxElectrica.SelectedValue) And "W1,W2".Contains(cmbPosCnxW.SelectedValue)) Then
                lst.Add(New cmbItems("K3", ""))
                lst.Add(New cmbItems("K4", ""))
            End If
            IniCombo(cmbBandeja, lst, "K0")
        Catch ex As Exception
        End Try
    End Sub

    Public Sub IniCmbFiltro()
        Try

            Dim lst As New List(Of cmbItems)
            lst.Add(New cmbItems("G2", ""))
            ' EF is offered only while cmbBandeja holds K0; G2 is always present and is passed as
            ' the third argument.
            If cmbBandeja.SelectedValue = "K0" Then lst.Add(New cmbItems("EF", ""))
            IniCombo(cmbFiltro, lst, "G2")

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A cmbFiltro change rebuilds cmbBandeja, because K3 and K4 require cmbFiltro to be G2.
    ''' </summary>
    Private Sub cmbFiltro_Changed(sender As Object, e As EventArgs) Handles cmbFiltro.SelectedValueChanged
        IniCmbBandeja()
    End Sub

    ''' <summary>
    ''' All four pictures are first set to their x variants, then each test below replaces at most
    ''' one. With cmbMontaje V and cmbUso C only picJ changes; V with R changes only picP; H with
    ''' another cmbUso value changes picD and picE.
    ''' </summary>
    Private Sub SacaPic()
        picJ.Image = CType(rm.GetObject("Jx"), Bitmap)
        picP.Image = CType(rm.GetObject("Px"), Bitmap)
        picD.Image = CType(rm.GetObject("Dx"), Bitmap)
        picE.Image = CType(rm.GetObject("Ex"), Bitmap)

        Try
            If cmbMontaje.SelectedValue = "V" And cmbUso.SelectedValue <> "R" Then picJ.Image = CType(rm.GetObject("J"), Bitmap)
            If cmbMontaje.SelectedValue = "V" And cmbUso.SelectedValue <> "C" Then picP.Image = CType(rm.GetObject("P"), Bitmap)
            If cmbMontaje.SelectedValue = "H" And cmbUso.SelectedValue <> "R" Then picD.Image = CType(rm.GetObject("D"), Bitmap)
            If cmbMontaje.SelectedValue = "H" And cmbUso.SelectedValue <> "C" Then picE.Image = CType(rm.GetObject("E"), Bitmap)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The first case shows tsBIM and hides tsConfor, tsProyecto, tsAlmacen and tsDocumentos. The
    ''' second only shows tsBIM and leaves those items as they were. Any other value hides tsBIM.
    ''' Passing Nothing fails at ToUpper.
    ''' </summary>
    Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")
        select case TipoBIM.ToUpper
            Case "Linear".ToUpper
                tsBIM.Visible = True
                tsConfor.Visible = False
                tsProyecto.Visible = False
                tsAlmacen.Visible = False
                tsDocumentos.Visible = False

            Case "Trimble".ToUpper
                tsBIM.Visible = True

            Case Else
                tsBIM.Visible = False

        End Select

    End Sub
    ''' <summary>
    ''' Dispatches on the clicked item's Name. Items that read dgModels.CurrentRow run only when the
    ''' grid has rows. A clsError is shown as it is; any other exception is stored in the shared
    ''' objError with annex DISA before display.
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    If dgModels.Rows.Count > 0 Then
                        shootCTT(dgModels.CurrentRow.DataBoundItem)
                    End If
                Case "tsCalculo"
                    Calcula()
                Case "tsReset"
                    ReseteaCh()
                Case "tsFiltroSi"
                    FiltroSi(True)
                Case "tsFiltroNo"
                    FILTRO(_CTTs, "")
                Case "tsProyecto"
                    If dgModels.Rows.Count > 0 Then
                        GrabarLinea(dgModels.CurrentRow.DataBoundItem)
                    End If
                Case "tsFicha"
                    If dgModels.Rows.Count > 0 Then
                        InformaCTT()
                    End If
                Case "tsAlmacen"
                    ' The cast needs Almacen to hold a BindingList(Of ListadoCttDTO); otherwise it
                    ' throws, and the general handler shows the error.
                    If DirectCast(Almacen, BindingList(Of ListadoCttDTO)).Count > 0 Then
                        miAlmacen()
                    End If
                Case "tsDocumentos"
                    Dim frm As New frmDocumentos("CTT")
                    frm.Show()
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch gEx As datos.Excepcion.clsError
            msgError(gEx)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the results list and the filter object with new empty ones, then reinitialises the
    ''' combos. ReseteaCh rethrows its errors, and menu_ItemClicked displays them.
    ''' </summary>
    Private Sub ReseteaCh()
        Try
            dgModels.DataSource = Nothing
            dgModels.Refresh()
            _CTTs = New List(Of CttDTO)
            _CTTFilter = New CttDTO
            msjTotal.Text = ""
            IniCmbVrVar()
            IniCmbUso()
            IniCmbModelos()
            IniCmbAncho()
            IniCmbAltura()
            IniCmbBocasPosicion()
            IniCmbPosicion()

            IniCmbDifZu()
            IniCmbDifAb()
            IniCmbDifAbColor()
            ' Order matters: cmbPosCnxW is built before cmbBandeja reads it, and IniCmbBandeja
            ' runs before IniCmbFiltro, which reads cmbBandeja. When the cmbFiltro value changes,
            ' cmbFiltro_Changed runs IniCmbBandeja again.
            IniCmbPosCnxW()
            IniCmbCnxW()
            InicmbControl()
            IniCmbBandeja()
            IniCmbFiltro()
            IniCmbCalculo()
            IniCmbVrVar()
            iniValues()

            ' lstVpr must contain at least one item; otherwise this assignment throws, and the
            ' error is wrapped in objError.
            lstVpr.SelectedIndex = 0
            Botonera.BontonClick(spnInicio.Tag)


        Catch gEx As datos.Excepcion.clsError
            Throw gEx
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Opens a non-modal frmFichaCTT for the CttDTO bound to the current grid row. The caller has
    ''' already checked that rows exist. Errors are displayed here with annex Configurador instead
    ''' of being thrown.
    ''' </summary>
    Private Sub InformaCTT()
        Try

            Dim model As CttDTO = dgModels.CurrentRow.DataBoundItem
            Dim frm As Control
            frm = New frmFichaCTT(model, "CTT")
            frm.Show()
            frm.BringToFront()
            frm.Focus()
        Catch gEx As datos.Excepcion.clsError
            msgError(gEx)
            Exit Sub
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
            Exit Sub
        End Try
    End Sub
    Private Sub GrabarLinea(ByVal l As CttDTO)

        ' The conversion runs before the Try, so a failure in ObjToRow is not wrapped in objError.
        ' The same DataRow goes to the dialog and, through varios.filaXML, to FichaLin.
        Dim estaline As DataRow = ObjToRow(l)


        Try

            ' A project ID that fails okProyecto is reset to 0, so the branch below shows message
            ' 202 and opens abreProDia. If ProActID is still 0 after that, nothing is saved.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then
                frmContainer.ProActID = 0
            End If
            If frmContainer.ProActID = 0 Then
                Dim frmT = New frmAvisoNw(SacaError("202", controles.superFrm.TextosTB), "", 0, 1, Nothing)
                frmT.ShowDialog()
                frmT.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            ' Nothing is edited unless lockLinea succeeds for this project and line; otherwise
            ' message 930 is shown.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Dim frm As frmProyectoLinea = Nothing
                Try

                Dim Articulo As String = l.CODIGO
                Dim desc As String = l.Texto
                ' IIf evaluates both arguments, so CDbl(precio) runs even when linProyecto is 0.
                ' The price is passed on only for an existing line, and 0 otherwise.
                Dim fPrecio As Double = IIf(linProyecto <> 0, CDbl(precio), 0)

                frm = New frmProyectoLinea(Pos1, Pos2, Articulo, desc, Observa, Unidades, fPrecio, False, "CTT", estaline)

                frm.ShowDialog()
                ' For an existing line the user is asked message 5211. Yes unlocks that line and
                ' sets linProyecto to 0, so FichaLin and setLinea receive 0 instead of the old
                ' line number.
                If frm.estado Then
                    If linProyecto <> 0 Then
                        Dim F = New frmAvisoNw(SacaError("5211", controles.superFrm.TextosTB) & "?", "", 3, 1, Nothing)
                        F.ShowDialog()
                        If F.DialogResult = Windows.Forms.DialogResult.Yes Then
                            modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                            linProyecto = 0
                        End If
                        F.Dispose()
                    End If
                    ' Saves the dialog's text fields rather than the original DTO values, so edits
                    ' made in frmProyectoLinea are what get stored.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, frm.txtPos1.Text, frm.txtPos2.Text,
                                           frm.txtArticulo.Text, frm.txtDescripcion.Text, frm.txtUnidades.Text, frm.txtPrecio.Text,
                                           "CTT", frm.txtObservaciones.Text, "", varios.filaXML(estaline), "", frm.comercialXML)
                    modLineas.setLinea(linProyecto)

                    Me.cosas.revisaLP(Me, llamado)
                End If
                Finally
                    ' Runs whether or not saving succeeded: it disposes the dialog and unlocks the
                    ' current linProyecto. After the Yes branch that value is 0, because the
                    ' original line was already unlocked above.
                    If frm IsNot Nothing Then frm.Dispose()
                    modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", controles.superFrm.TextosTB))
            End If

        Catch gEx As datos.Excepcion.clsError
            Throw gEx
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub
    ''' <summary>
    ''' Opens a new non-modal frmComfort; errors are displayed with annex Configurador instead of
    ''' reaching the caller.
    ''' </summary>
    Private Sub reLanza(ByVal estalinea As DataRow)
        Dim frm As Control
        Try
            frm = New frmComfort()
            frm.Show()
            frm.Focus()
        Catch gEx As datos.Excepcion.clsError
            msgError(gEx)
            Exit Sub
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
            Exit Sub
        End Try

    End Sub

End Class
