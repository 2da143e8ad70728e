/*
 * Binds dataroot XML with repeated tbl_DOSK_VAR elements to a list of DOParameterDTO records, each
 * with seven string values. ParametersXML carries the serializer mapping and ParametersList meets
 * the ParametersDTO<T> contract, both over one backing field.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class DOParametersDTO:ParametersDTO<DOParameterDTO>
    {
        private List<DOParameterDTO> _ParametersList;
        [XmlElement("tbl_DOSK_VAR", typeof(DOParameterDTO))]
        public List<DOParameterDTO> ParametersXML
        {
            get=> _ParametersList;
            set => _ParametersList = value;
        }
        public override List<DOParameterDTO> ParametersList
        {
            get => _ParametersList;
            set => _ParametersList = value;
        }
    }
    public class DOParameterDTO : ParameterDTO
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
        /// The XML element is DKd, with a lowercase d, while the property is DKD; changing the
        /// attribute's spelling would stop the value from binding.
        /// </summary>
        [XmlElement("DKd")]
        public string DKD { get; set; }

        [XmlElement("T")]
        public string T { get; set; }
    }
}
