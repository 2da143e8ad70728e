/*
 * Holds the rows of a dataroot XML document, each a tbl_PA_Limites element placed directly under
 * the root without a wrapper.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
{
    [XmlRoot("dataroot")]
    public class PAlimitsDTO : LimitsDTO<PALimitDTO>
    {
        /// <summary>
        /// Backs both list properties, so rows loaded through LimitsXML are what LimitsList
        /// returns.
        /// </summary>
        private List<PALimitDTO> _LimitsList;


        [XmlElement("tbl_PA_Limites", typeof(PALimitDTO))]
        public List<PALimitDTO> LimitsXML
        {
            get
            {
                return _LimitsList;
            }
            set
            {
                _LimitsList = value;
            }
        }

        public override List<PALimitDTO> LimitsList
        {
            get
            {
                return _LimitsList;
            }
            set
            {
                _LimitsList = value;
            }
        }
    }
}
