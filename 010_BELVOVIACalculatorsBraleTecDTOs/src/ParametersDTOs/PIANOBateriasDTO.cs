/*
 * Deserializes a dataroot document into PIANOBateriaDTO rows, one per tbl_PIANO_Bateria element,
 * each holding a Bateria value, a Tamaño value and four more text fields. Both list properties
 * return the same stored list.
 */
using BELVOVIA.Calculators.Enums;
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class PIANOBateriasDTO : ParametersDTO<PIANOBateriaDTO>
    {
        [XmlElement("tbl_PIANO_Bateria", typeof(PIANOBateriaDTO))]
        public List<PIANOBateriaDTO> ParametersXML { get { return _ParametersList; } set { _ParametersList = value; } }
        private List<PIANOBateriaDTO> _ParametersList;

        public override List<PIANOBateriaDTO> ParametersList { get { return _ParametersList; } set { _ParametersList = value; } }

    }

    public class PIANOBateriaDTO : ParameterDTO
    {
        [XmlElement("Bateria")]
        public string Bateria { get; set; }


        /// <summary>
        /// The element name contains ñ, so it binds only when the XML decodes that character to the
        /// same code point.
        /// </summary>
        [XmlElement("Tamaño")]
        public string Tamaño { get; set; }
        [XmlElement("BH")]
        public string BH { get; set; }
        [XmlElement("HH")]
        public string HH { get; set; }
        [XmlElement("LH")]
        public string LH { get; set; }
        [XmlElement("HA")]
        public string HA { get; set; }
        [XmlElement("HB")]
        public string HB { get; set; }
    }
}
