/*
 * Binds the repeated tbl_AUDIX_VAR elements under an XML dataroot root to a list of
 * AUDIXParameterDTO rows.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class AUDIXParametersDTO : ParametersDTO<AUDIXParameterDTO>
    {
        private List<AUDIXParameterDTO> _ParametersList;

        [XmlElement("tbl_AUDIX_VAR", typeof(AUDIXParameterDTO))]
        public List<AUDIXParameterDTO> ParametersXML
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
        /// <summary>
        /// Shares _ParametersList with ParametersXML, so the rows loaded through the XML-bound
        /// property are the same list object returned here.
        /// </summary>
        public override List<AUDIXParameterDTO> ParametersList { get => _ParametersList; set => _ParametersList = value; }
    }
}
