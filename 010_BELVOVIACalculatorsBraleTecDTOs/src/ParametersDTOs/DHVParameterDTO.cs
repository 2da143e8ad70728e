/*
 * Maps a dataroot document of repeated tbl_DHVSK_VAR elements onto DHVParameterDTO records, the
 * widest item type here with eighteen string values. ParametersXML gives XmlSerializer the element
 * name, and the overriding ParametersList lets generic base-class code reach the same list, since
 * both wrap one field.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class DHVParametersDTO:ParametersDTO<DHVParameterDTO>
    {
        private List<DHVParameterDTO> _ParametersList;
        [XmlElement("tbl_DHVSK_VAR", typeof(DHVParameterDTO))]
        public List<DHVParameterDTO> ParametersXML
        {
            get=> _ParametersList;
            set => _ParametersList = value;
        }
        public override List<DHVParameterDTO> ParametersList
        {
            get => _ParametersList;
            set => _ParametersList = value;
        }
    }
    /// <summary>
    /// Each property keeps the element text as a string: an empty element gives an empty string, an
    /// absent one gives null, and no numeric conversion happens during deserialization.
    /// </summary>
    public class DHVParameterDTO : ParameterDTO
    {
        [XmlElement("NW")]
        public string NW { get; set; }

        /// <summary>
        /// Element names are matched case-sensitively, so the lowercase prefixes in dD, dA and dF
        /// must appear exactly that way in the XML.
        /// </summary>
        [XmlElement("dD")]
        public string dD { get; set; }

        [XmlElement("R")]
        public string R { get; set; }

        [XmlElement("dA")]
        public string dA { get; set; }

        [XmlElement("a")]
        public string a { get; set; }

        [XmlElement("K")]
        public string K { get; set; }

        [XmlElement("dD3")]
        public string dD3 { get; set; }

        [XmlElement("dD2")]
        public string dD2 { get; set; }

        [XmlElement("H1")]
        public string H1 { get; set; }

        [XmlElement("X")]
        public string X { get; set; }

        [XmlElement("H2")]
        public string H2 { get; set; }

        [XmlElement("dD1")]
        public string dD1 { get; set; }

        [XmlElement("dF")]
        public string dF { get; set; }

        [XmlElement("E")]
        public string E { get; set; }

        [XmlElement("DKD")]
        public string DKD { get; set; }

        [XmlElement("KHS")]
        public string KHS { get; set; }

        [XmlElement("SD")]
        public string SD { get; set; }

        [XmlElement("SDS5")]
        public string SDS5 { get; set; }
    }
}
