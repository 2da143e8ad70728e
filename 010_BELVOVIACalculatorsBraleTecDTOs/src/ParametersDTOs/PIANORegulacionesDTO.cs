/*
 * Deserializes tbl_PIANO_Regulacion rows from a dataroot document into PIANORegulacionDTO objects,
 * each holding a Regulacion, Tamaño and Ejecucion value plus RCS and RCSC; both list properties
 * expose one stored list.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class PIANORegulacionesDTO : ParametersDTO<PIANORegulacionDTO>
    {
        [XmlElement("tbl_PIANO_Regulacion", typeof(PIANORegulacionDTO))]
        public List<PIANORegulacionDTO> ParametersXML { get { return _ParametersList; } set { _ParametersList = value; } }
        private List<PIANORegulacionDTO> _ParametersList;
        public override List<PIANORegulacionDTO> ParametersList { get { return _ParametersList; } set { _ParametersList = value; } }

    }
    public class PIANORegulacionDTO : ParameterDTO
    {
        /// <summary>
        /// Without an XmlElement attribute this property still binds, by default, to a child
        /// element named tbl_PIANO_Regulacion inside each row.
        /// </summary>
        public string tbl_PIANO_Regulacion { get; set; }
        [XmlElement("Regulacion")]
        public string Regulacion { get; set; }

        [XmlElement("Tamaño")]
        public string Tamaño { get; set; }
        [XmlElement("Ejecucion")]
        public string Ejecucion { get; set; }

        [XmlElement("RCS")]
        public string RCS { get; set; }
        [XmlElement("RCSC")]
        public string RCSC { get; set; }

    }
}
