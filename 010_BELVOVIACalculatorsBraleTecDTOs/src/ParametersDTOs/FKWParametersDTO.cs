using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    /// <summary>
    /// Root "dataroot"; each "tbl_FKW_VAR" element becomes one FKWParameterDTO.
    /// </summary>
    [XmlRoot("dataroot")]
    public class FKWParametersDTO : ParametersDTO<FKWParameterDTO>
    {
        private System.Collections.Generic.List<FKWParameterDTO> _ParametersList;

        /// <summary>
        /// Same backing field as ParametersList.
        /// </summary>
        [XmlElement("tbl_FKW_VAR", typeof(FKWParameterDTO))]
        public System.Collections.Generic.List<FKWParameterDTO> ParametersXML
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }

        /// <summary>
        /// Null when no "tbl_FKW_VAR" rows exist.
        /// </summary>
        public override System.Collections.Generic.List<FKWParameterDTO> ParametersList
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }
    }

    /// <summary>
    /// One FKW row; all values remain the strings read from the XML.
    /// </summary>
    public class FKWParameterDTO : ParameterDTO
    {
        [XmlElement("T")]
        public string T { get; set; }

        [XmlElement("FH")]
        public string FH { get; set; }

        [XmlElement("S")]
        public string S { get; set; }

        [XmlElement("G")]
        public string G { get; set; }

        [XmlElement("SL")]
        public string SL { get; set; }

        [XmlElement("L")]
        public string L { get; set; }

        [XmlElement("H")]
        public string H { get; set; }

        [XmlElement("R")]
        public string R { get; set; }

        [XmlElement("b")]
        public string b { get; set; }
    }
}
