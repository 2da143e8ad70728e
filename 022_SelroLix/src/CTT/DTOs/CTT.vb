' Describes rows of CTT data tables that XmlSerializer reads from XML. Each wrapper class binds to
' a root element named dataroot and gathers that table's repeated child elements into one list.
' Each item class takes its values from child elements whose tags are set by XmlElement, and these
' tags can differ in case or spelling from the property names. CttLwaDto has no XML attributes, so
' if it were serialized its element names would simply be its property names.
Imports System.Xml.Serialization

Namespace CTT.DTOs

    ''' <summary>
    ''' Unlike the other items, the eight band values and LWA here are Integer, and this file
    ''' supplies no wrapper class for this type.
    ''' </summary>
    Public Class CttLwaDto
        Public Property Modelo As String
        Public Property Velocidad As Double
        Public Property F63 As Integer
        Public Property F125 As Integer
        Public Property F250 As Integer
        Public Property F500 As Integer
        Public Property F1000 As Integer
        Public Property F2000 As Integer
        Public Property F4000 As Integer
        Public Property F8000 As Integer
        Public Property LWA As Integer
    End Class

    <XmlRoot("dataroot")>
    Public Class CttMotoresDTO(Of T As CttMotorDTO)

        ''' <summary>
        ''' Because XmlElement sits on the list property itself, each tbl_CTT_Motor element directly
        ''' under dataroot becomes one item, with no wrapping list element.
        ''' </summary>
        <XmlElement("tbl_CTT_Motor", GetType(CttMotorDTO))>
        Public Property CttMotoresList() As List(Of CttMotorDTO)
    End Class

    ''' <summary>
    ''' The tags VM0, MV0 and VS0 are upper case while some property names are not, so the XML must
    ''' match the tags. A missing element leaves its Double at 0.
    ''' </summary>
    Public Class CttMotorDTO
        <XmlElement("MODELO")>
        Public Property Modelo As String

        <XmlElement("VM0")>
        Public Property Vm0 As Double
        <XmlElement("VM1")>
        Public Property Vm1 As Double
        <XmlElement("VM2")>
        Public Property Vm2 As Double
        <XmlElement("VM3")>
        Public Property Vm3 As Double

        <XmlElement("MV0")>
        Public Property MV0 As Double
        <XmlElement("MV1")>
        Public Property MV1 As Double
        <XmlElement("MV2")>
        Public Property MV2 As Double
        <XmlElement("MV3")>
        Public Property MV3 As Double
        <XmlElement("MV4")>
        Public Property MV4 As Double

        <XmlElement("VS0")>
        Public Property Vs0 As Double
        <XmlElement("VS1")>
        Public Property Vs1 As Double
        <XmlElement("VS2")>
        Public Property Vs2 As Double
        <XmlElement("VS3")>
        Public Property Vs3 As Double
        <XmlElement("VS4")>
        Public Property Vs4 As Double
    End Class

    <XmlRoot("dataroot")>
    Public Class CttTextosDTO(Of T As CttTextoDTO)

        ''' <summary>
        ''' The element name AireAgua_CTT, not the class name, decides which rows are collected into
        ''' this list.
        ''' </summary>
        <XmlElement("AireAgua_CTT", GetType(CttTextoDTO))>
        Public Property CttTextosList() As List(Of CttTextoDTO)
    End Class

    ''' <summary>
    ''' All four values are read as plain strings, so no numeric conversion can fail for these rows.
    ''' </summary>
    Public Class CttTextoDTO

        <XmlElement("Idioma")>
        Public Property Idioma As String
        <XmlElement("Var")>
        Public Property Var As String
        <XmlElement("Opc")>
        Public Property Opc As String
        <XmlElement("Texto")>
        Public Property Texto As String
    End Class

    <XmlRoot("dataroot")>
    Public Class CttRuidosDTO(Of T As CttRuidoDTO)

        <XmlElement("tbl_CTT_Ruido", GetType(CttRuidoDTO))>
        Public Property CttRuidosList() As List(Of CttRuidoDTO)
    End Class

    ''' <summary>
    ''' The tags F1K, F2K, F4K and F8K differ in form from the F1000 to F8000 names in CttLwaDto,
    ''' and the values here are Double rather than Integer.
    ''' </summary>
    Public Class CttRuidoDTO

        <XmlElement("MODELO")>
        Public Property Modelo As String
        <XmlElement("V")>
        Public Property V As Double
        <XmlElement("F63")>
        Public Property F63 As Double
        <XmlElement("F125")>
        Public Property F125 As Double
        <XmlElement("F250")>
        Public Property F250 As Double
        <XmlElement("F500")>
        Public Property F500 As Double
        <XmlElement("F1K")>
        Public Property F1K As Double
        <XmlElement("F2K")>
        Public Property F2K As Double
        <XmlElement("F4K")>
        Public Property F4K As Double
        <XmlElement("F8K")>
        Public Property F8K As Double
    End Class

    <XmlRoot("dataroot")>
    Public Class CTTTermicosDTO(Of T As CTTTermicoDTO)

        <XmlElement("tbl_CTT_Termico", GetType(CTTTermicoDTO))>
        Public Property CTTTermicosList() As List(Of CTTTermicoDTO)
    End Class

    ''' <summary>
    ''' Q is kept as a String, but Circuitos is an Integer, so a CIRCUITOS text that is not a whole
    ''' number makes deserialization throw.
    ''' </summary>
    Public Class CTTTermicoDTO

        <XmlElement("MODELO")>
        Public Property Modelo As String
        <XmlElement("USO")>
        Public Property Uso As String
        <XmlElement("Q")>
        Public Property Q As String
        <XmlElement("CIRCUITOS")>
        Public Property Circuitos As Integer

        <XmlElement("B0")>
        Public Property B0 As Double
        <XmlElement("N1")>
        Public Property N1 As Double
        <XmlElement("N2")>
        Public Property N2 As Double
        <XmlElement("C1")>
        Public Property C1 As Double
        <XmlElement("C2")>
        Public Property C2 As Double
        <XmlElement("M1")>
        Public Property M1 As Double
        <XmlElement("M2")>
        Public Property M2 As Double
        <XmlElement("R1")>
        Public Property R1 As Double
        <XmlElement("R2")>
        Public Property R2 As Double

        ''' <summary>
        ''' The combined tags are bound by their attribute names, not the property spelling.
        ''' Renaming N1c1 or M1C1 keeps the binding, but changing a tag breaks it.
        ''' </summary>
        <XmlElement("N1C1")>
        Public Property N1c1 As Double
        <XmlElement("N1M1")>
        Public Property N1m1 As Double
        <XmlElement("N1R1")>
        Public Property N1r1 As Double

        <XmlElement("M1C1")>
        Public Property M1C1 As Double
        <XmlElement("C1R1")>
        Public Property C1r1 As Double
        <XmlElement("M1R1")>
        Public Property M1r1 As Double


        <XmlElement("PB0")>
        Public Property Pb0 As Double
        <XmlElement("PN1")>
        Public Property Pn1 As Double
        <XmlElement("PC1")>
        Public Property Pc1 As Double

        <XmlElement("KH")>
        Public Property Kh As Double

        <XmlElement("VWS")>
        Public Property Vws As Double

    End Class
End Namespace
