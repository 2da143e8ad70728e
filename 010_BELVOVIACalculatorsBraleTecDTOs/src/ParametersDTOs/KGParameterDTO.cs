/*
 * Holds one row of parameter data as ten string properties, each bound by XmlSerializer to a child
 * element whose name matches the property. The values are kept as raw text with no parsing or
 * checks here. An element missing from the XML leaves its property null.
 */
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    public class KGParameterDTO : ParameterDTO
    {
        #region XML-Elements

        [XmlElement("ST")]
        public string ST { get; set; }

        [XmlElement("SD")]
        public string SD { get; set; }

        [XmlElement("KL")]
        public string KL { get; set; }

        [XmlElement("H1")]
        public string H1 { get; set; }

        [XmlElement("KH")]
        public string KH { get; set; }

        [XmlElement("L")]
        public string L { get; set; }

        [XmlElement("H")]
        public string H { get; set; }

        [XmlElement("H2")]
        public string H2 { get; set; }

        [XmlElement("N")]
        public string N { get; set; }

        [XmlElement("S")]
        public string S { get; set; }

        #endregion
    }
}
