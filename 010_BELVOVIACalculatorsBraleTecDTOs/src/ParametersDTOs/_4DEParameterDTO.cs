/*
 * Reads parameter rows from a dataroot XML document, one _4DEParameterDTO per tbl_4DESK_VAR
 * element; the element name carries SK, which the class name lacks. Each row holds eight string
 * fields, and ParametersXML and ParametersList read and write one shared list.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class _4DEParametersDTO : ParametersDTO<_4DEParameterDTO>
    {
        private List<_4DEParameterDTO> _ParametersList;

        [XmlElement("tbl_4DESK_VAR", typeof(_4DEParameterDTO))]
        public List<_4DEParameterDTO> ParametersXML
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
        public override List<_4DEParameterDTO> ParametersList { get => _ParametersList; set => _ParametersList = value; }
    }
    /// <summary>
    /// Matches _4DFParameterDTO field for field except for the extra F element, and all values are
    /// kept as unparsed text.
    /// </summary>
    public class _4DEParameterDTO : ParameterDTO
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
        [XmlElement("R")]
        public string R { get; set; }
        [XmlElement("T")]
        public string T { get; set; }
        [XmlElement("F")]
        public string F { get; set; }
    }
}
