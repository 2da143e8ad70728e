Option Compare Text

Imports System.ComponentModel
Imports AutoMapper
Imports belvovia.controles
Imports belvovia.datos
Imports SelroLix.CNVA
Imports SelroLix.CNVA.DTOs

''' <summary>
''' The members that frmCNVA's code calls and its pieces did not hold: the result panel, the help
''' page, the input limits, reopening a project line, the store and the casing panel (after frmCNV).
''' </summary>
Partial Public Class frmCNVA
    Inherits frmBaseA

#Region "FICHA"
    ''' <summary>
    ''' Fills the result boxes from one calculated DTO. Each value goes through CDbl and then a
    ''' format: "#0.#" keeps at most one decimal (21.46 gives "21.5", 21.0 gives "21"), "#0" rounds
    ''' to a whole number, and "#0.00" always shows two decimals.
    ''' </summary>
    Public Sub CargaFicha(Model As CnvaDTO)
        Try
            ' The casing panel needs a selected result row, so its button only works once the grid
            ' has rows.
            btnCarcasa.Enabled = dgModels.Rows.Count > 0

            txtTEWr_F.Text = CDbl(Model.TEW_F).ToString("#0.#")
            txtTSWr_F.Text = CDbl(Model.TSW_F).ToString("#0.#")
            txtTRr_F.Text = CDbl(Model.TR_F).ToString("#0.#")
            txtHRr_F.Text = CDbl(Model.HRE_F).ToString("#0")
            txtCWr_F.Text = CDbl(Model.CW_F).ToString("#0")
            txtTEWr_C.Text = CDbl(Model.TEW_C).ToString("#0.#")
            txtTSWr_C.Text = CDbl(Model.TSW_C).ToString("#0.#")
            txtTRr_C.Text = CDbl(Model.TR_C).ToString("#0.#")
            txtHRr_C.Text = CDbl(Model.HRE_C).ToString("#0")
            txtCWr_C.Text = CDbl(Model.CW_C).ToString("#0")
            txtTPRr_F.Text = CDbl(Model.TPR_F).ToString("#0.#")
            txtHRPr_F.Text = CDbl(Model.HRP_F).ToString("#0")
            txtTPRr_C.Text = CDbl(Model.TPR_C).ToString("#0.#")
            txtHRPr_C.Text = CDbl(Model.HRP_C).ToString("#0")
            txtVRr.Text = CDbl(Model.VR).ToString("#0")
            txtVRLSr.Text = CDbl(Model.VRLS).ToString("#0.#")
            txtVPRr.Text = CDbl(Model.VPR).ToString("#0")
            txtVPRLSr.Text = CDbl(Model.VPRLS).ToString("#0.#")

            txtQT_F.Text = CDbl(Model.QT_F).ToString("#0.00")
            txtQS_F.Text = CDbl(Model.QS_F).ToString("#0.00")
            txtTSAr_F.Text = CDbl(Model.TSA_F).ToString("#0.#")
            txtHRSr_F.Text = CDbl(Model.HRS_F).ToString("#0")
            txtAPWr_F.Text = CDbl(Model.APW_F).ToString("#0.##")
            txtQTT_F.Text = CDbl(Model.QTT_F).ToString("#0.00")
            txtQTP_F.Text = CDbl(Model.QTP_F).ToString("#0.00")
            txtQT_C.Text = CDbl(Model.QT_C).ToString("#0.00")
            txtQS_C.Text = CDbl(Model.QS_C).ToString("#0.00")
            txtTSAr_C.Text = CDbl(Model.TSA_C).ToString("#0.#")
            txtHRSr_C.Text = CDbl(Model.HRS_C).ToString("#0")
            txtAPWr_C.Text = CDbl(Model.APW_C).ToString("#0.##")
            txtQTT_C.Text = CDbl(Model.QTT_C).ToString("#0.00")
            txtQTP_C.Text = CDbl(Model.QTP_C).ToString("#0.00")
            txtConsumo.Text = CDbl(Model.CONSUMO).ToString("#0.#")
            txtSpfr.Text = CDbl(Model.SFP).ToString("#0.##")
            txtVENTRADA.Text = CDbl(Model.VENTRADA).ToString("#0")

            txt63st.Text = CDbl(Model.F63).ToString("#0")
            txt125st.Text = CDbl(Model.F125).ToString("#0")
            txt250st.Text = CDbl(Model.F250).ToString("#0")
            txt500st.Text = CDbl(Model.F500).ToString("#0")
            txt1000st.Text = CDbl(Model.F1000).ToString("#0")
            txt2000st.Text = CDbl(Model.F2000).ToString("#0")
            txt4000st.Text = CDbl(Model.F4000).ToString("#0")
            txt8000st.Text = CDbl(Model.F8000).ToString("#0")
            txtLWAr.Text = CDbl(Model.LWA).ToString("#0")

            ' The result panel is brought up only when there are results. With an empty grid, the
            ' panel that is showing stays.
            If dgModels.Rows.Count > 0 Then Botonera.BontonClick(spnResultado.Tag)

        Catch eS As Excepcion.clsError
            ' A clsError passes through unchanged; any other exception is wrapped in the shared
            ' objError. Either way the caller shows the message.
            Throw eS
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub DGdView_CellMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        ' Copying to the store on double-click is off in BIM-linear mode.
        If Not withBIMLinear Then
            ' A negative row or column index is a header click.
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Dim f As New frmAvisoNw(SacaError("5206", superFrm.textosTB), "", 1, 1, Nothing)
                f.ShowDialog()
                If f.DialogResult = DialogResult.Yes Then
                    ' AutoMapper must have a map from CnvaDTO to ListadoCnvaDTO configured, or
                    ' this line throws.
                    Dim lOrg = Mapper.Map(Of BELVOVIA.Reports.Catalogo.DTO.Lw.Cnva.ListadoCnvaDTO)(CType(dgModels.CurrentRow.DataBoundItem, CnvaDTO))
                    ' The new ID is the store's count plus one, padded to four digits: with 6
                    ' entries the copy gets "0007".
                    lOrg.ID = (Almacen.Count + 1).ToString.PadLeft(4, "0"c)
                    Almacen.Add(lOrg)
                End If
                f.Dispose()
            End If
        End If
    End Sub
#End Region

#Region "HTML"
    Private Sub Navegar(ByVal file As String)
        Try
            ' A path that does not exist sends the viewer an empty address instead of the missing
            ' file.
            visorHtml.Navigate(If(IO.File.Exists(file), file, ""))
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region

#Region "LIMITES CONTROLES"
    ''' <summary>
    ''' Index 0 of each *Lim array is taken as the minimum and index 1 as the maximum. fichaRevisada
    ''' calls this before each check, so the limits always follow the current model and battery
    ''' choice.
    ''' </summary>
    Private Sub limitesForm()
        Try
            ' The battery argument is "2" when btnT2 is checked and "4" otherwise.
            Dim bat As String = If(btnT2.Checked, "2", "4")
            ' The If operator with two arguments replaces a missing selection: no model gives ""
            ' and no NL gives "0".
            Dim mdl As String = If(cmbH.SelectedValue, "").ToString
            Dim nl As String = If(cmbNL.SelectedValue, "0").ToString

            txtAltitud.limiteMinimo = iModel.AltitudLim(0) : txtAltitud.limiteMaximo = iModel.AltitudLim(1)
            txtTEW_F.limiteMinimo = iModel.TEW_FLim(0) : txtTEW_F.limiteMaximo = iModel.TEW_FLim(1)
            txtTSW_F.limiteMinimo = iModel.TSW_FLim(0) : txtTSW_F.limiteMaximo = iModel.TSW_FLim(1)
            txtTR_F.limiteMinimo = iModel.TR_FLim(0) : txtTR_F.limiteMaximo = iModel.TR_FLim(1)
            txtHR_F.limiteMinimo = iModel.HR_FLim(0) : txtHR_F.limiteMaximo = iModel.HR_FLim(1)
            txtTEW_C.limiteMinimo = iModel.TEW_CLim(0) : txtTEW_C.limiteMaximo = iModel.TEW_CLim(1)
            txtTSW_C.limiteMinimo = iModel.TSW_CLim(0) : txtTSW_C.limiteMaximo = iModel.TSW_CLim(1)
            txtTR_C.limiteMinimo = iModel.TR_CLim(0) : txtTR_C.limiteMaximo = iModel.TR_CLim(1)
            txtHR_C.limiteMinimo = iModel.HR_CLim(0) : txtHR_C.limiteMaximo = iModel.HR_CLim(1)
            txtTPR_F.limiteMinimo = iModel.TPR_FLim(0) : txtTPR_F.limiteMaximo = iModel.TPR_FLim(1)
            txtTPR_C.limiteMinimo = iModel.TPR_CLim(0) : txtTPR_C.limiteMaximo = iModel.TPR_CLim(1)
            txtHRP_F.limiteMinimo = iModel.HRP_FLim(0) : txtHRP_F.limiteMaximo = iModel.HRP_FLim(1)
            txtHRP_C.limiteMinimo = iModel.HRP_CLim(0) : txtHRP_C.limiteMaximo = iModel.HRP_CLim(1)
            ' The CW limits depend on model, battery and NL. Without a model they keep whatever
            ' values they had before.
            If mdl <> "" Then
                Dim cwf = iModel.CW_FLim(mdl, bat, nl)
                Dim cwc = iModel.CW_CLim(mdl, bat, nl)
                txtCW_F.limiteMinimo = cwf(0) : txtCW_F.limiteMaximo = cwf(1)
                txtCW_C.limiteMinimo = cwc(0) : txtCW_C.limiteMaximo = cwc(1)
            End If
            ' btnCarcasa_Click later raises this minimum to the selected row's LONGITUD.
            txtLG.limiteMinimo = 850
            txtLG.limiteMaximo = 4000
        Catch eS As Excepcion.clsError
            Throw eS
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub fichaRevisada()
        Try
            limitesForm()
            ' Fields are checked in this order, and disabled fields are skipped. The first field
            ' out of range takes focus and stops the check.
            For Each c As mCaja In {txtAltitud, txtTEW_F, txtTSW_F, txtTR_F, txtHR_F, txtTEW_C, txtTSW_C, txtTR_C, txtHR_C}
                If c.Enabled AndAlso Not c.LimitesMira(0, 0, False) Then
                    c.Focus()
                    ' The message adds the field name minus its first three characters: "txtTEW_F"
                    ' becomes "TEW_F".
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " " & c.Name.Substring(3) & vbCrLf & vbCrLf & c.limiteText)
                End If
            Next
        Catch eS As Excepcion.clsError
            Throw eS
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
#End Region

#Region "Proyecto y almacen"
    Public Sub lanzame(ByVal lin As DataRow)
        Try
            ' Only a call from the project window reloads a saved line; any other caller leaves
            ' the form as it is.
            If llamado.Name = "frmProyecto" Then
                cmbH.SelectedValue = lin.Item("MODELO").ToString
                cmbNL.SelectedValue = lin.Item("NL").ToString
                ' The saved length and casing go into the fields Calcula reads, because they have
                ' no control of their own outside the casing panel.
                _LG = lin.Item("LG")
                _CARCASA = lin.Item("CARCASA").ToString
                txtAltitud.Text = lin.Item("ALTITUD").ToString
                cmbUso.SelectedValue = lin.Item("USO").ToString
                btnT2.Checked = lin.Item("BATERIA").ToString = "2"
                ' The two battery buttons are always set as opposites, so exactly one stays
                ' checked.
                btnT4.Checked = Not btnT2.Checked
                txtTEW_F.Text = lin.Item("TEW_F").ToString
                txtTSW_F.Text = lin.Item("TSW_F").ToString
                txtTR_F.Text = lin.Item("TR_F").ToString
                txtHR_F.Text = lin.Item("HRE_F").ToString
                txtTEW_C.Text = lin.Item("TEW_C").ToString
                txtTSW_C.Text = lin.Item("TSW_C").ToString
                txtTR_C.Text = lin.Item("TR_C").ToString
                txtHR_C.Text = lin.Item("HRE_C").ToString
                cmbCalculo.SelectedValue = lin.Item("CALCULOPOR").ToString
                txtCW_F.Text = lin.Item("CW_F").ToString
                txtCW_C.Text = lin.Item("CW_C").ToString
                cmbRemate.SelectedValue = lin.Item("EJECUCION")
                cmbRejSop.SelectedValue = lin.Item("SOPORTEREJILLA")
                cmbRej.SelectedValue = lin.Item("REJILLA")
                cmbAisla.SelectedValue = lin.Item("AISLAMIENTO")
                cmbBocas.SelectedValue = lin.Item("BOCA")
                cmbBocasDia.SelectedValue = lin.Item("BOCADIAMETRO")
                cmbPosCnxW.SelectedValue = lin.Item("POSICIONCONEXIONES")
                cmbCnxW.SelectedValue = lin.Item("CNXHIDRAULICA")
                ' REGHIDRAULICA packs two choices: its first two characters are the valve and its
                ' third is the actuator ("XYZ" gives "XY" and "Z"). A value shorter than three
                ' characters throws, and the error is shown by the Catch below.
                cmbValW.SelectedValue = lin.Item("REGHIDRAULICA").ToString.Substring(0, 2)
                cmbActW.SelectedValue = lin.Item("REGHIDRAULICA").ToString.Substring(2, 1)
                cmbControl.SelectedValue = lin.Item("CONTROL")
                cmbBomba.SelectedValue = lin.Item("BOMBA")
                cmbPatas.SelectedValue = lin.Item("PATASNIVELACION")
                cmbTapa.SelectedValue = lin.Item("TAPA")
                BringToFront()
                ' The saved line is recalculated at once, so the results match the reloaded
                ' inputs.
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    Public Sub miAlmacen()
        ' Outside a project, the store is an MDI child. An open CNVA store is restored and focused
        ' instead of opening a second one.
        If Proyecto = 0 Then
            For Each cC As Form In MdiParent.MdiChildren
                If TypeOf cC Is frmAlmacenCNVA AndAlso CType(cC, frmAlmacenCNVA).miProducto = "CNVA" Then
                    cC.Show()
                    cC.Focus()
                    cC.WindowState = FormWindowState.Normal
                    Exit Sub
                End If
            Next
            ' The store gets this form's own Almacen list, so its deletions and clearing change
            ' this list too.
            Dim miform As New frmAlmacenCNVA(Almacen, "CNVA", 0)
            miform.MdiParent = Me.ParentForm
            miform.Show()
            miform.Focus()
        Else
            ' Inside a project, the store opens as a modal dialog with lock value 9 and is
            ' disposed once it closes.
            Dim miform2 As New frmAlmacenCNVA(Almacen, "CNVA", 9)
            miform2.ShowDialog()
            miform2.Focus()
            miform2.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Copies the DTO into a detached row whose columns are the DTO's properties, as text.
    ''' </summary>
    Public Function ObjToRow(ByVal o As CnvaDTO) As DataRow
        Dim dt As New DataTable("CNVA")
        Dim props = GetType(CnvaDTO).GetProperties()
        For Each p In props
            dt.Columns.Add(p.Name, GetType(String))
        Next
        Dim r As DataRow = dt.NewRow
        For Each p In props
            Dim v = p.GetValue(o, Nothing)
            ' A collection value becomes one text joined with ";", so a list holding 1, 2 and 3 is
            ' stored as "1;2;3".
            If v IsNot Nothing AndAlso Not TypeOf v Is String AndAlso TypeOf v Is IEnumerable Then
                v = String.Join(";", CType(v, IEnumerable).Cast(Of Object))
            End If
            ' A Nothing value is stored as DBNull.
            r(p.Name) = If(v, DBNull.Value)
        Next
        Return r
    End Function
#End Region

#Region "Carcasa"
    Private Sub btnCarcasa_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCarcasa.Click
        ' Without a selected, bound row the button does nothing.
        If dgModels.CurrentRow IsNot Nothing AndAlso dgModels.CurrentRow.DataBoundItem IsNot Nothing Then
            Dim o = CType(dgModels.CurrentRow.DataBoundItem, CnvaDTO)
            ' The row's LONGITUD becomes the lowest length accepted. It is also the threshold that
            ' decides which casings are offered.
            txtLG.limiteMinimo = CInt(o.LONGITUD)
            IniCmbCarcasa(CInt(txtLG.limiteMinimo), o.LG)
            txtLG.Text = o.LG
            cmbCarcasa.SelectedValue = o.CARCASA
            pnCarcasa.Visible = True
            pnCarcasa.BringToFront()
        End If
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click
        Try
            ' An empty length or "0" skips the range check; any other value must lie within the
            ' box's limits.
            If txtLG.Text <> "" AndAlso txtLG.Text <> "0" AndAlso txtLG.LimitesMira(0, 0, False) = False Then
                txtLG.Focus()
                Throw New Exception(String.Format("{0} LG {1}{2}", SacaError("5201", superFrm.textosTB), vbNewLine & vbNewLine, txtLG.limiteText))
            End If
            Dim dr As DataRow = ObjToRow(CType(dgModels.CurrentRow.DataBoundItem, CnvaDTO))
            ' An empty box counts as 0. If the length is below what iModel.revisaLG requires for
            ' this row, the panel simply stays open and nothing is shown.
            If If(txtLG.Text <> "", CInt(txtLG.Text), 0) >= iModel.revisaLG(dr) Then
                _LG = If(txtLG.Text <> "", CInt(txtLG.Text), 0)
                _CARCASA = cmbCarcasa.SelectedValue
                pnCarcasa.Visible = False
                ' Only here do the new length and casing take effect, through a full
                ' recalculation.
                Calcula()
            End If
        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub txtLG_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtLG.TextChanged
        Try
            Dim o = CType(dgModels.CurrentRow.DataBoundItem, CnvaDTO)
            ' Text that is not a number makes CInt throw. The empty Catch swallows it, so typing
            ' raises no messages and leaves the casing list as it was.
            Dim lg As Int32 = If(txtLG.Text <> "", CInt(txtLG.Text), 0)
            IniCmbCarcasa(CInt(o.LONGITUD), lg)
        Catch pEx As Exception
        End Try
    End Sub

    ''' <summary>
    ''' "S" is always offered. "M", "L" and "R" are added only when the length exceeds the nl limit:
    ''' with nl 1200, a length of 1200 offers only "S" and 1500 offers all four. The list is rebuilt
    ''' with "S" as the default selection.
    ''' </summary>
    Public Sub IniCmbCarcasa(ByVal nl As Int32, ByVal lg As Int32)
        Try
            Dim lCmbs As New List(Of controles.comun.cmbItems)
            lCmbs.Add(New controles.comun.cmbItems("S", ""))
            If lg > nl Then
                lCmbs.Add(New controles.comun.cmbItems("M", ""))
                lCmbs.Add(New controles.comun.cmbItems("L", ""))
                lCmbs.Add(New controles.comun.cmbItems("R", ""))
            End If
            IniCombo(cmbCarcasa, lCmbs, "S")
        Catch pEx As Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = pEx
            msgError(objError)
        End Try
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
        ' Cancel hides the panel and keeps the previous length and casing; nothing is
        ' recalculated.
        pnCarcasa.Visible = False
    End Sub
#End Region

End Class
