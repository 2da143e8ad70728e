' Handles part of the frmMAKS form: resetting the inlet-level and attenuation band text boxes,
' recomputing two totals whenever an inlet band changes, and showing a silencer row's noise levels
' in the dgRuidos grid. TablaRuidos builds a RUIDOS table from named columns of the row it is
' given. It calls EstiloRuidos to define the grid columns before binding the table. Which rows
' appear depends on the row's DbaRI and DbaStr values.
Option Compare Text

Imports belvovia.controles
Imports belvovia.controles.uHelperFunctions
Imports belvovia.luft.LuftEnums
Imports Belvovia.Products.Catalogo
Imports belvovia.datos.Excepcion

Partial Class frmMAKS
    Inherits controles.frmBaseA
#Region " Código generado por el Diseñador de Windows Forms "
#End Region

#Region " Variables de clase. "
#End Region
#Region "propiedades"
    ''' <summary>
    ''' Puts "0" in the eight inlet band boxes and the three total boxes, and orders the band boxes
    ''' 11011 to 11018 with txtPOI last at 11019. Each band assignment that changes the text raises
    ''' TextChanged. txtRI then recomputes the totals from a mix of new and old values, until all
    ''' eight are zero and it leaves the totals at 0.
    ''' </summary>
    Public Sub clearRI()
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
#Region "niveles de entrada"
    ''' <summary>
    ''' One handler serves all eight inlet band boxes. It rewrites the two totals from whatever the
    ''' eight boxes currently hold.
    ''' </summary>
    Private Sub txtRI(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt63i.TextChanged, txt125i.TextChanged, txt250i.TextChanged, txt500i.TextChanged, _
                                        txt1000i.TextChanged, txt2000i.TextChanged, _
                                        txt4000i.TextChanged, txt8000i.TextChanged
        ' The totals are zeroed before anything else, so that both the all-zero exit and any
        ' failure leave 0 showing rather than a stale total.
        Try
            'Almaceno valores y actualizo el valor global del silenciador de "Entrada"
            txtDBI.Text = 0
            txtDBAI.Text = 0
            ' Each of the eight bands is tested on its own. When all of them are zero the
            ' calculation is skipped.
            If CDbl(txt63i.Text) = 0 AndAlso CDbl(txt125i.Text) = 0 AndAlso CDbl(txt250i.Text) = 0 AndAlso CDbl(txt500i.Text) = 0 AndAlso _
                     CDbl(txt1000i.Text) = 0 AndAlso CDbl(txt2000i.Text) = 0 AndAlso CDbl(txt4000i.Text) = 0 AndAlso CDbl(txt8000i.Text) = 0 Then Exit Sub

            ' calGen.DB and calGen.DBA each take the eight band values in ascending frequency
            ' order, from 63 to 8000.
            txtDBI.Text = calGen.DB(CDbl(txt63i.Text), CDbl(txt125i.Text), CDbl(txt250i.Text), CDbl(txt500i.Text), CDbl(txt1000i.Text), _
                            CDbl(txt2000i.Text), CDbl(txt4000i.Text), CDbl(txt8000i.Text))
            txtDBAI.Text = calGen.DBA(CDbl(txt63i.Text), CDbl(txt125i.Text), CDbl(txt250i.Text), CDbl(txt500i.Text), CDbl(txt1000i.Text), _
                            CDbl(txt2000i.Text), CDbl(txt4000i.Text), CDbl(txt8000i.Text))

        Catch ex As Exception
            ' Any band text CDbl cannot read, such as an empty box while the user is typing, lands
            ' here and resets both totals.
            txtDBI.Text = 0
            txtDBAI.Text = 0
        End Try
    End Sub
#End Region
#End Region
#Region " funciones globales "
    ''' <summary>
    ''' Puts "0" in the eight attenuation band boxes and orders them 12011 to 12018. Unlike clearRI,
    ''' no total boxes are touched.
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
    ''' Rows are added in a fixed order: initial, attenuated, intermediate, flow, final bands, fixed
    ''' per-band values, then final weighted. Only the attenuated row always appears. The flow row
    ''' depends on DbaStr, and the other five depend on c.
    ''' </summary>
    Public Sub TablaRuidos(ByVal miSD As DataRow)
        'Ruidos iniciales posibles
        Dim c = False
        ' c is true only when DbaRI is a positive integer. For example, DbaRI "0" with DbaStr "35"
        ' gives a two-row table: attenuated and flow. A DbaRI holding DBNull or non-integer text
        ' makes CInt throw.
        If CInt(miSD.Item("DbaRI")) > 0 Then
            c = True
            lblRI_r.Text = SacaError("Rinicial", superFrm.textosTB) & " " & miSD.Item("ORIGEN")
        Else
            lblRI_r.Text = ""
        End If

        Dim dtRuidos As DataTable = New DataTable("RUIDOS")
        With dtRuidos
            .Columns.Add("TEXTO", GetType(String))
            .Columns.Add("F63", GetType(String))
            .Columns.Add("F125", GetType(String))
            .Columns.Add("F250", GetType(String))
            .Columns.Add("F500", GetType(String))
            .Columns.Add("F1000", GetType(String))
            .Columns.Add("F2000", GetType(String))
            .Columns.Add("F4000", GetType(String))
            .Columns.Add("F8000", GetType(String))
            .Columns.Add("DB", GetType(String))
            .Columns.Add("DBA", GetType(String))
        End With
        dtRuidos.AcceptChanges()
        Dim miRow As DataRow
        If c Then
            miRow = dtRuidos.NewRow
            miRow("TEXTO") = SacaError("Rinicial", superFrm.textosTB)
            miRow("F63") = miSD.Item("F63RI")
            miRow("F125") = miSD.Item("F125RI")
            miRow("F250") = miSD.Item("F250RI")
            miRow("F500") = miSD.Item("F500RI")
            miRow("F1000") = miSD.Item("F1000RI")
            miRow("F2000") = miSD.Item("F2000RI")
            miRow("F4000") = miSD.Item("F4000RI")
            miRow("F8000") = miSD.Item("F8000RI")
            miRow("DB") = miSD.Item("DbRI")
            miRow("DBA") = miSD.Item("DbaRI")
            dtRuidos.Rows.Add(miRow)
        End If

        'Ruidos atenaudo posibles
        miRow = dtRuidos.NewRow
        miRow("TEXTO") = SacaError("Ratenua", superFrm.textosTB)
        miRow("F63") = miSD.Item("F63")
        miRow("F125") = miSD.Item("F125")
        miRow("F250") = miSD.Item("F250")
        miRow("F500") = miSD.Item("F500")
        miRow("F1000") = miSD.Item("F1000")
        miRow("F2000") = miSD.Item("F2000")
        miRow("F4000") = miSD.Item("F4000")
        miRow("F8000") = miSD.Item("F8000")
        ' The attenuated row shows band values only, so both total cells are blank.
        miRow("DB") = ""
        miRow("DBA") = ""
        dtRuidos.Rows.Add(miRow)

        If c Then
            miRow = dtRuidos.NewRow
            miRow("TEXTO") = SacaError("Rinter", superFrm.textosTB)
            miRow("F63") = miSD.Item("F63RC1")
            miRow("F125") = miSD.Item("F125RC1")
            miRow("F250") = miSD.Item("F250RC1")
            miRow("F500") = miSD.Item("F500RC1")
            miRow("F1000") = miSD.Item("F1000RC1")
            miRow("F2000") = miSD.Item("F2000RC1")
            miRow("F4000") = miSD.Item("F4000RC1")
            miRow("F8000") = miSD.Item("F8000RC1")
            miRow("DB") = miSD.Item("DbRC1")
            miRow("DBA") = miSD.Item("DbaRC1")
            dtRuidos.Rows.Add(miRow)
        End If

        ' Under Option Strict Off this compares the stored text numerically. Column lookup by name
        ' ignores case, so DbaStr finds a column named DBAstr.
        If miSD.Item("DbaStr") > 0 Then
            miRow = dtRuidos.NewRow
            miRow("TEXTO") = SacaError("Rflujo", superFrm.textosTB)
            miRow("F63") = miSD.Item("F63str")
            miRow("F125") = miSD.Item("F125str")
            miRow("F250") = miSD.Item("F250str")
            miRow("F500") = miSD.Item("F500str")
            miRow("F1000") = miSD.Item("F1000str")
            miRow("F2000") = miSD.Item("F2000str")
            miRow("F4000") = miSD.Item("F4000str")
            miRow("F8000") = miSD.Item("F8000str")
            miRow("DB") = miSD.Item("DbStr")
            miRow("DBA") = miSD.Item("DbaStr")
            dtRuidos.Rows.Add(miRow)
        End If
        If c Then
            miRow = dtRuidos.NewRow
            miRow("TEXTO") = SacaError("Rfinal", superFrm.textosTB)
            miRow("F63") = miSD.Item("F63PO")
            miRow("F125") = miSD.Item("F125PO")
            miRow("F250") = miSD.Item("F250PO")
            miRow("F500") = miSD.Item("F500PO")
            miRow("F1000") = miSD.Item("F1000PO")
            miRow("F2000") = miSD.Item("F2000PO")
            miRow("F4000") = miSD.Item("F4000PO")
            miRow("F8000") = miSD.Item("F8000PO")
            miRow("DB") = miSD.Item("DbPO")
            ' The two final rows split the totals. This band row shows only DB, and the weighted
            ' row below shows only DBA.
            miRow("DBA") = ""
            dtRuidos.Rows.Add(miRow)
            miRow = dtRuidos.NewRow
            miRow("TEXTO") = SacaError("RponderadoA", superFrm.textosTB)
            ' These per-band values are literal text and the same in every table; none of them
            ' come from miSD.
            miRow("F63") = "-26.2"
            miRow("F125") = "-16.1"
            miRow("F250") = "-8.6"
            miRow("F500") = "-3.2"
            miRow("F1000") = "0"
            miRow("F2000") = "1.2"
            miRow("F4000") = "1"
            miRow("F8000") = "-1.1"
            miRow("DB") = ""
            miRow("DBA") = ""

            dtRuidos.Rows.Add(miRow)

            miRow = dtRuidos.NewRow
            miRow("TEXTO") = SacaError("Rfinal", superFrm.textosTB)
            miRow("F63") = miSD.Item("F63POa")
            miRow("F125") = miSD.Item("F125POa")
            miRow("F250") = miSD.Item("F250POa")
            miRow("F500") = miSD.Item("F500POa")
            miRow("F1000") = miSD.Item("F1000POa")
            miRow("F2000") = miSD.Item("F2000POa")
            miRow("F4000") = miSD.Item("F4000POa")
            miRow("F8000") = miSD.Item("F8000POa")
            miRow("DB") = ""
            miRow("DBA") = miSD.Item("DbaPO")
            dtRuidos.Rows.Add(miRow)
        End If

        ' The grid columns are defined before DataSource is set. ClearSelection after binding
        ' leaves no row highlighted.
        EstiloRuidos(dgRuidos)

        dgRuidos.DataSource = dtRuidos
        dgRuidos.Invalidate()
        dgRuidos.ClearSelection()
    End Sub
    ''' <summary>
    ''' Rebuilds the grid's columns from scratch on every call. Each miCol gets the grid, the RUIDOS
    ''' column name it shows, a header caption and a width. TEXTO is 160 wide with a localized
    ''' header, and the ten numeric columns are 40 each.
    ''' </summary>
    Public Sub EstiloRuidos(ByRef df As controles.miDGW)
        With df
            .Columns.Clear()
            .colorBelvovia = True
            .miStilo(False, True)
            Dim colTexto As New controles.miCol(df, "TEXTO", SacaError("Rtexto", superFrm.textosTB), 160, True, controles.alin.derecha, "", True, False)
            Dim col63 As New controles.miCol(df, "F63", "f63", 40, False, controles.alin.centro, , True)
            Dim col125 As New controles.miCol(df, "F125", "f125", 40, False, controles.alin.centro, , True)
            Dim col250 As New controles.miCol(df, "F250", "f250", 40, False, controles.alin.centro, , True)
            Dim col500 As New controles.miCol(df, "F500", "f500", 40, False, controles.alin.centro, , True)
            Dim col1000 As New controles.miCol(df, "F1000", "f1k", 40, False, controles.alin.centro, , True)
            Dim col2000 As New controles.miCol(df, "F2000", "f2k", 40, False, controles.alin.centro, , True)
            Dim col4000 As New controles.miCol(df, "F4000", "f4k", 40, False, controles.alin.centro, , True)
            Dim col8000 As New controles.miCol(df, "F8000", "f8k", 40, False, controles.alin.centro, , True)
            Dim colDB As New controles.miCol(df, "DB", "dB", 40, False, controles.alin.centro, , True)
            Dim colDBA As New controles.miCol(df, "DBA", "dB(A)", 40, False, controles.alin.centro, , True)

            ' Runs after all eleven columns exist, whose widths total 160 + 10 × 40 = 560, and
            ' passes the panel width.
            .reCol(pnRuidos.Width)
        End With
    End Sub
#End Region

End Class
