/*
 * Holds one row of parameter data as eight string properties, each bound by XmlSerializer to a
 * child element of the same name. The text is kept unparsed, and an element missing from the XML
 * leaves its property null.
 */
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    public class PAParameterDTO : ParameterDTO
    {
        #region Properties

        [XmlElement("H1")]
        public string H1 { get; set; }

        [XmlElement("H2")]
        public string H2 { get; set; }

        [XmlElement("KL")]
        public string KL { get; set; }

        [XmlElement("KH")]
        public string KH { get; set; }

        [XmlElement("SD")]
        public string SD { get; set; }

        [XmlElement("S")]
        public string S { get; set; }

        [XmlElement("L")]
        public string L { get; set; }

        [XmlElement("H")]
        public string H { get; set; }
        #endregion
    }
}
