/*
 * Binds dataroot XML of repeated tbl_DSCXL_VAR elements to DSCXLParameterDTO records with six
 * string values. The records are held in one field that both ParametersXML and the overriding
 * ParametersList read and write.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class DSCXLParametersDTO:ParametersDTO<DSCXLParameterDTO>
    {
        private List<DSCXLParameterDTO> _ParametersList;
        /// <summary>
        /// Only elements named exactly tbl_DSCXL_VAR are collected; other elements under the same
        /// dataroot are passed over by the serializer as unknown.
        /// </summary>
        [XmlElement("tbl_DSCXL_VAR", typeof(DSCXLParameterDTO))]
        public List<DSCXLParameterDTO> ParametersXML
        {
            get=> _ParametersList;
            set => _ParametersList = value;
        }
        public override List<DSCXLParameterDTO> ParametersList
        {
            get => _ParametersList;
            set => _ParametersList = value;
        }
    }
    public class DSCXLParameterDTO : ParameterDTO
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
