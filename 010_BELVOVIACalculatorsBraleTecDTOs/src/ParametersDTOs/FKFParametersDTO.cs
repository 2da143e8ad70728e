using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    /// <summary>
    /// Root "dataroot"; each "tbl_FKF_VAR" element becomes one FKFParameterDTO.
    /// </summary>
    [XmlRoot("dataroot")]
    public class FKFParametersDTO : ParametersDTO<FKFParameterDTO>
    {
        private System.Collections.Generic.List<FKFParameterDTO> _ParametersList;

        /// <summary>
        /// Same backing field as ParametersList; both properties return the same list.
        /// </summary>
        [XmlElement("tbl_FKF_VAR", typeof(FKFParameterDTO))]
        public System.Collections.Generic.List<FKFParameterDTO> ParametersXML
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }

        /// <summary>
        /// Null when no "tbl_FKF_VAR" rows were read.
        /// </summary>
        public override System.Collections.Generic.List<FKFParameterDTO> ParametersList
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }
    }

    /// <summary>
    /// One FKF row; it holds the same element names as FKUParameterDTO, but the two types never
    /// compare equal.
    /// </summary>
    public class FKFParameterDTO : ParameterDTO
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

        [XmlElement("A")]
        public string A { get; set; }

        [XmlElement("FH")]
        public string FH { get; set; }

        [XmlElement("R")]
        public string R { get; set; }

        [XmlElement("SL")]
        public string SL { get; set; }

        [XmlElement("SB")]
        public string SB { get; set; }

        [XmlElement("ST")]
        public string ST { get; set; }

        /// <summary>
        /// Lowercase "b" is matched case-sensitively and is its own element.
        /// </summary>
        [XmlElement("b")]
        public string b { get; set; }
    }
}
