using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    /// <summary>
    /// Root element "dataroot"; each "tbl_DSXW_VAR" element becomes one DSXWParameterDTO in the
    /// shared list.
    /// </summary>
    [XmlRoot("dataroot")]
    public class DSXWParametersDTO : ParametersDTO<DSXWParameterDTO>
    {
        private System.Collections.Generic.List<DSXWParameterDTO> _ParametersList;

        /// <summary>
        /// Setting this or ParametersList replaces the same field, so the two never hold different
        /// lists.
        /// </summary>
        [XmlElement("tbl_DSXW_VAR", typeof(DSXWParameterDTO))]
        public System.Collections.Generic.List<DSXWParameterDTO> ParametersXML
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }

        /// <summary>
        /// Same list as ParametersXML; stays null when no "tbl_DSXW_VAR" element is present.
        /// </summary>
        public override System.Collections.Generic.List<DSXWParameterDTO> ParametersList
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }
    }

    /// <summary>
    /// One DSXW row; it has H where the DSX row has KH, otherwise the element names match.
    /// </summary>
    public class DSXWParameterDTO : ParameterDTO
    {
        [XmlElement("S")]
        public string S { get; set; }

        [XmlElement("L")]
        public string L { get; set; }

        [XmlElement("H")]
        public string H { get; set; }

        [XmlElement("KB")]
        public string KB { get; set; }

        [XmlElement("KHV")]
        public string KHV { get; set; }

        [XmlElement("SD")]
        public string SD { get; set; }

        [XmlElement("KL")]
        public string KL { get; set; }

        [XmlElement("A")]
        public string A { get; set; }
    }
}
