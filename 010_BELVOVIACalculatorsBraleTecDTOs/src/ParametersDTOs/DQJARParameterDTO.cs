/*
 * Turns a dataroot document of repeated tbl_DQJARSK_VAR elements into DQJARParameterDTO records
 * carrying eight string values, and back again. The one private list is exposed twice, so the XML
 * mapping and generic base-class code work on the same items.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class DQJARParametersDTO:ParametersDTO<DQJARParameterDTO>
    {
        private List<DQJARParameterDTO> _ParametersList;
        /// <summary>
        /// Replacing the list through either property also replaces it for the other, since neither
        /// property copies the list.
        /// </summary>
        [XmlElement("tbl_DQJARSK_VAR", typeof(DQJARParameterDTO))]
        public List<DQJARParameterDTO> ParametersXML
        {
            get=> _ParametersList;
            set => _ParametersList = value;
        }
        public override List<DQJARParameterDTO> ParametersList
        {
            get => _ParametersList;
            set => _ParametersList = value;
        }
    }
    public class DQJARParameterDTO : ParameterDTO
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

        [XmlElement("DKD")]
        public string DKD { get; set; }

        [XmlElement("F")]
        public string F { get; set; }

        [XmlElement("K")]
        public string K { get; set; }
    }
}
