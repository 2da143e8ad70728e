using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    /// <summary>
    /// Root "dataroot"; every "tbl_IDA_VAR" element is read into one shared list of
    /// IDAParameterDTO.
    /// </summary>
    [XmlRoot("dataroot")]
    public class IDAParametersDTO : ParametersDTO<IDAParameterDTO>
    {
        private System.Collections.Generic.List<IDAParameterDTO> _ParametersList;

        /// <summary>
        /// ParametersXML and ParametersList share one backing field; replacing either replaces
        /// both.
        /// </summary>
        [XmlElement("tbl_IDA_VAR", typeof(IDAParameterDTO))]
        public System.Collections.Generic.List<IDAParameterDTO> ParametersXML
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }

        /// <summary>
        /// Null when the document contains no "tbl_IDA_VAR" elements.
        /// </summary>
        public override System.Collections.Generic.List<IDAParameterDTO> ParametersList
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }
    }

    /// <summary>
    /// One IDA row; values are kept as raw strings, and a missing element leaves its property null.
    /// </summary>
    public class IDAParameterDTO : ParameterDTO
    {
        [XmlElement("NW")]
        public string NW { get; set; }

        [XmlElement("E")]
        public string E { get; set; }

        [XmlElement("SD")]
        public string SD { get; set; }

        [XmlElement("SDS5")]
        public string SDS5 { get; set; }

        [XmlElement("DKD")]
        public string DKD { get; set; }

        [XmlElement("KHS")]
        public string KHS { get; set; }

        [XmlElement("LB")]
        public string LB { get; set; }
    }
}
