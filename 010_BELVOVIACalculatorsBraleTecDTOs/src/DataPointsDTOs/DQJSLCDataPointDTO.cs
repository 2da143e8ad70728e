/*
 * Adds an integer NW and strings for air jet, Damper, OpenDamper and accessory; Damper and
 * OpenDamper are separate elements that are set independently.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
{
	[Serializable]
	[XmlRoot("DataPoint")]
	public class DQJSLCDataPointDTO : DataPointDTO
	{
		[XmlElement]
		public int NW { get; set; }
		[XmlElement]
		public string AirJet { get; set; }
		[XmlElement]
		public string Damper { get; set; }
		[XmlElement]
		public string OpenDamper { get; set; }
		[XmlElement]
		public string Accesory { get; set; }
	}
}
