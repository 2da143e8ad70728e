/*
 * Loads and saves a dataroot document of tbl_DSC_VAR elements as DSCParameterDTO records with
 * seven string values. ParametersXML gives XmlSerializer the element name, and ParametersList
 * exposes the same list to base-class code.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class DSCParametersDTO:ParametersDTO<DSCParameterDTO>
    {
        private List<DSCParameterDTO> _ParametersList;
        [XmlElement("tbl_DSC_VAR", typeof(DSCParameterDTO))]
        public List<DSCParameterDTO> ParametersXML
        {
            get=> _ParametersList;
            set => _ParametersList = value;
        }
        public override List<DSCParameterDTO> ParametersList
        {
            get => _ParametersList;
            set => _ParametersList = value;
        }
    }
    /// <summary>
    /// Shares all five element names of DSCPLParameterDTO and adds S and KHV. It differs from
    /// DSXLParameterDTO only in lacking A.
    /// </summary>
    public class DSCParameterDTO : ParameterDTO
    {
        [XmlElement("S")]
        public string S { get; set; }

        [XmlElement("L")]
        public string L { get; set; }

        [XmlElement("KH")]
        public string KH { get; set; }

        [XmlElement("KB")]
        public string KB { get; set; }

        [XmlElement("KHV")]
        public string KHV { get; set; }

        [XmlElement("SD")]
        public string SD { get; set; }

        [XmlElement("KL")]
        public string KL { get; set; }

    }
}
