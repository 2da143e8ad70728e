using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    /// <summary>
    /// Root "dataroot"; each "tbl_PUSH_VAR" element becomes one PUSHParameterDTO.
    /// </summary>
    [XmlRoot("dataroot")]
    public class PUSHParametersDTO : ParametersDTO<PUSHParameterDTO>
    {
        private System.Collections.Generic.List<PUSHParameterDTO> _ParametersList;

        /// <summary>
        /// Backed by the same field as ParametersList.
        /// </summary>
        [XmlElement("tbl_PUSH_VAR", typeof(PUSHParameterDTO))]
        public System.Collections.Generic.List<PUSHParameterDTO> ParametersXML
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }

        /// <summary>
        /// Null when the document held no "tbl_PUSH_VAR" elements.
        /// </summary>
        public override System.Collections.Generic.List<PUSHParameterDTO> ParametersList
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }
    }

    /// <summary>
    /// Smallest row shape: type code plus NW and L, all as strings.
    /// </summary>
    public class PUSHParameterDTO : ParameterDTO
    {
        [XmlElement("NW")]
        public string NW { get; set; }

        [XmlElement("L")]
        public string L { get; set; }
    }
}
