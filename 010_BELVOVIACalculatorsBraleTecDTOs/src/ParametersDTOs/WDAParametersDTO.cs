using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    /// <summary>
    /// Root "dataroot"; each "tbl_WDA_VAR" element is read into one WDAParameterDTO.
    /// </summary>
    [XmlRoot("dataroot")]
    public class WDAParametersDTO : ParametersDTO<WDAParameterDTO>
    {
        private System.Collections.Generic.List<WDAParameterDTO> _ParametersList;

        /// <summary>
        /// Shares its field with ParametersList, so replacing either swaps the list for both.
        /// </summary>
        [XmlElement("tbl_WDA_VAR", typeof(WDAParameterDTO))]
        public System.Collections.Generic.List<WDAParameterDTO> ParametersXML
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }

        /// <summary>
        /// Null when no "tbl_WDA_VAR" element is present.
        /// </summary>
        public override System.Collections.Generic.List<WDAParameterDTO> ParametersList
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }
    }

    /// <summary>
    /// Widest row shape; values stay strings, and any element absent from a row leaves its property
    /// null.
    /// </summary>
    public class WDAParameterDTO : ParameterDTO
    {
        /// <summary>
        /// Several pairs differ only by case or suffix, such as "H" and "HB", or "ØD", "ØD1" and
        /// "ØD2"; each maps to its own element.
        /// </summary>
        [XmlElement("NW")]
        public string NW { get; set; }

        [XmlElement("ØD")]
        public string ØD { get; set; }

        [XmlElement("L")]
        public string L { get; set; }

        /// <summary>
        /// Lowercase "t", "a" and "b" are separate elements from any uppercase names.
        /// </summary>
        [XmlElement("t")]
        public string t { get; set; }

        [XmlElement("a")]
        public string a { get; set; }

        [XmlElement("ØA")]
        public string ØA { get; set; }

        [XmlElement("ØF")]
        public string ØF { get; set; }

        [XmlElement("ØG")]
        public string ØG { get; set; }

        [XmlElement("L1")]
        public string L1 { get; set; }

        [XmlElement("J1")]
        public string J1 { get; set; }

        [XmlElement("ØD1")]
        public string ØD1 { get; set; }

        [XmlElement("H")]
        public string H { get; set; }

        [XmlElement("HB")]
        public string HB { get; set; }

        [XmlElement("H1")]
        public string H1 { get; set; }

        [XmlElement("H2")]
        public string H2 { get; set; }

        [XmlElement("P")]
        public string P { get; set; }

        [XmlElement("M")]
        public string M { get; set; }

        [XmlElement("HN")]
        public string HN { get; set; }

        [XmlElement("b")]
        public string b { get; set; }

        [XmlElement("ØD2")]
        public string ØD2 { get; set; }

        [XmlElement("TM")]
        public string TM { get; set; }

        [XmlElement("N1")]
        public string N1 { get; set; }

        [XmlElement("ØC")]
        public string ØC { get; set; }

        [XmlElement("P1")]
        public string P1 { get; set; }
    }
}
