/*
 * Holds the rows of a dataroot XML document, each a tbl_RS_Limites element placed directly under
 * the root without a wrapper.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
{
    [XmlRoot("dataroot")]
    public class RSLimitsDTO : LimitsDTO<RSLimitDTO>
    {
        /// <summary>
        /// Shared by both list properties, so rows the serializer loads are what LimitsList
        /// returns.
        /// </summary>
        private List<RSLimitDTO> _LimitsList;


        [XmlElement("tbl_RS_Limites", typeof(RSLimitDTO))]
        public List<RSLimitDTO> LimitsXML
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

        public override List<RSLimitDTO> LimitsList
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
