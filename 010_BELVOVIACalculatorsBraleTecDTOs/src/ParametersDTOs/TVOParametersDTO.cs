using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    /// <summary>
    /// Root "dataroot"; each "tbl_TVO_VAR" element becomes one TVOParameterDTO.
    /// </summary>
    [XmlRoot("dataroot")]
    public class TVOParametersDTO : ParametersDTO<TVOParameterDTO>
    {
        private System.Collections.Generic.List<TVOParameterDTO> _ParametersList;

        /// <summary>
        /// Same backing field as ParametersList.
        /// </summary>
        [XmlElement("tbl_TVO_VAR", typeof(TVOParameterDTO))]
        public System.Collections.Generic.List<TVOParameterDTO> ParametersXML
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }

        /// <summary>
        /// Null when the document held no "tbl_TVO_VAR" rows.
        /// </summary>
        public override System.Collections.Generic.List<TVOParameterDTO> ParametersList
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }
    }

    /// <summary>
    /// Both "dD" and "D" exist; they are different elements because matching is case-sensitive.
    /// </summary>
    public class TVOParameterDTO : ParameterDTO
    {
        [XmlElement("dC")]
        public string dC { get; set; }

        [XmlElement("dB")]
        public string dB { get; set; }

        [XmlElement("dD")]
        public string dD { get; set; }

        [XmlElement("dA")]
        public string dA { get; set; }

        [XmlElement("D")]
        public string D { get; set; }

        [XmlElement("dRD")]
        public string dRD { get; set; }
    }
}
