/*
 * Extends DataPointDTO with an integer NW and string open damper and accessory choices, serialized
 * as elements under a DataPoint root.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
{
	[Serializable]
	[XmlRoot("DataPoint")]
	public class BDADataPointDTO : DataPointDTO
	{
		[XmlElement]
		public int NW { get; set; }
		[XmlElement]
		public string OpenDamper { get; set; }
		[XmlElement]
		public string Accesory { get; set; }
	}
}
