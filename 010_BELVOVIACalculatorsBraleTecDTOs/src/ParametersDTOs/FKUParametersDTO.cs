using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    /// <summary>
    /// Root "dataroot"; each "tbl_FKU_VAR" element becomes one FKUParameterDTO.
    /// </summary>
    [XmlRoot("dataroot")]
    public class FKUParametersDTO : ParametersDTO<FKUParameterDTO>
    {
        private System.Collections.Generic.List<FKUParameterDTO> _ParametersList;

        /// <summary>
        /// Shares its field with ParametersList, so rows read here show through the base type.
        /// </summary>
        [XmlElement("tbl_FKU_VAR", typeof(FKUParameterDTO))]
        public System.Collections.Generic.List<FKUParameterDTO> ParametersXML
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }

        /// <summary>
        /// Null when the document contains no "tbl_FKU_VAR" elements.
        /// </summary>
        public override System.Collections.Generic.List<FKUParameterDTO> ParametersList
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }
    }

    /// <summary>
    /// One FKU row; same element names as FKF with R listed earlier, and element order does not
    /// affect matching.
    /// </summary>
    public class FKUParameterDTO : ParameterDTO
    {
        [XmlElement("NW")]
        public string NW { get; set; }

        [XmlElement("LB")]
        public string LB { get; set; }

        [XmlElement("E")]
        public string E { get; set; }

        [XmlElement("H")]
        public string H { get; set; }

        [XmlElement("SD")]
        public string SD { get; set; }

        [XmlElement("G")]
        public string G { get; set; }

        [XmlElement("R")]
        public string R { get; set; }

        [XmlElement("A")]
        public string A { get; set; }

        [XmlElement("FH")]
        public string FH { get; set; }

        [XmlElement("SL")]
        public string SL { get; set; }

        [XmlElement("SB")]
        public string SB { get; set; }

        [XmlElement("ST")]
        public string ST { get; set; }

        [XmlElement("b")]
        public string b { get; set; }
    }
}
