/*
 * Binds a dataroot document of repeated tbl_DAVSK_VAR elements to a list of DAVParameterDTO items.
 * The list is exposed both as ParametersXML for XmlSerializer and as the base-class ParametersList
 * over the same field, so a list set through one is seen through the other.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class DAVParametersDTO:ParametersDTO<DAVParameterDTO>
    {
        private List<DAVParameterDTO> _ParametersList;
        [XmlElement("tbl_DAVSK_VAR", typeof(DAVParameterDTO))]
        public List<DAVParameterDTO> ParametersXML
        {
            get=> _ParametersList;
            set => _ParametersList = value;
        }
        public override List<DAVParameterDTO> ParametersList
        {
            get => _ParametersList;
            set => _ParametersList = value;
        }
    }
    public class DAVParameterDTO : ParameterDTO
    {
        [XmlElement("NW")]
        public string NW { get; set; }
        [XmlElement("E")]
        public string E { get; set; }
        [XmlElement("KHS")]
        public string KHS { get; set; }
        [XmlElement("SD")]
        public string SD { get; set; }
        [XmlElement("SDS5")]
        public string SDS5 { get; set; }
        /// <summary>
        /// Element names come from the attribute and are matched case-sensitively, so the XML must
        /// spell DKd even though the property is DKD.
        /// </summary>
        [XmlElement("DKd")]
        public string DKD { get; set; }
        [XmlElement("LB")]
        public string LB { get; set; }
    }
}
