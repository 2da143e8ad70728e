/*
 * Reads HK parameter rows from a dataroot XML document, mapping each tbl_HK_VAR element to an
 * HKParameterDTO with eight string fields. The serializer fills the list through ParametersXML,
 * and the base type reaches the same list through the ParametersList override.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class HKParametersDTO : ParametersDTO<HKParameterDTO>
    {
        private List<HKParameterDTO> _ParametersList;

        [XmlElement("tbl_HK_VAR", typeof(HKParameterDTO))]
        public List<HKParameterDTO> ParametersXML
        {
            get
            {
                return _ParametersList;
            }
            set
            {
                _ParametersList = value;
            }
        }

        public override List<HKParameterDTO> ParametersList { get => _ParametersList; set => _ParametersList = value; } 
    }

    /// <summary>
    /// Element names are matched case-sensitively, so X and N1 need uppercase tags while w1 and w2
    /// need lowercase ones; an absent child leaves its property null.
    /// </summary>
    public class HKParameterDTO : ParameterDTO
    {
        [XmlElement("B")]
        public string B { get; set; }
        [XmlElement("H")]
        public string H { get; set; }
        [XmlElement("T")]
        public string T { get; set; }
        [XmlElement("X")]
        public string X { get; set; }
        [XmlElement("N1")]
        public string N1 { get; set; }
        [XmlElement("N2")]
        public string N2 { get; set; }
        [XmlElement("w1")]
        public string w1 { get; set; }
        [XmlElement("w2")]
        public string w2 { get; set; }
    }
}
