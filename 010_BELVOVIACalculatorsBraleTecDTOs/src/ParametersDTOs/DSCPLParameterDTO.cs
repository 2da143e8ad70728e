/*
 * Maps dataroot XML of repeated tbl_DSCPL_VAR elements to DSCPLParameterDTO records with five
 * string values. One list is shared between the serializer-facing ParametersXML and the overriding
 * ParametersList.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class DSCPLParametersDTO:ParametersDTO<DSCPLParameterDTO>
    {
        private List<DSCPLParameterDTO> _ParametersList;
        [XmlElement("tbl_DSCPL_VAR", typeof(DSCPLParameterDTO))]
        public List<DSCPLParameterDTO> ParametersXML
        {
            get=> _ParametersList;
            set => _ParametersList = value;
        }
        public override List<DSCPLParameterDTO> ParametersList
        {
            get => _ParametersList;
            set => _ParametersList = value;
        }
    }
    /// <summary>
    /// Each value is read by element name, so an element missing from a record leaves that property
    /// null.
    /// </summary>
    public class DSCPLParameterDTO : ParameterDTO
    {
        [XmlElement("L")]
        public string L { get; set; }

        [XmlElement("KH")]
        public string KH { get; set; }

        [XmlElement("KB")]
        public string KB { get; set; }

        [XmlElement("SD")]
        public string SD { get; set; }

        [XmlElement("KL")]
        public string KL { get; set; }
    }
}
