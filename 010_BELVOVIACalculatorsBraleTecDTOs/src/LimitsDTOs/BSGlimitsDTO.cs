/*
 * Holds the rows of an XML document rooted at dataroot, each row a tbl_BSG_Limites element
 * directly under the root with no wrapper.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
{
    [XmlRoot("dataroot")]
    public class BSGlimitsDTO : LimitsDTO<BSGLimitDTO>
    {
        /// <summary>
        /// Shared by LimitsXML and LimitsList, so rows the serializer loads are what LimitsList
        /// returns.
        /// </summary>
        private List<BSGLimitDTO> _LimitsList;


        [XmlElement("tbl_BSG_Limites", typeof(BSGLimitDTO))]
        public List<BSGLimitDTO> LimitsXML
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

        public override List<BSGLimitDTO> LimitsList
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
