/*
 * Maps a dataroot document of repeated tbl_DQJSL_VAR elements onto DQJSLParameterDTO records with
 * eight string values. ParametersXML drives serialization and ParametersList serves the generic
 * base, both over one field.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class DQJSLParametersDTO:ParametersDTO<DQJSLParameterDTO>
    {
        /// <summary>
        /// Null until assigned, so a container built in code has no list to add items to until one
        /// is set.
        /// </summary>
        private List<DQJSLParameterDTO> _ParametersList;
        /// <summary>
        /// Serializing with a null list writes a dataroot element that has no record elements.
        /// </summary>
        [XmlElement("tbl_DQJSL_VAR", typeof(DQJSLParameterDTO))]
        public List<DQJSLParameterDTO> ParametersXML
        {
            get=> _ParametersList;
            set => _ParametersList = value;
        }
        public override List<DQJSLParameterDTO> ParametersList
        {
            get => _ParametersList;
            set => _ParametersList = value;
        }
    }
    public class DQJSLParameterDTO : ParameterDTO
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
