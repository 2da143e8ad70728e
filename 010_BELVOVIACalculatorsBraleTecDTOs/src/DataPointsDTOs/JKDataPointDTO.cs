/*
 * Has the same members as HKDataPointDTO (integer B, H and OpenDamper), but Equals treats the two
 * as different types.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
{
	[Serializable]
	[XmlRoot("DataPoint")]
	public class JKDataPointDTO : DataPointDTO
	{
		[XmlElement]
		public int B { get; set; }
		[XmlElement]
		public int H { get; set; }
		[XmlElement]
		public int OpenDamper { get; set; }
	}
}
