/*
 * Reads BKPEN parameter rows from XML rooted at dataroot, turning each tbl_BKPEN_VAR element into
 * a BKPENParameterDTO with seven string fields. ParametersXML and the overriding ParametersList
 * are two views of one field, so setting either replaces the list both return.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class BKPENParametersDTO : ParametersDTO<BKPENParameterDTO>
    {
        private List<BKPENParameterDTO> _ParametersList;

        [XmlElement("tbl_BKPEN_VAR", typeof(BKPENParameterDTO))]
        public List<BKPENParameterDTO> ParametersXML
        {
            get
            {
                return _ParametersList;
            }
            set
            {
                _ParametersList = value;
            }
        }
        public override List<BKPENParameterDTO> ParametersList { get => _ParametersList; set => _ParametersList = value; }
    }
    /// <summary>
    /// Each value is kept as the element's text, and a missing child element leaves its property
    /// null; nothing here converts or checks the values.
    /// </summary>
    public class BKPENParameterDTO : ParameterDTO
    {
        [XmlElement("L")]
        public string L { get; set; }
        [XmlElement("B")]
        public string B { get; set; }
        [XmlElement("H")]
        public string H { get; set; }
        [XmlElement("x")]
        public string x { get; set; }
        [XmlElement("VT")]
        public string VT { get; set; }
        [XmlElement("FS")]
        public string FS { get; set; }
        [XmlElement("RSD")]
        public string RSD { get; set; }
    }
}
