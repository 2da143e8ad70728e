using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    /// <summary>
    /// Class prefix is PIL but the rows are read from "tbl_PILSK_VAR" elements under "dataroot".
    /// </summary>
    [XmlRoot("dataroot")]
    public class PILParametersDTO : ParametersDTO<PILParameterDTO>
    {
        private System.Collections.Generic.List<PILParameterDTO> _ParametersList;

        /// <summary>
        /// Renaming this element name stops rows loading, leaving the list null instead of failing.
        /// </summary>
        [XmlElement("tbl_PILSK_VAR", typeof(PILParameterDTO))]
        public System.Collections.Generic.List<PILParameterDTO> ParametersXML
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }

        /// <summary>
        /// Same field as ParametersXML; null when no "tbl_PILSK_VAR" rows were read.
        /// </summary>
        public override System.Collections.Generic.List<PILParameterDTO> ParametersList
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }
    }

    /// <summary>
    /// One PIL row; values stay strings, including the "ØF" element with its non-ASCII name.
    /// </summary>
    public class PILParameterDTO : ParameterDTO
    {
        [XmlElement("NW")]
        public string NW { get; set; }

        [XmlElement("E")]
        public string E { get; set; }

        [XmlElement("KHS")]
        public string KHS { get; set; }

        [XmlElement("SD")]
        public string SD { get; set; }

        [XmlElement("SDS5")]
        public string SDS5 { get; set; }

        [XmlElement("SDRF")]
        public string SDRF { get; set; }

        [XmlElement("DKD")]
        public string DKD { get; set; }

        [XmlElement("R")]
        public string R { get; set; }

        [XmlElement("LB")]
        public string LB { get; set; }

        [XmlElement("ØF")]
        public string ØF { get; set; }
    }
}
