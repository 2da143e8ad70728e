' Builds a noise-spectrum table from one data row and shows it in the dgRuidos grid. TablaRuidos
' reads octave-band levels from 63 Hz to 8 kHz, plus dB and dB(A) totals, from several column
' groups of the row. It adds a row for each group, depending on which totals are above zero.
' EstiloRuidos is called first to define the grid columns, and then the table is bound to the
' grid.
Option Compare Text

Imports belvovia.comun
Imports belvovia.controles
Imports Belvovia.Luft.Documentation.API.Models
Imports BELVOVIA.PIM.API.Models


Partial Public Class frmMWSK : Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Row order when DbaRI &gt; 0: initial, attenuation, intermediate, flow (if DbaStr &gt; 0),
    ''' final, weighting, weighted final. Example: DbaRI = 0 and DbaStr = 12 gives only the
    ''' attenuation and flow rows.
    ''' </summary>
    Public Sub TablaRuidos(ByVal miSD As DataRow)
        Dim miRIsup As Boolean = False
        ' DbaRI must hold a number, because CInt of DBNull throws. Its value alone decides whether
        ' the initial, intermediate and final rows are added.
        If CInt(miSD("DbaRI")) > 0 Then
            miRIsup = True
            lblRI_r.Text = SacaError("Rinicial", textosTB) & " " & miSD("ORIGEN")
        Else
            ' The label is cleared so text from an earlier call does not stay visible when this
            ' row has no initial level.
            lblRI_r.Text = ""
        End If

        ' All cells are strings, so numeric source values and blank placeholders can share a
        ' column.
        Dim tbRuidos As New DataTable("RUIDOS")
        tbRuidos.Columns.Add("TEXTO", GetType(System.String))
        tbRuidos.Columns.Add("F63", GetType(System.String))
        tbRuidos.Columns.Add("F125", GetType(System.String))
        tbRuidos.Columns.Add("F250", GetType(System.String))
        tbRuidos.Columns.Add("F500", GetType(System.String))
        tbRuidos.Columns.Add("F1000", GetType(System.String))
        tbRuidos.Columns.Add("F2000", GetType(System.String))
        tbRuidos.Columns.Add("F4000", GetType(System.String))
        tbRuidos.Columns.Add("F8000", GetType(System.String))
        tbRuidos.Columns.Add("DB", GetType(System.String))
        tbRuidos.Columns.Add("DBA", GetType(System.String))
        tbRuidos.AcceptChanges()

        Dim miRu As DataRow
        If miRIsup = True Then
            miRu = tbRuidos.NewRow
            miRu("TEXTO") = SacaError("Rinicial", textosTB)
            miRu("F63") = miSD("F63RI")
            miRu("F125") = miSD("F125RI")
            miRu("F250") = miSD("F250RI")
            miRu("F500") = miSD("F500RI")
            miRu("F1000") = miSD("F1000RI")
            miRu("F2000") = miSD("F2000RI")
            miRu("F4000") = miSD("F4000RI")
            miRu("F8000") = miSD("F8000RI")
            miRu("DB") = miSD("DbRI")
            miRu("DBA") = miSD("DbaRI")
            tbRuidos.Rows.Add(miRu)
        End If

        ' The attenuation row is always added and has no totals, so DB and DBA are left blank.
        miRu = tbRuidos.NewRow
        miRu("TEXTO") = SacaError("Ratenua", textosTB)
        miRu("F63") = miSD("F63")
        miRu("F125") = miSD("F125")
        miRu("F250") = miSD("F250")
        miRu("F500") = miSD("F500")
        miRu("F1000") = miSD("F1000")
        miRu("F2000") = miSD("F2000")
        miRu("F4000") = miSD("F4000")
        miRu("F8000") = miSD("F8000")
        miRu("DB") = ""
        miRu("DBA") = ""
        tbRuidos.Rows.Add(miRu)

        If miRIsup = True Then
            miRu = tbRuidos.NewRow
            miRu("TEXTO") = SacaError("Rinter", textosTB)
            miRu("F63") = miSD("F63RC1")
            miRu("F125") = miSD("F125RC1")
            miRu("F250") = miSD("F250RC1")
            miRu("F500") = miSD("F500RC1")
            miRu("F1000") = miSD("F1000RC1")
            miRu("F2000") = miSD("F2000RC1")
            miRu("F4000") = miSD("F4000RC1")
            miRu("F8000") = miSD("F8000RC1")
            miRu("DB") = miSD("DbRC1")
            miRu("DBA") = miSD("DbaRC1")
            tbRuidos.Rows.Add(miRu)
        End If

        ' The flow-noise row is independent of miRIsup and appears whenever its own A-weighted
        ' total is positive.
        If miSD("DbaStr") > 0 Then
            miRu = tbRuidos.NewRow
            miRu("TEXTO") = SacaError("Rflujo", textosTB)
            miRu("F63") = miSD("F63str")
            miRu("F125") = miSD("F125str")
            miRu("F250") = miSD("F250str")
            miRu("F500") = miSD("F500str")
            miRu("F1000") = miSD("F1000str")
            miRu("F2000") = miSD("F2000str")
            miRu("F4000") = miSD("F4000str")
            miRu("F8000") = miSD("F8000str")
            miRu("DB") = miSD("DbStr")
            miRu("DBA") = miSD("DbaStr")
            tbRuidos.Rows.Add(miRu)
        End If

        ' The final level is shown twice: unweighted with only its dB total, and after the
        ' weighting row, weighted with only its dB(A) total. Both rows share the "Rfinal" label.
        If miRIsup = True Then
            miRu = tbRuidos.NewRow
            miRu("TEXTO") = SacaError("Rfinal", textosTB)
            miRu("F63") = miSD("F63PO")
            miRu("F125") = miSD("F125PO")
            miRu("F250") = miSD("F250PO")
            miRu("F500") = miSD("F500PO")
            miRu("F1000") = miSD("F1000PO")
            miRu("F2000") = miSD("F2000PO")
            miRu("F4000") = miSD("F4000PO")
            miRu("F8000") = miSD("F8000PO")
            miRu("DB") = miSD("DbPO")
            miRu("DBA") = ""
            tbRuidos.Rows.Add(miRu)

            ' These fixed values are the A-weighting corrections for each octave band, shown
            ' between the two final rows.
            miRu = tbRuidos.NewRow
            miRu("TEXTO") = SacaError("RponderadoA", textosTB)
            miRu("F63") = "-26.2"
            miRu("F125") = "-16.1"
            miRu("F250") = "-8.6"
            miRu("F500") = "-3.2"
            miRu("F1000") = "0"
            miRu("F2000") = "1.2"
            miRu("F4000") = "1"
            miRu("F8000") = "-1.1"
            miRu("DB") = ""
            miRu("DBA") = ""
            tbRuidos.Rows.Add(miRu)

            miRu = tbRuidos.NewRow
            miRu("TEXTO") = SacaError("Rfinal", textosTB)
            miRu("F63") = miSD("F63POa")
            miRu("F125") = miSD("F125POa")
            miRu("F250") = miSD("F250POa")
            miRu("F500") = miSD("F500POa")
            miRu("F1000") = miSD("F1000POa")
            miRu("F2000") = miSD("F2000POa")
            miRu("F4000") = miSD("F4000POa")
            miRu("F8000") = miSD("F8000POa")
            miRu("DB") = ""
            miRu("DBA") = miSD("DbaPO")
            tbRuidos.Rows.Add(miRu)
        End If

        ' The grid columns are rebuilt before binding. Their data names must match the columns
        ' added to tbRuidos.
        EstiloRuidos(dgRuidos)
        dgRuidos.DataSource = tbRuidos

        ' The grid is repainted, and the selection is cleared so that no cell appears selected
        ' after the new data is loaded.
        dgRuidos.Invalidate()
        dgRuidos.ClearSelection()
    End Sub
    Public Sub EstiloRuidos(ByRef df As miDGW)
        ' Any earlier columns are removed, so repeated calls do not duplicate them.
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo()


        ' The second argument of each miCol is the DataTable column it shows. The third is the
        ' header, taken from textosTB only for the text column. Only the text column is
        ' left-aligned.
        Dim colTexto As New miCol(df, "TEXTO", SacaError("Rtexto", textosTB), 160, True, alin.izq, "", True)
        Dim colF63 As New miCol(df, "F63", "f63", 40, False, alin.der, "", True)
        Dim colF125 As New miCol(df, "F125", "f125", 40, False, alin.der, "", True)
        Dim colF250 As New miCol(df, "F250", "f250", 40, False, alin.der, "", True)
        Dim colF500 As New miCol(df, "F500", "f500", 40, False, alin.der, "", True)
        Dim colF1000 As New miCol(df, "F1000", "f1k", 40, False, alin.der, "", True)
        Dim colF2000 As New miCol(df, "F2000", "f2k", 40, False, alin.der, "", True)
        Dim colF4000 As New miCol(df, "F4000", "f4k", 40, False, alin.der, "", True)
        Dim colF8000 As New miCol(df, "F8000", "f8k", 40, False, alin.der, "", True)
        Dim colDB As New miCol(df, "DB", "dB", 40, False, alin.der, "", True)
        Dim colDBA As New miCol(df, "DBA", "dB(A)", 40, False, alin.der, "", True)

        ' All columns exist at this point. Their set widths add up to 160 + 10 × 40 = 560, and the
        ' width of pnRuidos is passed in.
        df.reCol(pnRuidos.Width)

    End Sub
End Class
