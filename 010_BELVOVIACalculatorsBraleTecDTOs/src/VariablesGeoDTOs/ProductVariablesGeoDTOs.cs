/*
 * Declares many XML-serializable records of the same shape, each holding one geometry variable as
 * two strings, name and value, written as <name> and <value> child elements. The classes differ
 * only in type name. XmlSerializer uses that name for the root element, and in stored XML it alone
 * tells one class's records from another's. Nothing here parses, trims or checks the text: numbers
 * and units stay as written, and any conversion belongs to the code that reads these records.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;

/// <summary>
/// One variable of a product's CAD geometry: its name in the geometry file and its value.
/// </summary>
[Serializable]
public class ALVariableGeoDTO : VariableGeoDTO
{
    /// <summary>
    /// With no ElementName, [XmlElement] names the element after the property's exact spelling,
    /// &lt;name&gt;; renaming the property would stop existing XML from filling it.
    /// </summary>
    [XmlElement]
    public string name { get; set; }
    /// <summary>
    /// Kept as raw text, so "12.5" round-trips unchanged with no culture formatting; when value is
    /// null, the &lt;value&gt; element is left out on write.
    /// </summary>
    [XmlElement]
    public string value { get; set; }
}

/// <summary>
/// Serialized as a root object this writes &lt;AUDIXVariableGeoDTO&gt;, so renaming the class
/// changes the stored format.
/// </summary>
[Serializable]
public class AUDIXVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    /// <summary>
    /// Inside a setter of this class, a bare value means the setter's argument, so this property
    /// has to be reached as this.value there.
    /// </summary>
    [XmlElement]
    public string value { get; set; }
}

/// <summary>
/// XmlSerializer builds instances through the public parameterless constructor the compiler
/// supplies; adding only a constructor with parameters would make the type unusable by it.
/// </summary>
[Serializable]
public class BDAVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

/// <summary>
/// [Serializable] serves runtime formatters; XmlSerializer ignores it and works from the public
/// get/set properties alone.
/// </summary>
[Serializable]
public class BKAENVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

/// <summary>
/// Both properties need a public getter and setter: XmlSerializer leaves out a non-collection
/// property that is missing either.
/// </summary>
[Serializable]
public class BKPENVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class BSGVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

/// <summary>
/// An empty &lt;value /&gt; element reads back as "", while a missing one leaves value null, so
/// readers see both cases.
/// </summary>
[Serializable]
public class BSKRPREUVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

/// <summary>
/// Unknown child elements are skipped on read rather than failing the load, so a misspelled
/// &lt;Value&gt; is silently lost.
/// </summary>
[Serializable]
public class BSKRPRVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class CDDVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

/// <summary>
/// Elements are written in declaration order, name then value, e.g.
/// &lt;name&gt;H&lt;/name&gt;&lt;value&gt;500&lt;/value&gt;.
/// </summary>
[Serializable]
public class COMBIDQJVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class COMBIDSCVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

/// <summary>
/// Where an instance sits in a member typed as VariableGeoDTO, XmlSerializer can write it only if
/// this type is made known to it, such as through XmlInclude or extra types passed to the
/// serializer.
/// </summary>
[Serializable]
public class COMBIPILVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class DAVVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

/// <summary>
/// No check runs in either setter, so empty names, duplicate names across instances and non-numeric
/// values are all kept as given.
/// </summary>
[Serializable]
public class DBBRRVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class DBBVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

/// <summary>
/// Deserializing straight into this type needs the root element &lt;DHVVariableGeoDTO&gt;; any
/// other root name makes XmlSerializer throw InvalidOperationException.
/// </summary>
[Serializable]
public class DHVVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class DOVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

/// <summary>
/// Serialized alone, name "B" with value "600" gives
/// &lt;DQFVariableGeoDTO&gt;&lt;name&gt;B&lt;/name&gt;&lt;value&gt;600&lt;/value&gt;&lt;/DQFVariableGeoDTO&gt;,
/// plus namespace attributes on the root.
/// </summary>
[Serializable]
public class DQFVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class DQJARVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

/// <summary>
/// Element matching is case-sensitive: &lt;Name&gt; or &lt;VALUE&gt; in the input leaves the
/// matching property null.
/// </summary>
[Serializable]
public class DQJFVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class DQJSLCVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

/// <summary>
/// With name null and value "40", only &lt;value&gt;40&lt;/value&gt; is written, and reading it
/// back gives the same null name.
/// </summary>
[Serializable]
public class DQJSLVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class DQJVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

/// <summary>
/// Same shape as the other classes in this file; a change to the pair of properties has to be made
/// in each class separately for their XML to stay alike.
/// </summary>
[Serializable]
public class DSAVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class DSCLVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

/// <summary>
/// A new instance with nothing set serializes to an empty &lt;DSCPLVariableGeoDTO /&gt; root, since
/// both properties start null.
/// </summary>
[Serializable]
public class DSCPLVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class DSCVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

/// <summary>
/// Characters such as &lt; and &amp; in value are escaped on write, e.g. "a&lt;b" is stored as
/// a&amp;lt;b, and restored on read.
/// </summary>
[Serializable]
public class DSCXLSVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class DSCXLVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

/// <summary>
/// Values keep units and decimal marks as the source wrote them; "1,5" stays that string and is not
/// read as a number here.
/// </summary>
[Serializable]
public class DSXLVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class DSXVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

/// <summary>
/// Both properties are mutable, so an instance shared between collections shows a change made
/// through either.
/// </summary>
[Serializable]
public class DSXWVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class FKFVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

/// <summary>
/// Leading and trailing spaces are not trimmed by this class; whatever string is set is the string
/// written.
/// </summary>
[Serializable]
public class FKUVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class FKWVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class HKVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class IBQVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class IBRVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class IDAVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class IGAVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

/// <summary>
/// Serialized alone, name "D" with an empty value gives
/// &lt;IKAVariableGeoDTO&gt;&lt;name&gt;D&lt;/name&gt;&lt;value /&gt;&lt;/IKAVariableGeoDTO&gt;.
/// </summary>
[Serializable]
public class IKAVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class JKVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class KGRRVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class KGVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class LKVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

/// <summary>
/// A property added here becomes one more child element on write, and XML lacking it leaves that
/// property at its default.
/// </summary>
[Serializable]
public class LWDVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class MAKSVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class MWSKVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class PAVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class PIANOVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class PILVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class PUSHVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class QAVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class RSVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class SARQPVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class STVVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class SVAFFVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

/// <summary>
/// Writes the same children as SVAFFVariableGeoDTO, e.g. name "L" with value "1200", so only the
/// root element name separates the two.
/// </summary>
[Serializable]
public class SVAFSVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class TVOVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class VAQSVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class VARSVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class VASVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class VLVVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class VMPQVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class VMPRVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class VPEXVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class VQEXVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class VRAQVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class VRARVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

/// <summary>
/// Setting value to null after it held text makes the next write drop &lt;value&gt; entirely rather
/// than write it empty.
/// </summary>
[Serializable]
public class VREXVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class WDAVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

[Serializable]
public class WGAVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

/// <summary>
/// The root element is written as &lt;_4DEVariableGeoDTO&gt;, which is a valid XML name since it
/// starts with an underscore.
/// </summary>
[Serializable]
public class _4DEVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}

/// <summary>
/// Holds the same two elements as _4DEVariableGeoDTO, yet reading one's XML as the other fails on
/// the root name: &lt;_4DEVariableGeoDTO&gt; read into this type throws InvalidOperationException.
/// </summary>
[Serializable]
public class _4DFVariableGeoDTO : VariableGeoDTO
{
    [XmlElement]
    public string name { get; set; }
    [XmlElement]
    public string value { get; set; }
}
