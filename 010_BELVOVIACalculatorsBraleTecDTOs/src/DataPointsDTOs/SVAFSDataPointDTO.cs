/*
 * Maps a "DataPoint" root holding only NW and GapWidth, without the Options field of
 * SVAFFDataPointDTO.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs {
    [Serializable]
    [XmlRoot("DataPoint")]
    public class SVAFSDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }
        [XmlElement]
        public double GapWidth { get; set; }
    }
}
