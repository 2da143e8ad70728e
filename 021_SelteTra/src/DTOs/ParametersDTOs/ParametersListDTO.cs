using System.Collections.Generic;
using System.Xml.Serialization;

namespace SelteTra.DTOs.ParametersDTOs
{
    /// <summary>
    /// A parameters file: root element "dataroot" with one repeated tbl_VAR row per model.
    /// </summary>
    [XmlRoot("dataroot")]
    public class ParametersListDTO<T> : ParametersDTO<T> where T : ParameterDTO
    {
        private List<T> _ParametersList;

        /// <summary>
        /// Same backing field as ParametersList, so loaded rows appear there.
        /// </summary>
        [XmlElement("tbl_VAR")]
        public List<T> ParametersXML { get => _ParametersList; set => _ParametersList = value; }

        public override List<T> ParametersList { get => _ParametersList; set => _ParametersList = value; }
    }
}
