/*
 * Defines many near-identical serializable classes that give product-export attributes their XML
 * form. Each class derives from AttributeDTO and holds the same three string properties: name,
 * value and unit. Each property has a bare [XmlElement], so XmlSerializer writes it as a child
 * element named exactly like the property, in lowercase. Two of these classes holding the same
 * strings produce the same inner markup and differ only in their .NET type. The classes do no
 * validation and set no defaults, so a new instance has all three properties null until someone
 * fills them.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.AttributesDTOs;

/// <summary>
/// One attribute of a product export: name, value and unit code.
/// </summary>
[Serializable]
public class ALAttributeDTO : AttributeDTO
{
    /// <summary>
    /// The element name comes from the property name as written. Renaming this property to Name
    /// would change the output to &lt;Name&gt;, and XML readers, which match element names
    /// case-sensitively, would no longer bind it.
    /// </summary>
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    /// <summary>
    /// This holds a code rather than a printed unit symbol. For example, the HK export fills it
    /// with numeric strings such as 15001 for air flow.
    /// </summary>
    [XmlElement]
    public string unit { get; set; }
}

/// <summary>
/// A null property is left out of the output entirely, because XmlElement's IsNullable is false by
/// default. An empty string instead writes an empty element, which reads back as "" rather than
/// null.
/// </summary>
[Serializable]
public class AUDIXAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class BDAAttributeDTO : AttributeDTO
{
    /// <summary>
    /// On reading, an element missing from the XML leaves this property null, and an element with
    /// any other name is skipped. A misspelt tag is therefore lost without an exception.
    /// </summary>
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

/// <summary>
/// XmlSerializer ignores [Serializable]. It builds the object with the implicit parameterless
/// constructor, so declaring a constructor that takes parameters without also keeping a
/// parameterless one would make these types unusable with XmlSerializer.
/// </summary>
[Serializable]
public class BKAENAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class BKPENAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class BSGAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class BSKRPRAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class BSKRPREUAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class CDDAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

/// <summary>
/// The setters must stay public. XmlSerializer only handles properties that have both a public get
/// and a public set, so a private setter would drop the element from the output.
/// </summary>
[Serializable]
public class COMBIDQJAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class COMBIDSCAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class COMBIPILAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class DAVAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class DBBAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class DBBRRAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class DHVAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

/// <summary>
/// A new class of this kind should copy the three properties exactly. Any difference in a name or
/// its case changes that class's element names in the XML.
/// </summary>
[Serializable]
public class DOAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class DQFAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class DQJARAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class DQJAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class DQJFAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class DQJSLAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class DQJSLCAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class DSAAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class DSCAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class DSCLAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class DSCPLAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class DSCXLAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

/// <summary>
/// When reading, elements are matched by name and not by position, so the order of name, value and
/// unit inside the XML does not change the result.
/// </summary>
[Serializable]
public class DSCXLSAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class DSXAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class DSXLAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class DSXWAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class FKFAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class FKUAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class FKWAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

/// <summary>
/// HKBimService creates three of these for each export: airFlow, pressureDiff and soundLevel, with
/// unit codes 15001, 19001 and 25002. Their values come from ToString() on the data point, and they
/// are serialized inside HKExportDTO's attributes list.
/// </summary>
[Serializable]
public class HKAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    /// <summary>
    /// When written, this string becomes element text with characters such as &lt; and &amp;
    /// escaped, so callers pass the raw text and need no escaping of their own.
    /// </summary>
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class IBQAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class IBRAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class IDAAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class IGAAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class IKAAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class JKAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

/// <summary>
/// When an instance is serialized on its own, its root element is &lt;KGAttributeDTO&gt;, the class
/// name as written, because no XmlRoot attribute sets another name.
/// </summary>
[Serializable]
public class KGAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class KGRRAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class LKAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class LWDAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class MAKSAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class MINODSAAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class MINODSXAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class MINOPABAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

/// <summary>
/// All three members are immutable strings. Two instances that share the same string references
/// therefore cannot change each other through them.
/// </summary>
[Serializable]
public class MWSKAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class PAAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class PIANOAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class PILAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class PUSHAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class QAAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class RSAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class SARQPAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

/// <summary>
/// On deserialization, an instance is created first and each property is then set as its element is
/// read. A property whose element never appears keeps its initial null.
/// </summary>
[Serializable]
public class STVAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class SVAFFAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class SVAFSAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class TVOAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class VAQSAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class VARSAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class VASAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class VLVAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

/// <summary>
/// Because the members are strings, reading never fails on their content. A non-numeric value or an
/// unknown unit code is stored as it stands, and any parsing error shows up only where the text is
/// later converted.
/// </summary>
[Serializable]
public class VMPQAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class VMPRAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class VPEXAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class VQEXAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class VRAQAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class VRARAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class VREXAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class WDAAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class WGAAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

/// <summary>
/// When serialized as the root object, this instance's element is &lt;_4DEAttributeDTO&gt;, the
/// class name as it stands, because no XmlRoot attribute is set.
/// </summary>
[Serializable]
public class _4DEAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    [XmlElement]
    public string unit { get; set; }
}

[Serializable]
public class _4DFAttributeDTO : AttributeDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
    /// <summary>
    /// Any string is accepted here. Nothing in these classes checks the code against a list or
    /// checks the value against the unit.
    /// </summary>
    [XmlElement]
    public string unit { get; set; }
}
