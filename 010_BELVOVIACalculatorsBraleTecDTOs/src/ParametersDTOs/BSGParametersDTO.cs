/*
 * Deserializes a dataroot document into BSGParameterDTO rows, one per tbl_BSG_VAR element in
 * document order, each carrying eight string fields named after their XML elements. The
 * serializer-facing ParametersXML and the base-class override ParametersList are two names for the
 * same list.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class BSGParametersDTO :ParametersDTO<BSGParameterDTO>
    {
        [XmlElement("tbl_BSG_VAR", typeof(BSGParameterDTO))]
        public List<BSGParameterDTO> ParametersXML { get { return _ParametersList; } set { _ParametersList = value; } }
        /// <summary>
        /// Starts null, and neither getter creates a list, so ParametersList stays null until a
        /// setter or deserialization assigns one.
        /// </summary>
        private List<BSGParameterDTO> _ParametersList;

        public override List<BSGParameterDTO> ParametersList { get { return _ParametersList; } set { _ParametersList = value; } }
    }

    public class BSGParameterDTO : ParameterDTO
    {
        [XmlElement("H1")]
        public string H1 { get; set; }
        [XmlElement("KL")]
        public string KL { get; set; }
        [XmlElement("KH")]
        public string KH { get; set; }
        [XmlElement("S")]
        public string S { get; set; }
        [XmlElement("SD")]
        public string SD { get; set; }
        // Geometrie
        [XmlElement("L")]
        public string L { get; set; }
        [XmlElement("H")]
        public string H { get; set; }
        [XmlElement("H2")]
        public string H2 { get; set; }
    }
}
