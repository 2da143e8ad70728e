/*
 * Binds a dataroot document of repeated tbl_DQJ_VAR elements to DQJParameterDTO items with ten
 * string values. XmlSerializer fills the list through ParametersXML, and because ParametersList
 * overrides the base property over the same field, generic code sees the loaded items at once.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class DQJParametersDTO:ParametersDTO<DQJParameterDTO>
    {
        private List<DQJParameterDTO> _ParametersList;
        [XmlElement("tbl_DQJ_VAR", typeof(DQJParameterDTO))]
        public List<DQJParameterDTO> ParametersXML
        {
            get=> _ParametersList;
            set => _ParametersList = value;
        }
        public override List<DQJParameterDTO> ParametersList
        {
            get => _ParametersList;
            set => _ParametersList = value;
        }
    }
    /// <summary>
    /// All ten values stay as text, and an element left out of a record gives a null property
    /// rather than an error.
    /// </summary>
    public class DQJParameterDTO : ParameterDTO
    {
        [XmlElement("E")]
        public string E { get; set; }

        [XmlElement("NW")]
        public string NW { get; set; }

        [XmlElement("SD")]
        public string SD { get; set; }

        [XmlElement("SDS5")]
        public string SDS5 { get; set; }

        [XmlElement("KHS")]
        public string KHS { get; set; }

        [XmlElement("DKD")]
        public string DKD { get; set; }

        [XmlElement("LB")]
        public string LB { get; set; }

        [XmlElement("R")]
        public string R { get; set; }

        [XmlElement("T")]
        public string T { get; set; }

        [XmlElement("G")]
        public string G { get; set; }
    }
}
