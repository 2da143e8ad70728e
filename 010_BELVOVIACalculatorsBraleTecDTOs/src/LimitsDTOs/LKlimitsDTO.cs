/*
 * Holds the rows of a dataroot XML document, each a tbl_LK_Limites element directly under the root
 * without a wrapper element.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
{
    [XmlRoot("dataroot")]
    public class LKlimitsDTO : LimitsDTO<LKLimitDTO>
    {
        /// <summary>
        /// Shared by both list properties, so the serializer's rows are what LimitsList returns.
        /// </summary>
        private List<LKLimitDTO> _LimitsList;


        [XmlElement("tbl_LK_Limites", typeof(LKLimitDTO))]
        public List<LKLimitDTO> LimitsXML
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

        public override List<LKLimitDTO> LimitsList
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
