using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    /// <summary>
    /// Deserialized from a document whose root element is "dataroot"; each row is one "tbl_DSX_VAR"
    /// element read into the shared list below.
    /// </summary>
    [XmlRoot("dataroot")]
    public class DSXParametersDTO : ParametersDTO<DSXParameterDTO>
    {
        private System.Collections.Generic.List<DSXParameterDTO> _ParametersList;

        /// <summary>
        /// Both this property and ParametersList wrap one field, so rows read here are what callers
        /// see through the base type.
        /// </summary>
        [XmlElement("tbl_DSX_VAR", typeof(DSXParameterDTO))]
        public System.Collections.Generic.List<DSXParameterDTO> ParametersXML
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }

        /// <summary>
        /// Base-class view of the same list; null when the document held no "tbl_DSX_VAR" elements.
        /// </summary>
        public override System.Collections.Generic.List<DSXParameterDTO> ParametersList
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }
    }

    /// <summary>
    /// One DSX row; every value stays a string as read, so callers parse numbers themselves.
    /// </summary>
    public class DSXParameterDTO : ParameterDTO
    {
        [XmlElement("S")]
        public string S { get; set; }

        [XmlElement("L")]
        public string L { get; set; }

        [XmlElement("KH")]
        public string KH { get; set; }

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
