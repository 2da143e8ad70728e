/*
 * Binds an XML document rooted at dataroot to AL parameter rows: XmlSerializer turns each
 * tbl_AL_VAR child into one ALParameterDTO, kept in document order. ParametersXML and
 * ParametersList share one private field, so rows loaded through either are seen through the
 * other.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class ALParametersDTO : ParametersDTO<ALParameterDTO>
    {
        [XmlElement("tbl_AL_VAR", typeof(ALParameterDTO))]
        public List<ALParameterDTO> ParametersXML { get { return _ParametersList; } set { _ParametersList = value; } }
        private List<ALParameterDTO> _ParametersList;

        public override List<ALParameterDTO> ParametersList { get { return _ParametersList; } set { _ParametersList = value; } }
    }

    public class ALParameterDTO : ParameterDTO
    {
        /// <summary>
        /// Values stay raw strings, and a child element missing from a row leaves its property
        /// null.
        /// </summary>
        [XmlElement("S")]
        public string S { get; set; }
        [XmlElement("SD")]
        public string SD { get; set; }
        [XmlElement("H1")]
        public string H1 { get; set; }
        [XmlElement("KL")]
        public string KL { get; set; }
        [XmlElement("KH")]
        public string KH { get; set; }
        [XmlElement("L")]
        public string L { get; set; }
        [XmlElement("H")]
        public string H { get; set; }
        [XmlElement("H2")]
        public string H2 { get; set; }
        [XmlElement("N")]
        public string N { get; set; }
        [XmlElement("ST")]
        public string ST { get; set; }
    }
}
