' Maps two XML documents, each under a dataroot root, onto typed rows for XmlSerializer. Each
' repeated tbl_Reguladores_atenuaciones_PIANO element becomes an AtenuacionPianoDTO, and each
' tbl_Reguladores_Modelos_PIANO element becomes a ModeloPianoDTO; both row types carry an Integer
' NW.
Imports System.Xml.Serialization
Namespace Reguladores.RuidosPIANO
<XmlRoot("dataroot")>
Public Class AtenuacionesPianoDTO(Of T As AtenuacionPianoDTO)
    ''' <summary>
    ''' Naming the element on the list puts the rows directly under dataroot with no wrapper
    ''' element. A missing numeric element leaves its property at zero, while non-numeric text there
    ''' makes deserialization throw.
    ''' </summary>
    <XmlElement("tbl_Reguladores_atenuaciones_PIANO", GetType(AtenuacionPianoDTO))>
    Public Property AtenuacionesPianoList As List(Of AtenuacionPianoDTO)
End Class
Public Class AtenuacionPianoDTO
    <XmlElement("NW")>
    Public Property NW As Integer
    <XmlElement("ATENUACION")>
    Public Property ATENUACION As String
    <XmlElement("AIRE")>
    Public Property AIRE As String
    <XmlElement("RUIDO")>
    Public Property RUIDO As String
    <XmlElement("O63")>
    Public Property O63 As Double
    <XmlElement("O125")>
    Public Property O125 As Double
    <XmlElement("O250")>
    Public Property O250 As Double
    <XmlElement("O500")>
    Public Property O500 As Double
    <XmlElement("O1000")>
    Public Property O1000 As Double
    <XmlElement("O2000")>
    Public Property O2000 As Double
    <XmlElement("O4000")>
    Public Property O4000 As Double
    <XmlElement("O8000")>
    Public Property O8000 As Double
    <XmlElement("LWA")>
    Public Property LWA As Double
End Class

<XmlRoot("dataroot")>
Public Class ModelosPianoDTO(Of T As ModeloPianoDTO)
    <XmlElement("tbl_Reguladores_Modelos_PIANO", GetType(ModeloPianoDTO))>
    Public Property CoeRuidoKLpList As List(Of ModeloPianoDTO)
End Class
Public Class ModeloPianoDTO
    <XmlElement("Modelo")>
    Public Property Modelo As String
    <XmlElement("NW")>
    Public Property NW As Integer
    <XmlElement("Area")>
    Public Property Area As Double
    <XmlElement("Regler")>
    Public Property Regler As String
End Class
End Namespace
