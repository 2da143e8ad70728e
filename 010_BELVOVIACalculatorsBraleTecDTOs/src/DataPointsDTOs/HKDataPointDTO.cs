/*
 * Adds integer B, H and OpenDamper to the base data point; OpenDamper is numeric here, unlike in
 * most sibling data point classes.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
{
	[Serializable]
	[XmlRoot("DataPoint")]
	public class HKDataPointDTO : DataPointDTO
	{
		[XmlElement]
		public int B { get; set; }
		[XmlElement]
		public int H { get; set; }
		[XmlElement]
		public int OpenDamper { get; set; }
	}
}
