/*
 * Holds the rows of a dataroot XML document, each a tbl_IBQ_Limites element sitting directly under
 * the root with no wrapper.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
{
    [XmlRoot("dataroot")]
    public class IBQlimitsDTO : LimitsDTO<IBQLimitDTO>
    {

        /// <summary>
        /// Shared by both list properties, so the serializer's rows are what LimitsList returns.
        /// </summary>
        private List<IBQLimitDTO> _LimitsList;


        [XmlElement("tbl_IBQ_Limites", typeof(IBQLimitDTO))]
        public List<IBQLimitDTO> LimitsXML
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

        public override List<IBQLimitDTO> LimitsList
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
