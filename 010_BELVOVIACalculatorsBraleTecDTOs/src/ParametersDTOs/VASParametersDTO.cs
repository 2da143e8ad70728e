/*
 * Reads tbl_VAS_VAR rows under a dataroot root into VASParameterDTO objects with eight text fields
 * each; ParametersXML serves XmlSerializer and ParametersList the generic base, both over the same
 * list.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class VASParametersDTO : ParametersDTO<VASParameterDTO>
    {
        [XmlElement("tbl_VAS_VAR", typeof(VASParameterDTO))]
        public List<VASParameterDTO> ParametersXML { get { return _ParametersList; } set { _ParametersList = value; } }
        /// <summary>
        /// Null until assigned.
        /// </summary>
        private List<VASParameterDTO> _ParametersList;

        public override List<VASParameterDTO> ParametersList { get { return _ParametersList; } set { _ParametersList = value; } }
    }

    public class VASParameterDTO : ParameterDTO
    {
        /// <summary>
        /// Values such as NW and L are not parsed here, so numeric formats are left to whoever
        /// reads them.
        /// </summary>
        [XmlElement("NW")]
        public string NW { get; set; }
        [XmlElement("L")]
        public string L { get; set; }
        [XmlElement("B")]
        public string B { get; set; }
        [XmlElement("H")]
        public string H { get; set; }
        [XmlElement("BK")]
        public string BK { get; set; }
        [XmlElement("H1")]
        public string H1 { get; set; }
        [XmlElement("DD")]
        public string DD { get; set; }

        // Geometria
        [XmlElement("L1")]
        public string L1 { get; set; }
    }
}
