using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    /// <summary>
    /// Root "dataroot"; each "tbl_LWD_VAR" element is read into one LWDParameterDTO.
    /// </summary>
    [XmlRoot("dataroot")]
    public class LWDParametersDTO : ParametersDTO<LWDParameterDTO>
    {
        private System.Collections.Generic.List<LWDParameterDTO> _ParametersList;

        /// <summary>
        /// Shares its field with ParametersList, so rows deserialized here are reachable through
        /// the base class.
        /// </summary>
        [XmlElement("tbl_LWD_VAR", typeof(LWDParameterDTO))]
        public System.Collections.Generic.List<LWDParameterDTO> ParametersXML
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }

        /// <summary>
        /// Null when no "tbl_LWD_VAR" element exists in the document.
        /// </summary>
        public override System.Collections.Generic.List<LWDParameterDTO> ParametersList
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }
    }

    /// <summary>
    /// One LWD row; element order in the XML need not match this property order, since elements are
    /// matched by name.
    /// </summary>
    public class LWDParameterDTO : ParameterDTO
    {
        /// <summary>
        /// H2 and H2A are separate elements; a row may fill one and leave the other null.
        /// </summary>
        [XmlElement("H2")]
        public string H2 { get; set; }

        [XmlElement("H1")]
        public string H1 { get; set; }

        [XmlElement("KL")]
        public string KL { get; set; }

        [XmlElement("KH")]
        public string KH { get; set; }

        [XmlElement("SD")]
        public string SD { get; set; }

        [XmlElement("NDRG")]
        public string NDRG { get; set; }

        [XmlElement("H1A")]
        public string H1A { get; set; }

        [XmlElement("H2A")]
        public string H2A { get; set; }

        [XmlElement("L2A")]
        public string L2A { get; set; }

        [XmlElement("L1A")]
        public string L1A { get; set; }

        [XmlElement("S")]
        public string S { get; set; }
    }
}
