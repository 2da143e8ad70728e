/*
 * Maps tbl_VLV_VAR rows in a dataroot XML document to VLVParameterDTO objects with NW and L text
 * fields; ParametersXML and ParametersList are one list under two names.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class VLVParametersDTO : ParametersDTO<VLVParameterDTO>
    {
        [XmlElement("tbl_VLV_VAR", typeof(VLVParameterDTO))]
        public List<VLVParameterDTO> ParametersXML { get { return _ParametersList; } set { _ParametersList = value; } }
        /// <summary>
        /// No initializer, so the list is null until assigned.
        /// </summary>
        private List<VLVParameterDTO> _ParametersList;

        public override List<VLVParameterDTO> ParametersList { get { return _ParametersList; } set { _ParametersList = value; } }
    }

    public class VLVParameterDTO : ParameterDTO
    {
        [XmlElement("NW")]
        public string NW { get; set; }
        [XmlElement("L")]
        public string L { get; set; }
    }
}
