/*
 * Holds the rows of a dataroot XML document, each a tbl_IBR_Limites element directly under the
 * root, with no wrapper element.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
{
    [XmlRoot("dataroot")]
    public class IBRlimitsDTO : LimitsDTO<IBRLimitDTO>
    {
        /// <summary>
        /// Backs both list properties, so rows loaded through LimitsXML are what LimitsList
        /// returns.
        /// </summary>
        private List<IBRLimitDTO> _LimitsList;


        [XmlElement("tbl_IBR_Limites", typeof(IBRLimitDTO))]
        public List<IBRLimitDTO> LimitsXML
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

        public override List<IBRLimitDTO> LimitsList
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
