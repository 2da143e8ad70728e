using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    /// <summary>
    /// Root "dataroot"; each "tbl_SARQ_VAR" element maps to one SARQParameterDTO.
    /// </summary>
    [XmlRoot("dataroot")]
    public class SARQParametersDTO : ParametersDTO<SARQParameterDTO>
    {
        private System.Collections.Generic.List<SARQParameterDTO> _ParametersList;

        /// <summary>
        /// ParametersXML and ParametersList read and write the same field.
        /// </summary>
        [XmlElement("tbl_SARQ_VAR", typeof(SARQParameterDTO))]
        public System.Collections.Generic.List<SARQParameterDTO> ParametersXML
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }

        /// <summary>
        /// Null when the document contains no "tbl_SARQ_VAR" elements.
        /// </summary>
        public override System.Collections.Generic.List<SARQParameterDTO> ParametersList
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }
    }

    /// <summary>
    /// One SARQ row; all values are strings, and missing elements leave properties null.
    /// </summary>
    public class SARQParameterDTO : ParameterDTO
    {
        [XmlElement("L")]
        public string L { get; set; }

        [XmlElement("H")]
        public string H { get; set; }

        [XmlElement("SD")]
        public string SD { get; set; }

        [XmlElement("KL")]
        public string KL { get; set; }

        [XmlElement("KBS")]
        public string KBS { get; set; }

        [XmlElement("KHS")]
        public string KHS { get; set; }

        [XmlElement("NQ")]
        public string NQ { get; set; }

        [XmlElement("NL")]
        public string NL { get; set; }
    }
}
