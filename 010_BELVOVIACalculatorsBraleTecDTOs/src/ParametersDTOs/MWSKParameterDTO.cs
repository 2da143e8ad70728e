/*
 * Holds one row of parameter data as six string properties, each bound to a child element of the
 * same name. The text is not parsed here, and a missing element leaves its property null.
 */
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    public class MWSKParameterDTO : ParameterDTO
    {
        #region Properties

        [XmlElement("B")]
        public string B { get; set; }

        [XmlElement("L")]
        public string L { get; set; }

        [XmlElement("H")]
        public string H { get; set; }

        [XmlElement("D")]
        public string D { get; set; }

        [XmlElement("N")]
        public string N { get; set; }

        [XmlElement("CAD")]
        public string CAD { get; set; }
        #endregion
    }
}
