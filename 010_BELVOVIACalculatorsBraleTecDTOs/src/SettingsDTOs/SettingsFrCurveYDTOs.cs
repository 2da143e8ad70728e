/*
 * Maps one XML element to a frequencyHz attribute and its text content, and keeps both as strings.
 */
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs
{
    [System.Serializable()]

    public class SettingsFrCurveYDTOs
    {
        [XmlAttribute()]
        public string frequencyHz { get; set; }
        [XmlText()]
        public string value { get; set; }
    }
}
