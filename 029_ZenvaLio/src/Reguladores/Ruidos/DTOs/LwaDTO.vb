' Stores eight integer band levels and combines them into one total each time Lw or Lwa is read.
' Nothing is cached, so changing a band changes both totals.
Imports System.Xml.Serialization

Namespace Reguladores.Ruidos.DTOs
'Espectro de potencia acústica
    Public Class LwaDTO
    Public Property Id As String
    Public Property Descripcion As String
    Public Property F63 As Integer
    Public Property F125 As Integer
    Public Property F250 As Integer
    Public Property F500 As Integer
    Public Property F1000 As Integer
    Public Property F2000 As Integer
    Public Property F4000 As Integer
    Public Property F8000 As Integer

    ''' <summary>
    ''' Adds the bands as energies, 10·log10 of the sum of 10^(L/10), then rounds to a whole number.
    ''' With every band at 0 the sum is 8, which gives 9.03 and rounds to 9. In VB, / on integers
    ''' yields Double, so no band is truncated.
    ''' </summary>
    Public ReadOnly Property Lw As Integer
        Get
            Return Math.Round(10 * Math.Log10(
                Math.Pow(10, (F63) / 10) +
                Math.Pow(10, (F125) / 10) +
                Math.Pow(10, (F250) / 10) +
                Math.Pow(10, (F500) / 10) +
                Math.Pow(10, (F1000) / 10) +
                Math.Pow(10, (F2000) / 10) +
                Math.Pow(10, (F4000) / 10) +
                Math.Pow(10, (F8000) / 10)), 0)
        End Get
    End Property
    ''' <summary>
    ''' Uses the same sum as Lw, but each band is first shifted by its own offset from
    ''' calculo.clsGeneral.
    ''' </summary>
    Public ReadOnly Property Lwa As Integer
        Get
            Return Math.Round(10 * Math.Log10(
                Math.Pow(10, (F63 + calculo.clsGeneral.fp63) / 10) +
                Math.Pow(10, (F125 + calculo.clsGeneral.fp125) / 10) +
                Math.Pow(10, (F250 + calculo.clsGeneral.fp250) / 10) +
                Math.Pow(10, (F500 + calculo.clsGeneral.fp500) / 10) +
                Math.Pow(10, (F1000 + calculo.clsGeneral.fp1000) / 10) +
                Math.Pow(10, (F2000 + calculo.clsGeneral.fp2000) / 10) +
                Math.Pow(10, (F4000 + calculo.clsGeneral.fp4000) / 10) +
                Math.Pow(10, (F8000 + calculo.clsGeneral.fp8000) / 10)), 0)
        End Get
    End Property
End Class
End Namespace
