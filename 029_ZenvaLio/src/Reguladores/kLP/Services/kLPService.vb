Namespace Reguladores.kLP.Services
''' <summary>
''' Correction from the sound power in the duct (LWA) to the sound pressure in the room (LP): the
''' room term of 8 dB that the calculators use on the other side, plus the end reflection of a duct
''' of diameter nw (mm) at 250 Hz, 10·log10(1 + (c/(π·f·d))²). v is the air speed at the outlet.
''' </summary>
Public Class kLPService
    Implements IkLPService

    Private Const cSonido As Double = 340
    Private Const fRef As Double = 250
    Private Const kSala As Double = 8

    Public Function kLPst(nw As Integer, v As Integer) As Integer Implements IkLPService.kLPst
        If nw <= 0 Then Return CInt(kSala)
        Dim d As Double = nw / 1000
        Dim reflexion As Double = 10 * Math.Log10(1 + Math.Pow(cSonido / (Math.PI * fRef * d), 2))
        Return CInt(Math.Round(kSala + reflexion, 0))
    End Function
End Class
End Namespace
