/*
 * Holds the rows of a dataroot XML document, each a tbl_SVAFF_Limites element directly under the
 * root, with no wrapper element.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
{
    [XmlRoot("dataroot")]
    public class SVAFFlimitsDTO : LimitsDTO<SVAFFLimitDTO>
    {
        /// <summary>
        /// Backs both list properties, so rows loaded through LimitsXML are what LimitsList
        /// returns.
        /// </summary>
        private List<SVAFFLimitDTO> _LimitsList;


        [XmlElement("tbl_SVAFF_Limites", typeof(SVAFFLimitDTO))]
        public List<SVAFFLimitDTO> LimitsXML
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

        public override List<SVAFFLimitDTO> LimitsList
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
