' Loads a saved configuration row into this form's inputs and builds such rows from a calculation
' result object. lanzame only acts when the calling form `llamado` is named "frmProyecto". It
' copies the row's values into combo boxes and text boxes, formatting the numbers, then brings the
' form forward and reruns Calcula. ObjToRow turns a CULTRASLDTO into a DataRow whose column names
' include every key that lanzame reads, so its output can be fed back into lanzame. Option Compare
' Text makes the caller-name test below ignore case.
Option Compare Text

Partial Public Class frmCULTRASL
    Inherits BELVOVIA.controles.frmBaseA

    Public Sub lanzame(l As DataRow)
        Try
            ' Any other caller leaves the form untouched and skips Calcula. Any exception here,
            ' including from a missing column or an unconvertible value, goes to msgError and
            ' stops the load partway, so earlier fields keep their new values and Calcula does not
            ' run.
            If llamado.Name = "frmProyecto" Then
                cmbGAMA.SelectedValue = l("GAMA").ToString
                cmbNW.SelectedValue = l("NW").ToString
                cmbInstalacion.Text = l("INSTALACION").ToString
                cmbALTURA.Text = l("ALTURA").ToString
                cmbUso.SelectedValue = l("USO").ToString
                txtAltitud.Text = l("ALTITUD").ToString
                ' The selector is forced to "volt" before txtVr is written, so VOLTIOS is always
                ' loaded under that choice, whatever the user had selected before.
                cmbVrVar.SelectedValue = "volt"
                ' The value is converted through its string form, so the conversion follows the
                ' current culture. For example, 230 becomes "230.0". An empty string here makes
                ' CDbl throw, which the Catch handles.
                txtVr.Text = Format(CDbl(l("VOLTIOS").ToString), "#0.0")
                cmbCalculo.SelectedValue = l("CALCULOPOR")
                ' "#0.#" keeps at most one decimal and drops the separator for whole numbers. For
                ' example, 12.34 shows as "12.3" and 12 shows as "12".
                txtTEW_F.Text = Format(CDbl(l("TW1_K").ToString), "#0.#")
                txtTSW_F.Text = Format(CDbl(l("TW2_K").ToString), "#0.#")
                txtTR_F.Text = Format(CDbl(l("TR_K").ToString), "#0.#")
                ' CInt rounds half to even, so a stored 44.5 shows as 44 and 45.5 shows as 46.
                txtHR_F.Text = Format(CInt(l("HR_K").ToString), "#0")
                txtCW_F.Text = Format(CInt(l("VW_K").ToString), "#0")

                ' This block mirrors the _K fields above, reading the _H columns into the _C text
                ' boxes.
                txtTEW_C.Text = Format(CDbl(l("TW1_H").ToString), "#0.#")
                txtTSW_C.Text = Format(CDbl(l("TW2_H").ToString), "#0.#")
                txtTR_C.Text = Format(CDbl(l("TR_H").ToString), "#0.#")
                txtHR_C.Text = Format(CInt(l("HR_H").ToString), "#0")
                txtCW_C.Text = Format(CInt(l("VW_H").ToString), "#0")
                ' When VP is zero or negative, the five fields in this block keep whatever they
                ' held before, so a previous load's values can remain visible.
                If l("VP") > 0 Then
                    txtVpr.Text = Format(CDbl(l("VP").ToString), "#0.#")
                    txtTPR_F.Text = Format(CDbl(l("TP_K").ToString), "#0.#")
                    ' HRP_K and HRP_H are Double columns in ObjToRow, but here CInt rounds them to
                    ' whole numbers for display.
                    txtHRP_F.Text = Format(CInt(l("HRP_K").ToString), "#0")
                    txtTPR_C.Text = Format(CDbl(l("TP_H").ToString), "#0.#")
                    txtHRP_C.Text = Format(CInt(l("HRP_H").ToString), "#0")
                End If
                ' These assignments pass the raw column value rather than its ToString, unlike
                ' GAMA, NW and USO above, so the value's type must match the combo's value member.
                cmbCARCASACOLOR.SelectedValue = l("CARCASACOLOR")
                cmbMONTAJE.SelectedValue = l("MONTAJE")
                cmbSUJECION.SelectedValue = l("SUJECION")
                cmbDIFZU.SelectedValue = l("DIFZU")
                cmbDIFZUCOLOR.SelectedValue = l("DIFZUCOLOR")
                cmbDIFAB.SelectedValue = l("DIFAB")
                cmbDIFABCOLOR.SelectedValue = l("DIFABCOLOR")
                cmbMARCO.SelectedValue = l("MARCO")
                cmbBOCAPOS.SelectedValue = l("BOCAPOS")
                cmbBOCADIM.SelectedValue = l("BOCADIM")
                cmbCNXHIDRAPOS.SelectedValue = l("CNXHIDRAPOS")
                ' This is set after cmbInstalacion, whose change handler re-initializes this
                ' combo. Any re-initialization triggered by the earlier assignment therefore
                ' happens before the saved value is applied.
                cmbCNXHIDRAREG.SelectedValue = l("CNXHIDRAREG")
                cmbCNXELEC.SelectedValue = l("CNXELEC")
                cmbCONTROL.SelectedValue = l("CONTROL")
                cmbEVACUACION.SelectedValue = l("EVACUACION")
                cmbBOMBA.SelectedValue = l("BOMBA")
                ' Calcula runs last so that it sees every input loaded above.
                Me.BringToFront()
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Each call builds a new single-use table schema. The returned row comes from NewRow and is
    ''' never added to Rows, so it stays detached. A caller that needs it inside a table must add or
    ''' import it.
    ''' </summary>
    Public Function ObjToRow(o As SelroLix.CULTRASL.CULTRASLDTO) As DataRow
        Dim dataTable As New DataTable()
        With dataTable
            .TableName = "CULTRASL"
            .Columns.Add("GAMA", GetType(String))
            .Columns.Add("NW", GetType(String))
            .Columns.Add("INSTALACION", GetType(String))
            .Columns.Add("ALTURA", GetType(String))
            .Columns.Add("CARCASACOLOR", GetType(String))
            .Columns.Add("MONTAJE", GetType(String))
            .Columns.Add("SUJECION", GetType(String))
            .Columns.Add("DIFZU", GetType(String))
            .Columns.Add("DIFZUCOLOR", GetType(String))
            .Columns.Add("DIFAB", GetType(String))
            .Columns.Add("DIFABCOLOR", GetType(String))
            .Columns.Add("MARCO", GetType(String))
            .Columns.Add("BOCAPOS", GetType(String))
            .Columns.Add("BOCADIM", GetType(String))
            .Columns.Add("CNXHIDRAPOS", GetType(String))
            .Columns.Add("CNXHIDRAREG", GetType(String))
            .Columns.Add("CNXELEC", GetType(String))
            .Columns.Add("CONTROL", GetType(String))
            .Columns.Add("EVACUACION", GetType(String))
            .Columns.Add("BOMBA", GetType(String))
            .Columns.Add("MEDIDAS", GetType(String))
            .Columns.Add("VZU", GetType(Integer))
            .Columns.Add("VLS", GetType(Integer))
            .Columns.Add("VOLTIOS", GetType(Double))
            .Columns.Add("CONSUMO", GetType(Integer))
            .Columns.Add("ALTITUD", GetType(Integer))
            .Columns.Add("USO", GetType(String))
            .Columns.Add("CALCULOPOR", GetType(String))
            .Columns.Add("TW1_K", GetType(Double))
            .Columns.Add("TW2_K", GetType(Double))
            .Columns.Add("TR_K", GetType(Double))
            .Columns.Add("TL2_K", GetType(Double))
            .Columns.Add("HR_K", GetType(Integer))
            .Columns.Add("HR2_K", GetType(Integer))
            .Columns.Add("VW_K", GetType(Integer))
            .Columns.Add("QT_K", GetType(Double))
            .Columns.Add("QS_K", GetType(Double))
            .Columns.Add("PAW_K", GetType(Double))
            .Columns.Add("TW1_H", GetType(Double))
            .Columns.Add("TW2_H", GetType(Double))
            .Columns.Add("TR_H", GetType(Double))
            .Columns.Add("TL2_H", GetType(Double))
            .Columns.Add("HR_H", GetType(Integer))
            .Columns.Add("HR2_H", GetType(Integer))
            .Columns.Add("VW_H", GetType(Integer))
            .Columns.Add("QT_H", GetType(Double))
            .Columns.Add("QS_H", GetType(Double))
            .Columns.Add("PAW_H", GetType(Double))
            .Columns.Add("VP", GetType(Integer))
            .Columns.Add("VPls", GetType(Double))
            .Columns.Add("TP_K", GetType(Double))
            .Columns.Add("HRP_K", GetType(Double))
            .Columns.Add("QTP_K", GetType(Double))
            .Columns.Add("TP_H", GetType(Double))
            .Columns.Add("HRP_H", GetType(Double))
            .Columns.Add("QTP_H", GetType(Double))
            .Columns.Add("QTT_K", GetType(Double))
            .Columns.Add("QTT_H", GetType(Double))
            .Columns.Add("F63", GetType(Integer))
            .Columns.Add("F125", GetType(Integer))
            .Columns.Add("F250", GetType(Integer))
            .Columns.Add("F500", GetType(Integer))
            .Columns.Add("F1000", GetType(Integer))
            .Columns.Add("F2000", GetType(Integer))
            .Columns.Add("F4000", GetType(Integer))
            .Columns.Add("F8000", GetType(Integer))
            .Columns.Add("LWA", GetType(Integer))
            .Columns.Add("CODIGO", GetType(String))
            .Columns.Add("TEXTO", GetType(String))
            .Columns.Add("DLLVERSION", GetType(String))
            .Columns.Add("PRECIO", GetType(Double))
            .Columns.Add("PG", GetType(String))
            ' At this point the table holds only columns, so accepting changes just fixes the
            ' schema before the row is created.
            .AcceptChanges()
        End With
        ' Each assignment converts the DTO property to its column's declared type. For example, a
        ' fractional value sent to an Integer column such as VZU or HR_K is converted to an
        ' integer, and a value that cannot convert throws, which this method does not catch.
        Dim r = dataTable.NewRow
        r("GAMA") = o.GAMA
        r("NW") = o.NW
        r("INSTALACION") = o.INSTALACION
        r("ALTURA") = o.ALTURA
        r("CARCASACOLOR") = o.CARCASACOLOR
        r("MONTAJE") = o.MONTAJE
        r("SUJECION") = o.SUJECION
        r("DIFZU") = o.DIFZU
        r("DIFZUCOLOR") = o.DIFZUCOLOR
        r("DIFAB") = o.DIFAB
        r("DIFABCOLOR") = o.DIFABCOLOR
        r("MARCO") = o.MARCO
        r("BOCAPOS") = o.BOCAPOS
        r("BOCADIM") = o.BOCADIM
        r("CNXHIDRAPOS") = o.CNXHIDRAPOS
        r("CNXHIDRAREG") = o.CNXHIDRAREG
        r("CNXELEC") = o.CNXELEC
        r("CONTROL") = o.CONTROL
        r("EVACUACION") = o.EVACUACION
        r("BOMBA") = o.BOMBA
        r("MEDIDAS") = o.MEDIDAS
        r("ALTITUD") = o.ALTITUD
        r("VZU") = o.VZU
        r("VLS") = o.VLS
        r("VOLTIOS") = o.VOLTIOS
        r("CONSUMO") = o.CONSUMO
        r("USO") = o.USO
        r("CALCULOPOR") = o.CALCULOPOR
        r("TW1_K") = o.TW1_K
        r("TW2_K") = o.TW2_K
        r("TR_K") = o.TR_K
        r("TL2_K") = o.TL2_K
        r("HR_K") = o.HR_K
        r("HR2_K") = o.HR2_K
        r("VW_K") = o.VW_K
        r("QT_K") = o.QT_K
        r("QS_K") = o.QS_K
        r("PAW_K") = o.PAW_K
        r("TW1_H") = o.TW1_H
        r("TW2_H") = o.TW2_H
        r("TR_H") = o.TR_H
        r("TL2_H") = o.TL2_H
        r("HR_H") = o.HR_H
        r("HR2_H") = o.HR2_H
        r("VW_H") = o.VW_H
        r("QT_H") = o.QT_H
        r("QS_H") = o.QS_H
        r("PAW_H") = o.PAW_H
        r("VP") = o.VP
        r("VPls") = o.VPls
        r("TP_K") = o.TP_K
        r("HRP_K") = o.HRP_K
        r("QTP_K") = o.QTP_K
        r("TP_H") = o.TP_H
        r("HRP_H") = o.HRP_H
        r("QTP_H") = o.QTP_H
        r("QTT_K") = o.QTT_K
        r("QTT_H") = o.QTT_H
        r("F63") = o.F63
        r("F125") = o.F125
        r("F250") = o.F250
        r("F500") = o.F500
        r("F1000") = o.F1000
        r("F2000") = o.F2000
        r("F4000") = o.F4000
        r("F8000") = o.F8000
        r("LWA") = o.LWA
        r("CODIGO") = o.CODIGO
        r("TEXTO") = o.TEXTO
        r("DLLVERSION") = o.DLLVERSION
        r("PRECIO") = o.PRECIO
        r("PG") = o.PG
        Return r
    End Function
    ''' <summary>
    ''' Changing the installation rebuilds the CNXHIDRAREG choices through InicmbCNXHIDRAREG, so the
    ''' options there depend on the current installation.
    ''' </summary>
    Private Sub cmbInstalacion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbInstalacion.SelectedIndexChanged
        InicmbCNXHIDRAREG()
    End Sub

End Class
