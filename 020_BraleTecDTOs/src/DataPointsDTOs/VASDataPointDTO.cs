/*
 * Adds material, mounting direction, motor, mode, duct connection, transition piece, heating
 * register and damper fields to the common data point, serialized under root element DataPoint.
 */
using System;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataPointsDTOs
{
    [Serializable()]
    [XmlRoot("DataPoint")]
    public class VASDataPointDTO : DataPointDTO
    {
        /// <summary>
        /// Model is declared here as well as in DataPointDTO, and the serializer reads and writes
        /// the element named Model.
        /// </summary>
        [XmlElement]
        public string Model { get; set; }

        [XmlElement]
        public int NW { get; set; }

        [XmlElement]
        public string Material { get; set; }

        [XmlElement]
        public string MountingDirection { get; set; }

        [XmlElement]
        public string Motor { get; set; }

        [XmlElement]
        public string MotorText { get; set; }

        [XmlElement]
        public string Mode { get; set; }

        [XmlElement]
        public string Ductconnection { get; set; }

        [XmlElement]
        public string DS { get; set; }

        [XmlElement]
        public string TransitionPiece { get; set; }

        [XmlElement]
        public string HeatingRegister { get; set; }

        [XmlElement]
        public string DamperPosition { get; set; }

        /// <summary>
        /// Read as an XML boolean, so the element text must be true, false, 1 or 0.
        /// </summary>
        [XmlElement]
        public Boolean Variabel { get; set; }
    }
}
