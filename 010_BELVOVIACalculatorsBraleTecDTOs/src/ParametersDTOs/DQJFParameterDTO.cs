/*
 * Maps a dataroot document of tbl_DQJF_VAR elements to DQJFParameterDTO records with six string
 * values, kept in one list that ParametersXML and ParametersList both read and write.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class DQJFParametersDTO:ParametersDTO<DQJFParameterDTO>
    {
        private List<DQJFParameterDTO> _ParametersList;
        [XmlElement("tbl_DQJF_VAR", typeof(DQJFParameterDTO))]
        public List<DQJFParameterDTO> ParametersXML
        {
            get=> _ParametersList;
            set => _ParametersList = value;
        }
        public override List<DQJFParameterDTO> ParametersList
        {
            get => _ParametersList;
            set => _ParametersList = value;
        }
    }
    public class DQJFParameterDTO : ParameterDTO
    {
        /// <summary>
        /// The element and the property both use the non-ASCII letter Ø, which is valid in XML
        /// names and C# identifiers. The file must be decoded with its declared encoding for this
        /// name to match.
        /// </summary>
        [XmlElement("ØA")]
        public string ØA { get; set; }

        [XmlElement("SD")]
        public string SD { get; set; }

        [XmlElement("KHSS0")]
        public string KHSS0 { get; set; }

        [XmlElement("KHS")]
        public string KHS { get; set; }

        [XmlElement("LB")]
        public string LB { get; set; }

        [XmlElement("NW")]
        public string NW { get; set; }
    }
}
