' Loads a selected data row into the form, keeps the overall and A-weighted totals in step with
' the eight band boxes, and builds the noise summary grid. lanzame fills the combos and text boxes
' in one of two ways, depending on the name of the calling form. When the caller is "frmProyecto",
' it ends by calling Calcula(0). Each write to a txt*i band box raises txtRI, so band values
' loaded by lanzame or zeroed by clearRI are re-totalled immediately. TablaRuidos reads a result
' row and binds a string table to dgRuidos after styling it. Option Compare Text makes the "="
' string tests here case-insensitive.
Option Compare Text

Imports belvovia.catalogo.calculo

Partial Public Class frmRSNM : Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' The branch depends only on llamado.Name. Rows from "frmProyecto" carry full configuration
    ''' and result columns. Rows from any other caller set fixed type and execution defaults and
    ''' take a band spectrum chosen by the CODIGO prefix.
    ''' </summary>
    Sub lanzame(ByVal laLinea As DataRow)
        If llamado.Name = "frmProyecto" Then
            If laLinea.Table.Columns.Contains("CODIGO") Then

                cmbTipo.SelectedValue = laLinea("TIPO").ToString
                cmbEjecucion.SelectedValue = laLinea("MODELO").ToString
                cmbMaterial.SelectedValue = laLinea("MATERIAL").ToString
                cmbBarniz.SelectedValue = laLinea("BARNIZ").ToString
                cmbConexion.SelectedValue = laLinea("CONEXION").ToString

            Else
                ' Without a CODIGO column, both combos are derived from MODELO. For example, "RSM"
                ' gives tipo "RS" and ejecucion "M", and "RSN" gives "RS" and "N". Any MODELO
                ' other than RSM (compared ignoring case) gives "N". Substring(0, 2) throws if
                ' MODELO is shorter than two characters.
                cmbTipo.SelectedValue = laLinea("MODELO").ToString.Substring(0, 2)
                cmbEjecucion.SelectedValue = If(laLinea("MODELO") = "RSM", "M", "N")

            End If

            ' CInt rounds any fractional value to the nearest integer, with halves going to the
            ' even number, so a DIAMETRO of 125.6 shows as 126.
            cmbNW.Text = CInt(laLinea("DIAMETRO"))
            cmbL.Text = CInt(laLinea("LONGITUD"))
            cmbEspesor.Text = CInt(laLinea("PARED"))
            ' The five values are summed only to test for any nonzero entry. A positive sum
            ' selects calculation mode 0 and shows VZU and LWA. A sum of zero or less selects mode
            ' 4. A blank field makes CInt throw.
            If CInt(laLinea("VZU").ToString) + CInt(laLinea("VS").ToString) + CInt(laLinea("VC").ToString) + CInt(laLinea("APT").ToString) + CInt(laLinea("LWA").ToString) > 0 Then
                cmbCalculo.SelectedIndex = 0
                txtVzu.Text = Format(CInt(laLinea("VZU").ToString), "#,##0")
                txtLwa.Text = Format(CDbl(laLinea("LWA").ToString), "#0")
            Else
                cmbCalculo.SelectedIndex = 4
            End If
            ' Origen is a form-level field that outlives this call. When it is empty, the band
            ' boxes keep their current values.
            Origen = laLinea("Origen").ToString
            If Not Origen = "" Then
                ' Each of these eight writes fires txtRI, so the totals are recomputed after every
                ' band. Only the last pass, with all eight bands set, matters.
                txt63i.Text = Format(CDbl(laLinea("F63ri").ToString), "#0")
                txt125i.Text = Format(CDbl(laLinea("F125ri").ToString), "#0")
                txt250i.Text = Format(CDbl(laLinea("F250ri").ToString), "#0")
                txt500i.Text = Format(CDbl(laLinea("F500ri").ToString), "#0")
                txt1000i.Text = Format(CDbl(laLinea("F1000ri").ToString), "#0")
                txt2000i.Text = Format(CDbl(laLinea("F2000ri").ToString), "#0")
                txt4000i.Text = Format(CDbl(laLinea("F4000ri").ToString), "#0")
                txt8000i.Text = Format(CDbl(laLinea("F8000ri").ToString), "#0")
            End If
            ' Calcula runs last so that it sees every combo and box that has just been loaded.
            Calcula(0)

        Else
            ' For other callers, the diameter comes from the first present, non-empty column among
            ' D, NW and DIAMETRO, with a floor of 71. For example, D=50 gives 71, D=1250 gives
            ' "1,250", and a row with none of these columns gives 71. IIf evaluates both branches,
            ' so the value is converted even when 71 is chosen.
            cmbTipo.SelectedValue = "RS"
            cmbEjecucion.SelectedValue = "N"
            If laLinea.Table.Columns.Contains("D") AndAlso Not String.IsNullOrEmpty(laLinea("D").ToString) Then
                cmbNW.Text = IIf(CInt(laLinea("D").ToString) > 71, Format(CInt(laLinea("D").ToString), "#,##0"), 71)
            ElseIf laLinea.Table.Columns.Contains("NW") AndAlso Not String.IsNullOrEmpty(laLinea("NW").ToString) Then
                cmbNW.Text = IIf(CInt(laLinea("NW").ToString) > 71, Format(CInt(laLinea("NW").ToString), "#,##0"), 71)
            ElseIf laLinea.Table.Columns.Contains("DIAMETRO") AndAlso Not String.IsNullOrEmpty(laLinea("DIAMETRO").ToString) Then
                cmbNW.Text = IIf(CInt(laLinea("DIAMETRO").ToString) > 71, Format(CInt(laLinea("DIAMETRO").ToString), "#,##0"), 71)
            Else
                cmbNW.Text = 71
            End If
            lstNW.SelectedIndex = 2
            cmbCalculo.SelectedIndex = 0
            txtVzu.Text = Format(CInt(laLinea("VZU").ToString), "#,##0")
            ' The spectrum source depends on the CODIGO prefix. RS, MWK and MWS take the "po"
            ' columns, and any other code takes the "str" columns. StartsWith is case-sensitive
            ' regardless of Option Compare Text. Or evaluates all three tests, and the CODIGO
            ' column must exist.
            If laLinea("CODIGO").ToString.ToString.StartsWith("RS") Or laLinea("CODIGO").ToString.ToString.StartsWith("MWK") Or laLinea("CODIGO").ToString.ToString.StartsWith("MWS") Then
                txt63i.Text = Format(CDbl(laLinea("F63po").ToString), "#0")
                txt125i.Text = Format(CDbl(laLinea("F125po").ToString), "#0")
                txt250i.Text = Format(CDbl(laLinea("F250po").ToString), "#0")
                txt500i.Text = Format(CDbl(laLinea("F500po").ToString), "#0")
                txt1000i.Text = Format(CDbl(laLinea("F1000po").ToString), "#0")
                txt2000i.Text = Format(CDbl(laLinea("F2000po").ToString), "#0")
                txt4000i.Text = Format(CDbl(laLinea("F4000po").ToString), "#0")
                txt8000i.Text = Format(CDbl(laLinea("F8000po").ToString), "#0")


            Else
                txt63i.Text = Format(CDbl(laLinea("F63str").ToString), "#0")
                txt125i.Text = Format(CDbl(laLinea("F125str").ToString), "#0")
                txt250i.Text = Format(CDbl(laLinea("F250str").ToString), "#0")
                txt500i.Text = Format(CDbl(laLinea("F500str").ToString), "#0")
                txt1000i.Text = Format(CDbl(laLinea("F1000str").ToString), "#0")
                txt2000i.Text = Format(CDbl(laLinea("F2000str").ToString), "#0")
                txt4000i.Text = Format(CDbl(laLinea("F4000str").ToString), "#0")
                txt8000i.Text = Format(CDbl(laLinea("F8000str").ToString), "#0")
            End If
            cmbEjecucion.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Writing zeros into the band boxes triggers txtRI, which hits its all-zero exit and leaves
    ''' both totals at 0. The tab indexes 11011 to 11019 make Tab walk the bands from 63 up to 8000
    ''' and then to txtPOI.
    ''' </summary>
    Sub clearRI()
        txt63i.Text = Format(0, "#0")
        txt125i.Text = Format(0, "#0")
        txt250i.Text = Format(0, "#0")
        txt500i.Text = Format(0, "#0")
        txt1000i.Text = Format(0, "#0")
        txt2000i.Text = Format(0, "#0")
        txt4000i.Text = Format(0, "#0")
        txt8000i.Text = Format(0, "#0")
        txtDBI.Text = Format(0, "##0")
        txtDBAI.Text = Format(0, "##0")
        txtPOI.Text = Format(0, "##0")
        txt63i.TabIndex = 11011
        txt125i.TabIndex = 11012
        txt250i.TabIndex = 11013
        txt500i.TabIndex = 11014
        txt1000i.TabIndex = 11015
        txt2000i.TabIndex = 11016
        txt4000i.TabIndex = 11017
        txt8000i.TabIndex = 11018
        txtPOI.TabIndex = 11019
    End Sub

    ''' <summary>
    ''' Runs on every edit of any band box, so the total boxes are only as current as the most
    ''' recent keystroke.
    ''' </summary>
    Private Sub txtRI(sender As Object, e As System.EventArgs) Handles txt8000i.TextChanged, txt4000i.TextChanged, txt2000i.TextChanged, txt1000i.TextChanged, txt500i.TextChanged, txt250i.TextChanged, txt125i.TextChanged, txt63i.TextChanged
        Try
            txtDBI.Text = 0
            txtDBAI.Text = 0
            ' Each band is read on its own: when all eight are 0 the totals stay at 0 and this
            ' exits. Any nonzero band goes on to the calculation.
            ' Text that does not parse lands in the catch with both totals at 0.
            If CDbl(txt63i.Text) = 0 AndAlso CDbl(txt125i.Text) = 0 AndAlso CDbl(txt250i.Text) = 0 AndAlso CDbl(txt500i.Text) = 0 AndAlso CDbl(txt1000i.Text) = 0 AndAlso CDbl(txt2000i.Text) = 0 AndAlso CDbl(txt4000i.Text) = 0 AndAlso CDbl(txt8000i.Text) = 0 Then Exit Sub
            ' Both totals are handed the eight band values in ascending order from 63 to 8000.
            ' calGen.DB and calGen.DBA must receive them in that order.
            txtDBI.Text = calGen.DB(CDbl(txt63i.Text), CDbl(txt125i.Text), CDbl(txt250i.Text), CDbl(txt500i.Text), CDbl(txt1000i.Text), CDbl(txt2000i.Text), CDbl(txt4000i.Text), CDbl(txt8000i.Text))
            txtDBAI.Text = calGen.DBA(CDbl(txt63i.Text), CDbl(txt125i.Text), CDbl(txt250i.Text), CDbl(txt500i.Text), CDbl(txt1000i.Text), CDbl(txt2000i.Text), CDbl(txt4000i.Text), CDbl(txt8000i.Text))
        Catch ex As Exception
            txtDBI.Text = 0
            txtDBAI.Text = 0
        End Try
    End Sub
    ''' <summary>
    ''' Does the same reset as clearRI for the AT band boxes, with tab indexes 12011 to 12018. No
    ''' handler in this class recomputes a total from these boxes.
    ''' </summary>
    Public Sub clearAT()

        txt63AT.Text = Format(0, "#0")
        txt125AT.Text = Format(0, "#0")
        txt250AT.Text = Format(0, "#0")
        txt500AT.Text = Format(0, "#0")
        txt1000AT.Text = Format(0, "#0")
        txt2000AT.Text = Format(0, "#0")
        txt4000AT.Text = Format(0, "#0")
        txt8000AT.Text = Format(0, "#0")
        txt63AT.TabIndex = 12011
        txt125AT.TabIndex = 12012
        txt250AT.TabIndex = 12013
        txt500AT.TabIndex = 12014
        txt1000AT.TabIndex = 12015
        txt2000AT.TabIndex = 12016
        txt4000AT.TabIndex = 12017
        txt8000AT.TabIndex = 12018

    End Sub
    ''' <summary>
    ''' Every optional row depends on DbaRI being greater than 0, except the flow row. That row
    ''' depends only on DbaStr. Row order is fixed: initial, attenuation, intermediate, flow, final,
    ''' weighting, final A-weighted. For example, DbaRI=0 with DbaStr=30 yields just the attenuation
    ''' and flow rows.
    ''' </summary>
    Public Sub TablaRuidos(ByVal miSD As DataRow)
        Dim visible As Boolean
        visible = False
        If CInt(miSD("DbaRI")) > 0 Then
            visible = True
            ' The label joins the localized heading with the row's ORIGEN value. SacaError looks
            ' the heading up in textosTB by key.
            lblRI_r.Text = SacaError("Rinicial", textosTB) & " " & miSD("ORIGEN")
        Else
            lblRI_r.Text = ""
        End If


        ' Every column is String, so numeric cells and the blank totals on rows that have none can
        ' sit in the same column.
        Dim Ruidos As New DataTable("RUIDOS")
        Dim VR As DataRow
        Ruidos.Columns.Add("TEXTO", GetType(String))
        Ruidos.Columns.Add("F63", GetType(String))
        Ruidos.Columns.Add("F125", GetType(String))
        Ruidos.Columns.Add("F250", GetType(String))
        Ruidos.Columns.Add("F500", GetType(String))
        Ruidos.Columns.Add("F1000", GetType(String))
        Ruidos.Columns.Add("F2000", GetType(String))
        Ruidos.Columns.Add("F4000", GetType(String))
        Ruidos.Columns.Add("F8000", GetType(String))

        Ruidos.Columns.Add("DB", GetType(String))
        Ruidos.Columns.Add("DBA", GetType(String))

        Ruidos.AcceptChanges()
        'condiciones de entrada
        If visible Then
            VR = Ruidos.NewRow
            VR("TEXTO") = SacaError("Rinicial", textosTB)
            VR("F63") = miSD("F63RI")
            VR("F125") = miSD("F125RI")
            VR("F250") = miSD("F250RI")
            VR("F500") = miSD("F500RI")
            VR("F1000") = miSD("F1000RI")
            VR("F2000") = miSD("F2000RI")
            VR("F4000") = miSD("F4000RI")
            VR("F8000") = miSD("F8000RI")
            VR("DB") = miSD("DbRI")
            VR("DBA") = miSD("DbaRI")
            Ruidos.Rows.Add(VR)
        End If
        'RATENUAVR
        VR = Ruidos.NewRow
        VR("TEXTO") = SacaError("Ratenua", textosTB)
        VR("F63") = miSD("F63")
        VR("F125") = miSD("F125")
        VR("F250") = miSD("F250")
        VR("F500") = miSD("F500")
        VR("F1000") = miSD("F1000")
        VR("F2000") = miSD("F2000")
        VR("F4000") = miSD("F4000")
        VR("F8000") = miSD("F8000")
        VR("DB") = ""
        VR("DBA") = ""
        Ruidos.Rows.Add(VR)

        If visible Then
            VR = Ruidos.NewRow
            VR("TEXTO") = SacaError("Rinter", textosTB)
            VR("F63") = miSD("F63RC1")
            VR("F125") = miSD("F125RC1")
            VR("F250") = miSD("F250RC1")
            VR("F500") = miSD("F500RC1")
            VR("F1000") = miSD("F1000RC1")
            VR("F2000") = miSD("F2000RC1")
            VR("F4000") = miSD("F4000RC1")
            VR("F8000") = miSD("F8000RC1")
            VR("DB") = miSD("DbRC1")
            VR("DBA") = miSD("DbaRC1")
            Ruidos.Rows.Add(VR)
        End If
        'rflujo
        If miSD("DbaStr") > 0 Then
            VR = Ruidos.NewRow
            VR("TEXTO") = SacaError("Rflujo", textosTB)
            VR("F63") = miSD("F63str")
            VR("F125") = miSD("F125str")
            VR("F250") = miSD("F250str")
            VR("F500") = miSD("F500str")
            VR("F1000") = miSD("F1000str")
            VR("F2000") = miSD("F2000str")
            VR("F4000") = miSD("F4000str")
            VR("F8000") = miSD("F8000str")
            VR("DB") = miSD("DbStr")
            VR("DBA") = miSD("DbaStr")
            Ruidos.Rows.Add(VR)
        End If
        If visible Then
            VR = Ruidos.NewRow
            VR("TEXTO") = SacaError("Rfinal", textosTB)
            VR("F63") = miSD("F63PO")
            VR("F125") = miSD("F125PO")
            VR("F250") = miSD("F250PO")
            VR("F500") = miSD("F500PO")
            VR("F1000") = miSD("F1000PO")
            VR("F2000") = miSD("F2000PO")
            VR("F4000") = miSD("F4000PO")
            VR("F8000") = miSD("F8000PO")
            VR("DB") = miSD("DbPO")
            ' This final row carries only the unweighted total. The A-weighted total goes on the
            ' row two steps below.
            VR("DBA") = ""
            Ruidos.Rows.Add(VR)

            VR = Ruidos.NewRow
            VR("TEXTO") = SacaError("RponderadoA", textosTB)
            ' These fixed values are the standard A-weighting corrections for the eight octave
            ' bands. They let the user read the gap between the two final rows.
            VR("F63") = "-26.2"
            VR("F125") = "-16.1"
            VR("F250") = "-8.6"
            VR("F500") = "-3.2"
            VR("F1000") = "0"
            VR("F2000") = "1.2"
            VR("F4000") = "1"
            VR("F8000") = "-1.1"
            VR("DB") = ""
            VR("DBA") = ""
            Ruidos.Rows.Add(VR)


            VR = Ruidos.NewRow
            ' The "Rfinal" label is reused, so two rows share the same text. This one holds the
            ' A-weighted band values from the "POa" columns and DbaPO.
            VR("TEXTO") = SacaError("Rfinal", textosTB)

            VR("F63") = miSD("F63POa")
            VR("F125") = miSD("F125POa")
            VR("F250") = miSD("F250POa")
            VR("F500") = miSD("F500POa")
            VR("F1000") = miSD("F1000POa")
            VR("F2000") = miSD("F2000POa")
            VR("F4000") = miSD("F4000POa")
            VR("F8000") = miSD("F8000POa")
            VR("DB") = ""
            VR("DBA") = miSD("DbaPO")
            Ruidos.Rows.Add(VR)

        End If
        ' Styling is applied before DataSource is set. Clearing the selection afterwards leaves no
        ' cell highlighted when the grid first shows.
        EstiloRuidos(dgRuidos)

        dgRuidos.DataSource = Ruidos
        dgRuidos.Invalidate()
        dgRuidos.ClearSelection()

    End Sub

End Class
