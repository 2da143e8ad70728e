/*
 * Accessory DTO whose manufacturer, order code and descriptions become XML elements alongside the
 * AccessoryDTO fields.
 */
using System;
using System.Xml;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.AccessoriesDTOs
{
    [Serializable]
    public class IKAAccessoryDTO : AccessoryDTO
    {
        [XmlElement]
        public string manufacturer { get; set; }
        [XmlElement]
        public string ordercode { get; set; }
        [XmlElement]
        public string shortDescription { get; set; }
        [XmlIgnore]
        public string longDescription { get; set; }
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            // Each get builds the CDATA node from a new XmlDocument, so the long description is
            // written inside CDATA.
            get { return new XmlDocument().CreateCDataSection(longDescription); }
            set { longDescription = value.Value; }
        }
    }
}
