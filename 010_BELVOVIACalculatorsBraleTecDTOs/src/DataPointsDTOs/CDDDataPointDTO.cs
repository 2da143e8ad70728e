/*
 * Adds only string members to the base data point: air volume, accessory, open damper, drill
 * pattern and state, each serialized as an element named after its property.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
{
	[Serializable]
	[XmlRoot("DataPoint")]
	public class CDDDataPointDTO : DataPointDTO
	{
		[XmlElement]
		public string AirVolume { get; set; }
		[XmlElement]
		public string Accesory { get; set; }
		[XmlElement]
		public string OpenDamper { get; set; }
		[XmlElement]
		public string DrillPattern { get; set; }
		[XmlElement]
		public string State { get; set; }
	}
}
