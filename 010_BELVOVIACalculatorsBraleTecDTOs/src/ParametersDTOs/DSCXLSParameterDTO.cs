/*
 * Reads and writes a dataroot document whose tbl_DSCXLS_VAR children become DSCXLSParameterDTO
 * records of ten string values. One private list is exposed as ParametersXML for the serializer
 * and as ParametersList for the generic base, so both always refer to the same items.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class DSCXLSParametersDTO:ParametersDTO<DSCXLSParameterDTO>
    {
        private List<DSCXLSParameterDTO> _ParametersList;
        [XmlElement("tbl_DSCXLS_VAR", typeof(DSCXLSParameterDTO))]
        public List<DSCXLSParameterDTO> ParametersXML
        {
            get=> _ParametersList;
            set => _ParametersList = value;
        }
        public override List<DSCXLSParameterDTO> ParametersList
        {
            get => _ParametersList;
            set => _ParametersList = value;
        }
    }
    /// <summary>
    /// Extends the six DSCXL element names with E and the three VMFV values, all kept as raw text.
    /// </summary>
    public class DSCXLSParameterDTO : ParameterDTO
    {
        [XmlElement("PLY")]
        public string PLY { get; set; }

        [XmlElement("PLZ")]
        public string PLZ { get; set; }

        [XmlElement("E")]
        public string E { get; set; }

        [XmlElement("ER1")]
        public string ER1 { get; set; }

        [XmlElement("ER2")]
        public string ER2 { get; set; }

        [XmlElement("EL1")]
        public string EL1 { get; set; }

        [XmlElement("EL2")]
        public string EL2 { get; set; }

        [XmlElement("VMFV1")]
        public string VMFV1 { get; set; }

        [XmlElement("VMFV2")]
        public string VMFV2 { get; set; }

        [XmlElement("VMFV3")]
        public string VMFV3 { get; set; }
    }
}
