/*
 * Adds an accessory's manufacturer, order code and descriptions to AccessoryDTO, each mapped to an
 * XML element.
 */
using System;
using System.Xml;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.AccessoriesDTOs
{
    [Serializable]
    public class WGAAccessoryDTO : AccessoryDTO
    {
        [XmlElement]
        public string manufacturer { get; set; }
        [XmlElement]
        public string ordercode { get; set; }
        [XmlElement]
        public string shortDescription { get; set; }
        /// <summary>
        /// Not serialized itself; longDescriptionCDATA reads and writes this value as a CDATA
        /// section named longDescription.
        /// </summary>
        [XmlIgnore]
        public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get { return new XmlDocument().CreateCDataSection(longDescription); }
            set { longDescription = value.Value; }
        }
    }
}
