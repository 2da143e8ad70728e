/*
 * Holds the rows of a dataroot XML document, each a tbl_KG_Limites element placed directly under
 * the root without a wrapper.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
{
    [XmlRoot("dataroot")]
    public class KGlimitsDTO : LimitsDTO<KGLimitDTO>
    {

        /// <summary>
        /// Backs both list properties, so rows loaded through LimitsXML are what LimitsList
        /// returns.
        /// </summary>
        private List<KGLimitDTO> _LimitsList;


        [XmlElement("tbl_KG_Limites", typeof(KGLimitDTO))]
        public List<KGLimitDTO> LimitsXML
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

        public override List<KGLimitDTO> LimitsList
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
