Namespace calculo
''' <summary>
''' Parte común de las unidades de agua con ventilador cuyas filas de resultado usan los mismos
''' nombres (CttDTO, CULTRASLDTO, NBSDTO): condiciones de agua y aire, batería de frío (_K) y de
''' calor (_H) por regresión, aire primario (VP, TP_, HRP_) y espectro. Las filas se escriben por
''' nombre, por eso d es Object. Sus potencias van en kW, como las muestran las pantallas.
''' </summary>
Public Class clsUnidadAgua
    Public Tw1_K, Tw2_K, Tr_K, Tw1_H, Tw2_H, Tr_H As Double
    Public Hr_K, Vw_K, Hr_H, Vw_H As Integer
    Public Altitud As Double
    Public PorCaudal As Boolean = True

    ''' <summary>
    ''' Batería de frío ("R") o de calor ("C") con las regresiones de total (Q = "T") y sensible
    ''' (Q = "S"). perdida(t, vw) da la pérdida de carga del agua en kPa. Falso si no hay solución.
    ''' </summary>
    Public Function Bateria(d As Object, uso As String, v As Double, tT As Object, tS As Object, perdida As Func(Of Object, Double, Double)) As Boolean
        If tT Is Nothing Then Return False
        Dim calor As Boolean = (uso = "C")
        Dim tw1 As Double = If(calor, Tw1_H, Tw1_K), tr As Double = If(calor, Tr_H, Tr_K)
        Dim hr As Double = If(calor, Hr_H, Hr_K)
        Dim tw2 As Double = If(calor, Tw2_H, Tw2_K), vw As Double = If(calor, Vw_H, Vw_K)
        Dim m As Double = Math.Abs(tw1 - tr)
        Dim qt As Double = clsBateriaAgua.Resuelve(Function(c) clsBateriaAgua.Regresion(tT, v, c, m, hr), tw1, tw2, vw, PorCaudal, calor)
        If qt <= 0 Then Return False
        Dim qs As Double = qt
        If Not calor AndAlso tS IsNot Nothing Then qs = Math.Min(clsBateriaAgua.Regresion(tS, v, vw, m, hr), qt)
        Dim tl2, hr2 As Double
        clsBateriaAgua.AireSalida(tr, hr, qs, qt, v, Altitud, Not calor, tl2, hr2)
        Dim paw As Double = Math.Round(perdida(tT, vw), 1)
        If calor Then
            d.TW1_H = tw1 : d.TW2_H = Math.Round(tw2, 1) : d.TR_H = tr : d.HR_H = CInt(hr) : d.VW_H = CInt(Math.Round(vw))
            d.QT_H = Math.Round(qt / 1000, 2) : d.QS_H = Math.Round(qs / 1000, 2) : d.PAW_H = paw : d.TL2_H = Math.Round(tl2, 1) : d.HR2_H = CInt(hr2)
        Else
            d.TW1_K = tw1 : d.TW2_K = Math.Round(tw2, 1) : d.TR_K = tr : d.HR_K = CInt(hr) : d.VW_K = CInt(Math.Round(vw))
            d.QT_K = Math.Round(qt / 1000, 2) : d.QS_K = Math.Round(qs / 1000, 2) : d.PAW_K = paw : d.TL2_K = Math.Round(tl2, 1) : d.HR2_K = CInt(hr2)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Aire primario de caudal vp (m³/h) a tp: en frío suma ρ·cp·vp·(Tr − Tp) a la total; en
    ''' calor resta lo que cuesta calentarlo hasta la sala.
    ''' </summary>
    Public Sub AirePrimario(d As Object, vp As Double, tp_K As Double, hrp_K As Double, tp_H As Double, hrp_H As Double)
        d.VP = CInt(Math.Round(vp)) : d.VPls = Math.Round(vp / 3.6, 1)
        d.TP_K = tp_K : d.HRP_K = hrp_K : d.TP_H = tp_H : d.HRP_H = hrp_H
        d.QTP_K = If(d.QT_K > 0, Math.Round(clsBateriaAgua.PotenciaAire(vp, tp_K, Tr_K) / 1000, 2), 0)
        d.QTP_H = If(d.QT_H > 0, Math.Round(-clsBateriaAgua.PotenciaAire(vp, tp_H, Tr_H) / 1000, 2), 0)
        d.QTT_K = Math.Round(d.QT_K + d.QTP_K, 2)
        d.QTT_H = Math.Round(d.QT_H + d.QTP_H, 2)
    End Sub

    ''' <summary>Pone el espectro (8 bandas) y su nivel ponderado A.</summary>
    Public Shared Sub Espectro(d As Object, b() As Double)
        Dim g As New clsGeneral
        d.F63 = CInt(Math.Round(b(0))) : d.F125 = CInt(Math.Round(b(1))) : d.F250 = CInt(Math.Round(b(2))) : d.F500 = CInt(Math.Round(b(3)))
        d.F1000 = CInt(Math.Round(b(4))) : d.F2000 = CInt(Math.Round(b(5))) : d.F4000 = CInt(Math.Round(b(6))) : d.F8000 = CInt(Math.Round(b(7)))
        d.LWA = g.DBA(d.F63, d.F125, d.F250, d.F500, d.F1000, d.F2000, d.F4000, d.F8000)
    End Sub
End Class
End Namespace
