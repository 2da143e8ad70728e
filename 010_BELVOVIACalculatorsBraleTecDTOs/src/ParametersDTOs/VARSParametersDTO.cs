/*
 * Binds the tbl_VARS_VAR rows of a dataroot XML file to VARSParameterDTO objects holding NW and L
 * as text, in document order; both list properties share one backing field.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class VARSParametersDTO : ParametersDTO<VARSParameterDTO>
    {
        [XmlElement("tbl_VARS_VAR", typeof(VARSParameterDTO))]
        public List<VARSParameterDTO> ParametersXML { get { return _ParametersList; } set { _ParametersList = value; } }
        private List<VARSParameterDTO> _ParametersList;

        public override List<VARSParameterDTO> ParametersList { get { return _ParametersList; } set { _ParametersList = value; } }
    }

    public class VARSParameterDTO : ParameterDTO
    {
        /// <summary>
        /// An element missing from a row leaves its property null.
        /// </summary>
        [XmlElement("NW")]
        public string NW { get; set; }
        [XmlElement("L")]
        public string L { get; set; }
    }
}
