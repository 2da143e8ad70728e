/*
 * Adds integer L, H and Sides with string open damper, ceiling influence and accessory; Sides is
 * numeric, so its XML element must hold an integer to deserialize.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
{
	[Serializable]
	[XmlRoot("DataPoint")]
	public class DBBDataPointDTO : DataPointDTO
	{
		[XmlElement]
		public int L { get; set; }
		[XmlElement]
		public int H { get; set; }
		[XmlElement]
		public string OpenDamper { get; set; }
		[XmlElement]
		public string CeilingInfluence { get; set; }
		[XmlElement]
		public int Sides { get; set; }
		[XmlElement]
		public string Accesory { get; set; }
	}
}
