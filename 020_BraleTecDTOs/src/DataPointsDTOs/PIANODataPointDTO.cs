/*
 * Adds material, motor, mode, heating register, damper and climate fields to the common data
 * point, serialized under root element DataPoint. Each element is named exactly after its
 * property, so renaming one changes the XML this reads and writes.
 */
using System;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataPointsDTOs
{
    [Serializable()]
    [XmlRoot("DataPoint")]
    public class PIANODataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }

        [XmlElement]
        public string Material { get; set; }

        [XmlElement]
        public string Motor { get; set; }

        [XmlElement]
        public string MotorText { get; set; }

        [XmlElement]
        public string Mode { get; set; }

        [XmlElement]
        public string DS { get; set; }

        [XmlElement]
        public string HeatingRegister { get; set; }

        [XmlElement]
        public string DamperPosition { get; set; }

        /// <summary>
        /// Read as an XML boolean, so the element text must be true, false, 1 or 0.
        /// </summary>
        [XmlElement]
        public Boolean Variabel { get; set; }

        /// <summary>
        /// XmlSerializer writes and reads doubles with invariant culture, so the decimal separator
        /// in the XML is a period.
        /// </summary>
        [XmlElement]
        public double TRAUM { get; set; }

        [XmlElement]
        public double TEW { get; set; }

        [XmlElement]
        public int VW { get; set; }

        [XmlElement]
        public int Altitud { get; set; }
    }
}
