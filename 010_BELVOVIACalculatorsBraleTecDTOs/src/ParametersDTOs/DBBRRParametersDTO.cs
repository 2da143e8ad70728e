/*
 * Maps tbl_DBBRR_VAR rows under a dataroot root onto DBBRRParameterDTO objects through
 * XmlSerializer; both list properties share one backing field, so the deserialized rows are what
 * ParametersList returns.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class DBBRRParametersDTO : ParametersDTO<DBBRRParameterDTO>
    {
        [XmlElement("tbl_DBBRR_VAR", typeof(DBBRRParameterDTO))]
        public List<DBBRRParameterDTO> ParametersXML { get { return _ParametersList; } set { _ParametersList = value; } }
        private List<DBBRRParameterDTO> _ParametersList;

        public override List<DBBRRParameterDTO> ParametersList { get { return _ParametersList; } set { _ParametersList = value; } }
    }

    public class DBBRRParameterDTO : ParameterDTO
    {
        [XmlElement("NW")]
        public string NW { get; set; }
        [XmlElement("L")]
        public string L { get; set; }
        [XmlElement("L1")]
        public string L1 { get; set; }
        [XmlElement("TS1")]
        public string TS1 { get; set; }
        [XmlElement("TS2")]
        public string TS2 { get; set; }
        [XmlElement("TS3")]
        public string TS3 { get; set; }
        [XmlElement("TS4")]
        public string TS4 { get; set; }
        /// <summary>
        /// Teilig is held as text like every other field here; no conversion to a number or flag is
        /// done in this class.
        /// </summary>
        [XmlElement("Teilig")]
        public string Teilig { get; set; }
    }
}
