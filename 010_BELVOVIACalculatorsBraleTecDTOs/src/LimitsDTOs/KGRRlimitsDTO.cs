/*
 * Holds the rows of a dataroot XML document, each a tbl_KGRR_Limites element directly under the
 * root, with no wrapper element.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
{
    [XmlRoot("dataroot")]
    public class KGRRlimitsDTO : LimitsDTO<KGRRLimitDTO>
    {
        /// <summary>
        /// Shared by both list properties, so rows the serializer loads are what LimitsList
        /// returns.
        /// </summary>
        private List<KGRRLimitDTO> _LimitsList;


        [XmlElement("tbl_KGRR_Limites", typeof(KGRRLimitDTO))]
        public List<KGRRLimitDTO> LimitsXML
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

        public override List<KGRRLimitDTO> LimitsList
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
