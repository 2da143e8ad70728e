/*
 * Deserializes dataroot XML of tbl_DSA_VAR elements into DSAParameterDTO records carrying eight
 * string values, and serializes them back the same way. One private list backs both ParametersXML,
 * which holds the XML mapping, and ParametersList, which overrides the base contract.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class DSAParametersDTO:ParametersDTO<DSAParameterDTO>
    {
        private List<DSAParameterDTO> _ParametersList;
        [XmlElement("tbl_DSA_VAR", typeof(DSAParameterDTO))]
        public List<DSAParameterDTO> ParametersXML
        {
            get=> _ParametersList;
            set => _ParametersList = value;
        }
        public override List<DSAParameterDTO> ParametersList
        {
            get => _ParametersList;
            set => _ParametersList = value;
        }
    }
    /// <summary>
    /// Values are kept as raw element text, so parsing and range checks are left to whatever reads
    /// these properties.
    /// </summary>
    public class DSAParameterDTO : ParameterDTO
    {
        [XmlElement("S")]
        public string S { get; set; }

        [XmlElement("L")]
        public string L { get; set; }

        [XmlElement("SD")]
        public string SD { get; set; }

        [XmlElement("KL")]
        public string KL { get; set; }

        [XmlElement("H1")]
        public string H1 { get; set; }

        [XmlElement("H2")]
        public string H2 { get; set; }

        [XmlElement("KH")]
        public string KH { get; set; }

        [XmlElement("DA")]
        public string DA { get; set; }
    }
} 
