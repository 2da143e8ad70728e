' Builds a product code from a DataRow's columns according to its model, and feeds velocity inputs
' through a row-based lookup and calculation. creaCodigo picks which columns appear, and in what
' order, for each model and its "T" variant, then joins them with hyphens. miVelocidad300 uses the
' row as shared state: it writes four values into it, then passes it to buscaVel300 and
' Velocidad300.
Namespace disa
Partial Public Class clsDISA
    Implements IDISA

    Public Function creaCodigo(l As DataRow) As String Implements IDISA.creaCodigo


        ' An unknown Modelo matches no case, so it returns an empty string rather than raising.
        Dim sCodigo = ""


        ' Each case pairs a model with its "T" variant, which share one layout; matching is exact,
        ' so differences in case or spacing give the empty result.
        Select Case l("Modelo").ToString
            Case "DISA-300-H", "DISA-300-HT"
                sCodigo = sCodigo & l("Modelo")
                sCodigo = sCodigo & "-" & l("LAMAS")
                sCodigo = sCodigo & "-" & l("DIFUSOR")
                sCodigo = sCodigo & "-" & l("TOBERAS")
                ' This fixed segment is not read from the row; the 601 layout puts "597" in the
                ' same place.
                sCodigo = sCodigo & "-" & "298"
                sCodigo = sCodigo & "-" & l("LONGITUD")
                sCodigo = sCodigo & "-" & l("LG")
                sCodigo = sCodigo & "-" & l("CARCASA")
                sCodigo = sCodigo & "-" & l("CONAGUA")
                sCodigo = sCodigo & "-" & l("CONAIREPOS")
                sCodigo = sCodigo & "-" & l("CONAIRE")
                sCodigo = sCodigo & "-" & l("DIAMETRO")
                sCodigo = sCodigo & "-" & l("REMATE")


            Case "DISA-601-H", "DISA-601-HT"
                sCodigo = sCodigo & l("Modelo")
                sCodigo = sCodigo & "-" & l("LAMAS")
                sCodigo = sCodigo & "-" & l("DIFUSOR")
                sCodigo = sCodigo & "-" & l("TOBERAS")
                sCodigo = sCodigo & "-" & "597"
                sCodigo = sCodigo & "-" & l("LONGITUD")
                sCodigo = sCodigo & "-" & l("LG")
                sCodigo = sCodigo & "-" & l("CARCASA")
                sCodigo = sCodigo & "-" & l("CONAGUA")
                sCodigo = sCodigo & "-" & l("CONAIREPOS")
                sCodigo = sCodigo & "-" & l("CONAIRE")
                sCodigo = sCodigo & "-" & l("DIAMETRO")
                sCodigo = sCodigo & "-" & l("REMATE")


            ' For example, Modelo "DISA-H-H", TOBERAS 4, LONGITUD 1200, CONAGUA "A", CONAIRE "B"
            ' and DIAMETRO 50 give "DISA-H-H-4-1200-A-B-50".
            Case "DISA-H-H", "DISA-H-HT"
                sCodigo = sCodigo & l("Modelo")
                sCodigo = sCodigo & "-" & l("TOBERAS")
                sCodigo = sCodigo & "-" & l("LONGITUD")
                sCodigo = sCodigo & "-" & l("CONAGUA")
                sCodigo = sCodigo & "-" & l("CONAIRE")
                sCodigo = sCodigo & "-" & l("DIAMETRO")

            Case "DISA-B-H", "DISA-B-HT"
                sCodigo = sCodigo & l("Modelo")
                sCodigo = sCodigo & "-" & l("DIFUSOR")
                sCodigo = sCodigo & "-" & l("TOBERAS")
                sCodigo = sCodigo & "-" & l("LONGITUD")
                sCodigo = sCodigo & "-" & l("LG")
                sCodigo = sCodigo & "-" & l("CARCASA")
                sCodigo = sCodigo & "-" & l("CONAGUA")
                sCodigo = sCodigo & "-" & l("CONAIRE")
                sCodigo = sCodigo & "-" & l("DIAMETRO")

            Case "DISA-360-H", "DISA-360-HT"
                sCodigo = sCodigo & l("Modelo")
                sCodigo = sCodigo & "-" & l("LAMAS")
                sCodigo = sCodigo & "-" & l("DIFUSOR")
                sCodigo = sCodigo & "-" & l("TOBERAS")
                ' NW takes the place that LONGITUD holds in other layouts; this layout has no LG,
                ' CARCASA or REMATE.
                sCodigo = sCodigo & "-" & l("NW")
                sCodigo = sCodigo & "-" & l("CONAGUA")
                sCodigo = sCodigo & "-" & l("CONAIRE")
                sCodigo = sCodigo & "-" & l("DIAMETRO")

            Case "DISA-W-H", "DISA-W-HT"
                sCodigo = sCodigo & l("Modelo")

                ' The tray segment and its hyphen appear only when the value is exactly "KW", so
                ' other codes for this model have one segment fewer.
                If l("BANDEJACONDENSADOS") = "KW" Then
                    sCodigo = sCodigo & "-" & l("BANDEJACONDENSADOS")
                End If

                sCodigo = sCodigo & "-" & l("LAMAS")
                sCodigo = sCodigo & "-" & l("DIFUSOR")
                sCodigo = sCodigo & "-" & l("TOBERAS")
                sCodigo = sCodigo & "-" & l("LONGITUD")
                sCodigo = sCodigo & "-" & l("LG")
                sCodigo = sCodigo & "-" & l("CARCASA")
                sCodigo = sCodigo & "-" & l("CONAGUA")
                sCodigo = sCodigo & "-" & l("CONAIRE")
                sCodigo = sCodigo & "-" & l("DIAMETRO")
                sCodigo = sCodigo & "-" & l("REMATE")


        End Select

        Return sCodigo


    End Function

    Public Sub miVelocidad300(l As DataRow, laX As Double, laY As Double, laLpa As Double, laLsu As Double) Implements IDISA.miVelocidad300

        ' The row is changed in place before the lookup, so buscaVel300 receives these values and
        ' the caller keeps them.
        l("X") = laX
        l("Y") = laY
        l("Lpa") = laLpa
        l("Lsu") = laLsu

        Dim laL = buscaVel300(l)

        ' The calculation needs the lookup's result, so these two calls must run in this order.
        Velocidad300(l, laL)

    End Sub

End Class
End Namespace
