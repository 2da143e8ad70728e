/*
 * Loads COMBIPIL parameter rows from XML rooted at dataroot, one COMBIPILParameterDTO per
 * tbl_COMBIPIL_VAR element, each with NW, E, KH, SD and R kept as text. Assigning either
 * ParametersXML or ParametersList swaps the single backing list seen through both.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class COMBIPILParametersDTO : ParametersDTO<COMBIPILParameterDTO>
    {
        private List<COMBIPILParameterDTO> _ParametersList;

        [XmlElement("tbl_COMBIPIL_VAR", typeof(COMBIPILParameterDTO))]
        public List<COMBIPILParameterDTO> ParametersXML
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

        public override List<COMBIPILParameterDTO> ParametersList { get => _ParametersList; set => _ParametersList = value; }
    }
    /// <summary>
    /// Values are not parsed here, so number-format handling falls to whoever reads them.
    /// </summary>
    public class COMBIPILParameterDTO : ParameterDTO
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
