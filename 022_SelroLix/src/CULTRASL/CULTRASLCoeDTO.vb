' Describes one XML record for System.Xml.Serialization: three text keys followed by numeric
' groups, with each property bound to an element of the same name. The class has no behaviour, so
' anything that reads or writes these records depends only on the element names and types declared
' here. Changing an attribute string breaks round-tripping of existing XML, while renaming only
' the property does not.
Namespace CULTRASL
''' <summary>
''' XmlSerializer needs a public parameterless constructor, which the class gets implicitly, so
''' adding a constructor with parameters without also declaring an empty one stops it being
''' serialized.
''' </summary>
Public Class CULTRASLCoeDTO

    <System.Xml.Serialization.XmlElement("GAMA")>
    Public Property GAMA As String

    ''' <summary>
    ''' The element name contains Ñ, so the XML must be written and read with an encoding that keeps
    ''' that character intact, otherwise the element will not match and the property stays Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("TAMAÑO")>
    Public Property TAMAÑO As String

    <System.Xml.Serialization.XmlElement("INSTALACION")>
    Public Property INSTALACION As String

    ''' <summary>
    ''' Double elements absent from the XML deserialize as 0, so a missing value cannot be told
    ''' apart from a stored zero, and text that is not a valid xs:double makes deserialization fail.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("VM3")>
    Public Property VM3 As Double

    <System.Xml.Serialization.XmlElement("VM2")>
    Public Property VM2 As Double

    <System.Xml.Serialization.XmlElement("VM1")>
    Public Property VM1 As Double

    <System.Xml.Serialization.XmlElement("VM0")>
    Public Property VM0 As Double

    ''' <summary>
    ''' This group has five members, VW4 down to VW0, which is one more than the VM group and each F
    ''' group.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("VW4")>
    Public Property VW4 As Double

    <System.Xml.Serialization.XmlElement("VW3")>
    Public Property VW3 As Double

    <System.Xml.Serialization.XmlElement("VW2")>
    Public Property VW2 As Double

    <System.Xml.Serialization.XmlElement("VW1")>
    Public Property VW1 As Double

    <System.Xml.Serialization.XmlElement("VW0")>
    Public Property VW0 As Double

    ''' <summary>
    ''' From here each F prefix repeats the same four members, V3 down to V0, in eight groups from
    ''' F63 to F8000, and every element name stays unique.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("F63V3")>
    Public Property F63V3 As Double

    <System.Xml.Serialization.XmlElement("F63V2")>
    Public Property F63V2 As Double

    <System.Xml.Serialization.XmlElement("F63V1")>
    Public Property F63V1 As Double

    <System.Xml.Serialization.XmlElement("F63V0")>
    Public Property F63V0 As Double

    <System.Xml.Serialization.XmlElement("F125V3")>
    Public Property F125V3 As Double

    <System.Xml.Serialization.XmlElement("F125V2")>
    Public Property F125V2 As Double

    <System.Xml.Serialization.XmlElement("F125V1")>
    Public Property F125V1 As Double

    <System.Xml.Serialization.XmlElement("F125V0")>
    Public Property F125V0 As Double

    <System.Xml.Serialization.XmlElement("F250V3")>
    Public Property F250V3 As Double

    <System.Xml.Serialization.XmlElement("F250V2")>
    Public Property F250V2 As Double

    <System.Xml.Serialization.XmlElement("F250V1")>
    Public Property F250V1 As Double

    <System.Xml.Serialization.XmlElement("F250V0")>
    Public Property F250V0 As Double

    <System.Xml.Serialization.XmlElement("F500V3")>
    Public Property F500V3 As Double

    <System.Xml.Serialization.XmlElement("F500V2")>
    Public Property F500V2 As Double

    <System.Xml.Serialization.XmlElement("F500V1")>
    Public Property F500V1 As Double

    <System.Xml.Serialization.XmlElement("F500V0")>
    Public Property F500V0 As Double

    <System.Xml.Serialization.XmlElement("F1000V3")>
    Public Property F1000V3 As Double

    <System.Xml.Serialization.XmlElement("F1000V2")>
    Public Property F1000V2 As Double

    <System.Xml.Serialization.XmlElement("F1000V1")>
    Public Property F1000V1 As Double

    <System.Xml.Serialization.XmlElement("F1000V0")>
    Public Property F1000V0 As Double

    <System.Xml.Serialization.XmlElement("F2000V3")>
    Public Property F2000V3 As Double

    <System.Xml.Serialization.XmlElement("F2000V2")>
    Public Property F2000V2 As Double

    <System.Xml.Serialization.XmlElement("F2000V1")>
    Public Property F2000V1 As Double

    <System.Xml.Serialization.XmlElement("F2000V0")>
    Public Property F2000V0 As Double

    <System.Xml.Serialization.XmlElement("F4000V3")>
    Public Property F4000V3 As Double

    <System.Xml.Serialization.XmlElement("F4000V2")>
    Public Property F4000V2 As Double

    <System.Xml.Serialization.XmlElement("F4000V1")>
    Public Property F4000V1 As Double

    <System.Xml.Serialization.XmlElement("F4000V0")>
    Public Property F4000V0 As Double

    <System.Xml.Serialization.XmlElement("F8000V3")>
    Public Property F8000V3 As Double

    <System.Xml.Serialization.XmlElement("F8000V2")>
    Public Property F8000V2 As Double

    <System.Xml.Serialization.XmlElement("F8000V1")>
    Public Property F8000V1 As Double

    <System.Xml.Serialization.XmlElement("F8000V0")>
    Public Property F8000V0 As Double

End Class
End Namespace
