/*
 * Holds one row of parameter data as nine string properties, each bound by XmlSerializer to a
 * child element whose name matches the property. The values stay raw text with no checks. An
 * element missing from the XML leaves its property null.
 */
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    public class KGRRParameterDTO : ParameterDTO
    {
        #region XML-Elements

        [XmlElement("L")]
        public string L { get; set; }

        [XmlElement("H")]
        public string H { get; set; }

        [XmlElement("NW")]
        public string NW { get; set; }

        [XmlElement("L1")]
        public string L1 { get; set; }

        [XmlElement("N")]
        public string N { get; set; }

        [XmlElement("S")]
        public string S { get; set; }

        [XmlElement("GL")]
        public string GL { get; set; }

        [XmlElement("GL1")]
        public string GL1 { get; set; }

        [XmlElement("T")]
        public string T { get; set; }


        #endregion
    }
}
