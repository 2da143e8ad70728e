using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    /// <summary>
    /// Root "dataroot"; each "tbl_IKA_VAR" element becomes one IKAParameterDTO.
    /// </summary>
    [XmlRoot("dataroot")]
    public class IKAParametersDTO : ParametersDTO<IKAParameterDTO>
    {
        private System.Collections.Generic.List<IKAParameterDTO> _ParametersList;

        /// <summary>
        /// Same backing field as ParametersList; both properties always return the same list
        /// instance.
        /// </summary>
        [XmlElement("tbl_IKA_VAR", typeof(IKAParameterDTO))]
        public System.Collections.Generic.List<IKAParameterDTO> ParametersXML
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }

        /// <summary>
        /// Null when the document held no "tbl_IKA_VAR" elements.
        /// </summary>
        public override System.Collections.Generic.List<IKAParameterDTO> ParametersList
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }
    }

    /// <summary>
    /// One IKA row; all values stay strings, and an absent element leaves its property null.
    /// </summary>
    public class IKAParameterDTO : ParameterDTO
    {
        [XmlElement("NW")]
        public string NW { get; set; }

        [XmlElement("H")]
        public string H { get; set; }

        [XmlElement("SD")]
        public string SD { get; set; }

        [XmlElement("K")]
        public string K { get; set; }

        [XmlElement("DD")]
        public string DD { get; set; }

        [XmlElement("L")]
        public string L { get; set; }
    }
}
