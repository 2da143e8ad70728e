using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    /// <summary>
    /// Root "dataroot"; each "tbl_IGA_VAR" element maps to one IGAParameterDTO.
    /// </summary>
    [XmlRoot("dataroot")]
    public class IGAParametersDTO : ParametersDTO<IGAParameterDTO>
    {
        private System.Collections.Generic.List<IGAParameterDTO> _ParametersList;

        /// <summary>
        /// Shares its field with ParametersList, so the serializer fills the list the base type
        /// exposes.
        /// </summary>
        [XmlElement("tbl_IGA_VAR", typeof(IGAParameterDTO))]
        public System.Collections.Generic.List<IGAParameterDTO> ParametersXML
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }

        /// <summary>
        /// Null when no "tbl_IGA_VAR" rows were read.
        /// </summary>
        public override System.Collections.Generic.List<IGAParameterDTO> ParametersList
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }
    }

    /// <summary>
    /// Element names include "Ø" and lowercase "a"; XML matching is case-sensitive, so they must
    /// stay exact.
    /// </summary>
    public class IGAParameterDTO : ParameterDTO
    {
        [XmlElement("NW")]
        public string NW { get; set; }

        [XmlElement("ØA")]
        public string ØA { get; set; }

        [XmlElement("ØB")]
        public string ØB { get; set; }

        [XmlElement("ØC")]
        public string ØC { get; set; }

        [XmlElement("K")]
        public string K { get; set; }

        [XmlElement("a")]
        public string a { get; set; }

        [XmlElement("L")]
        public string L { get; set; }
    }
}
