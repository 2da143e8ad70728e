/*
 * Maps one XML record onto ten string properties. Each property is bound through XmlElement to a
 * child element of the same name, so the record's values come back as raw text to be parsed later.
 */
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    /// <summary>
    /// If a child element is missing from a record, its property stays null after deserialization.
    /// </summary>
    public class AUDIXParameterDTO : ParameterDTO
    {
        [XmlElement("a")]
        public string a { get; set; }

        [XmlElement("KL")]
        public string KL { get; set; }

        [XmlElement("H")]
        public string H { get; set; }

        [XmlElement("KHV")]
        public string KHV { get; set; }

        [XmlElement("S0")]
        public string S0 { get; set; }

        [XmlElement("D0")]
        public string D0 { get; set; }

        [XmlElement("SZA")]
        public string SZA { get; set; }

        [XmlElement("DZA")]
        public string DZA { get; set; }

        [XmlElement("L")]
        public string L { get; set; }

        [XmlElement("N")]
        public string N { get; set; }
    }
}
