/*
 * Holds the rows of an XML document rooted at dataroot, each a tbl_DBBRR_Limites element placed
 * directly under the root with no wrapper.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
{
    [XmlRoot("dataroot")]
    public class DBBRRlimitsDTO : LimitsDTO<DBBRRLimitDTO>
    {
        /// <summary>
        /// Backs both list properties, so rows loaded through LimitsXML are the ones LimitsList
        /// returns.
        /// </summary>
        private List<DBBRRLimitDTO> _LimitsList;


        [XmlElement("tbl_DBBRR_Limites", typeof(DBBRRLimitDTO))]
        public List<DBBRRLimitDTO> LimitsXML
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

        public override List<DBBRRLimitDTO> LimitsList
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
