/*
 * Maps a "DataPoint" root with NW, GapWidth and Options; Options lacks XmlElement yet still
 * serializes as an element by default.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs {
    [Serializable]
    [XmlRoot("DataPoint")]
    public class SVAFFDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }
        [XmlElement]
        public double GapWidth { get; set; }
        public string Options { get; set; } 
    }
}
