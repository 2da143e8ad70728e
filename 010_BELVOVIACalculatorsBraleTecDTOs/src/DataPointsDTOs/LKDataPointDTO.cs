/*
 * Holds only L, H and CeilingInfluence, written as child elements of a root "DataPoint" element
 * and named like the properties.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs 
{
    [Serializable]
    [XmlRoot("DataPoint")]
    public class LKDataPointDTO : DataPointDTO 
    {
        [XmlElement]
        public int L { get; set; }
        [XmlElement]
        public int H { get; set; }
        [XmlElement]
        public string CeilingInfluence { get; set; }
    }
}
