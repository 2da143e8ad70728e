/*
 * Reads BKAEN parameter rows from XML rooted at dataroot: each tbl_BKAEN_VAR element becomes one
 * BKAENParameterDTO whose L, B, H and x children stay raw strings. ParametersXML carries the XML
 * mapping, and ParametersList exposes the same field to the base type.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class BKAENParametersDTO : ParametersDTO<BKAENParameterDTO>
    {
        private List<BKAENParameterDTO> _ParametersList;

        [XmlElement("tbl_BKAEN_VAR", typeof(BKAENParameterDTO))]
        public List<BKAENParameterDTO> ParametersXML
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
        public override List<BKAENParameterDTO> ParametersList { get => _ParametersList; set => _ParametersList = value; }
    }
    public class BKAENParameterDTO : ParameterDTO
    {
        [XmlElement("L")]
        public string L { get; set; }
        [XmlElement("B")]
        public string B { get; set; }
        [XmlElement("H")]
        public string H { get; set; }
        /// <summary>
        /// Element names match case-sensitively, so this reads only a lowercase x element.
        /// </summary>
        [XmlElement("x")]
        public string x { get; set; }
    }
}
