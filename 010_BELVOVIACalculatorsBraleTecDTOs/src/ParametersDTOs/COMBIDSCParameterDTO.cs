/*
 * Loads COMBIDSC parameter rows from a dataroot XML document: each tbl_COMBIDSC_VAR element
 * becomes a COMBIDSCParameterDTO with six string fields. ParametersXML is the property the
 * serializer binds, and ParametersList overrides the base member over the same field.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class COMBIDSCParametersDTO : ParametersDTO<COMBIDSCParameterDTO>
    {
        private List<COMBIDSCParameterDTO> _ParametersList;

        [XmlElement("tbl_COMBIDSC_VAR", typeof(COMBIDSCParameterDTO))]
        public List<COMBIDSCParameterDTO> ParametersXML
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

        public override List<COMBIDSCParameterDTO> ParametersList { get => _ParametersList; set => _ParametersList = value; } 
    }
    public class COMBIDSCParameterDTO : ParameterDTO
    {
        [XmlElement("L")]
        public string L { get; set; }
        [XmlElement("KH")]
        public string KH { get; set; }
        [XmlElement("KB")]
        public string KB { get; set; }
        /// <summary>
        /// KHV is a separate element name from KH; each property picks up only the element whose
        /// name matches it exactly.
        /// </summary>
        [XmlElement("KHV")]
        public string KHV { get; set; }
        [XmlElement("SD")]
        public string SD { get; set; }
        [XmlElement("KL")]
        public string KL { get; set; }
    }
}
