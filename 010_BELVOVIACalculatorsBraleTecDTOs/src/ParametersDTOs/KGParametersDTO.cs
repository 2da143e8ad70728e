/*
 * Deserializes a dataroot document into a list of KGParameterDTO rows taken from tbl_KG_VAR
 * elements; ParametersXML and ParametersList share one private field, so either exposes the same
 * list.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class KGParametersDTO : ParametersDTO<KGParameterDTO>
    {
        [XmlElement("tbl_KG_VAR", typeof(KGParameterDTO))]
        public List<KGParameterDTO> ParametersXML { get { return _ParametersList; } set { _ParametersList = value; } }
        private List<KGParameterDTO> _ParametersList;

        public override List<KGParameterDTO> ParametersList { get { return _ParametersList; } set { _ParametersList = value; } }
    }
}
