/*
 * Reads and writes a dataroot XML document that holds repeated tbl_CDD_VAR records, each mapped to
 * a CDDParameterDTO whose seven values stay strings. The list is stored once and reached through
 * two properties: one carries the serializer mapping and the other fulfils the generic base
 * contract.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class CDDParametersDTO:ParametersDTO<CDDParameterDTO>
    {
        private List<CDDParameterDTO> _ParametersList;
        /// <summary>
        /// XmlElement on a list puts each item directly under dataroot, with no wrapper element
        /// around the list.
        /// </summary>
        [XmlElement("tbl_CDD_VAR", typeof(CDDParameterDTO))]
        public List<CDDParameterDTO> ParametersXML
        {
            get=> _ParametersList;
            set => _ParametersList = value;
        }
        public override List<CDDParameterDTO> ParametersList
        {
            get => _ParametersList;
            set => _ParametersList = value;
        }
    }
    public class CDDParameterDTO : ParameterDTO
    {
        [XmlElement("E")]
        public string E { get; set; }
        [XmlElement("NW")]
        public string NW { get; set; }
        [XmlElement("SD")]
        public string SD { get; set; }
        [XmlElement("SDS5")]
        public string SDS5 { get; set; }
        [XmlElement("R")]
        public string R { get; set; }
        [XmlElement("DKd")]
        public string DKd { get; set; }
        [XmlElement("KHS")]
        public string KHS { get; set; }
    }
}
