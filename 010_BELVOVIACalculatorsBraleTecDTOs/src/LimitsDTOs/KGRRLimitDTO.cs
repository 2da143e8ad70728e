/*
 * Limit row with an extra DS string, mapped to a DS element.
 */
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
{
    public class KGRRLimitDTO : LimitDTO
    {
        [XmlElement("DS")]
        public string DS { get; set; }     // Δ Schalldruck in dB
    }
}
