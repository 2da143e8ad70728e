/*
 * Reads and writes dataroot XML whose tbl_DQJSLC_VAR children become DQJSLCParameterDTO records of
 * eight string values. The records are held in a single list shared by the XML-mapped
 * ParametersXML and the overriding ParametersList.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class DQJSLCParametersDTO:ParametersDTO<DQJSLCParameterDTO>
    {
        private List<DQJSLCParameterDTO> _ParametersList;
        /// <summary>
        /// The typeof argument fixes the item type for these elements, and the element name must
        /// match the input exactly, including case.
        /// </summary>
        [XmlElement("tbl_DQJSLC_VAR", typeof(DQJSLCParameterDTO))]
        public List<DQJSLCParameterDTO> ParametersXML
        {
            get=> _ParametersList;
            set => _ParametersList = value;
        }
        public override List<DQJSLCParameterDTO> ParametersList
        {
            get => _ParametersList;
            set => _ParametersList = value;
        }
    }
    /// <summary>
    /// Has the same eight element names as DQJSLParameterDTO but is filled only from tbl_DQJSLC_VAR
    /// elements.
    /// </summary>
    public class DQJSLCParameterDTO : ParameterDTO
    {
        [XmlElement("NW")]
        public string NW { get; set; }

        [XmlElement("E")]
        public string E { get; set; }

        [XmlElement("SD")]
        public string SD { get; set; }

        [XmlElement("SDS5")]
        public string SDS5 { get; set; }

        [XmlElement("DKD")]
        public string DKD { get; set; }

        [XmlElement("KHS")]
        public string KHS { get; set; }

        [XmlElement("DA")]
        public string DA { get; set; }

        [XmlElement("PA")]
        public string PA { get; set; }
    }
}
