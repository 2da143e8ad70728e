/*
 * Binds a dataroot document of tbl_DSCL_VAR elements to a list of DSCLParameterDTO records, each
 * holding six string values. The list lives in one field reached through both ParametersXML and
 * ParametersList.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class DSCLParametersDTO:ParametersDTO<DSCLParameterDTO>
    {
        private List<DSCLParameterDTO> _ParametersList;
        [XmlElement("tbl_DSCL_VAR", typeof(DSCLParameterDTO))]
        public List<DSCLParameterDTO> ParametersXML
        {
            get=> _ParametersList;
            set => _ParametersList = value;
        }
        public override List<DSCLParameterDTO> ParametersList
        {
            get => _ParametersList;
            set => _ParametersList = value;
        }
    }
    /// <summary>
    /// Uses the same six element names as DSCXLParameterDTO but is bound to its own table element,
    /// so its container never collects DSCXL records.
    /// </summary>
    public class DSCLParameterDTO : ParameterDTO
    {
        [XmlElement("PLY")]
        public string PLY { get; set; }

        [XmlElement("PLZ")]
        public string PLZ { get; set; }

        [XmlElement("ER1")]
        public string ER1 { get; set; }

        [XmlElement("ER2")]
        public string ER2 { get; set; }

        [XmlElement("EL1")]
        public string EL1 { get; set; }

        [XmlElement("EL2")]
        public string EL2 { get; set; }
    }
}
