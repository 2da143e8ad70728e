/*
 * Holds the rows of a dataroot XML document, each a tbl_SVAFS_Limites element directly under the
 * root, with no wrapper element.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
{
    [XmlRoot("dataroot")]
    public class SVAFSlimitsDTO : LimitsDTO<SVAFSLimitDTO>
    {
        /// <summary>
        /// Shared by both list properties, so rows the serializer loads are what LimitsList
        /// returns.
        /// </summary>
        private List<SVAFSLimitDTO> _LimitsList;


        [XmlElement("tbl_SVAFS_Limites", typeof(SVAFSLimitDTO))]
        public List<SVAFSLimitDTO> LimitsXML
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

        public override List<SVAFSLimitDTO> LimitsList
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
