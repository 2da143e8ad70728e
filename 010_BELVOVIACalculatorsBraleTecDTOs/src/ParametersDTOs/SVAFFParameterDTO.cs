/*
 * Holds one row of parameter data as six string properties, each bound to a child element of the
 * same name. The text is not parsed here, and a missing element leaves its property null.
 */
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    public class SVAFFParameterDTO:ParameterDTO
    {

        #region Properties

        [XmlElement("NW")]
        public string NW { get; set; }

        [XmlElement("DD")]
        public string DD { get; set; }

        [XmlElement("H")]
        public string H { get; set; }

        [XmlElement("A")]
        public string A { get; set; }

        [XmlElement("DA")]
        public string DA { get; set; }

        [XmlElement("DC")]
        public string DC { get; set; }

        #endregion
    }
}
