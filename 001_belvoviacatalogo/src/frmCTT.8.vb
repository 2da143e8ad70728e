' Moves a CTT unit selection between a DataRow and this form's input controls. ObjToRow copies a
' CttDTO into a new row of a new table named CTT. lanzame reads such a row back into the combo and
' text boxes, then runs Calcula, so the column names used in both methods must stay in step.
' Option Compare Text makes the String comparisons in this file ignore case, including the check
' on the calling form's name.
Option Compare Text

Imports belvovia.controles.FuncionesGlobales
Imports SelroLix.CTT.DTOs
Imports System.Windows.Forms

Partial Public Class frmCTT
    Inherits controles.frmBaseA

    ''' <summary>
    ''' Loads a saved project line into the controls and recalculates. The row columns it reads are
    ''' the ones ObjToRow writes. Any exception is caught and its message shown, such as CInt or CDbl on
    ''' an empty or DBNull cell. Controls set before it keep their new values, and Calcula is not
    ''' run.
    ''' </summary>
    Public Sub lanzame(l As DataRow) 'Lanzame
        Try

            ' Only a caller whose Name is frmProyecto triggers the load. For any other caller the
            ' row is ignored and nothing changes. Because of Option Compare Text, a name such as
            ' "FRMPROYECTO" also passes.
            If llamado.Name = "frmProyecto" Then
                ' These combos are set through SelectedValue, so the row text is matched against
                ' the combo's values. cmbAltura is set through its Text instead.
                cmbFamilia.SelectedValue = l("Familia").ToString
                cmbGama.SelectedValue = l("Gama").ToString
                cmbAltura.Text = l("Alto").ToString

                cmbUso.SelectedValue = l("USO").ToString
                txtAltitud.Text = l("ALTITUD").ToString

                ' The selector is set to "vmh" before txtVr is filled because the value loaded is
                ' the VZU column (m³/h), not the rounded percentage VZUtpc.
                cmbVrVar.SelectedValue = "vmh"
                ' The cell goes through ToString and then CInt. A whole number such as 450 shows
                ' as "450", and a fractional string is rounded to the nearest even integer, so
                ' "12.5" gives 12.
                txtVr.Text = Format(CInt(l("VZU").ToString), "#0")

                ' CALCULOPOR is assigned as the raw cell object rather than its text, unlike the
                ' boxes above.
                cmbCalculo.SelectedValue = l("CALCULOPOR")

                ' The _K columns fill the _F boxes and the _H columns fill the _C boxes. "#0.#"
                ' keeps at most one decimal and drops a zero one, so 7.26 shows as "7.3" and 12.0
                ' as "12".
                txtTEW_F.Text = Format(CDbl(l("TW1_K").ToString), "#0.#")
                txtTSW_F.Text = Format(CDbl(l("TW2_K").ToString), "#0.#")
                txtTR_F.Text = Format(CDbl(l("TR_K").ToString), "#0.#")
                ' HR_K and VW_K are Integer columns in ObjToRow, so "#0" shows them without
                ' decimals.
                txtHR_F.Text = Format(CInt(l("HR_K").ToString), "#0")
                txtCW_F.Text = Format(CInt(l("VW_K").ToString), "#0")

                txtTEW_C.Text = Format(CDbl(l("TW1_H").ToString), "#0.#")
                txtTSW_C.Text = Format(CDbl(l("TW2_H").ToString), "#0.#")
                txtTR_C.Text = Format(CDbl(l("TR_H").ToString), "#0.#")
                txtHR_C.Text = Format(CInt(l("HR_H").ToString), "#0")
                txtCW_C.Text = Format(CInt(l("VW_H").ToString), "#0")

                ' The fresh-air volume is always loaded. When VP is 0 the other fresh-air boxes are
                ' not touched, since a zero volume adds no fresh-air load whatever they hold.
                txtVpr.Text = Format(CDbl(l("VP").ToString), "#0.#")
                If l("VP") > 0 Then
                    txtTPR_F.Text = Format(CDbl(l("TP_K").ToString), "#0.#")
                    ' HRP_K is a Double column in ObjToRow but is read here through CInt, so a
                    ' stored 55.5 is shown as "56".
                    txtHRP_F.Text = Format(CInt(l("HRP_K").ToString), "#0")

                    txtTPR_C.Text = Format(CDbl(l("TP_H").ToString), "#0.#")
                    txtHRP_C.Text = Format(CInt(l("HRP_H").ToString), "#0")
                End If

                ' The remaining options are assigned as raw cell objects, in the same order as
                ' their columns in ObjToRow.
                cmbPosicion.SelectedValue = l("Posicion")
                cmbMontaje.SelectedValue = l("Montaje")
                cmbDifZu.SelectedValue = l("DifusorZu")
                cmbDifZuColor.SelectedValue = l("DifusorZuColor")
                cmbDifAb.SelectedValue = l("DifusorAb")
                cmbDifAbColor.SelectedValue = l("DifusorAbColor")
                cmbBocasPos.SelectedValue = l("BocaAirePosicion")
                cmbBocasTipo.SelectedValue = l("BocaAireDiametro")
                cmbPosCnxW.SelectedValue = l("CnxHidraulicaPos")
                cmbCnxElectrica.SelectedValue = l("CnxElectrica")
                cmbControl.SelectedValue = l("Control")
                cmbBandeja.SelectedValue = l("Bandeja")
                cmbFiltro.SelectedValue = l("Filtro")

                ' Calcula runs only after every control has been filled, so it works from the
                ' loaded values rather than a mix of old and new ones. BringToFront first moves
                ' this form to the front.
                Me.BringToFront()
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    Public Function ObjToRow(o As CttDTO) As DataRow

        ' Each call builds a new table, so rows from separate calls never share a table, and the
        ' row schema is defined only here.
        Dim t As New DataTable With {.TableName = "CTT"}
        With t.Columns
            .Add("Familia", GetType(String))
            .Add("Gama", GetType(Integer))
            .Add("Alto", GetType(String))
            .Add("Posicion", GetType(String))
            .Add("Montaje", GetType(String))
            .Add("DifusorZu", GetType(String))
            .Add("DifusorZuColor", GetType(String))
            .Add("DifusorAb", GetType(String))
            .Add("DifusorAbColor", GetType(String))
            .Add("BocaAirePosicion", GetType(String))
            .Add("BocaAireDiametro", GetType(String))
            .Add("CnxHidraulicaPos", GetType(String))
            .Add("CnxElectrica", GetType(String))
            .Add("Control", GetType(String))
            .Add("Bandeja", GetType(String))
            .Add("Filtro", GetType(String))
            ' Altitud, VZU, VZUtpc and VP are Integer columns. When a value is assigned, the
            ' DataRow converts it to the column type and raises an exception if it cannot.
            .Add("Altitud", GetType(Integer))
            .Add("USO", GetType(String))
            .Add("VZU", GetType(Integer))
            .Add("VZUtpc", GetType(Integer))
            .Add("VLS", GetType(Double))
            .Add("Velocidad", GetType(Double))
            .Add("Consumo", GetType(Double))
            .Add("CALCULOPOR", GetType(String))
            .Add("TW1_K", GetType(Double))
            .Add("TW2_K", GetType(Double))
            .Add("TR_K", GetType(Double))
            .Add("TL2_K", GetType(Double))
            .Add("HR_K", GetType(Integer))
            .Add("HR2_K", GetType(Integer))
            .Add("VW_K", GetType(Integer))
            .Add("QT_K", GetType(Double))
            .Add("QS_K", GetType(Double))
            .Add("PAW_K", GetType(Double))
            .Add("TW1_H", GetType(Double))
            .Add("TW2_H", GetType(Double))
            .Add("TR_H", GetType(Double))
            .Add("TL2_H", GetType(Double))
            .Add("HR_H", GetType(Integer))
            .Add("HR2_H", GetType(Integer))
            .Add("VW_H", GetType(Integer))
            .Add("QT_H", GetType(Double))
            .Add("QS_H", GetType(Double))
            .Add("PAW_H", GetType(Double))
            .Add("VP", GetType(Integer))
            .Add("VPls", GetType(Double))
            .Add("TP_K", GetType(Double))
            .Add("HRP_K", GetType(Double))
            .Add("QTP_K", GetType(Double))
            .Add("TP_H", GetType(Double))
            .Add("HRP_H", GetType(Double))
            .Add("QTP_H", GetType(Double))
            .Add("QTT_K", GetType(Double))
            .Add("QTT_H", GetType(Double))
            ' F63 to F8000 and LWA are stored as Integer, one column per value, with no check on
            ' the range.
            .Add("F63", GetType(Integer))
            .Add("F125", GetType(Integer))
            .Add("F250", GetType(Integer))
            .Add("F500", GetType(Integer))
            .Add("F1000", GetType(Integer))
            .Add("F2000", GetType(Integer))
            .Add("F4000", GetType(Integer))
            .Add("F8000", GetType(Integer))
            .Add("LWA", GetType(Integer))
            .Add("CODIGO", GetType(String))
            .Add("TEXTO", GetType(String))
            .Add("DLLVERSION", GetType(String))
            .Add("PRECIO", GetType(Double))
            .Add("PG", GetType(String))

        End With
        ' The table has no rows yet, so AcceptChanges here leaves it unchanged.
        t.AcceptChanges()
        ' NewRow gives a row with this schema but does not add it to t.Rows, so the returned row
        ' is detached. It belongs to t, so Rows.Add on any other table raises an exception.
        Dim fila As DataRow = t.NewRow


        ' Each DTO property is copied to the column of the same name. A new field needs both a
        ' Columns.Add above and a line here, and lanzame only loads it if it reads that column.
        fila("Familia") = o.Familia
        fila("Gama") = o.Gama
        fila("Alto") = o.Alto
        fila("Posicion") = o.Posicion
        fila("Montaje") = o.Montaje
        fila("DifusorZu") = o.DifusorZu
        fila("DifusorZuColor") = o.DifusorZuColor
        fila("DifusorAb") = o.DifusorAb
        fila("DifusorAbColor") = o.DifusorAbColor
        fila("BocaAirePosicion") = o.BocaAirePosicion
        fila("BocaAireDiametro") = o.BocaAireDiametro
        fila("CnxHidraulicaPos") = o.CnxHidraulicaPos
        fila("CnxElectrica") = o.CnxElectrica
        fila("Control") = o.Control
        fila("Bandeja") = o.Bandeja
        fila("Filtro") = o.Filtro

        fila("Altitud") = o.Altitud
        fila("USO") = o.USO
        fila("VZU") = o.VZU
        fila("VZUtpc") = o.VZUtpc
        fila("VLS") = o.VLS
        fila("Velocidad") = o.Velocidad
        fila("Consumo") = o.Consumo
        fila("CALCULOPOR") = o.CALCULOPOR
        fila("TW1_K") = o.TW1_K
        fila("TW2_K") = o.TW2_K
        fila("TR_K") = o.TR_K
        fila("TL2_K") = o.TL2_K
        fila("HR_K") = o.HR_K
        fila("HR2_K") = o.HR2_K
        fila("VW_K") = o.VW_K
        fila("QT_K") = o.QT_K
        fila("QS_K") = o.QS_K
        fila("PAW_K") = o.PAW_K
        fila("TW1_H") = o.TW1_H
        fila("TW2_H") = o.TW2_H
        fila("TR_H") = o.TR_H
        fila("TL2_H") = o.TL2_H
        fila("HR_H") = o.HR_H
        fila("HR2_H") = o.HR2_H
        fila("VW_H") = o.VW_H
        fila("QT_H") = o.QT_H
        fila("QS_H") = o.QS_H
        fila("PAW_H") = o.PAW_H
        ' VP is written as an Integer, and lanzame's VP > 0 test on this cell decides whether the
        ' fresh-air temperature and humidity boxes are loaded.
        fila("VP") = o.VP
        fila("VPls") = o.VPls
        fila("TP_K") = o.TP_K
        fila("HRP_K") = o.HRP_K
        fila("QTP_K") = o.QTP_K
        fila("TP_H") = o.TP_H
        fila("HRP_H") = o.HRP_H
        fila("QTP_H") = o.QTP_H
        fila("QTT_K") = o.QTT_K
        fila("QTT_H") = o.QTT_H
        fila("F63") = o.F63
        fila("F125") = o.F125
        fila("F250") = o.F250
        fila("F500") = o.F500
        fila("F1000") = o.F1000
        fila("F2000") = o.F2000
        fila("F4000") = o.F4000
        fila("F8000") = o.F8000
        fila("LWA") = o.LWA

        fila("CODIGO") = o.CODIGO
        fila("TEXTO") = o.TEXTO
        fila("DLLVERSION") = o.DLLVERSION
        fila("PRECIO") = o.PRECIO
        fila("PG") = o.PG
        ' The row is returned after t goes out of scope, and it stays usable because the row keeps
        ' its own reference to its Table.
        Return fila

    End Function


End Class
