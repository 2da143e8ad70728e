Option Compare Text

''' <summary>
''' The diffuser of the unit (modFiltroDifusor.DifusorFiltro): the chosen diffuser reaches the
''' active line, the data sheet and the totals.
''' </summary>
Partial Public Class frmFKU

    Private difusor As DifusorFiltro

    Private Sub muestraDifusor()
        PasaDifusor(LineaActiva, lActiva)
        difusor.Muestra()
        totales()
    End Sub
End Class
