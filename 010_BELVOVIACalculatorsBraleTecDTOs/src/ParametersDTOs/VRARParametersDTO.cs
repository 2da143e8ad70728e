/*
 * Reads tbl_VRAR_VAR rows from a dataroot document into VRARParameterDTO objects with NW, L, d1
 * and d2 text fields, keeping document order; both list properties share one stored list.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class VRARParametersDTO : ParametersDTO<VRARParameterDTO>
    {
        [XmlElement("tbl_VRAR_VAR", typeof(VRARParameterDTO))]
        public List<VRARParameterDTO> ParametersXML { get { return _ParametersList; } set { _ParametersList = value; } }
        private List<VRARParameterDTO> _ParametersList;

        public override List<VRARParameterDTO> ParametersList { get { return _ParametersList; } set { _ParametersList = value; } }
    }

    public class VRARParameterDTO : ParameterDTO
    {
        [XmlElement("NW")]
        public string NW { get; set; }
        [XmlElement("L")]
        public string L { get; set; }
        /// <summary>
        /// Lowercase d1 and d2 bind only to elements spelled exactly that way.
        /// </summary>
        [XmlElement("d1")]
        public string d1 { get; set; }
        [XmlElement("d2")]
        public string d2 { get; set; }

    }
}
