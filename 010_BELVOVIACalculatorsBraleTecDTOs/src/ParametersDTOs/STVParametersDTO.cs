using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    /// <summary>
    /// Root "dataroot"; each "tbl_STV_VAR" element becomes one STVParameterDTO.
    /// </summary>
    [XmlRoot("dataroot")]
    public class STVParametersDTO : ParametersDTO<STVParameterDTO>
    {
        private System.Collections.Generic.List<STVParameterDTO> _ParametersList;

        /// <summary>
        /// Shares its backing field with ParametersList, so deserialized rows are visible through
        /// the base type.
        /// </summary>
        [XmlElement("tbl_STV_VAR", typeof(STVParameterDTO))]
        public System.Collections.Generic.List<STVParameterDTO> ParametersXML
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }

        /// <summary>
        /// Null when no "tbl_STV_VAR" element was present.
        /// </summary>
        public override System.Collections.Generic.List<STVParameterDTO> ParametersList
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }
    }

    /// <summary>
    /// Names such as "dA" and "dD1" are matched case-sensitively against the XML elements.
    /// </summary>
    public class STVParameterDTO : ParameterDTO
    {
        /// <summary>
        /// Lowercase "d" prefix is part of the element name and must match the export exactly.
        /// </summary>
        [XmlElement("dA")]
        public string dA { get; set; }

        [XmlElement("T")]
        public string T { get; set; }

        [XmlElement("H")]
        public string H { get; set; }

        [XmlElement("dC")]
        public string dC { get; set; }

        [XmlElement("dB")]
        public string dB { get; set; }

        [XmlElement("dD1")]
        public string dD1 { get; set; }

        [XmlElement("dD2")]
        public string dD2 { get; set; }

        [XmlElement("H2")]
        public string H2 { get; set; }

        [XmlElement("A")]
        public string A { get; set; }

        [XmlElement("dRD")]
        public string dRD { get; set; }
    }
}
