/*
 * Holds tbl_IBR_VAR rows as IBRParameterDTO objects with five text fields each; ParametersXML and
 * ParametersList share one field.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    /// <summary>
    /// Every table type here uses the same dataroot root name, so a document from another table
    /// deserializes without a root error but binds no rows, since unknown elements are skipped by
    /// default.
    /// </summary>
    [XmlRoot("dataroot")]
    public class IBRParametersDTO : ParametersDTO<IBRParameterDTO>
    {
        [XmlElement("tbl_IBR_VAR", typeof(IBRParameterDTO))]
        public List<IBRParameterDTO> ParametersXML { get { return _ParametersList; } set { _ParametersList = value; } }
        private List<IBRParameterDTO> _ParametersList;

        public override List<IBRParameterDTO> ParametersList { get { return _ParametersList; } set { _ParametersList = value; } }

    }

    public class IBRParameterDTO : ParameterDTO
    {
        [XmlElement("L")]
        public string L { get; set; }
        [XmlElement("H")]
        public string H { get; set; }
        [XmlElement("T")]
        public string T { get; set; }
        [XmlElement("N")]
        public string N { get; set; }
        [XmlElement("S")]
        public string S { get; set; }
    }
}
