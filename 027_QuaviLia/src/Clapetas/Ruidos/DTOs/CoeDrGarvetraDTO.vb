' Holds the coefficients of one MODELO as XmlSerializer reads them, with each property filled from
' the child element of the same name. V0 to V3 and K0 to K5 are single values. CARCASA and DS each
' hold one value per octave band, from 63 to 8000 Hz. A row of the list in CoesDrGarvetraDTO
' becomes one instance.
Imports System.Xml.Serialization

Namespace Clapetas.Ruidos.DTOs

    Public Class CoeDrGarvetraDTO

        ''' <summary>
        ''' XmlSerializer needs this public parameterless constructor to create each row before it
        ''' sets the properties.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' XmlElement names are matched case-sensitively, so each name must be spelled exactly as
        ''' the element in the XML.
        ''' </summary>
        <XmlElement("MODELO")>
        Public Property MODELO As String
        <XmlElement("V1")>
        Public Property V1 As Double
        <XmlElement("V2")>
        Public Property V2 As Double
        <XmlElement("V3")>
        Public Property V3 As Double
        <XmlElement("V0")>
        Public Property V0 As Double
        <XmlElement("K0")>
        Public Property K0 As Double
        <XmlElement("K1")>
        Public Property K1 As Double
        <XmlElement("K2")>
        Public Property K2 As Double
        <XmlElement("K3")>
        Public Property K3 As Double
        <XmlElement("K4")>
        Public Property K4 As Double

        <XmlElement("K5")>
        Public Property K5 As Double
        ''' <summary>
        ''' The eight CARCASA and eight DS properties follow the same band order as the F63 to F8000
        ''' fields of the spectra.
        ''' </summary>
        <XmlElement("CARCASA63")>
        Public Property CARCASA63 As Double
        <XmlElement("CARCASA125")>
        Public Property CARCASA125 As Double
        <XmlElement("CARCASA250")>
        Public Property CARCASA250 As Double
        <XmlElement("CARCASA500")>
        Public Property CARCASA500 As Double
        <XmlElement("CARCASA1000")>
        Public Property CARCASA1000 As Double
        <XmlElement("CARCASA2000")>
        Public Property CARCASA2000 As Double
        <XmlElement("CARCASA4000")>
        Public Property CARCASA4000 As Double
        <XmlElement("CARCASA8000")>
        Public Property CARCASA8000 As Double
        <XmlElement("DS63")>
        Public Property DS63 As Double
        <XmlElement("DS125")>
        Public Property DS125 As Double
        <XmlElement("DS250")>
        Public Property DS250 As Double
        <XmlElement("DS500")>
        Public Property DS500 As Double
        <XmlElement("DS1000")>
        Public Property DS1000 As Double
        <XmlElement("DS2000")>
        Public Property DS2000 As Double
        <XmlElement("DS4000")>
        Public Property DS4000 As Double
        <XmlElement("DS8000")>
        Public Property DS8000 As Double

    End Class

End Namespace
