/*
 * Holds the rows of a dataroot XML document, each a tbl_MAKS_Limites element directly under the
 * root, with no wrapper element.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
{
    [XmlRoot("dataroot")]
    public class MAKSLimitsDTO : LimitsDTO<MAKSLimitDTO>
    {
        /// <summary>
        /// Backs both list properties, so rows loaded through LimitsXML are what LimitsList
        /// returns.
        /// </summary>
        private List<MAKSLimitDTO> _LimitsList;


        [XmlElement("tbl_MAKS_Limites", typeof(MAKSLimitDTO))]
        public List<MAKSLimitDTO> LimitsXML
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

        public override List<MAKSLimitDTO> LimitsList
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
