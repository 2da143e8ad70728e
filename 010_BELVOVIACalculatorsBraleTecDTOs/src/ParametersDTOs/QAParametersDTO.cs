using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    /// <summary>
    /// Root "dataroot"; each "tbl_QA_VAR" element is read into one QAParameterDTO.
    /// </summary>
    [XmlRoot("dataroot")]
    public class QAParametersDTO : ParametersDTO<QAParameterDTO>
    {
        private System.Collections.Generic.List<QAParameterDTO> _ParametersList;

        /// <summary>
        /// Shares its field with ParametersList, so both always expose the same list.
        /// </summary>
        [XmlElement("tbl_QA_VAR", typeof(QAParameterDTO))]
        public System.Collections.Generic.List<QAParameterDTO> ParametersXML
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }

        /// <summary>
        /// Null when no "tbl_QA_VAR" rows exist.
        /// </summary>
        public override System.Collections.Generic.List<QAParameterDTO> ParametersList
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }
    }

    /// <summary>
    /// One QA row; TEILIG is kept as read, with no conversion to a flag or number.
    /// </summary>
    public class QAParameterDTO : ParameterDTO
    {
        [XmlElement("L")]
        public string L { get; set; }

        [XmlElement("T")]
        public string T { get; set; }

        [XmlElement("SD")]
        public string SD { get; set; }

        [XmlElement("DD")]
        public string DD { get; set; }

        [XmlElement("TEILIG")]
        public string TEILIG { get; set; }
    }
}
