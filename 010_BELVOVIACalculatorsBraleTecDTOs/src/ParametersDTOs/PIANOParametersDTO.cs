using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    /// <summary>
    /// Root "dataroot"; each "tbl_PIANO_VAR" element becomes one PIANOParameterDTO row.
    /// </summary>
    [XmlRoot("dataroot")]
    public class PIANOParametersDTO : ParametersDTO<PIANOParameterDTO>
    {
        private System.Collections.Generic.List<PIANOParameterDTO> _ParametersList;

        /// <summary>
        /// ParametersXML and ParametersList share one field; the list is null when no
        /// "tbl_PIANO_VAR" element is present.
        /// </summary>
        [XmlElement("tbl_PIANO_VAR", typeof(PIANOParameterDTO))]
        public System.Collections.Generic.List<PIANOParameterDTO> ParametersXML
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }

        public override System.Collections.Generic.List<PIANOParameterDTO> ParametersList
        {
            get { return _ParametersList; }
            set { _ParametersList = value; }
        }
    }
}
