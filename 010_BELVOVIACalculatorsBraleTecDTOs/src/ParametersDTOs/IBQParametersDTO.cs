/*
 * Binds the tbl_IBQ_VAR rows of a dataroot XML file to IBQParameterDTO objects, each row becoming
 * one list entry in the order it appears. ParametersXML exists for the serializer and
 * ParametersList for the generic base, and assigning either replaces the list both return.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class IBQParametersDTO : ParametersDTO<IBQParameterDTO>
    {
        [XmlElement("tbl_IBQ_VAR", typeof(IBQParameterDTO))]
        public List<IBQParameterDTO> ParametersXML { get { return _ParametersList; } set { _ParametersList = value; } }
        private List<IBQParameterDTO> _ParametersList;

        public override List<IBQParameterDTO> ParametersList { get { return _ParametersList; } set { _ParametersList = value; } }
    }

    public class IBQParameterDTO : ParameterDTO
    {
        /// <summary>
        /// Element names are matched case-sensitively against these attribute values, so a row
        /// spelling one differently leaves that property null.
        /// </summary>
        [XmlElement("SD")]
        public string SD { get; set; }
        [XmlElement("H1")]
        public string H1 { get; set; }
        [XmlElement("H2")]
        public string H2 { get; set; }
        [XmlElement("KL")]
        public string KL { get; set; }
        [XmlElement("KH")]
        public string KH { get; set; }
        // Geometrie
        [XmlElement("L")]
        public string L { get; set; }
        [XmlElement("H")]
        public string H { get; set; }
        [XmlElement("N")]
        public string N { get; set; }
        [XmlElement("S")]
        public string S { get; set; }
        [XmlElement("SS")]
        public string SS { get; set; }
    }
}
