/*
 * Reads JK parameter rows from XML rooted at dataroot, turning each tbl_JK_VAR element into a
 * JKParameterDTO. It has the same eight element names as HKParameterDTO, declared in a different
 * order, and ParametersXML and ParametersList share one backing list.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class JKParametersDTO : ParametersDTO<JKParameterDTO>
    {
        private List<JKParameterDTO> _ParametersList;

        [XmlElement("tbl_JK_VAR", typeof(JKParameterDTO))]
        public List<JKParameterDTO> ParametersXML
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

        public override List<JKParameterDTO> ParametersList { get => _ParametersList; set => _ParametersList = value; }
    }
    /// <summary>
    /// All values stay strings, and a child element missing from a row leaves its property null.
    /// </summary>
    public class JKParameterDTO : ParameterDTO
    {
        [XmlElement("B")]
        public string B { get; set; }
        [XmlElement("H")]
        public string H { get; set; }
        [XmlElement("T")]
        public string T { get; set; }
        [XmlElement("X")]
        public string X { get; set; }
        [XmlElement("w1")]
        public string w1 { get; set; }
        [XmlElement("w2")]
        public string w2 { get; set; }
        [XmlElement("N1")]
        public string N1 { get; set; }
        [XmlElement("N2")]
        public string N2 { get; set; }
    }
}
