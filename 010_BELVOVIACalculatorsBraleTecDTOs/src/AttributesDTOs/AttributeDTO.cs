/*
 * Gives each attribute DTO instance its own fresh GUID string, serialized as an XML element.
 */
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.AttributesDTOs
{
    public abstract class AttributeDTO
    {
        [XmlElement]
        public string guid = System.Guid.NewGuid().ToString();
    }
}
