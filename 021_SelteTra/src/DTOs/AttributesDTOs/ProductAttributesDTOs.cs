/*
 * Defines an abstract XML-serializable record of three strings, name, value and unit, and seven
 * empty subclasses that carry it under distinct type names. Values and units stay text, with no
 * conversion.
 */
using System;
using System.Xml.Serialization;

namespace SelteTra.DTOs.AttributesDTOs
{
    /// <summary>
    /// One attribute of a water unit: name, value and unit code.
    /// </summary>
    [Serializable]
    public abstract class ProductAttributeDTO : AttributeDTO
    {
        [XmlElement]
        public string name { get; set; }
        [XmlElement]
        public string value { get; set; }
        [XmlElement]
        public string unit { get; set; }
    }

    /// <summary>
    /// XmlSerializer cannot create the abstract base, so deserializing needs a concrete subclass
    /// such as this one, whose root element is &lt;AQSAttributeDTO&gt;.
    /// </summary>
    [Serializable]
    public class AQSAttributeDTO : ProductAttributeDTO { }
    [Serializable]
    public class CNVAAttributeDTO : ProductAttributeDTO { }
    [Serializable]
    public class CNVAttributeDTO : ProductAttributeDTO { }
    [Serializable]
    public class CSLAttributeDTO : ProductAttributeDTO { }
    [Serializable]
    public class CTTAttributeDTO : ProductAttributeDTO { }
    [Serializable]
    public class D601AttributeDTO : ProductAttributeDTO { }
    [Serializable]
    public class NBSAttributeDTO : ProductAttributeDTO { }
}
