/*
 * Holds the rows of a dataroot XML document, each a tbl_WGA_Limites element directly under the
 * root, with no wrapper element.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
{
    [XmlRoot("dataroot")]
    public class WGAlimitsDTO : LimitsDTO<WGALimitDTO>
    {
        /// <summary>
        /// Backs both list properties, so rows loaded through LimitsXML are what LimitsList
        /// returns.
        /// </summary>
        private List<WGALimitDTO> _LimitsList;


        [XmlElement("tbl_WGA_Limites", typeof(WGALimitDTO))]
        public List<WGALimitDTO> LimitsXML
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

        public override List<WGALimitDTO> LimitsList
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
