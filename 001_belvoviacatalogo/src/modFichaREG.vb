Option Compare Text

''' <summary>
''' Data sheets of the regulators (frmFichaREGnew, frmFichaREGvra, frmFichaPIANOnew): which box of the
''' sheet shows which column of the calculated row, and in what format.
''' </summary>
Friend Module modFichaREG

    ''' <summary>
    ''' Box name, row column, format. A sheet holds only some of the boxes and a family's row only
    ''' some of the columns; a pair that is missing on either side is skipped.
    ''' </summary>
    Friend ReadOnly camposFicha As String(,) = {
        {"txtProducto", "CODIGO", "{0}"},
        {"txtTexto", "TEXTO", "{0}"},
        {"txtDescripcion", "TEXTO", "{0}"},
        {"txtVZU", "VZU", "{0:#,##0}"},
        {"txtVZUbis", "VZU_bis", "{0:#,##0}"},
        {"txtVS", "VK", "{0:0.00}"},
        {"txtVSbis", "VK_bis", "{0:0.00}"},
        {"txtAPT", "AP", "{0:#0}"},
        {"txtVZUmin", "VZUmin", "{0:#,##0}"},
        {"txtVZUMax", "VZUmax", "{0:#,##0}"},
        {"txtRS", "VK", "{0:0.00}"},
        {"txtCN12", "rVZUnom", "{0:#,##0}"},
        {"txtCNmin", "rVZUmin", "{0:#,##0}"},
        {"txtCNmax", "rVZUmax", "{0:#,##0}"},
        {"txtTPmin", "rTPmin", "{0:#,##0}"},
        {"txtTPmax", "rTPmax", "{0:#,##0}"},
        {"rLWASt", "LWAst", "{0:#0}"},
        {"rLWAAb", "LWAab", "{0:#0}"},
        {"rLPSt", "LPst", "{0:#0}"},
        {"rLPAb", "LPab", "{0:#0}"},
        {"rLwaStBis", "LWAst_bis", "{0:#0}"},
        {"rLwaAbBis", "LWAab_bis", "{0:#0}"},
        {"rLPStBis", "LPst_bis", "{0:#0}"},
        {"rLPAbBis", "LPab_bis", "{0:#0}"},
        {"txtLWAst", "LWAst", "{0:#0}"},
        {"txtLWAab", "LWAab", "{0:#0}"},
        {"txtLWAstbis", "LWAst_bis", "{0:#0}"},
        {"txtLWAabbis", "LWAab_bis", "{0:#0}"},
        {"rAltitud", "Altitud", "{0:#0}"},
        {"rTr", "Traum", "{0:#0.0}"},
        {"rTew", "Tew", "{0:#0.0}"},
        {"rAtw", "Atw", "{0:#0.0}"},
        {"rVw", "Vw", "{0:#0.00}"},
        {"rQk", "Qk", "{0:#,##0}"},
        {"rApw", "Apw", "{0:#0}"},
        {"rApl", "Apl", "{0:#0}"},
        {"rAtwBis", "Atw_bis", "{0:#0.0}"},
        {"rVwBis", "Vw_bis", "{0:#0.00}"},
        {"rQkBis", "Qk_bis", "{0:#,##0}"},
        {"rApwBis", "Apw_bis", "{0:#0}"},
        {"rAplBis", "Apl_bis", "{0:#0}"},
        {"r63St", "F63str", "{0:#0}"},
        {"r63Ab", "F63ab", "{0:#0}"},
        {"r63StBis", "F63str_bis", "{0:#0}"},
        {"r63AbBis", "F63ab_bis", "{0:#0}"},
        {"txt63st", "F63str", "{0:#0}"},
        {"txt63ab", "F63ab", "{0:#0}"},
        {"txt63st_bis", "F63str_bis", "{0:#0}"},
        {"txt63ab_bis", "F63ab_bis", "{0:#0}"},
        {"r63il", "IL63", "{0:#0}"},
        {"r125St", "F125str", "{0:#0}"},
        {"r125Ab", "F125ab", "{0:#0}"},
        {"r125StBis", "F125str_bis", "{0:#0}"},
        {"r125AbBis", "F125ab_bis", "{0:#0}"},
        {"txt125st", "F125str", "{0:#0}"},
        {"txt125ab", "F125ab", "{0:#0}"},
        {"txt125st_bis", "F125str_bis", "{0:#0}"},
        {"txt125ab_bis", "F125ab_bis", "{0:#0}"},
        {"r125il", "IL125", "{0:#0}"},
        {"r250St", "F250str", "{0:#0}"},
        {"r250Ab", "F250ab", "{0:#0}"},
        {"r250StBis", "F250str_bis", "{0:#0}"},
        {"r250AbBis", "F250ab_bis", "{0:#0}"},
        {"txt250st", "F250str", "{0:#0}"},
        {"txt250ab", "F250ab", "{0:#0}"},
        {"txt250st_bis", "F250str_bis", "{0:#0}"},
        {"txt250ab_bis", "F250ab_bis", "{0:#0}"},
        {"r250il", "IL250", "{0:#0}"},
        {"r500St", "F500str", "{0:#0}"},
        {"r500Ab", "F500ab", "{0:#0}"},
        {"r500StBis", "F500str_bis", "{0:#0}"},
        {"r500AbBis", "F500ab_bis", "{0:#0}"},
        {"txt500st", "F500str", "{0:#0}"},
        {"txt500ab", "F500ab", "{0:#0}"},
        {"txt500st_bis", "F500str_bis", "{0:#0}"},
        {"txt500ab_bis", "F500ab_bis", "{0:#0}"},
        {"r500il", "IL500", "{0:#0}"},
        {"r1000St", "F1000str", "{0:#0}"},
        {"r1000Ab", "F1000ab", "{0:#0}"},
        {"r1000StBis", "F1000str_bis", "{0:#0}"},
        {"r1000AbBis", "F1000ab_bis", "{0:#0}"},
        {"txt1000st", "F1000str", "{0:#0}"},
        {"txt1000ab", "F1000ab", "{0:#0}"},
        {"txt1000st_bis", "F1000str_bis", "{0:#0}"},
        {"txt1000ab_bis", "F1000ab_bis", "{0:#0}"},
        {"r1000il", "IL1000", "{0:#0}"},
        {"r2000St", "F2000str", "{0:#0}"},
        {"r2000Ab", "F2000ab", "{0:#0}"},
        {"r2000StBis", "F2000str_bis", "{0:#0}"},
        {"r2000AbBis", "F2000ab_bis", "{0:#0}"},
        {"txt2000st", "F2000str", "{0:#0}"},
        {"txt2000ab", "F2000ab", "{0:#0}"},
        {"txt2000st_bis", "F2000str_bis", "{0:#0}"},
        {"txt2000ab_bis", "F2000ab_bis", "{0:#0}"},
        {"r2000il", "IL2000", "{0:#0}"},
        {"r4000St", "F4000str", "{0:#0}"},
        {"r4000Ab", "F4000ab", "{0:#0}"},
        {"r4000StBis", "F4000str_bis", "{0:#0}"},
        {"r4000AbBis", "F4000ab_bis", "{0:#0}"},
        {"txt4000st", "F4000str", "{0:#0}"},
        {"txt4000ab", "F4000ab", "{0:#0}"},
        {"txt4000st_bis", "F4000str_bis", "{0:#0}"},
        {"txt4000ab_bis", "F4000ab_bis", "{0:#0}"},
        {"r4000il", "IL4000", "{0:#0}"},
        {"r8000St", "F8000str", "{0:#0}"},
        {"r8000Ab", "F8000ab", "{0:#0}"},
        {"r8000StBis", "F8000str_bis", "{0:#0}"},
        {"r8000AbBis", "F8000ab_bis", "{0:#0}"},
        {"txt8000st", "F8000str", "{0:#0}"},
        {"txt8000ab", "F8000ab", "{0:#0}"},
        {"txt8000st_bis", "F8000str_bis", "{0:#0}"},
        {"txt8000ab_bis", "F8000ab_bis", "{0:#0}"},
        {"r8000il", "IL8000", "{0:#0}"}
    }

    ''' <summary>
    ''' Writes the row's values into the sheet's boxes.
    ''' </summary>
    Friend Sub llenaFicha(ByVal ficha As Control, ByVal lin As DataRow)
        ' With no row the sheet is left as it is: every box keeps its earlier text.
        If lin Is Nothing Then Exit Sub
        ' Walks every pair of the table, with GetUpperBound(0) as the last row index. Each pair is
        ' handled on its own, so one column can fill several boxes. For example, TEXTO goes into
        ' both txtTexto and txtDescripcion, and VK into both txtVS and txtRS, whichever of them
        ' the sheet holds.
        For i As Integer = 0 To camposFicha.GetUpperBound(0)
            ' Searching with True also looks inside nested containers such as panels and tabs, so
            ' a box need not sit directly on the sheet. Only the first control found under the
            ' name is written.
            Dim cajas As Control() = ficha.Controls.Find(camposFicha(i, 0), True)
            ' A pair is skipped when the sheet has no box of that name or the row's table has no
            ' such column. This is what lets one table serve every regulator sheet and family,
            ' each holding only some of the boxes and columns.
            If cajas.Length = 0 OrElse Not lin.Table.Columns.Contains(camposFicha(i, 1)) Then Continue For
            ' A null column is skipped rather than formatted, so its box keeps its previous text
            ' instead of being blanked.
            If IsDBNull(lin(camposFicha(i, 1))) Then Continue For
            ' The pair's format string is applied to the raw column value, and the number formats
            ' follow the current culture. For example, VZU 1250 with {0:#,##0} shows as 1,250
            ' under a comma group separator, and VK 2.5 with {0:0.00} shows as 2.50. A value
            ' stored as text is written as it is, because its format specifier is ignored.
            cajas(0).Text = String.Format(camposFicha(i, 2), lin(camposFicha(i, 1)))
        Next
    End Sub

End Module
