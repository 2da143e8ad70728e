/*
 * Adds integer B and H and a string ASG to the fields inherited from DataPointDTO for XML.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
{
	[Serializable]
	[XmlRoot("DataPoint")]
	public class BKPENDataPointDTO : DataPointDTO
	{
		[XmlElement]
		public int B { get; set; }
		[XmlElement]
		public int H { get; set; }
		[XmlElement]
		public string ASG { get; set; }
	}
}
