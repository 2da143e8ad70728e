/*
 * Deserializes tbl_VMPR_VAR rows from a dataroot document into VMPRParameterDTO objects with NW, L
 * and d2 text fields, one per row in document order; both list properties wrap one field.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class VMPRParametersDTO : ParametersDTO<VMPRParameterDTO>
    {
        [XmlElement("tbl_VMPR_VAR", typeof(VMPRParameterDTO))]
        public List<VMPRParameterDTO> ParametersXML { get { return _ParametersList; } set { _ParametersList = value; } }
        private List<VMPRParameterDTO> _ParametersList;

        public override List<VMPRParameterDTO> ParametersList { get { return _ParametersList; } set { _ParametersList = value; } }
    }

    public class VMPRParameterDTO : ParameterDTO
    {
        [XmlElement("NW")]
        public string NW { get; set; }
        [XmlElement("L")]
        public string L { get; set; }
        /// <summary>
        /// XML names are case-sensitive, so only a lowercase d2 element binds here.
        /// </summary>
        [XmlElement("d2")]
        public string d2 { get; set; }
    }
}
