/*
 * Binds tbl_VRAQ_VAR rows of a dataroot XML document to VRAQParameterDTO objects carrying L, B and
 * H as text; ParametersXML and ParametersList read and write the same private field.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class VRAQParametersDTO : ParametersDTO<VRAQParameterDTO>
    {
        [XmlElement("tbl_VRAQ_VAR", typeof(VRAQParameterDTO))]
        public List<VRAQParameterDTO> ParametersXML { get { return _ParametersList; } set { _ParametersList = value; } }
        /// <summary>
        /// Both accessors hand out this reference directly, so edits through one are seen through
        /// the other.
        /// </summary>
        private List<VRAQParameterDTO> _ParametersList;

        public override List<VRAQParameterDTO> ParametersList { get { return _ParametersList; } set { _ParametersList = value; } }
    }

    public class VRAQParameterDTO : ParameterDTO
    {
        [XmlElement("L")]
        public string L { get; set; }
        [XmlElement("B")]
        public string B { get; set; }
        [XmlElement("H")]
        public string H { get; set; }
    }
}
