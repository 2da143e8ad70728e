/*
 * Loads COMBIDQJ parameter rows from XML whose root is dataroot; each tbl_COMBIDQJ_VAR element
 * yields one COMBIDQJParameterDTO holding NW, E, KH, SD and R as strings. Both list properties
 * share _ParametersList, so what the serializer writes through ParametersXML is what
 * ParametersList returns.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class COMBIDQJParametersDTO : ParametersDTO<COMBIDQJParameterDTO>
    {
        private List<COMBIDQJParameterDTO> _ParametersList;

        [XmlElement("tbl_COMBIDQJ_VAR", typeof(COMBIDQJParameterDTO))]
        public List<COMBIDQJParameterDTO> ParametersXML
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

        public override List<COMBIDQJParameterDTO> ParametersList { get => _ParametersList; set => _ParametersList = value; }
    }
    /// <summary>
    /// Has the same five element names as COMBIPILParameterDTO, but the two are separate types
    /// bound to different row elements.
    /// </summary>
    public class COMBIDQJParameterDTO : ParameterDTO
    {
        [XmlElement("NW")]
        public string NW { get; set; }
        [XmlElement("E")]
        public string E { get; set; }
        [XmlElement("KH")]
        public string KH { get; set; }
        [XmlElement("SD")]
        public string SD { get; set; }
        [XmlElement("R")]
        public string R { get; set; }
    }
}
