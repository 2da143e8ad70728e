/*
 * Holds the rows of a dataroot XML document, each a tbl_MWSK_Limites element directly under the
 * root, with no wrapper element.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
{
    [XmlRoot("dataroot")]
    public class MWSKLimitsDTO : LimitsDTO<MWSKLimitDTO>
    {
        /// <summary>
        /// Shared by both list properties, so rows the serializer loads are what LimitsList
        /// returns.
        /// </summary>
        private List<MWSKLimitDTO> _LimitsList;


        [XmlElement("tbl_MWSK_Limites", typeof(MWSKLimitDTO))]
        public List<MWSKLimitDTO> LimitsXML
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

        public override List<MWSKLimitDTO> LimitsList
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
