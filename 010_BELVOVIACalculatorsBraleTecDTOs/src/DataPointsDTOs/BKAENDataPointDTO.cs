/*
 * Adds integer B, H and L and a string ASG to the inherited data point fields, each written as its
 * own XML element.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
{
	[Serializable]
	[XmlRoot("DataPoint")]
	public class BKAENDataPointDTO : DataPointDTO
	{
		[XmlElement]
		public int B { get; set; }
		[XmlElement]
		public int H { get; set; }
		[XmlElement]
		public int L { get; set; }
		[XmlElement]
		public string ASG { get; set; }
	}
}
