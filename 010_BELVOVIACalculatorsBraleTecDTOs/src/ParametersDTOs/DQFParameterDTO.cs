/*
 * Loads and saves a dataroot document of tbl_DQFSK_VAR records as DQFParameterDTO items with seven
 * string fields. One list is shared between the serializer-facing ParametersXML and the base-class
 * ParametersList.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class DQFParametersDTO:ParametersDTO<DQFParameterDTO>
    {
        private List<DQFParameterDTO> _ParametersList;
        [XmlElement("tbl_DQFSK_VAR", typeof(DQFParameterDTO))]
        public List<DQFParameterDTO> ParametersXML
        {
            get=> _ParametersList;
            set => _ParametersList = value;
        }
        public override List<DQFParameterDTO> ParametersList
        {
            get => _ParametersList;
            set => _ParametersList = value;
        }
    }
    /// <summary>
    /// A record that contains none of its child elements still deserializes, with every property
    /// left null.
    /// </summary>
    public class DQFParameterDTO : ParameterDTO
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

        /// <summary>
        /// Unlike the DO and DAV records, this record expects the element spelled DKD in upper
        /// case, and the serializer matches it exactly.
        /// </summary>
        [XmlElement("DKD")]
        public string DKD { get; set; }

        [XmlElement("T")]
        public string T { get; set; }
    }
}
