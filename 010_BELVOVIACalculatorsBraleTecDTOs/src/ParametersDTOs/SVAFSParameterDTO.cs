/*
 * Holds one row of parameter data as four string properties bound to child elements of the same
 * name; a missing element leaves its property null.
 */
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    public class SVAFSParameterDTO : ParameterDTO
    {
        #region Properties

        [XmlElement("NW")]
        public string NW { get; set; }

        [XmlElement("DD")]
        public string DD { get; set; }

        [XmlElement("DA")]
        public string DA { get; set; }

        [XmlElement("L")]
        public string L { get; set; }

        #endregion
    }
}
